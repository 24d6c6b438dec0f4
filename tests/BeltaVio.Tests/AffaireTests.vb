Imports System.IO

''' <summary>The job file and editing: save as .plex and reopen, the recent jobs, the options,
''' undo / redo and the quantities copied to the clipboard, each driven through frm_Principal's ribbon.</summary>
Public Class AffaireTests

    ''' <summary>Answers the file dialog (Mono's SaveFileDialog / OpenFileDialog form) with the given path.</summary>
    Private Shared Function Fichier(chemin As String) As Timer
        ' Repondre(Of Form) acts on the first visible modal form of any type, so the file dialog
        ' must be the first modal form the click opens. The path goes into the editable combo: the
        ' exact ComboBox type with DropDown style, found among all nested controls. Then the
        ' button captioned "Save" or "Open" confirms it, which covers both dialogs.
        Return Repondre(Of Form)(Sub(d)
                                     Dim ctrls = Tous(d)
                                     ctrls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = chemin
                                     ctrls.OfType(Of Button)().First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
                                 End Sub)
    End Function

    ''' <summary>
    ''' Walks the control tree depth first, adding each child before its own children, so controls
    ''' nested in panels are included; a control with no children gives an empty list.
    ''' </summary>
    Private Shared Function Tous(c As Control) As List(Of Control)
        Dim l As New List(Of Control)
        For Each e As Control In c.Controls
            l.Add(e) : l.AddRange(Tous(e))
        Next
        Return l
    End Function

    ''' <summary>
    ''' Each call goes through Dossier, so every .plex gets its own new empty temp folder, which a
    ''' test can delete whole without touching anything else.
    ''' </summary>
    Private Shared Function NouveauPlex(nom As String) As String
        Return Path.Combine(Dossier(), nom & ".plex")
    End Function

    ''' <summary>A job with one plan (scale 10: 100 px = 1 m) and the surface "Dalle", a 250 x 100 px rectangle
    ''' (2.5 m x 1 m), closed as ZoneEsquisse closes a traced surface: AjouterZone, then AjoutForme with its undo
    ''' snapshot, the polygon selected.</summary>
    Private Shared Function AffaireAvecSurface(f As frm_Principal, nom As String) As cls_Polygone
        Dim z = NouvelleAffaire(f, nom)
        z.AjouterPlans({PlanImage(400, 300)})
        Dim plan = z.Affaire.Plans.Single()
        ' Scale 10 makes 100 px one metre, so the 250 x 100 px rectangle below is 2.5 m x 1 m:
        ' area 2.5 and perimeter 2 × (2.5 + 1) = 7, the figures the tests assert.
        plan.Echelle = New cls_Echelle(10)
        z.PlanEnCours = plan
        Dim ze = z.ZoneEsquisseAffaire
        Dim surf As New cls_Surface With {.Nom = "Dalle", .Size = 3, .Visible = True, .Informations = "Aucune information", .Color_Contour = Color.Red, .Color_Remplissage = Color.Red, .Opacity_Contour = 150, .Opacity_Remplissage = 80, .AfficherLegende = True, .StyleRemplissage = -1, .StyleScale = 1}
        Dim poly As New cls_Polygone(surf, plan.Echelle)
        ' Corners are given in plan pixels, in drawing order, through the XML attributes cls_Point
        ' reads; the reopen test checks this x order (50, 300, 300, 50) survives saving.
        poly.MesPts = (From p In {New Point(50, 50), New Point(300, 50), New Point(300, 150), New Point(50, 150)}
                       Select New cls_Point(<Point x_Position_Document=<%= p.X %> y_Position_Document=<%= p.Y %>/>)).ToList()
        ze.FormesSelectionnees.NouvelleSelection(New List(Of cls_Forme) From {poly}, True)
        surf.AjouterZone(poly)
        ' The True argument takes the undo snapshot, so the plan gets the undo label "Dalle :
        ' Ajout d'un tracé" and the Undo button becomes enabled.
        ze.AjoutForme(poly, z.CalqueEnCours, True)
        ' Selected again after AjoutForme so the polygon is the current selection, which the undo
        ' and clipboard tests read.
        ze.FormesSelectionnees.NouvelleSelection(New List(Of cls_Forme) From {poly}, True)
        Attendre()
        Return poly
    End Function

    ''' <summary>A left click (press and release) on the first tile of the home screen's recent jobs.</summary>
    Private Shared Sub ClicPremiereTuile(f As frm_Principal)
        Dim grille = f.g_Accueil.g_AffairesRecentes.GridControl_AffairesRecentes
        ' A click needs both the press and the release at the same point; (30, 30) lies inside the
        ' first tile.
        Souris(grille, "Down", New Point(30, 30))
        Souris(grille, "Up", New Point(30, 30))
        Attendre()
    End Sub

    <Fact>
    Public Sub EnregistrerSousFermerPuisRouvrirRetrouveLesMesures()
        Dim f = Principal()
        Try
            AffaireAvecSurface(f, "Maison")
            Dim plex = NouveauPlex("Maison")
            ' The answering timer must run before the click because the dialog is modal and blocks
            ' PerformClick until it closes; leaving the Using disposes the timer.
            Using Fichier(plex)
                f.bt_save_as.PerformClick()
                Attendre()
            End Using
            Assert.True(File.Exists(plex))
            Assert.Equal("Maison.plex  -  Enregistré dans ce PC", f.TitreAffaire)
            f.bt_fermer_affaire.PerformClick()
            Attendre()
            Assert.False(f.AffaireEnCours)

            Using Fichier(plex)
                f.g_Accueil.bt_ouvrir_esquisse.PerformClick()
                Attendre()
            End Using
            Dim a = f.zEdition.Affaire
            Assert.Equal("Maison", a.NomAffaire)
            Assert.Equal(plex, a.PathSauvegarde)
            Dim surf = a.Surfaces.Single()
            Assert.Equal("Dalle", surf.Nom)
            Dim plan = a.Plans.Single()
            Assert.Equal(10.0F, plan.Echelle.Echelle)
            Assert.True(File.Exists(plan.FullName))
            Dim poly = plan.Calques.Single().Formes.OfType(Of cls_Polygone)().Single()
            Assert.Same(surf, poly.MesureParent)
            ' Only x is compared: with the area and perimeter checks below it shows the four
            ' corners came back in order.
            Assert.Equal({50, 300, 300, 50}, poly.MesPts.Select(Function(p) p.x_Position_Document))
            Assert.Equal(2.5F, poly.FormeSurface)
            Assert.Equal(7.0F, poly.FormePerimetre)
            Assert.Empty(Messages)

            ' The .plex's folder is gone: saving in place fails, the job stays modified, and closing it with "save"
            ' keeps its workspace on disk.
            Directory.Delete(Path.GetDirectoryName(plex), True)
            ' Marked modified so "Enregistrer" writes the job instead of doing nothing.
            a.Modifiee = True
            f.bt_enregistrer.PerformClick()
            Attendre()
            ' Exactly one error box is expected, raised while zipping into the deleted folder.
            Assert.StartsWith("cls_Sauvegarde [Zipper]", Assert.Single(Messages))
            Assert.True(a.Modifiee)
            ' The "save before closing?" question is answered with Save; the save fails again, and
            ' the workspace folder must survive for the job not to be lost.
            Using Repondre(Of frm_Enregistrer_Affaire)(Sub(q) q.bt_Save.PerformClick())
                f.bt_fermer_affaire.PerformClick()
                Attendre()
            End Using
            Assert.False(f.AffaireEnCours)
            Assert.True(Directory.Exists(a.PathWorkSpace))
            ' Removes the workspace the failed save left behind, so later tests start clean.
            Directory.Delete(a.PathWorkSpace, True)
        Finally
            Fermer(f)
        End Try
    End Sub

    <Fact>
    Public Sub LAffaireEnregistreeVaEnTeteDesAffairesRecentesEtSeRouvreDepuisLaListe()
        Dim f = Principal()
        ' Computed before Try so the assertion after Finally can use it.
        Dim plex = NouveauPlex("Garage")
        Try
            NouvelleAffaire(f, "Garage")
            ' Never saved: "Enregistrer" asks for the place, and the job goes to the recent list.
            Using Fichier(plex)
                f.bt_enregistrer.PerformClick()
                Attendre()
            End Using
            Dim vue = f.g_Accueil.g_AffairesRecentes.Tile_AffairesRecentes
            ' Row 0 is the first tile, where the newly saved job must appear.
            Dim premiere = CType(vue.GetRow(0), cls_Affaire)
            Assert.Equal("Garage", premiere.Nom)
            Assert.Equal(plex, premiere.Path)
            ' The back-stage "Ouvrir" list shows the very same object, so both views read one
            ' shared list.
            Assert.Same(premiere, f.g_back_Ouvrir.AffairesRecentes1.Tile_AffairesRecentes.GetRow(0))
            f.bt_fermer_affaire.PerformClick()
            Attendre()
            Assert.False(f.AffaireEnCours)

            ' A click on the first tile opens it again.
            ClicPremiereTuile(f)
            Assert.True(f.AffaireEnCours)
            Assert.Equal(plex, f.zEdition.Affaire.PathSauvegarde)
            Assert.Equal("Garage", f.zEdition.Affaire.NomAffaire)
            ' Opened again, it stays once in the list, first.
            Assert.Same(premiere, g_Affaires.Affaires.First())
            Assert.Single(g_Affaires.Affaires, Function(a) a.Path = plex)
            Assert.Empty(Messages)
        Finally
            Fermer(f)
        End Try
        ' Closing the window wrote the list, which the next start reads.
        Assert.Equal(plex, New cls_Affaires_Recentes().Affaires.First().Path)
    End Sub

    <Fact>
    Public Sub UneAffaireRecenteDontLeFichierADisparuQuitteLaListe()
        Dim f = Principal()
        Dim absente = NouveauPlex("Absente")
        Dim message As String = Nothing
        Try
            ' Inserted at index 0 so it becomes the first tile; RefreshAffairesRecentes makes the
            ' grid show the changed list.
            g_Affaires.Affaires.Insert(0, New cls_Affaire("Absente", absente, False))
            f.RefreshAffairesRecentes()
            ' Any modal form is accepted here; its type name is recorded so the test can check it
            ' was a message box, and closing it lets the click finish.
            Using Repondre(Of Form)(Sub(m)
                                        message = m.GetType().Name
                                        m.Close()
                                    End Sub)
                ClicPremiereTuile(f)
            End Using
            ' The user is told (MsgBox "Le fichier n'existe plus ou a été déplacé") and the tile goes.
            Assert.Equal("MessageBoxForm", message)
            Assert.False(f.AffaireEnCours)
            Assert.DoesNotContain(g_Affaires.Affaires, Function(a) a.Path = absente)
            ' The null-conditional covers an empty list, where GetRow(0) gives Nothing and the
            ' path is Nothing, still different from the missing file's.
            Assert.NotEqual(absente, CType(f.g_Accueil.g_AffairesRecentes.Tile_AffairesRecentes.GetRow(0), cls_Affaire)?.Path)
        Finally
            Fermer(f)
        End Try
    End Sub

    <Fact>
    Public Sub LesOptionsValideesSontGardeesDansLeRegistreEtRelues()
        Dim f = Principal()
        Dim avant = g_Options
        Try
            Using Repondre(Of frm_Options)(Sub(o)
                                               o.chk_Msg_Suppression.Checked = Not avant.AffichageMessage.Suppression
                                               o.check_CopierVersExcel.Checked = Not avant.Export.CopierVersExcel
                                               o.txt_societe.Text = "Bâtiments Essai"
                                               ' Valider both applies the options and closes the
                                               ' form; Annuler, used further on, closes it without
                                               ' applying.
                                               Appuyer(o.buttons, "Valider")
                                           End Sub)
                f.bt_options.PerformClick()
                Attendre()
            End Using
            Assert.Equal(Not avant.Export.CopierVersExcel, g_Options.Export.CopierVersExcel)
            Fermer(f)
            ' Saved when the window closed; a new window reads them back at its Load.
            g_Options = New Options.Options_BeltaVio()
            f = Principal()
            Assert.Equal(Not avant.AffichageMessage.Suppression, g_Options.AffichageMessage.Suppression)
            Assert.Equal(Not avant.Export.CopierVersExcel, g_Options.Export.CopierVersExcel)
            Assert.Equal("Bâtiments Essai", g_Options.Societe.NomSociete)
            ' The stored registry value, read with the old value as the default, must equal what
            ' was loaded.
            Assert.Equal(CBool(g_o_Registre.Lire("SOFTWARE\TALSAVAN\Quantiplan\Options\Export", "CopierVersExcel", avant.Export.CopierVersExcel)), g_Options.Export.CopierVersExcel)
            ' ... and the options form shows them.
            Dim vu As Boolean
            Using Repondre(Of frm_Options)(Sub(o)
                                               vu = o.check_CopierVersExcel.Checked
                                               Appuyer(o.buttons, "Annuler")
                                           End Sub)
                f.bt_options.PerformClick()
                Attendre()
            End Using
            Assert.Equal(Not avant.Export.CopierVersExcel, vu)
            Assert.Empty(Messages)
        Finally
            ' Puts the original options object back even when an assertion fails, since the
            ' options are shared by all tests.
            g_Options = avant
            Fermer(f)
        End Try
    End Sub

    <Fact>
    Public Sub LeThemeChoisiDansLaGalerieEstGardeEtRelu()
        ' As frm_Demarrage does before it creates the main window.
        DevExpress.UserSkins.BonusSkins.Register()
        Dim f = Principal()
        Dim avant = g_Options.Apparence.Skin
        Try
            Dim ruban = f.Controls.OfType(Of DevExpress.XtraBars.Ribbon.RibbonControl)().Single()
            ' The theme gallery is only reachable once the "Outils" page is selected.
            ruban.SelectedPage = ruban.Pages.Single(Function(p) p.Name = "RibbonPageOutils")
            Attendre()
            ' The gallery is found among every tool strip nested in the ribbon, as the drop-down
            ' item whose text is the gallery item's caption.
            Dim galerie = Tous(ruban).OfType(Of ToolStrip)().SelectMany(Function(t) t.Items.OfType(Of ToolStripDropDownItem)()).Single(Function(i) i.Text = f.g_SRGBI.Caption)
            ' Opened as the user would before its items are read.
            galerie.ShowDropDown()
            Dim themes = galerie.DropDownItems.OfType(Of ToolStripMenuItem)().ToList()
            Assert.Contains(themes, Function(m) m.Text = "Office 2019 Colorful")
            themes.Single(Function(m) m.Text = "McSkin").PerformClick()
            Assert.Equal("McSkin", g_Options.Apparence.Skin)
            Fermer(f)
            ' Saved when the window closed; a new window reads it back at its Load.
            g_Options = New Options.Options_BeltaVio()
            f = Principal()
            Assert.Equal("McSkin", g_Options.Apparence.Skin)
            Assert.Empty(Messages)
        Finally
            ' Restores the skin on the shared options, which the window persisted when it closed.
            g_Options.Apparence.Skin = avant
            Fermer(f)
        End Try
    End Sub

    <Fact>
    Public Sub AnnulerEtRetablirUnAjoutDeSurface()
        Dim f = Principal()
        Try
            Dim poly = AffaireAvecSurface(f, "Annuler")
            Dim z = f.zEdition
            ' With the single snapshot taken by AffaireAvecSurface, there is one step to undo and
            ' nothing to redo.
            Assert.True(f.bt_UnDO.Enabled)
            Assert.False(f.bt_ReDO.Enabled)
            Assert.Equal("Dalle : Ajout d'un tracé", z.PlanEnCours.LibelleUndo)

            f.bt_UnDO.PerformClick()
            Assert.Empty(z.CalqueEnCours.Formes)
            Assert.Empty(z.ZoneEsquisseAffaire.FormesSelectionnees.Formes)
            Assert.False(f.bt_UnDO.Enabled)
            Assert.True(f.bt_ReDO.Enabled)

            f.bt_ReDO.PerformClick()
            Dim remis = CType(z.CalqueEnCours.Formes.Single(), cls_Polygone)
            ' The redone shape is compared by FormeID and area rather than by reference.
            Assert.Equal(poly.FormeID, remis.FormeID)
            Assert.Equal(2.5F, remis.FormeSurface)
            ' Redo also brings back the selection, pointing at the redone shape.
            Assert.Same(remis, z.ZoneEsquisseAffaire.FormesSelectionnees.Formes.Single())
            Assert.True(f.bt_UnDO.Enabled)
            Assert.False(f.bt_ReDO.Enabled)
            Assert.Empty(Messages)
        Finally
            Fermer(f)
        End Try
    End Sub

    <Fact>
    Public Sub LesQuantitesDeLaSelectionSontCopieesDansLePressePapier()
        Dim f = Principal()
        ' Kept so the Finally can restore the shared option.
        Dim excel = g_Options.Export.CopierVersExcel
        Try
            AffaireAvecSurface(f, "Copie")
            g_Options.Export.CopierVersExcel = False
            f.bt_copy_surface.PerformClick()
            ' CStr(2.5F) gives the current culture's decimal separator, so the expected text is
            ' built the same way instead of written as a literal.
            Assert.Equal(CStr(2.5F), Clipboard.GetText())
            f.bt_copy_detailSurface.PerformClick()
            Assert.Equal("((" & CStr(2.5F) & "))", Clipboard.GetText())
            f.bt_copy_perimetre.PerformClick()
            ' A whole-number perimeter is copied without decimals.
            Assert.Equal("7", Clipboard.GetText())
            ' The option "copy to Excel" makes it a formula.
            g_Options.Export.CopierVersExcel = True
            f.bt_copy_surface.PerformClick()
            ' With the Excel option on, the value is copied as a formula, prefixed with "=".
            Assert.Equal("=" & CStr(2.5F), Clipboard.GetText())
            Assert.Empty(Messages)
        Finally
            g_Options.Export.CopierVersExcel = excel
            Fermer(f)
        End Try
    End Sub

End Class

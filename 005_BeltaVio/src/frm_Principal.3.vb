' Main ribbon form of the application: it routes ribbon, backstage, keyboard and drag-and-drop
' actions to the editing zone held in zEdition, and runs the project lifecycle around it. Opening
' builds a fresh ZoneEdition, attaches a cls_Sauvegarde to it and to the information panel, then
' records the file in the recent-projects list. Closing reverses those steps and disposes the
' zone. The flags ChargementWorkSpaceEnCours and FermetureWorkSpaceEnCours mark the loading and
' closing phases, and GererPage does nothing while the first is set. Most commands act only while
' AffaireEnCours is true.
Imports DevExpress.XtraBars.Ribbon
Imports System.IO
Imports DevExpress.Utils.Paint
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraEditors.Repository

Partial Public Class frm_Principal
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Listes des calques pour les détails"

    ''' <summary>
    ''' Clicks in the distance list reach ItemDistanceClick only while a project is in progress, so
    ''' that method can use zEdition without a null check.
    ''' </summary>
    Private Sub explorer_list_dist_ItemClick(sender As Object, e As DevExpress.XtraGrid.Views.WinExplorer.WinExplorerViewItemClickEventArgs) Handles explorer_list_dist.ItemClick
        If AffaireEnCours Then
            Me.ItemDistanceClick(e)
        End If
    End Sub

    ''' <summary>
    ''' Draws a placeholder caption across the whole bounds of the distance grid when the list has
    ''' no rows; the perimeter and surface handlers below do the same for their own grids.
    ''' </summary>
    Private Sub explorer_list_dist_CustomDrawEmptyForeground(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs) Handles explorer_list_dist.CustomDrawEmptyForeground
        DrawEmpty(e.Graphics, "- Aucune Distance -", GridControl_ListeDistances.Bounds.X, GridControl_ListeDistances.Bounds.Y, GridControl_ListeDistances.Bounds.Width, GridControl_ListeDistances.Bounds.Height)
    End Sub

    Private Sub explorer_list_peri_CustomDrawEmptyForeground(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs) Handles explorer_list_peri.CustomDrawEmptyForeground
        DrawEmpty(e.Graphics, "- Aucun Périmètre -", GridControl_ListePerimetres.Bounds.X, GridControl_ListePerimetres.Bounds.Y, GridControl_ListePerimetres.Bounds.Width, GridControl_ListePerimetres.Bounds.Height)
    End Sub

    Private Sub explorer_list_surf_CustomDrawEmptyForeground(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs) Handles explorer_list_surf.CustomDrawEmptyForeground
        DrawEmpty(e.Graphics, "- Aucune Surface -", GridControl_ListeSurfaces.Bounds.X, GridControl_ListeSurfaces.Bounds.Y, GridControl_ListeSurfaces.Bounds.Width, GridControl_ListeSurfaces.Bounds.Height)
    End Sub

#End Region

#Region "Privates Subs"
    ''' <summary>
    ''' While the form shows the wait cursor, any ribbon page change is cancelled except one to the
    ''' sketch page, so ChargementWorkSpace can still select that page during loading.
    ''' </summary>
    Private Sub g_RibbonControl_SelectedPageChanging(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageChangingEventArgs) Handles g_RibbonControl.SelectedPageChanging
        If UseWaitCursor Then
            If e.Page IsNot RibbonPageEsquisse Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub menu_Fichier_Showing(sender As Object, e As EventArgs) Handles menu_Fichier.Showing
        ' The information tab has nothing to show without a project, so the backstage opens on the
        ' Open tab instead.
        If menu_Fichier.SelectedTab Is back_Tab_Informations Then
            If AffaireEnCours Then
                InformationsAffaireEnCours.RefreshInformations()
            Else
                menu_Fichier.SelectedTab = BackstageViewTabItemOuvrir
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads the project information each time the tab is pressed, so it matches the current
    ''' state of the project.
    ''' </summary>
    Private Sub back_Tab_Informations_ItemPressed(sender As Object, e As BackstageViewItemEventArgs) Handles back_Tab_Informations.ItemPressed
        If AffaireEnCours Then
            InformationsAffaireEnCours.RefreshInformations()
        End If
    End Sub

    Private Sub back_bt_quitter_ItemClick(sender As Object, e As BackstageViewItemEventArgs) Handles back_bt_quitter.ItemClick
        Me.Close()
    End Sub

    Private Sub bt_Couper_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_Couper.ItemClick
        ' Each edit command below is ignored when no project is in progress, because zEdition may
        ' be Nothing then.
        If AffaireEnCours Then zEdition.Couper()
    End Sub

    Private Sub bt_Copier_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_Copier.ItemClick
        If AffaireEnCours Then zEdition.Copier()
    End Sub

    Private Sub bt_Supprimer_Selection_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_Supprimer_Selection.ItemClick

        If AffaireEnCours Then zEdition.SupprimerSelection()

    End Sub

    Private Sub bt_Group_Coller_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_Group_Coller.ItemClick
        If AffaireEnCours Then zEdition.Coller()
    End Sub

    Private Sub bt_Coller_Special_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_Coller_Special.ItemClick
        If AffaireEnCours Then zEdition.CollerSpecial()
    End Sub

    Private Sub bt_indiquer_echelle_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_indiquer_echelle.ItemClick
        If AffaireEnCours Then
            zEdition.IndiquerEchelle()
        End If
    End Sub

    ''' <summary>
    ''' All key handling goes through DoKeyDown, so shortcuts behave the same wherever it is called
    ''' from.
    ''' </summary>
    Private Sub frm_Principal_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        DoKeyDown(sender, e)
    End Sub


    Private Sub back_bt_fermer_ItemClick(sender As Object, e As BackstageViewItemEventArgs) Handles back_bt_fermer.ItemClick
        FermerWorkSpace()
    End Sub

    Private Sub back_bt_enregistrer_ItemClick(sender As Object, e As BackstageViewItemEventArgs) Handles back_bt_enregistrer.ItemClick
        ' False saves to the current location; the Save As handler below passes True.
        Enregistrer(False)
    End Sub

    Private Sub back_bt_enregistrer_sous_ItemClick(sender As Object, e As BackstageViewItemEventArgs) Handles back_bt_enregistrer_sous.ItemClick
        Enregistrer(True)
    End Sub

    Private Sub bt_Rotate_Droite_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_Rotate_Droite.ItemClick
        If AffaireEnCours Then
            zEdition.RotateDroit()
        End If
    End Sub

    Private Sub bt_Rotate_Gauche_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_Rotate_Gauche.ItemClick
        If AffaireEnCours Then
            zEdition.RotateGauche()
        End If
    End Sub

    ''' <summary>
    ''' Each change in the brightness editor is applied at once to the plan in the editing zone.
    ''' </summary>
    Private Sub BarEditLuminosite_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles BarEditLuminosite.EditValueChanged
        If AffaireEnCours Then
            zEdition.LuminositePlan()
        End If
    End Sub

    ''' <summary>
    ''' The zoom editor value is forwarded on each change; CalibrerZoom reads it from the editing
    ''' zone side.
    ''' </summary>
    Private Sub BarEditZoom_EditValueChanged(sender As Object, e As EventArgs) Handles BarEditZoom.EditValueChanged
        If AffaireEnCours Then
            zEdition.CalibrerZoom()
        End If
    End Sub

    ''' <summary>
    ''' Stores the caption of the clicked gallery item as the skin option; any exception raised
    ''' while storing it is discarded.
    ''' </summary>
    Private Sub g_SRGBI_GalleryItemClick(sender As Object, e As GalleryItemClickEventArgs) Handles g_SRGBI.GalleryItemClick
        Try
            g_Options.Apparence.Skin = e.Item.Caption
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Any exception raised by the test routine is discarded, so the button never shows an error.
    ''' </summary>
    Private Sub bt_test_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_test.ItemClick
        Try
            If AffaireEnCours Then
                zEdition.ZoneEsquisseAffaire.FaisonsDesTests()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The four multidoc buttons send the current selection under the Envoi kind they name, each
    ''' with an empty second argument.
    ''' </summary>
    Private Sub bt_multidoc_detailPerimetre_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_multidoc_detailPerimetre.ItemClick
        If AffaireEnCours Then zEdition.ZoneEsquisseAffaire.EnvoiDonneesSelectionVersMultidoc(Envoi.DetailPerimetre, "")
    End Sub

    Private Sub bt_multidoc_detailSurface_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_multidoc_detailSurface.ItemClick
        If AffaireEnCours Then zEdition.ZoneEsquisseAffaire.EnvoiDonneesSelectionVersMultidoc(Envoi.DetailSurface, "")
    End Sub

    Private Sub bt_multidoc_perimetre_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_multidoc_perimetre.ItemClick
        If AffaireEnCours Then zEdition.ZoneEsquisseAffaire.EnvoiDonneesSelectionVersMultidoc(Envoi.Perimetre, "")
    End Sub

    Private Sub bt_multidoc_surface_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_multidoc_surface.ItemClick
        If AffaireEnCours Then zEdition.ZoneEsquisseAffaire.EnvoiDonneesSelectionVersMultidoc(Envoi.Surface, "")
    End Sub

    ''' <summary>
    ''' The four copy buttons pass the same Envoi kinds as the multidoc buttons, but the data goes
    ''' to the clipboard instead.
    ''' </summary>
    Private Sub bt_copy_detailPerimetre_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_copy_detailPerimetre.ItemClick
        If AffaireEnCours Then zEdition.ZoneEsquisseAffaire.CopierDonneesSelectionVersPressePapier(Envoi.DetailPerimetre, "")
    End Sub

    Private Sub bt_copy_detailSurface_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_copy_detailSurface.ItemClick
        If AffaireEnCours Then zEdition.ZoneEsquisseAffaire.CopierDonneesSelectionVersPressePapier(Envoi.DetailSurface, "")
    End Sub

    Private Sub bt_copy_perimetre_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_copy_perimetre.ItemClick
        If AffaireEnCours Then zEdition.ZoneEsquisseAffaire.CopierDonneesSelectionVersPressePapier(Envoi.Perimetre, "")
    End Sub

    Private Sub bt_copy_surface_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_copy_surface.ItemClick
        If AffaireEnCours Then zEdition.ZoneEsquisseAffaire.CopierDonneesSelectionVersPressePapier(Envoi.Surface, "")
    End Sub

    Private Sub bt_proprietes_plan_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_proprietes_plan.ItemClick
        If AffaireEnCours Then zEdition.ModifierProprietesPlan()
    End Sub

    Private Sub bt_mesures_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_mesures.ItemClick
        If AffaireEnCours Then zEdition.GestionnaireMesures()
    End Sub

    ''' <summary>
    ''' Starts an email to a fixed contact address through Fonctions.EnvoyerUnEmail, whether or not
    ''' a project is open.
    ''' </summary>
    Private Sub txt_time_to_live_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles txt_time_to_live.ItemClick
        Fonctions.EnvoyerUnEmail("developpement@editeur.example")
    End Sub

    ''' <summary>
    ''' The three reduce buttons change the display level of the layers, details and measures panels
    ''' of the editing zone.
    ''' </summary>
    Private Sub bt_reduire_calques_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_reduire_calques.ItemClick
        If AffaireEnCours Then zEdition.NiveauCalque()
    End Sub

    Private Sub bt_reduire_detail_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_reduire_detail.ItemClick
        If AffaireEnCours Then zEdition.NiveauDetail()
    End Sub

    Private Sub bt_reduire_mesures_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_reduire_mesures.ItemClick
        If AffaireEnCours Then zEdition.NiveauMesures()
    End Sub

    Private Sub bt_masquer_calques_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_masquer_calques.ItemClick
        If AffaireEnCours Then zEdition.MasquerCalques()
    End Sub

    Private Sub bt_ajouter_calque_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_ajouter_calque.ItemClick
        If AffaireEnCours Then zEdition.AjouterUnCalque()
    End Sub

    Private Sub bt_afficher_tout_calque_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_afficher_tout_calque.ItemClick
        If AffaireEnCours Then zEdition.VisibleTousCalques()
    End Sub

    ''' <summary>
    ''' Rebuilds the measures tree from the project in progress; print and the find panel below act
    ''' on that same tree.
    ''' </summary>
    Private Sub bt_refresh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_refresh.ItemClick
        If AffaireEnCours Then zEdition.RefreshArbreMesures()
    End Sub

    Private Sub bt_print_arbre_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_print_arbre.ItemClick
        If AffaireEnCours Then zEdition.ImprimerArbre()
    End Sub

    Private Sub bt_show_findpanel_arbre_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_show_findpanel_arbre.ItemClick
        If AffaireEnCours Then zEdition.AfficherFindPanelArbre()
    End Sub

    ''' <summary>
    ''' A dropped file is opened only when no editing zone exists, so a drop never replaces a
    ''' project that is open.
    ''' </summary>
    Private Sub PrincipalDragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop
        Try
            If zEdition Is Nothing Then
                ' Only the first dropped path is used; any others are ignored.
                Dim files() As String = e.Data.GetData(DataFormats.FileDrop)
                If (files.Count > 0) Then
                    Dim path As String = files(0)
                    ' Extension is compared with exact case, so only the lowercase extension opens
                    ' the file.
                    If New FileInfo(path).Extension = ".plex" Then
                        g_Fenetre_General.DescriptionActionPrincipale("Ouverture : " & path)
                        OuvrirWorkSpace(path)
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PrincipalDragEnter(sender As Object, e As DragEventArgs) Handles Me.DragEnter
        Try
            If zEdition Is Nothing Then
                If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                    ' Without the Copy effect the drop is refused and DragDrop never runs; it is
                    ' granted only when no workspace exists and the data holds files.
                    e.Effect = DragDropEffects.Copy
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "affaire"

    ''' <summary>
    ''' An empty path creates a new project through the creation dialog; a non-empty path loads that
    ''' file. chargerInfos asks the editing zone to show the project page after loading.
    ''' </summary>
    Public Sub OuvrirWorkSpace(Optional ByVal path As String = "", Optional ByVal chargerInfos As Boolean = False)
        Try
            ' An editing zone with AffaireOuverte still False means an open is already under way,
            ' so this call returns without doing anything.
            If zEdition IsNot Nothing Then
                If AffaireOuverte Then
                    ' Opening a different path closes the current project first. The same path is
                    ' refused: an empty path on an unsaved new project asks the user to save, and
                    ' an equal file path reports that it is already open.
                    If path <> zEdition.Affaire.PathSauvegarde Then
                        FermerWorkSpace()
                    Else
                        If path = "" Then
                            MsgBox("Veuillez enregistrer l'affaire en cours.")
                        Else
                            MsgBox("L'affaire est déjà ouverte")
                        End If
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            End If

            Dim NomAffaire As String = ""
            Dim DescriptionAffaire As String = ""


            ' Cancelling the creation dialog ends the call before any workspace is built, so
            ' nothing needs undoing.
            If path = "" Then
                Using form As New frm_Creation_Affaire
                    If form.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        NomAffaire = form.NomAffaire
                        DescriptionAffaire = form.DescriptionAffaire
                    Else
                        Exit Sub
                    End If
                End Using
            End If

            ' The flag is set before ChargementWorkSpace changes the ribbon page, so GererPage
            ' ignores the page changes made during loading.
            ChargementWorkSpaceEnCours = True
            ChargementWorkSpace()
            AfficherProgressPanel()
            Application.DoEvents()

            ' The overlay covers the new editing zone while the project loads; the Finally block
            ' closes it.
            Splash_Handle = ShowOverlayForm(zEdition)

            Dim NouvelAffaireCree As Boolean = True

            Dim A As cls_Sauvegarde = Nothing

            ' A new project gets an empty save path and a title marked as new; only a loaded
            ' project clears NouvelAffaireCree.
            If path = "" Then
                A = New cls_Sauvegarde("")
                A.NomAffaire = NomAffaire
                A.Description = DescriptionAffaire
                TitreAffaire = NomAffaire & " - (Nouvelle affaire)"
            Else
                A = New cls_Sauvegarde(path)
                NouvelAffaireCree = False
            End If

            ' The same cls_Sauvegarde instance goes to the editing zone and to the information
            ' panel, so both show one project.
            zEdition.Affaire = A
            InformationsAffaireEnCours.Affaire = A

            If chargerInfos Then zEdition.GererPage(EnumGestionPage.Affaire)

            ' Once AffaireOuverte is True, a later exception in this method no longer tears down
            ' the editing zone.
            AffaireOuverte = True
            ' For a new project the path is empty, so AjouterAffaireRecente adds no recent entry
            ' until the project is saved.
            AjouterAffaireRecente(path)

            MasquerProgressPanel()

            ChargementWorkSpaceEnCours = False

            ' A new project, or one with no active plan, opens on the project page rather than the
            ' sketch.
            If NouvelAffaireCree = True Or A.ActivePlan Is Nothing Then
                g_RibbonControl.SelectedPage = RibbonPageAffaire
            End If

            g_MonPictureEdit.Refresh()
        Catch ex As Exception
            If ChargementWorkSpaceEnCours Then
                MasquerProgressPanel()
                ChargementWorkSpaceEnCours = False
                ' A workspace built for a project that failed to load is removed so a later open
                ' can start again.
                If zEdition IsNot Nothing AndAlso Not AffaireOuverte Then
                    ' The handle is cleared after closing, so the Finally block does not close the
                    ' same overlay a second time.
                    If Splash_Handle IsNot Nothing Then
                        CloseOverlayForm(Splash_Handle)
                        Splash_Handle = Nothing
                    End If
                    If PanelContainer.Controls.Contains(zEdition) Then PanelContainer.Controls.Remove(zEdition)
                    zEdition.Dispose()
                    zEdition = Nothing
                    RibbonPageCategoryWorkSpace.Visible = False
                End If
            End If
            MessageErreur(ex.Message, "frm_Principal", "OuvrirWorkSpace", MessageBoxIcon.Error, Nothing)
        Finally
            ' Runs on success and on failure, so the overlay never stays over the form.
            If Splash_Handle IsNot Nothing Then
                CloseOverlayForm(Splash_Handle)
                Application.DoEvents()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Builds an empty editing zone that fills PanelContainer, shows the workspace ribbon category
    ''' and resets the command buttons. It assigns no project; OuvrirWorkSpace attaches one right
    ''' after this call, and any exception here is discarded.
    ''' </summary>
    Public Sub ChargementWorkSpace()
        Try

            Application.DoEvents()


            zEdition = New ZoneEdition
            zEdition.Dock = DockStyle.Fill
            PanelContainer.Controls.Add(zEdition)
            zEdition.BringToFront()
            RibbonPageCategoryWorkSpace.Visible = True


            ' Multidoc, copy quantities, undo and redo start disabled, because a newly built zone
            ' has no selection and no history.
            bt_multidoc.Enabled = False
            bt_copier_quantites.Enabled = False
            bt_ReDO.Enabled = False
            bt_UnDO.Enabled = False
            ' Selecting the sketch page passes the page-change guard even while the wait cursor is
            ' shown.
            g_RibbonControl.SelectedPage = RibbonPageEsquisse

            Application.DoEvents()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Closes the project in progress and disposes its editing zone, then shows the home screen.
    ''' With no project in progress, only the home screen is shown.
    ''' </summary>
    Public Sub FermerWorkSpace()
        Try


            ' FermetureWorkSpaceEnCours stays True from here until the Finally block, even when an
            ' exception occurs.
            FermetureWorkSpaceEnCours = True

            If AffaireEnCours Then

                zEdition.FermetureWorkSpace()
                ' The zone's overlay handle is taken over here, so the Finally block closes it
                ' after the zone has been disposed.
                Splash_Handle = zEdition.Splash_Handle

                ' The project is detached from both the zone and the information panel before
                ' disposal, so neither holds it afterwards.
                zEdition.Affaire = Nothing
                InformationsAffaireEnCours.Affaire = Nothing

                zEdition.Dispose()
                zEdition = Nothing
                AffaireOuverte = False
                If PanelContainer.Controls.Contains(zEdition) Then PanelContainer.Controls.Remove(zEdition)

                RibbonPageCategoryWorkSpace.Visible = False
                TitreAffaire = ""

                ' Forces a collection once the zone and project references are dropped, to release
                ' the memory of the closed project.
                GC.Collect()
            End If

            ' The home screen is shown whether or not a project was in progress.
            g_Accueil.Visible = True

        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Principal", "FermerWorkSpace", MessageBoxIcon.Error, Nothing)
        Finally
            CloseOverlayForm(Splash_Handle)

            FermetureWorkSpaceEnCours = False
        End Try

    End Sub

    ''' <summary>
    ''' Moves the given project file to the top of the recent list, adding it if absent. Example:
    ''' with list [B, A], opening A gives [A, B]; opening a new C gives [C, B, A].
    ''' </summary>
    Public Sub AjouterAffaireRecente(ByVal path As String)
        Try
            ' Empty paths and files that do not exist are skipped, so only saved projects on disk
            ' enter the list.
            If path <> String.Empty Then
                If File.Exists(path) Then
                    Dim aff As cls_Affaire = Nothing

                    ' An entry matches only when its name equals the file name without extension
                    ' and its path equals the full path.
                    For Each A As cls_Affaire In g_Affaires.Affaires
                        If A.Nom = IO.Path.GetFileNameWithoutExtension(path) AndAlso A.Path = path Then
                            aff = A
                            Exit For
                        End If
                    Next
                    If aff Is Nothing Then
                        aff = New cls_Affaire(IO.Path.GetFileNameWithoutExtension(path), path, False)
                    ElseIf g_Affaires.Affaires.Contains(aff) Then
                        g_Affaires.Affaires.Remove(aff)
                    End If
                    g_Affaires.Affaires.Insert(0, aff)

                    RefreshAffairesRecentes()
                End If
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Principal", "AjouterAffaireRecente", MessageBoxIcon.Error, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Both recent-project views, on the home screen and in the backstage Open tab, are refreshed
    ''' from g_Affaires; any exception is discarded.
    ''' </summary>
    Friend Sub RefreshAffairesRecentes()
        Try
            g_Accueil.g_AffairesRecentes.AffairesUpdate()
            g_back_Ouvrir.AffairesRecentes1.AffairesUpdate()
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Options"
    ''' <summary>
    ''' Applies the skin stored in the options. An empty value falls back to a fixed default skin,
    ''' which is also written back to the options so the next run reads it directly.
    ''' </summary>
    Public Sub AppliquerOptions()
        Try
            If g_Options.Apparence.Skin <> String.Empty Then
                DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle(g_Options.Apparence.Skin)
            Else
                DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle("Office 2016 Colorful")
                g_Options.Apparence.Skin = "Office 2016 Colorful"
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Principal", "AppliquerOptions", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub
#End Region


    ''' <summary>
    ''' Selects in the editing zone the objects whose GUIDs multidoc sends.
    ''' </summary>
    Public Sub OrdresDeMultidoc(LISTE_ID As List(Of Guid))
        Try
            If AffaireEnCours = True Then
                ' A request that arrives while the zone is loading is dropped, not queued, so
                ' multidoc has to send it again.
                If zEdition.ChargementEnCours = True Then
                    ' ça tombe mal, on patiente tranquillos
                Else
                    zEdition.RealiserSelectionDepuisGUID(LISTE_ID)
                End If
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Principal", "OrdresDeMultidoc", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Tells the editing zone which page set to manage: the sketch ribbon page maps to
    ''' EnumGestionPage.Affaire and the project ribbon page to EnumGestionPage.Plans. Other pages,
    ''' or a page with an empty name, change nothing.
    ''' </summary>
    Public Sub GererPage()
        Try
            ' Does nothing during loading, so OuvrirWorkSpace can switch pages before the project
            ' is attached.
            If ChargementWorkSpaceEnCours Then
                'on attend tranquillou'
            Else
                If g_RibbonControl.SelectedPage IsNot Nothing Then
                    If g_RibbonControl.SelectedPage.Name <> "" Then
                        Select Case g_RibbonControl.SelectedPage.Name
                            Case RibbonPageEsquisse.Name
                                If zEdition IsNot Nothing Then
                                    zEdition.GererPage(EnumGestionPage.Affaire)
                                End If

                            Case RibbonPageAffaire.Name
                                If zEdition IsNot Nothing Then
                                    zEdition.GererPage(EnumGestionPage.Plans)
                                End If
                        End Select
                    End If
                End If
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Principal", "GererPage", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Keyboard shortcuts: Ctrl+S saves, Ctrl+Q closes the project, Escape goes to the sketch zone
    ''' and F1 fits the view.
    ''' </summary>
    Public Sub DoKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try

            ' Modifiers must equal Control exactly, so Ctrl+Shift+S or Ctrl+Alt+Q match no
            ' shortcut.
            If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
                Enregistrer(False)
            ElseIf e.KeyCode = Keys.Q AndAlso e.Modifiers = Keys.Control Then
                If AffaireEnCours Then
                    FermerWorkSpace()
                End If
            ElseIf e.KeyCode = Keys.Escape Then
                If AffaireEnCours Then
                    zEdition.ZoneEsquisseAffaire.KeyDownEscape()
                End If
            ElseIf e.KeyCode = Keys.F1 Then
                If AffaireEnCours Then
                    zEdition.FitViewer()
                End If
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Principal", "DoKeyDown", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the options dialog modal to this form and disposes it when it closes.
    ''' </summary>
    Public Sub LancerOptions()
        Try
            Using form As New frm_Options
                form.ShowDialog(Me)
            End Using

        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Principal", "LancerOptions", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Shows the Caps Lock and Num Lock indicators only while those keys are on, reading the
    ''' keyboard state on each call.
    ''' </summary>
    Public Sub OnIdle(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If My.Computer.Keyboard.CapsLock Then
                lbl_Verr_Maj.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Else
                lbl_Verr_Maj.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            End If

            If My.Computer.Keyboard.NumLock Then
                lbl_Verr_Num.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Else
                lbl_Verr_Num.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Principal", "OnIdle", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Shows a message in the status bar with an icon chosen from its text.
    ''' </summary>
    Friend Sub DescriptionActionPrincipale(ByVal msg As String)
        Try
            ' Only this exact text, trailing space included, gets the save icon; any other message
            ' gets the opening icon.
            If msg = "Enregistrement en cours ... " Then
                lbl_action.ImageOptions.Image = My.Resources.Enregistrer_48
            Else
                lbl_action.ImageOptions.Image = ImageCollection_Actions.Images("ouverture")
            End If
            lbl_action.Caption = msg

        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Principal", "DescriptionActionPrincipale", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The workspace is closed before the general options and the project list are saved.
    ''' FermerWorkSpace handles its own exceptions, so both saves still run when closing fails.
    ''' </summary>
    Friend Sub FermetureGenerale()
        Try
            FermerWorkSpace()
            Options.SauverOptionsGenerales()
            g_Affaires.Save()
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Principal", "Fermeture Générale", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

#Region "ajouté pour nouveau multidoc"
    ' recopie du COde de la Liste Surface

    ''' <summary>
    ''' CLIC GAUCHE = prendre ajouter cette surface a l'esquisse, CLIC DROIT = changer les propriétés 
    ''' </summary>
    Private Sub ItemSurfaceClick(e As DevExpress.XtraGrid.Views.WinExplorer.WinExplorerViewItemClickEventArgs)
        Try
            ' Any mouse button other than left opens the properties editor; the popup is hidden
            ' first so it does not stay over the editor. Exceptions in this handler are discarded.
            If e.MouseInfo.Button = Windows.Forms.MouseButtons.Left Then
                zEdition.PrendreSurface(TryCast(e.ItemInfo.Row.RowKey, cls_Surface))
                popup_liste_surfaces.HidePopup()
            Else
                ' TryCast yields Nothing when the row key is not a cls_Surface, and that Nothing
                ' is passed on to ModifierSurface.
                Dim Surf As cls_Surface = TryCast(e.ItemInfo.Row.RowKey, cls_Surface)
                popup_liste_surfaces.HidePopup()
                zEdition.ModifierSurface(Surf)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' CLIC GAUCHE = prendre ajouter cet perimetre a l'esquisse, CLIC DROIT = changer les propriétés
    ''' </summary>
    Private Sub ItemPerimetreClick(e As DevExpress.XtraGrid.Views.WinExplorer.WinExplorerViewItemClickEventArgs)
        ' Same left and other-button split as the surface list, with cls_Perimetre row keys and
        ' the perimeter popup.
        If e.MouseInfo.Button = Windows.Forms.MouseButtons.Left Then
            zEdition.PrendrePerimetre(TryCast(e.ItemInfo.Row.RowKey, cls_Perimetre))
            popup_liste_perimetre.HidePopup()
        Else
            Dim Perimetre As cls_Perimetre = TryCast(e.ItemInfo.Row.RowKey, cls_Perimetre)
            popup_liste_perimetre.HidePopup()
            zEdition.ModifierPerimetre(Perimetre)
        End If
    End Sub
    ''' <summary>
    ''' CLIC GAUCHE = prendre ajouter cet detail a l'esquisse, CLIC DROIT = changer les propriétés
    ''' </summary>
    Private Sub ItemDistanceClick(e As DevExpress.XtraGrid.Views.WinExplorer.WinExplorerViewItemClickEventArgs)
        ' Same split for distances; this method is reached through explorer_list_dist_ItemClick,
        ' which calls it only while a project is in progress.
        If e.MouseInfo.Button = Windows.Forms.MouseButtons.Left Then
            zEdition.PrendreDistance(TryCast(e.ItemInfo.Row.RowKey, cls_Distance))
            popup_liste_distances.HidePopup()
        Else
            Dim Dist As cls_Distance = TryCast(e.ItemInfo.Row.RowKey, cls_Distance)
            popup_liste_distances.HidePopup()
            zEdition.ModifierDistance(Dist)
        End If
    End Sub

    ''' <summary>
    ''' Counter list click: left button takes the counter into the sketch, any other button edits
    ''' it, and the popup is hidden in both cases.
    ''' </summary>
    Private Sub explorer_list_compteurs_ItemClick(sender As Object, e As DevExpress.XtraGrid.Views.WinExplorer.WinExplorerViewItemClickEventArgs) Handles explorer_list_compteurs.ItemClick
        If e.MouseInfo.Button = Windows.Forms.MouseButtons.Left Then
            zEdition.PrendreCompteur(TryCast(e.ItemInfo.Row.RowKey, cls_Compteur))
            popup_liste_Compteurs.HidePopup()
        Else
            Dim compteur As cls_Compteur = TryCast(e.ItemInfo.Row.RowKey, cls_Compteur)
            popup_liste_Compteurs.HidePopup()
            zEdition.ModifierCompteur(compteur)
        End If
    End Sub
#End Region

End Class

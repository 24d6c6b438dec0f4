Imports System.IO

''' <summary>
''' The drawing jobs through the main window: ribbon commands (PerformClick), the program's dialogs answered from a
''' timer, and mouse presses raised on the plan viewer at document points of a plan the test makes (800 x 600 px).
''' </summary>
Public Class DessinTests

    ''' <summary>A click on the plan: the pointer comes over the point, then presses and releases there.</summary>
    Private Shared Sub Clic(x As Integer, y As Integer)
        Dim p = Vue(x, y)
        Souris(g_MonPictureEdit, "Move", p, MouseButtons.None)
        Souris(g_MonPictureEdit, "Down", p)
        Souris(g_MonPictureEdit, "Up", p)
    End Sub

    ''' <summary>A key pressed on a control (the plan, a dialog), as Windows raises it for the user.</summary>
    Private Shared Sub Touche(c As Control, k As Keys)
        c.GetType().GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {New KeyEventArgs(k)})
    End Sub

    ''' <summary>A press at (x1, y1), a drag to (x2, y2) and the release there.</summary>
    Private Shared Sub Glisser(x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer)
        Souris(g_MonPictureEdit, "Down", Vue(x1, y1))
        Souris(g_MonPictureEdit, "Move", Vue((x1 + x2) \ 2, (y1 + y2) \ 2))
        Souris(g_MonPictureEdit, "Move", Vue(x2, y2))
        Souris(g_MonPictureEdit, "Up", Vue(x2, y2))
    End Sub

    ''' <summary>The scale taken with the ribbon's tool: a line dragged from (100,100) to (500,100) (400 px), said to be
    ''' 4000 mm in frm_Echelle, so 10 mm per px. Returns the length in px the dialog showed.</summary>
    Private Shared Function Echelle(f As frm_Principal) As String
        Dim montre As String = Nothing
        f.bt_echelle.PerformClick()
        Using Repondre(Of frm_Echelle)(Sub(d)
                                           montre = d.txt_info_distance.Text
                                           d.txt_size_echelle.Text = "4000"
                                           Appuyer(d.buttons, "valider")
                                       End Sub)
            Glisser(100, 100, 500, 100)
        End Using
        Return montre
    End Function

    ''' <summary>A scaled plan (AffaireAvecPlan, Echelle) and a new measure named nom through the ribbon button and
    ''' frm_Nouvelle_Mesure. Returns the job's drawing zone.</summary>
    Private Shared Function NouvelleMesure(f As frm_Principal, bouton As DevExpress.XtraBars.BarButtonItem, nom As String) As ZoneEdition
        Dim z = AffaireAvecPlan(f)
        Echelle(f)
        Using Repondre(Of frm_Nouvelle_Mesure)(Sub(d)
                                                   d.txt_nom.Text = nom
                                                   Appuyer(d.ui_buttons, "valider")
                                               End Sub)
            bouton.PerformClick()
        End Using
        Return z
    End Function

    ''' <summary>A scaled plan with the surface "Dalle" drawn as a rectangle dragged from (100,100) to (500,300).</summary>
    Private Shared Function Dalle(f As frm_Principal) As cls_Polygone
        Dim z = NouvelleMesure(f, f.bt_surface, "Dalle")
        Glisser(100, 100, 500, 300)
        Return Assert.IsType(Of cls_Polygone)(Assert.Single(z.CalqueEnCours.Formes))
    End Function

    <Fact>
    Public Sub NouvelleAffaire_CreeLEspaceDeTravail()
        Dim f = Principal()
        Try
            Dim z = NouvelleAffaire(f)
            Assert.True(f.AffaireEnCours)
            Assert.True(Directory.Exists(Path.Combine(z.Affaire.PathWorkSpace, "Plans")))
            Assert.Empty(z.Affaire.Plans)
            Assert.Empty(Messages)
        Finally
            Fermer(f)
        End Try
    End Sub

    <Fact>
    Public Sub AjouterPlan_ImporteEnJpegEtLAffiche()
        Dim f = Principal()
        Try
            Dim z = AffaireAvecPlan(f)
            Dim plan = Assert.Single(z.Affaire.Plans)
            Assert.Equal("plan", plan.Nom)
            Assert.Same(plan, z.PlanEnCours)
            Using img = Image.FromFile(Path.Combine(z.Affaire.PathWorkSpace, "Plans", "plan.jpg"))
                Assert.Equal(Imaging.ImageFormat.Jpeg.Guid, img.RawFormat.Guid)
                Assert.Equal(New Size(800, 600), img.Size)
            End Using
            Assert.Equal(800, g_MonPictureEdit.PageWidth)
            Assert.Equal(1.0, g_MonPictureEdit.Zoom)
            Assert.Empty(Messages)
        Finally
            Fermer(f)
        End Try
    End Sub

    <Fact>
    Public Sub Echelle_ParDeuxPointsEtLongueurReelle()
        Dim f = Principal()
        Try
            Dim z = AffaireAvecPlan(f)
            Assert.Equal("400", Echelle(f))
            ' 4000 mm / 400 px = 10 mm per px: 400 px are 4 m.
            Assert.Equal(10.0!, z.PlanEnCours.Echelle.Echelle)
            Assert.Same(z.PlanEnCours.Echelle, g_Echelle)
            Assert.Equal(4.0!, g_Echelle.ConvertToMetres(400))
            Assert.Equal(ModeDessin.Null, z.ModeDessinEnCours)
            Assert.Empty(Messages)
        Finally
            Fermer(f)
        End Try
    End Sub

    <Fact>
    Public Sub IndiquerEchelle_RatioSelonLaResolutionDuPlan()
        Dim f = Principal()
        Try
            Dim z = AffaireAvecPlan(f)
            ' libgdiplus writes JPEGs without a density, where Windows keeps the source's: the imported plan is given
            ' 254 dpi in its JFIF header (units at byte 13, densities at 14 and 16), then opened again. At 254 dpi a
            ' pixel is 0.1 mm on paper, so 10 mm on site at 1:100.
            Dim jpg = Path.Combine(z.Affaire.PathWorkSpace, "Plans", "plan.jpg")
            Dim octets = File.ReadAllBytes(jpg)
            octets(13) = 1 : octets(14) = 0 : octets(15) = 254 : octets(16) = 0 : octets(17) = 254
            File.WriteAllBytes(jpg, octets)
            Souris(z.GridControl_Plans, "DoubleClick", New Point(20, 20))
            Attendre()
            ' Enter with no ratio is refused; Escape then cancels.
            Using Repondre(Of frm_Echelle_Bis)(Sub(d)
                                                   Touche(d, Keys.Enter)
                                                   Touche(d, Keys.Escape)
                                               End Sub)
                f.bt_indiquer_echelle.PerformClick()
            End Using
            Assert.Equal("Valeur échelle nulle: Veuillez indiquer la valeur de l'échelle", Assert.Single(Messages))
            Assert.Null(z.PlanEnCours.Echelle)
            Messages.Clear()
            Dim montre As String() = Nothing
            Using Repondre(Of frm_Echelle_Bis)(Sub(d)
                                                   d.txt_echelle.Text = "100"
                                                   montre = {d.txt_long_px.Text, d.txt_long_reel.Text, d.txt_large_px.Text, d.txt_large_reel.Text}
                                                   Touche(d, Keys.Enter)
                                               End Sub)
                f.bt_indiquer_echelle.PerformClick()
            End Using
            ' 800 x 600 px at 10 mm per px: 8 m x 6 m.
            Assert.Equal({"800 px", "8 m", "600 px", "6 m"}, montre)
            Assert.Same(z.PlanEnCours.Echelle, g_Echelle)
            Assert.Equal(5.0!, g_Echelle.ConvertToMetres(500))
            Assert.True(z.Affaire.Modifiee)
            Assert.Empty(Messages)
        Finally
            Fermer(f)
        End Try
    End Sub

    <Fact>
    Public Sub Surface_RectangleDe400Sur200px()
        Dim f = Principal()
        Try
            Dim poly = Dalle(f)
            ' 400 x 200 px at 10 mm/px: 4 m x 2 m = 8 m², perimeter 2 x (4 + 2) = 12 m.
            Assert.Equal({100, 500, 500, 100}, poly.MesPts.Select(Function(p) p.x_Position_Document))
            Assert.Equal({100, 100, 300, 300}, poly.MesPts.Select(Function(p) p.y_Position_Document))
            Assert.Equal(8.0!, poly.SurfaceBrute)
            Assert.Equal(12.0!, poly.FormePerimetre)
            Dim s = Assert.Single(f.zEdition.Affaire.Surfaces)
            Assert.Equal("Dalle", s.Nom)
            Assert.Equal(8.0, s.MesurePrincipale)
            ' Four corners clicked, then Enter with no move: all four stay, 2 m x 1 m = 2 m².
            For Each p In {New Point(100, 400), New Point(300, 400), New Point(300, 500), New Point(100, 500)}
                Clic(p.X, p.Y)
            Next
            Touche(g_MonPictureEdit, Keys.Enter)
            Dim clique = Assert.IsType(Of cls_Polygone)(f.zEdition.CalqueEnCours.Formes(1))
            Assert.Equal(4, clique.MesPts.Count)
            Assert.Equal(2.0!, clique.SurfaceBrute)
            Assert.Empty(Messages)
        Finally
            Fermer(f)
        End Try
    End Sub

    <Fact>
    Public Sub Calques_AjouteParLeRubanSupprimeParLeMenuDuPlan()
        Dim f = Principal()
        Try
            Dim z = AffaireAvecPlan(f)
            Dim plan = z.PlanEnCours
            f.bt_ajouter_calque.PerformClick()
            Assert.Equal({"Calque par défaut", "Calque 1"}, plan.Calques.Select(Function(c) c.Nom))
            Assert.Same(plan.Calques(1), z.CalqueEnCours)
            ' A right click on the plan opens its menu, whose calque list has a Supprimer button on each row but the first.
            Dim ze = z.ZoneEsquisseAffaire
            Souris(g_MonPictureEdit, "Down", Vue(700, 50), MouseButtons.Right)
            Souris(g_MonPictureEdit, "Up", Vue(700, 50), MouseButtons.Right)
            Attendre()
            ze.popup_Vide.HidePopup()
            Dim grille = ze.GridControl_PopUpCalques, lignes = ze.GridView_PopUpCalques
            Dim y = Enumerable.Range(0, grille.ClientSize.Height).First(Function(i)
                                                                          Souris(grille, "Down", New Point(5, i))
                                                                          Return lignes.GetSelectedRows().SequenceEqual({1})
                                                                      End Function) + 5
            Dim ok = DevExpress.XtraEditors.XtraMessageBox.Reponse
            DevExpress.XtraEditors.XtraMessageBox.Reponse = Function(texte, titre) If(titre = "[ Supprimer le calque ]", DialogResult.Yes, ok(texte, titre))
            Souris(grille, "Down", New Point(grille.ClientSize.Width - 3, y))
            Souris(grille, "Up", New Point(grille.ClientSize.Width - 3, y))
            Assert.Same(Assert.Single(plan.Calques), z.CalqueEnCours)
            Assert.True(z.Affaire.Modifiee)
            ' The first calque, now active, is spared: the measure panel's Supprimer does nothing.
            ze.GestionnaireMesures.bt_suppr_calque_actif.PerformClick()
            Assert.Single(plan.Calques)
            Assert.Empty(Messages)
        Finally
            Fermer(f)
        End Try
    End Sub

    <Fact>
    Public Sub Deduction_CarreDe1m2DansLaSurface()
        Dim f = Principal()
        Try
            Dim poly = Dalle(f)
            f.zEdition.ZoneEsquisseAffaire.bt_add_deduction.PerformClick()
            ' A 100 x 100 px square inside, closed by a click on its first point: 1 m x 1 m = 1 m², net 8 - 1 = 7 m².
            For Each p In {New Point(200, 150), New Point(300, 150), New Point(300, 250), New Point(200, 250), New Point(200, 150)}
                Clic(p.X, p.Y)
            Next
            Dim d = Assert.Single(poly.Deductions)
            Assert.Equal(4, d.MesPts.Count)
            Assert.Equal(1.0!, d.Surface)
            Assert.Equal(8.0!, poly.SurfaceBrute)
            Assert.Equal(7.0!, poly.SurfaceNette)
            Assert.Equal(7.0, f.zEdition.Affaire.Surfaces(0).MesurePrincipale)
            Assert.Equal(ModeDessin.Null, f.zEdition.ModeDessinEnCours)
            ' A second square, its four corners clicked, then Enter with no move: 1 m² more, and the job is modified.
            f.zEdition.Affaire.Modifiee = False
            f.zEdition.ZoneEsquisseAffaire.bt_add_deduction.PerformClick()
            For Each p In {New Point(350, 150), New Point(450, 150), New Point(450, 250), New Point(350, 250)}
                Clic(p.X, p.Y)
            Next
            Touche(g_MonPictureEdit, Keys.Enter)
            Assert.Equal(4, poly.Deductions(1).MesPts.Count)
            Assert.Equal(6.0!, poly.SurfaceNette)
            Assert.True(f.zEdition.Affaire.Modifiee)
            Assert.Empty(Messages)
        Finally
            Fermer(f)
        End Try
    End Sub

    <Fact>
    Public Sub Perimetre_ContourFermeParClics()
        Dim f = Principal()
        Try
            Dim z = NouvelleMesure(f, f.bt_Perimetre, "Plinthe")
            ' The 400 x 200 px rectangle clicked corner by corner, closed on its first point: 4 + 2 + 4 + 2 = 12 m.
            For Each p In {New Point(100, 100), New Point(500, 100), New Point(500, 300), New Point(100, 300), New Point(100, 100)}
                Clic(p.X, p.Y)
            Next
            Dim c = Assert.IsType(Of cls_Contour)(Assert.Single(z.CalqueEnCours.Formes))
            Assert.True(c.ContourClos)
            Assert.Equal(4, c.MesPts.Count)
            Assert.Equal(12.0!, c.PerimetreBrut)
            Assert.Equal(12.0, Assert.Single(z.Affaire.Perimetres).MesurePrincipale)
            ' Three points clicked, then Enter with no move: an open line of 4 + 1 = 5 m through all three.
            For Each p In {New Point(100, 400), New Point(500, 400), New Point(500, 500)}
                Clic(p.X, p.Y)
            Next
            Touche(g_MonPictureEdit, Keys.Enter)
            Dim ouvert = Assert.IsType(Of cls_Contour)(z.CalqueEnCours.Formes(1))
            Assert.Equal(3, ouvert.MesPts.Count)
            Assert.Equal(5.0!, ouvert.PerimetreBrut)
            Assert.Empty(Messages)
        Finally
            Fermer(f)
        End Try
    End Sub

    <Fact>
    Public Sub Distance_SegmentDe500px()
        Dim f = Principal()
        Try
            Dim z = NouvelleMesure(f, f.bt_distance, "Cote")
            ' From (100,100) to (400,500): 300 and 400 px apart, so 500 px = 5 m.
            Glisser(100, 100, 400, 500)
            Dim seg = Assert.IsType(Of cls_Segment)(Assert.Single(z.CalqueEnCours.Formes))
            Assert.Equal(500.0!, seg.DistancePx)
            Assert.Equal(5.0!, seg.DistanceReelle)
            Assert.Equal(5.0, Assert.Single(z.Affaire.Distances).MesurePrincipale)
            Assert.Empty(Messages)
        Finally
            Fermer(f)
        End Try
    End Sub

    <Fact>
    Public Sub Compteur_TroisTampons()
        Dim f = Principal()
        Try
            Dim z = AffaireAvecPlan(f)
            Using Repondre(Of frm_Nouveau_Compteur)(Sub(d)
                                                        d.txt_nom.Text = "Prises"
                                                        Appuyer(d.ui_buttons, "valider")
                                                    End Sub)
                f.bt_Compteur.PerformClick()
            End Using
            ' Three clicks put three stamps: the counter counts 3.
            Clic(150, 150) : Clic(300, 200) : Clic(450, 250)
            Dim cpt = Assert.Single(z.Affaire.Compteurs)
            Assert.Equal("Prises", cpt.Nom)
            Assert.Equal(3, cpt.NbFormes)
            Assert.Equal(3.0, cpt.MesurePrincipale)
            Assert.Equal(3, z.CalqueEnCours.Formes.OfType(Of cls_Tampon)().Count())
            Assert.Empty(Messages)
        Finally
            Fermer(f)
        End Try
    End Sub

End Class

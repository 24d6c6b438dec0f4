Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes

''' <summary>
''' The job summary window (frm_Mesures_Affaire), opened by the ribbon's "Quantités" (bt_mesures), on a job the
''' test builds and loads as the program opens a saved one (cls_Sauvegarde.PreparerSauvegarde, then zEdition.Affaire):
''' plans RDC and Etage (scale 10 mm per px, so 100 px = 1 m), a surface measure "Dalle" (Séjour 4 x 3 m less 1 m² on
''' RDC, Chambre 2 x 2 m less 1 m² on Etage) and a perimeter measure "Plinthe" (Mur, 5 m + 0.5 m open, layer Cloisons).
''' </summary>
Public Class MesuresAffaireTests

    Private Shared ReadOnly Sejour As Guid = Guid.NewGuid(), Chambre As Guid = Guid.NewGuid()

    Private Shared Function Pts(ParamArray c As Integer()) As XElement
        Return <Points><%= From i In Enumerable.Range(0, c.Length \ 2) Select <Point x_Position_Document=<%= c(2 * i) %> y_Position_Document=<%= c(2 * i + 1) %>/> %></Points>
    End Function

    Private Shared Function Carre(x As Integer, y As Integer, l As Integer, h As Integer) As XElement
        Return Pts(x, y, x + l, y, x + l, y + h, x, y + h)
    End Function

    ''' <summary>A new job (the main window's command), its two plan images in its Plans folder, then the job's data
    ''' read by the program's loader and shown (RDC is the active plan).</summary>
    Private Shared Function Chantier(f As frm_Principal) As ZoneEdition
        Dim z = NouvelleAffaire(f, "Chantier")
        For Each nom In {"RDC", "Etage"}
            File.Copy(PlanImage(800, 600, ".jpg"), Path.Combine(z.Affaire.PathWorkSpace, "Plans", nom & ".jpg"))
        Next
        Dim style = <s Opacity_Contour="255" Opacity_Remplissage="100" Color_Contour="-16776961" Color_Remplissage="-16776961" Size="3" AfficherLegende="false" Visible="true" StyleRemplissage="0"/>.Attributes()
        z.Affaire.PreparerSauvegarde(
            <Sauvegarde Date="2026-12-14" NomAffaire="Chantier" Version="1">
                <Description/>
                <Mesures><Surface Nom="Dalle"><%= style %></Surface><Perimetre Nom="Plinthe"><%= style %></Perimetre></Mesures>
                <Plans>
                    <Plan Nom="RDC" FileName="RDC.jpg" ActivePlan="true">
                        <Calques>
                            <Calque Nom="Calque par défaut" Visible="true" ActiveCalque="true"><Formes>
                                    <Polygone MesureID="Dalle" Description="Séjour" FormeID=<%= Sejour %> Localisation="Zone A"><%= Carre(100, 100, 400, 300) %>
                                        <Deductions><Deduction><%= Carre(200, 200, 100, 100) %></Deduction></Deductions></Polygone>
                                </Formes></Calque>
                            <Calque Nom="Cloisons" Visible="true" ActiveCalque="false"><Formes>
                                    <Contour MesureID="Plinthe" Description="Mur" ContourClos="false" FormeID=<%= Guid.NewGuid() %> Localisation="Zone B"><%= Pts(100, 500, 600, 500, 600, 550) %><Ouvertures/></Contour>
                                </Formes></Calque>
                        </Calques>
                        <Echelle Scale="10"/>
                    </Plan>
                    <Plan Nom="Etage" FileName="Etage.jpg" ActivePlan="false">
                        <Calques>
                            <Calque Nom="Calque par défaut" Visible="true" ActiveCalque="true"><Formes>
                                    <Polygone MesureID="Dalle" Description="Chambre" FormeID=<%= Chambre %> Localisation="Zone B"><%= Carre(100, 100, 200, 200) %>
                                        <Deductions><Deduction><%= Carre(150, 150, 100, 100) %></Deduction></Deductions></Polygone>
                                </Formes></Calque>
                        </Calques>
                        <Echelle Scale="10"/>
                    </Plan>
                </Plans>
            </Sauvegarde>)
        z.Affaire = z.Affaire
        Attendre()
        Return z
    End Function

    ''' <summary>The summary window opened by bt_mesures; the action runs on it once it is shown (modal).</summary>
    Private Shared Sub Recapitulatif(f As frm_Principal, action As Action(Of frm_Mesures_Affaire))
        Using Repondre(Of frm_Mesures_Affaire)(Sub(m)
                                                   ' The list page, every element of the job.
                                                   m.bt_liste.PerformClick()
                                                   If Not m.bt_afficher_tout.Down Then m.bt_afficher_tout.PerformClick()
                                                   action(m)
                                               End Sub)
            f.bt_mesures.PerformClick()
        End Using
    End Sub

    ''' <summary>A tree's nodes in tree order, one line each: indent by level, then the columns' values joined by "|".</summary>
    Private Shared Function Lignes(arbre As TreeList, ParamArray colonnes As TreeListColumn()) As String
        Dim res As New List(Of String)
        Dim parcourir As Action(Of TreeListNodes) = Nothing
        parcourir = Sub(ns)
                        For Each n In ns
                            res.Add(New String(" "c, n.Level) & String.Join("|", colonnes.Select(Function(c) Convert.ToString(n(c), CultureInfo.InvariantCulture))))
                            parcourir(n.Nodes)
                        Next
                    End Sub
        parcourir(arbre.Nodes)
        Return String.Join(vbLf, res)
    End Function

    ''' <summary>The user's click on the shown row whose column holds texte (found by the tree's hit test); the pointer
    ''' stays over it.</summary>
    Private Shared Sub Cliquer(arbre As TreeList, colonne As TreeListColumn, texte As String)
        Dim y = Enumerable.Range(0, arbre.ClientSize.Height).First(Function(i)
                                                                      Dim n = arbre.CalcHitInfo(New Point(60, i)).Node
                                                                      Return n IsNot Nothing AndAlso CStr(n(colonne)) = texte
                                                                  End Function) + 3
        Cursor.Position = arbre.PointToScreen(New Point(60, y))
        Attendre(50)
        Souris(arbre, "Down", New Point(60, y))
        Souris(arbre, "Up", New Point(60, y))
    End Sub

    <Fact>
    Public Sub Recapitulatif_ListeParMesurePlanCalqueEtLocalisation()
        Dim f = Principal()
        Try
            Chantier(f)
            Dim listes As New List(Of String)
            Recapitulatif(f, Sub(m)
                                 For Each bouton In {m.bt_Mesures, m.bt_Plans, m.bt_calques, m.bt_localisation}
                                     bouton.PerformClick()
                                     listes.Add(Lignes(m.tree_Liste, m.tree_liste_libelle, m.tree_liste_Qt, m.tree_liste_surface, m.tree_liste_perimetre))
                                 Next
                                 m.Close()
                             End Sub)
            Assert.Equal({
"Dalle|2|14|22
 RDC|1|11|14
  Séjour|1|11|14
 Etage|1|3|8
  Chambre|1|3|8
Plinthe|1|0|5.5
 RDC|1|0|5.5
  Mur|1|0|5.5",
"RDC|2|11|19.5
 Dalle|1|11|14
  Séjour|1|11|14
 Plinthe|1|0|5.5
  Mur|1|0|5.5
Etage|1|3|8
 Dalle|1|3|8
  Chambre|1|3|8",
"Calque par défaut|2|14|22
 RDC|1|11|14
  Séjour|1|11|14
 Etage|1|3|8
  Chambre|1|3|8
Cloisons|1|0|5.5
 RDC|1|0|5.5
  Mur|1|0|5.5",
"Zone A|1|11|14
 RDC|1|11|14
  Séjour|1|11|14
Zone B|2|3|13.5
 RDC|1|0|5.5
  Mur|1|0|5.5
 Etage|1|3|8
  Chambre|1|3|8"}.Select(Function(t) t.Replace(vbCr, "")), listes)
            Assert.Empty(Messages)
        Finally
            Fermer(f)
        End Try
    End Sub

    <Fact>
    Public Sub Recapitulatif_DoubleClicSurUnTraceDeLaListeParPlan_LeSelectionneSurSonPlan()
        Dim f = Principal()
        Try
            Dim z = Chantier(f)
            Assert.Equal("RDC", z.PlanEnCours.Nom)
            Dim choisir = Sub(libelle As String)
                              Recapitulatif(f, Sub(m)
                                                   m.bt_Plans.PerformClick()
                                                   m.bt_niveau3.PerformClick()
                                                   Attendre()
                                                   Dim arbre = m.tree_Liste
                                                   ' The shape's row: the user clicks it, then double-clicks.
                                                   Cliquer(arbre, m.tree_liste_libelle, libelle)
                                                   arbre.GetType().GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(arbre, {EventArgs.Empty})
                                                   ' A double-click that selects nothing leaves the window open: the test closes it, then fails.
                                                   If m.DialogResult = DialogResult.None Then m.Close()
                                               End Sub)
                              Attendre()
                          End Sub
            choisir("Chambre")
            ' The window closed on the double-click, and the shape is selected on its plan, now shown.
            Assert.Empty(Application.OpenForms.OfType(Of frm_Mesures_Affaire)())
            Assert.Equal("Etage", z.PlanEnCours.Nom)
            Assert.Equal(Chambre, Assert.Single(z.ZoneEsquisseAffaire.FormesSelectionnees.Formes).FormeID)
            Assert.Empty(Messages)
            ' RDC was left with its second calque, Cloisons, active. Picking "Séjour" makes its first calque active, so
            ' the measure panel's Supprimer, which spares the first calque, is off and a click on it does nothing.
            Dim rdc = z.Affaire.Plans.First(Function(p) p.Nom = "RDC")
            rdc.SetCalqueActif(rdc.Calques(1))
            choisir("Séjour")
            Assert.Same(rdc.Calques(0), z.CalqueEnCours)
            z.ZoneEsquisseAffaire.GestionnaireMesures.bt_suppr_calque_actif.PerformClick()
            Assert.Equal(2, rdc.Calques.Count)
            Assert.Empty(Messages)
        Finally
            Fermer(f)
        End Try
    End Sub

    <Fact>
    Public Sub Recapitulatif_GroupeParLocalisation_LeDetailDUnPlanNeMontreQueLesTracesDuLieu()
        Dim f = Principal()
        Try
            Chantier(f)
            Dim annexe = "", detail = ""
            Recapitulatif(f, Sub(m)
                                 m.bt_groupe.PerformClick()
                                 m.bt_localisation.PerformClick()
                                 ' What a click on the tile "Zone B" does, then a click on the plan RDC in the second tree.
                                 m.ListerAnnexes(m.SourceDescription.Single(Function(r) r.Libelle = "Zone B"))
                                 m.tree_Annexe.ExpandAll()
                                 Attendre()
                                 Cliquer(m.tree_Annexe, m.treecol_Libelle_annexe, "RDC")
                                 annexe = Lignes(m.tree_Annexe, m.treecol_Libelle_annexe, m.treecol_qt_annexe, m.treecol_surface_annexe, m.treecol_perimetre_annexe)
                                 detail = Lignes(m.tree_Details, m.treecol_Libelle_detail, m.treecol_Surface_detail, m.treecol_Perimetre_detail)
                                 m.Close()
                             End Sub)
            Assert.Equal("Zone B|2|3|13.5" & vbLf & " RDC|1|0|5.5" & vbLf & " Etage|1|3|8", annexe)
            ' Séjour (Dalle, on RDC) lies in Zone A: it is not in the detail.
            Assert.Equal("Plinthe|0|5.5" & vbLf & " Mur|0|5.5", detail)
            Assert.Empty(Messages)
        Finally
            Fermer(f)
        End Try
    End Sub

    <Fact>
    Public Sub ArbreDesMesures_RechercherNeMontreQueLesNoeudsTrouves()
        Dim f = Principal()
        Try
            Dim z = Chantier(f)
            Dim arbre = z.ZoneEsquisseAffaire.GestionnaireMesures.tree_Donnees
            Dim nom = z.ZoneEsquisseAffaire.GestionnaireMesures.col_Nom
            Dim montrees = Function() String.Join("|", Enumerable.Range(0, arbre.ClientSize.Height).Select(Function(y) arbre.CalcHitInfo(New Point(60, y)).Node).Where(Function(n) n IsNot Nothing).Distinct().Select(Function(n) CStr(n(nom))))
            arbre.ExpandAll()
            Const toutes = "Calque par défaut|Dalle|Séjour|Cloisons|Plinthe|Mur"
            Assert.Equal(toutes, montrees())
            f.bt_show_findpanel_arbre.PerformClick()
            arbre.Controls.OfType(Of TextBox)().Single().Text = "PLINTHE"
            Attendre()
            ' The measure found, and its layer above it.
            Assert.Equal("Cloisons|Plinthe", montrees())
            f.bt_show_findpanel_arbre.PerformClick()
            Attendre()
            Assert.False(arbre.IsFindPanelVisible)
            Assert.Equal(toutes, montrees())
            Assert.Empty(Messages)
        Finally
            Fermer(f)
        End Try
    End Sub

    <Fact>
    Public Sub Mesure_CompteSesDeductions()
        Dim f = Principal()
        Try
            Dim dalle = Chantier(f).Affaire.MesureParNom("Dalle")
            ' One deduction in each of its two zones, and no opening.
            Assert.Equal(2, dalle.NbDeductions)
            Assert.Equal(0, dalle.NbOuvertures)
        Finally
            Fermer(f)
        End Try
    End Sub

End Class

' Shows the layers, measures and shapes of the current plan in a DevExpress tree list and keeps
' that tree in step with the drawing zone held in ZoneMere. SetPlan builds a cls_Arbre from the
' plan and binds its Noeuds list to tree_Donnees, and a tree node's Id is used throughout as the
' index into MonAbre.Noeuds. Row clicks, editor clicks and editor openings all go through
' ItemClick, which changes the active layer and the shape selection in ZoneMere, then refreshes
' the tree and the picture. A right mouse-up goes to DoMouseUp, which picks a context menu and
' sets TypeColonne; the copy and export menu buttons read TypeColonne to choose between surface
' and perimeter values. Layer buttons call into ZoneMere, then rebuild the tree through SetPlan,
' which also calls ActiveCalqueChanged to set which layer buttons are enabled.
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraEditors.Repository

Public Class GestionnaireMesures

    ''' <summary>
    ''' Owner zone that supplies the current plan, the active layer, the drawing mode and the shape
    ''' selection. Nearly every handler dereferences it, so it must be set before the user can
    ''' interact with the tree.
    ''' </summary>
    Public Property ZoneMere As ZoneEsquisse
    ''' <summary>
    ''' Tree model built by SetPlan and bound as the tree's data source. Handlers look up the node
    ''' behind a tree row with MonAbre.Noeuds(node.Id). RefreshMesures(False) sets it to Nothing
    ''' until the next SetPlan.
    ''' </summary>
    Public Property MonAbre As cls_Arbre

    'Gestion des clicks d'editeur de bouton
    Private WithEvents emptyEditor As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    ''' <summary>
    ''' Holds the column (surface or perimeter) that the last right-click popup was opened on.
    ''' DoMouseUp writes it, and the four popup buttons bt_copier, bt_copier_detail, bt_multidoc and
    ''' bt_detail_multidoc read it to pick the Envoi value.
    ''' </summary>
    Private _TypeColonne As EnumTypeColonne
    Public Enum EnumTypeColonne
        Surface
        Perimetre
    End Enum

    Public Property TypeColonne As EnumTypeColonne
        Get
            Return Me._TypeColonne
        End Get
        Set(value As EnumTypeColonne)
            Me._TypeColonne = value
        End Set
    End Property
    ''' <summary>
    ''' InitializeComponent runs first because it creates tree_Donnees, which the editor
    ''' registration below needs.
    ''' </summary>
    Public Sub New()
        Try
            'Gestionnaire mesures 
            InitializeComponent()

            ' Sets the shared g_Image_Calque to the layer image from the resources.
            g_Image_Calque = My.Resources.layer

            'Gestionnaire d'autre types d'editeurs:
            Me.emptyEditor = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
            ' With no buttons and text editing disabled, this editor draws an empty cell that
            ' cannot be edited. CustomNodeCellEdit gives it to cells whose value does not apply to
            ' the node.
            Me.emptyEditor.Buttons.Clear()
            Me.emptyEditor.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
            ' The editor must be in the tree's RepositoryItems before it can be assigned to
            ' individual cells.
            tree_Donnees.RepositoryItems.Add(Me.emptyEditor)
        Catch ex As Exception
            ' A failure here is reported to the user and not rethrown, so the control is still
            ' created, possibly with the blank editor missing.
            Fonctions.MessageErreur(ex.Message, "Constructeur", "GestionnaireMesures", MessageBoxIcon.Error, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' Buttons in the perimeter cell act on the single selected node, not on the cell that holds
    ''' the button. The action is chosen by the literal button caption: "multidoc" exports and
    ''' "copy" copies. With zero or several rows selected nothing happens, and any exception is
    ''' swallowed.
    ''' </summary>
    Private Sub rep_ExportPerimetre_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles rep_ExportPerimetre.ButtonPressed
        Try
            Dim selection = tree_Donnees.Selection
            If selection.Count = 1 Then
                Select Case e.Button.Caption
                    Case "multidoc"
                        EnvoiDonneesMultidoc(Me.MonAbre.Noeuds(selection(0).Id), Envoi.Perimetre)
                    Case "copy"
                        CopierDonnees(Me.MonAbre.Noeuds(selection(0).Id), Envoi.Perimetre)
                End Select
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Same dispatch as the perimeter buttons, but with Envoi.Surface. Captions other than
    ''' "multidoc" and "copy" do nothing.
    ''' </summary>
    Private Sub rep_ExportSurface_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles rep_ExportSurface.ButtonPressed
        Try
            Dim selection = tree_Donnees.Selection
            If selection.Count = 1 Then
                Select Case e.Button.Caption
                    Case "multidoc"
                        EnvoiDonneesMultidoc(Me.MonAbre.Noeuds(selection(0).Id), Envoi.Surface)

                    Case "copy"
                        CopierDonnees(Me.MonAbre.Noeuds(selection(0).Id), Envoi.Surface)
                End Select
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Count-column buttons send Envoi.NbTraces, which uses the node's Cpt value. The copy button
    ''' is matched here by the caption "copier".
    ''' </summary>
    Private Sub rep_Export_Unites_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles rep_Export_Unites.ButtonPressed
        Try
            Dim selection = tree_Donnees.Selection
            If selection.Count = 1 Then
                Select Case e.Button.Caption
                    Case "multidoc"
                        EnvoiDonneesMultidoc(Me.MonAbre.Noeuds(selection(0).Id), Envoi.NbTraces)
                    Case "copier"
                        CopierDonnees(Me.MonAbre.Noeuds(selection(0).Id), Envoi.NbTraces)

                End Select
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds a layer through ZoneMere and rebuilds the tree.
    ''' </summary>
    Private Sub bt_add_calque_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_add_calque.ItemClick
        Me.Add_calque()
    End Sub

    ''' <summary>
    ''' Rebuilds the whole tree from the plan currently open in ZoneMere. When no plan is open, the
    ''' tree is left as it is.
    ''' </summary>
    Friend Sub RefreshArbre()
        Try
            If Me.ZoneMere.PlanEnCours IsNot Nothing Then
                Me.SetPlan(Me.ZoneMere.PlanEnCours)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Collapses only the root nodes. Deeper nodes keep their own expanded state and reappear that
    ''' way when a root is expanded again.
    ''' </summary>
    Friend Sub Niveau_Calque()
        Try
            'Fermer tous les niveaux:
            For Each _node As TreeListNode In tree_Donnees.Nodes
                _node.Collapse()
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Expands each root and collapses its direct children, so layers show their measures but not
    ''' the shapes under them.
    ''' </summary>
    Friend Sub Niveau_Mesures()
        Try
            For Each n As TreeListNode In tree_Donnees.Nodes
                n.Expand()
                If n.HasChildren Then
                    For Each element As TreeListNode In n.Nodes
                        element.Collapse()
                    Next
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Expands the tree down to level 1 through the DevExpress level expansion.
    ''' </summary>
    Friend Sub Niveau_Zone()
        Try
            tree_Donnees.ExpandToLevel(1)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Toggles the tree's find panel on and off.
    ''' </summary>
    Friend Sub ShowFindPanel()
        Try
            If tree_Donnees.IsFindPanelVisible Then
                tree_Donnees.HideFindPanel()
            Else
                tree_Donnees.ShowFindPanel()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The Name cell can be edited only for shape nodes. For any other node type the editor is
    ''' cancelled. Opening it on a shape also runs ItemClick, so the shape is selected in the
    ''' drawing while it is renamed. With zero or several rows selected, e.Cancel is left as
    ''' DevExpress set it.
    ''' </summary>
    Private Sub tree_Donnees_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tree_Donnees.ShowingEditor
        Try
            'Ajouter la gestion des editeurs selon le type de quantité:
            If tree_Donnees.FocusedColumn Is Me.col_Nom Then
                If tree_Donnees.Selection.Count = 1 Then
                    If MonAbre.Noeuds(tree_Donnees.Selection(0).Id).InfoTypeNoeud <> GetType(cls_Forme) Then
                        e.Cancel = True
                    Else
                        e.Cancel = False
                        ItemClick()
                    End If
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' A row click selects the matching layer, measure or shapes in the drawing zone through
    ''' ItemClick.
    ''' </summary>
    Private Sub tree_Donnees_RowClick(sender As Object, e As DevExpress.XtraTreeList.RowClickEventArgs) Handles tree_Donnees.RowClick
        Me.ItemClick()
    End Sub

    ''' <summary>
    ''' Clicks on the cell editors also go through ItemClick, so the drawing selection follows the
    ''' row that holds the editor.
    ''' </summary>
    Private Sub rep_ExportPerimetre_Click(sender As Object, e As EventArgs) Handles rep_ExportPerimetre.Click
        Me.ItemClick()
    End Sub
    Private Sub rep_Localisations_Enter(sender As Object, e As EventArgs) Handles rep_Localisations.Enter
        Me.ItemClick()
    End Sub


    Private Sub rep_ExportSurface_Click(sender As Object, e As EventArgs) Handles rep_ExportSurface.Click
        Me.ItemClick()
    End Sub

    Private Sub rep_Export_Unites_Click(sender As Object, e As EventArgs) Handles rep_Export_Unites.Click
        Me.ItemClick()
    End Sub

    ''' <summary>
    ''' Forwards the tree's MouseUp event to DoMouseUp, which is public so that other code can pass
    ''' mouse events in.
    ''' </summary>
    Private Sub tree_Donnees_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles tree_Donnees.MouseUp
        Me.DoMouseUp(e)
    End Sub

    ''' <summary>
    ''' Copies the detailed value of whichever column the popup was opened on. TypeColonne was set
    ''' by DoMouseUp just before the popup appeared.
    ''' </summary>
    Private Sub bt_copier_detail_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_copier_detail.ItemClick
        If tree_Donnees.Selection.Count = 1 Then
            Dim monNoeud As cls_Noeud = Me.MonAbre.Noeuds(tree_Donnees.Selection(0).Id)
            Select Case TypeColonne
                Case EnumTypeColonne.Surface
                    CopierDonnees(monNoeud, Envoi.DetailSurface)

                Case EnumTypeColonne.Perimetre
                    CopierDonnees(monNoeud, Envoi.DetailPerimetre)
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Copies the total surface or perimeter of the selected node, as chosen by TypeColonne.
    ''' </summary>
    Private Sub bt_copier_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_copier.ItemClick

        If tree_Donnees.Selection.Count = 1 Then
            Dim monNoeud As cls_Noeud = Me.MonAbre.Noeuds(tree_Donnees.Selection(0).Id)
            Select Case TypeColonne
                Case EnumTypeColonne.Surface
                    CopierDonnees(monNoeud, Envoi.Surface)

                Case EnumTypeColonne.Perimetre
                    CopierDonnees(monNoeud, Envoi.Perimetre)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Sends the detailed surface or perimeter of the selected node through EnvoiDonneesMultidoc.
    ''' </summary>
    Private Sub bt_detail_multidoc_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_detail_multidoc.ItemClick
        If tree_Donnees.Selection.Count = 1 Then
            Dim monNoeud As cls_Noeud = Me.MonAbre.Noeuds(tree_Donnees.Selection(0).Id)
            Select Case TypeColonne
                Case EnumTypeColonne.Surface
                    EnvoiDonneesMultidoc(monNoeud, Envoi.DetailSurface)

                Case EnumTypeColonne.Perimetre
                    EnvoiDonneesMultidoc(monNoeud, Envoi.DetailPerimetre)
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Sends the total surface or perimeter of the selected node through EnvoiDonneesMultidoc.
    ''' </summary>
    Private Sub bt_multidoc_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_multidoc.ItemClick
        If tree_Donnees.Selection.Count = 1 Then
            Dim monNoeud As cls_Noeud = Me.MonAbre.Noeuds(tree_Donnees.Selection(0).Id)

            Select Case TypeColonne
                Case EnumTypeColonne.Surface
                    Me.EnvoiDonneesMultidoc(monNoeud, Envoi.Surface)

                Case EnumTypeColonne.Perimetre
                    Me.EnvoiDonneesMultidoc(monNoeud, Envoi.Perimetre)
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Runs for each cell and replaces its editor with the blank emptyEditor wherever the value
    ''' does not fit the node. The checks are independent and all assign the same editor, so their
    ''' order does not matter. For example, a cls_Segment element gets a blank Surface cell but
    ''' keeps its Perimeter editor. A cls_Tampon element gets both cells blank.
    ''' </summary>
    Private Sub tree_Donnees_CustomNodeCellEdit(sender As Object, e As DevExpress.XtraTreeList.GetCustomNodeCellEditEventArgs) Handles tree_Donnees.CustomNodeCellEdit
        Try
            'Ajouter la gestion des editeurs selon le type de quantité:
            If e.Column Is Me.col_Visible Then
                'Si le noeud est du type forme, il ne doit pas avoir de visibilité :
                If MonAbre.Noeuds(e.Node.Id).InfoTypeNoeud = GetType(cls_Forme) Then
                    ' Shape nodes show no visibility checkbox.
                    e.RepositoryItem = Me.emptyEditor
                End If
            End If

            ' Perimeter, contour, segment and distance elements have no area, so their Surface
            ' cell is blanked.
            If e.Column Is col_Surface Then
                'Gestionnaire d'editeurs de la surface:
                If MonAbre.Noeuds(e.Node.Id).Element.GetType = GetType(cls_Perimetre) Or
                    MonAbre.Noeuds(e.Node.Id).Element.GetType = GetType(cls_Contour) Or
                    MonAbre.Noeuds(e.Node.Id).Element.GetType = GetType(cls_Segment) Or
                    MonAbre.Noeuds(e.Node.Id).Element.GetType = GetType(cls_Distance) Then

                    e.RepositoryItem = Me.emptyEditor
                End If
            End If

            'Gestion des quantités formes non compatibles:
            If e.Column Is col_Loc Then
                ' The location editor is kept only for shape nodes. Every other node type gets a
                ' blank cell.
                If Not MonAbre.Noeuds(e.Node.Id).InfoTypeNoeud = GetType(cls_Forme) Then
                    e.RepositoryItem = Me.emptyEditor
                End If
            End If
            ' Stamp and counter elements have neither surface nor perimeter.
            If MonAbre.Noeuds(e.Node.Id).Element.GetType = GetType(cls_Tampon) Or
                MonAbre.Noeuds(e.Node.Id).Element.GetType = GetType(cls_Compteur) Then
                If e.Column Is col_Surface Or e.Column Is col_Perimetre Then
                    e.RepositoryItem = Me.emptyEditor

                End If
            End If
            If e.Column Is col_Cpt Then
                'Si le noeud est du type forme, il ne doit pas avoir de unités :
                If MonAbre.Noeuds(e.Node.Id).InfoTypeNoeud = GetType(cls_Forme) Then
                    e.RepositoryItem = Me.emptyEditor
                End If
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Clicking a blank cell still selects the row in the drawing, as other cell clicks do.
    ''' </summary>
    Private Sub emptyEditor_ButtonClick(sender As Object, e As EventArgs) Handles emptyEditor.Click
        Try
            Me.ItemClick()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Fonts are cached by family, size and style, so that NodeCellStyle, which runs at every cell
    ''' paint, reuses one Font per combination instead of creating a new one each time.
    ''' </summary>
    Private ReadOnly _PolicesCache As New Dictionary(Of String, Font)

    Private Function GetPolice(famille As String, taille As Single, style As FontStyle) As Font
        ' The key is built with InvariantCulture so the size keeps a dot separator under any
        ' locale. For example, "Verdana", 8.25 and Italic give "Verdana|8.25|2".
        Dim cle As String = famille & "|" & taille.ToString(Globalization.CultureInfo.InvariantCulture) & "|" & CInt(style)
        Dim police As Font = Nothing
        ' On a cache miss the font is created once and stored. Later calls with the same key
        ' return that same instance.
        If Not Me._PolicesCache.TryGetValue(cle, police) Then
            police = New Font(famille, taille, style)
            Me._PolicesCache.Add(cle, police)
        End If
        Return police
    End Function

    ''' <summary>
    ''' Layer rows get a 9-point regular font. The active layer gets a darker background
    ''' (188,186,175) unless it has focus, and inactive layers get a near-white background
    ''' (245,245,245). The Name and Location cells of shapes are shown in gray italic Verdana.
    ''' </summary>
    Private Sub tree_Donnees_NodeCellStyle(sender As Object, e As DevExpress.XtraTreeList.GetCustomNodeCellStyleEventArgs) Handles tree_Donnees.NodeCellStyle
        Try
            If Me.MonAbre.Noeuds(e.Node.Id).InfoTypeNoeud = GetType(cls_Calque) Then
                e.Appearance.Font = Me.GetPolice(e.Appearance.Font.FontFamily.Name, 9, FontStyle.Regular)

                If MonAbre.Noeuds(e.Node.Id).Calque.ActiveCalque Then
                    If e.Node IsNot Me.tree_Donnees.FocusedNode Then
                        e.Appearance.BackColor = Color.FromArgb(188, 186, 175)

                    End If
                Else
                    e.Appearance.BackColor = Color.FromArgb(245, 245, 245)
                End If
            End If

            ' This runs after the layer colours, so the focused row's colour overrides them,
            ' including on the active layer.
            If e.Node.Focused = True Then
                e.Appearance.BackColor = Color.FromArgb(198, 230, 250)
            End If

            If e.Column Is col_Loc Or e.Column Is col_Nom Then
                If MonAbre.Noeuds(e.Node.Id).InfoTypeNoeud = GetType(cls_Forme) Then
                    ' The current cell font size is kept, so a new cache entry is made for each
                    ' distinct size met.
                    e.Appearance.Font = Me.GetPolice("Verdana", e.Appearance.Font.Size, FontStyle.Italic)
                    e.Appearance.ForeColor = Color.Gray
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Layer changes in ZoneMere do not update the tree by themselves, so the tree is rebuilt from
    ''' the current plan afterwards.
    ''' </summary>
    Friend Sub Add_calque()
        ZoneMere.AjouterCalque()
        If Me.ZoneMere.PlanEnCours IsNot Nothing Then
            Me.SetPlan(Me.ZoneMere.PlanEnCours)
        End If
    End Sub
    ''' <summary>
    ''' Makes every layer visible through ZoneMere.
    ''' </summary>
    Friend Sub Afficher_tous_calques_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_afficher_tous_calques.ItemClick
        Me.ZoneMere.VisibleTousCalques()
    End Sub

    ''' <summary>
    ''' Hides every layer through ZoneMere.
    ''' </summary>
    Friend Sub bt_masquer_tous_calques_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_masquer_tous_calques.ItemClick
        Me.ZoneMere.InvisibleTousCalques()
    End Sub

    ''' <summary>
    ''' SetPlan replaces the data source and collapses the tree, so focus is put back on the active
    ''' layer after the move.
    ''' </summary>
    Private Sub bt_remonter_calque_actif_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_remonter_calque_actif.ItemClick
        Me.ZoneMere.RemonterCalqueActif()
        If Me.ZoneMere.PlanEnCours IsNot Nothing Then
            Me.SetPlan(Me.ZoneMere.PlanEnCours)
            Me.FocusCalque(Me.ZoneMere.CalqueEnCours)
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as moving the layer up: change the order in ZoneMere, rebuild the tree, then
    ''' refocus the active layer.
    ''' </summary>
    Private Sub bt_descendre_calque_actif_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_descendre_calque_actif.ItemClick
        Me.ZoneMere.DescendreCalqueActif()
        If Me.ZoneMere.PlanEnCours IsNot Nothing Then
            Me.SetPlan(Me.ZoneMere.PlanEnCours)
            Me.FocusCalque(Me.ZoneMere.CalqueEnCours)

        End If
    End Sub

    ''' <summary>
    ''' Deletes the active layer, then rebuilds the tree, which also updates the layer buttons
    ''' through ActiveCalqueChanged.
    ''' </summary>
    Private Sub bt_suppr_calque_actif_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_suppr_calque_actif.ItemClick
        If Me.ZoneMere.PlanEnCours IsNot Nothing Then
            ZoneMere.SupprimerCalque(Me.ZoneMere.CalqueEnCours)
            Me.SetPlan(Me.ZoneMere.PlanEnCours)

        End If

    End Sub

    ''' <summary>
    ''' Fills the popup headers with the names of the active layer and of the current plan, when a
    ''' plan is open.
    ''' </summary>
    Private Sub BarSubCalques_GetItemData(sender As Object, e As EventArgs)
        Try
            If Me.ZoneMere.PlanEnCours IsNot Nothing Then
                Me.BarHeaderItemCalqueActif.Caption = Me.ZoneMere.CalqueEnCours.Nom
                Me.BarHeaderItemPlanEnCours.Caption = Me.ZoneMere.PlanEnCours.Nom
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The first layer (index 0) cannot be renamed. This matches ActiveCalqueChanged, which
    ''' disables the properties button for that layer.
    ''' </summary>
    Private Sub bt_proprietes_calque_actif_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_proprietes_calque_actif.ItemClick
        Try
            If Me.ZoneMere.PlanEnCours IsNot Nothing Then
                If Me.ZoneMere.CalqueEnCours IsNot Me.ZoneMere.PlanEnCours.Calques(0) Then
                    ZoneMere.RenommerCalque(Me.ZoneMere.CalqueEnCours)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' When the location editor loses focus, ZoneMere reloads its completion list so that a newly
    ''' typed location becomes available.
    ''' </summary>
    Private Sub rep_Localisations_Leave(sender As Object, e As EventArgs) Handles rep_Localisations.Leave
        ZoneMere.ChargerCompletion()
    End Sub

    ''' <summary>
    ''' Builds a cls_Envoi of type Mesure with the node's send id, the affaire's name and save path,
    ''' and the node's labels. It then fills the value and unit from typeEnvoi: "M2" for surface,
    ''' "M" for perimeter, and an empty unit for the NbTraces count. The detail cases also fill
    ''' Detail with the detailed text. After sending, the value is shown in a tooltip. Errors are
    ''' reported to the user.
    ''' </summary>
    Friend Sub EnvoiDonneesMultidoc(monNoeud As cls_Noeud, typeEnvoi As Envoi)
        Try
            Dim e As New cls_Envoi
            e.Type = cls_Envoi.TypeEnvoi.Mesure
            e.Id = monNoeud.IdPourEnvoi
            e.NomAffaire = Me.ZoneMere.Affaire.NomAffaire
            e.PathAffaire = Me.ZoneMere.Affaire.PathSauvegarde

            'Determiner les libelles:
            e.Libelles = monNoeud.Libelles

            'Determiner quelle valeur afficher:
            Select Case typeEnvoi
                Case Envoi.Surface
                    e.Valeur = monNoeud.Surface
                    e.Unite = "M2"
                Case Envoi.DetailSurface
                    e.Valeur = monNoeud.Surface
                    e.Detail = monNoeud.DetailSurface
                    e.Unite = "M2"
                Case Envoi.Perimetre
                    e.Valeur = monNoeud.Perimetre
                    e.Unite = "M"

                Case Envoi.DetailPerimetre
                    e.Valeur = monNoeud.Perimetre
                    e.Detail = monNoeud.DetailPerimetre
                    e.Unite = "M"
                Case Envoi.NbTraces
                    e.Valeur = monNoeud.Cpt
                    e.Unite = ""
            End Select
            ' The value is sent first and the tooltip is shown after, so the tooltip appears only
            ' when the send did not throw.
            e.EnvoyerVersMultidoc()
            Me.ZoneMere.ShowToolTipMultidoc(e.Valeur)

        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "GestionnaireMesures", "EnvoiDonneesMultidoc", MessageBoxIcon.Error, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' Picks one value of the node as a String, converting numbers implicitly, and passes it to
    ''' Fonctions.CopierQuantites. Whatever that function returns is shown in the copy tooltip. An
    ''' Envoi value not listed here copies an empty string.
    ''' </summary>
    Friend Sub CopierDonnees(monNoeud As cls_Noeud, typeEnvoi As Envoi)
        Try
            Dim Valeur As String = ""
            'Determiner quelle valeur afficher:
            Select Case typeEnvoi
                Case Envoi.Surface
                    Valeur = monNoeud.Surface
                Case Envoi.DetailSurface
                    Valeur = monNoeud.DetailSurface

                Case Envoi.Perimetre
                    Valeur = monNoeud.Perimetre
                Case Envoi.DetailPerimetre
                    Valeur = monNoeud.DetailPerimetre

                Case Envoi.NbTraces
                    Valeur = monNoeud.Cpt
            End Select
            Me.ZoneMere.ShowToolTipCopy(Fonctions.CopierQuantites(Valeur))
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "GestionnaireMesures", "CopierDonnees", MessageBoxIcon.Error, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' Acts only on a right mouse-up while no drawing mode is active. If exactly one row is
    ''' selected and the pointer is over a node, the menu depends on the spot: the Surface or
    ''' Perimeter cell opens the quantity popup, another part of the row opens the layer popup or
    ''' ZoneMere's hit menu, and anywhere else opens the plan popup. If the pointer is over no row
    ''' and not over the column headers, the plan popup opens with the plan name in its header.
    ''' </summary>
    Public Sub DoMouseUp(e As MouseEventArgs)
        Try
            'Gestionnaire de menu contextuel:
            If e.Button = MouseButtons.Right Then
                If Me.ZoneMere.ModeDessinEnCours = ModeDessin.Null Then
                    Dim HI As DevExpress.XtraTreeList.TreeListHitInfo = tree_Donnees.CalcHitInfo(e.Location)
                    'Gestion du menu contextuel de la surface, périmetre ou de la visibilité:
                    If tree_Donnees.Selection.Count = 1 AndAlso HI.Node IsNot Nothing Then
                        ' The popup captions and later actions use the selected node, not HI.Node,
                        ' the node under the pointer.
                        Dim monNoeud = MonAbre.Noeuds(tree_Donnees.Selection(0).Id)
                        ' The Visible column is in this test, so a right-click on a checkbox opens
                        ' no menu at all: neither of the two inner branches matches it.
                        If HI.Column Is col_Perimetre Or HI.Column Is col_Surface Or HI.Column Is col_Visible Then
                            If HI.Column Is col_Surface Then
                                ' TypeColonne must be set before the popup opens, because the
                                ' popup buttons read it when clicked. For a surface of 12.5 the
                                ' copy caption reads "Copier : " followed by 12.5, formatted by
                                ' the current culture.
                                Me.TypeColonne = EnumTypeColonne.Surface
                                Me.bt_copier.Caption = "Copier : " & monNoeud.Surface
                                Me.bt_multidoc.Caption = "Exporter : " & monNoeud.Surface
                                Me.barHeaderGlobal.Caption = "Surface totale"
                                Me.barHeaderDetail.Caption = "Détails de la surface"
                                Me.popup_Quantites.ShowPopup(tree_Donnees.PointToScreen(e.Location))

                            End If
                            If HI.Column Is col_Perimetre Then
                                Me.TypeColonne = EnumTypeColonne.Perimetre
                                Me.bt_copier.Caption = "Copier : " & monNoeud.Perimetre
                                Me.bt_multidoc.Caption = "Exporter : " & monNoeud.Perimetre
                                Me.barHeaderGlobal.Caption = "Périmètre total"
                                Me.barHeaderDetail.Caption = "Détails du périmètre"
                                Me.popup_Quantites.ShowPopup(tree_Donnees.PointToScreen(e.Location))

                            End If

                        ElseIf HI.InRow Then
                            ' Layer rows get the layer menu. Measure and shape rows get ZoneMere's
                            ' hit menu at the tree-relative location.
                            If monNoeud.InfoTypeNoeud Is GetType(cls_Calque) Then
                                'Menu Calque:
                                popup_Calque.ShowPopup(tree_Donnees.PointToScreen(e.Location))
                            Else
                                Me.ZoneMere.ShowHitMenu(e.Location, Me.tree_Donnees)
                            End If


                        Else
                            popup_Plan.ShowPopup(tree_Donnees.PointToScreen(e.Location))
                        End If


                    ElseIf HI.InRow = False AndAlso HI.InColumnPanel = False Then
                        'Gestionnaire de menu contextuel du plan, au clic dans le vide:
                        Me.BarHeaderItemPlanEnCours.Caption = Me.ZoneMere.PlanEnCours.Nom
                        popup_Plan.ShowPopup(tree_Donnees.PointToScreen(e.Location))
                    End If
                End If
            End If

        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "GestionnaireMesures", "DoMouseUp", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' With Remplir True, the tree re-reads its bound list. With False, the tree is emptied and
    ''' MonAbre is cleared. Until SetPlan runs again, handlers that index MonAbre fail and end in
    ''' their Catch blocks.
    ''' </summary>
    Public Sub RefreshMesures(Optional ByVal Remplir As Boolean = True)
        Try
            If Remplir Then
                tree_Donnees.RefreshDataSource()

            Else
                'Affichage sur réinitialisation 
                MonAbre = Nothing
                tree_Donnees.DataSource = Nothing

            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "GestionnaireMesure", "RefreshMesures", MessageBoxIcon.Error, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Each call builds a new cls_Arbre, so nodes or Ids read before the call must not be reused
    ''' afterwards. Binding Noeuds makes a tree node's ID equal its index in Noeuds.
    ''' ExpandToLevel(0) then collapses the tree to its roots, the layer buttons are updated, and
    ''' the location completion is reloaded.
    ''' </summary>
    Public Sub SetPlan(plan As cls_Plan)
        Try
            Me.MonAbre = New cls_Arbre(plan, Me.tree_Donnees)
            Me.tree_Donnees.DataSource = Me.MonAbre.Noeuds
            tree_Donnees.ExpandToLevel(0)
            Me.ActiveCalqueChanged()
            Me.ZoneMere.ChargerCompletion()
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "GestionnaireMesures", "SetPlan", MessageBoxIcon.Error, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' Posts the checkbox value to the bound node as soon as it changes, so visibility takes effect
    ''' without leaving the cell.
    ''' </summary>
    Private Sub rep_Visible_CheckedChanged(sender As Object, e As EventArgs) Handles rep_Visible.CheckedChanged
        Try
            Me.tree_Donnees.PostEditor()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Brings the drawing zone in line with the single selected row. A shape row makes its layer
    ''' active and selects that shape. A measure row makes its layer active and selects the
    ''' measure's shapes that lie on that layer. A layer row makes that layer active and clears the
    ''' selection. Each branch then refocuses the row, refreshes the tree and repaints
    ''' g_MonPictureEdit. With zero or several rows selected, nothing happens.
    ''' </summary>
    Public Sub ItemClick()
        Try
            If tree_Donnees.Selection.Count <> 1 Then
                Return
            End If
            Dim monNoeud As cls_Noeud = MonAbre.Noeuds(tree_Donnees.Selection(0).Id)

            If monNoeud.InfoTypeNoeud = GetType(cls_Forme) Then
                'Selection d'une forme:
                'Mise à jour du focus de la forme et de l'index courrant:
                Dim monCalque = MonAbre.GetNodeFromId(MonAbre.GetNodeFromId(monNoeud.ParentID).ParentID)

                ' When the node found above is not a layer, the click changes nothing.
                If monCalque IsNot Nothing AndAlso monCalque.InfoTypeNoeud <> GetType(cls_Calque) Then
                    Return
                End If
                'La forme n'appartient pas au calque actif, alors :
                'Changer de calque actif
                If monCalque.Calque IsNot Nothing Then
                    If ZoneMere.CalqueEnCours IsNot monCalque.Calque Then
                        ZoneMere.ActiverCalque(monCalque.Calque, False)
                    End If
                    'Selectionner la forme dans le calque:
                    ZoneMere.FormesSelectionnees.NouvelleSelection(New List(Of cls_Forme) From {monNoeud.Forme}, False)
                    'Focus de l'arbre Mesures:
                    Me.tree_Donnees.FocusedNode = Me.tree_Donnees.FindNodeByID(MonAbre.Noeuds.IndexOf(monNoeud))
                    Me.RefreshMesures()
                    g_MonPictureEdit.Refresh()
                End If

            End If

            ' Selects every shape of the measure that also belongs to the parent layer. For
            ' example, a measure with 5 shapes, 3 of them on this layer, selects those 3.
            If monNoeud.InfoTypeNoeud = GetType(cls_Mesure) Then
                'Sélection d'une mesure, il s'agit de sélectionner toutes les formes de même type qui sont sur le calque

                Dim monCalque = MonAbre.GetNodeFromId(monNoeud.ParentID)
                If monCalque IsNot Nothing AndAlso monCalque.InfoTypeNoeud <> GetType(cls_Calque) Then
                    Return
                End If
                'Changer de calque actif
                If monCalque.Calque IsNot Nothing Then
                    If ZoneMere.CalqueEnCours IsNot monCalque.Calque Then
                        ZoneMere.ActiverCalque(monCalque.Calque, False)

                    End If
                    Dim collSel As New List(Of cls_Forme)

                    For Each sh In monNoeud.Mesure.Shapes
                        If monCalque.Calque.Formes.Contains(sh) Then
                            collSel.Add(sh)
                        End If
                    Next
                    'Selectionner la mesure
                    ZoneMere.FormesSelectionnees.NouvelleSelection(collSel, False)
                    'Focus de l'arbre Mesures:
                    Me.tree_Donnees.FocusedNode = Me.tree_Donnees.FindNodeByID(MonAbre.Noeuds.IndexOf(monNoeud))

                    Me.RefreshMesures()
                    g_MonPictureEdit.Refresh()
                End If

            End If
            ' Here ActiverCalque gets True as its second argument, where the shape and measure
            ' branches pass False. NouvelleSelection(Nothing) clears the shape selection.
            If monNoeud.InfoTypeNoeud = GetType(cls_Calque) Then
                'Sélection du calque dans l'arbre des mesures
                If ZoneMere.CalqueEnCours IsNot monNoeud.Calque Then
                    ZoneMere.ActiverCalque(monNoeud.Calque, True)
                End If
                ZoneMere.FormesSelectionnees.NouvelleSelection(Nothing, False)
                Me.RefreshMesures()
                g_MonPictureEdit.Refresh()
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "GestionnaireMesures", "ItemClick", MessageBoxIcon.Error, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' Finds the tree node for a shape through MonAbre.GetNoeud and focuses the row at that node's
    ''' index in Noeuds. A shape with no node leaves the focus unchanged.
    ''' </summary>
    Public Sub FocusForme(forme As cls_Forme)
        Try
            If forme Is Nothing Then Return
            Dim monNoeud As cls_Noeud = Me.MonAbre.GetNoeud(forme, -5)
            If monNoeud IsNot Nothing Then
                Me.tree_Donnees.FocusedNode = Me.tree_Donnees.FindNodeByID(MonAbre.Noeuds.IndexOf(monNoeud))
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "GestionnaireMesures", "FocusForme", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Does nothing when the layer is Nothing or the tree is not built. Otherwise it focuses the
    ''' layer's row, if GetNoeud finds one.
    ''' </summary>
    Public Sub FocusCalque(c As cls_Calque)
        Try
            If c Is Nothing Or MonAbre Is Nothing Then Return
            Dim monNoeud As cls_Noeud = Me.MonAbre.GetNoeud(c, -5)
            If monNoeud IsNot Nothing Then
                Me.tree_Donnees.FocusedNode = Me.tree_Donnees.FindNodeByID(MonAbre.Noeuds.IndexOf(monNoeud))
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "GestionnaireMesures", "FocusCalque", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' The layer node is found first, and its ID is then passed to GetNoeud to look up the measure
    ''' node. Focus moves only when both lookups return a node.
    ''' </summary>
    Public Sub FocusMesure(mesure As cls_Mesure, c As cls_Calque)
        Try
            If c Is Nothing Or MonAbre Is Nothing Or mesure Is Nothing Then Return
            Dim monCalque As cls_Noeud = Me.MonAbre.GetNoeud(c, -5)
            If monCalque IsNot Nothing Then
                Dim monNoeud As cls_Noeud = Me.MonAbre.GetNoeud(mesure, monCalque.ID)
                If monNoeud IsNot Nothing Then
                    Me.tree_Donnees.FocusedNode = Me.tree_Donnees.FindNodeByID(MonAbre.Noeuds.IndexOf(monNoeud))
                End If
            End If

        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "GestionnaireMesures", "FocusMesure", MessageBoxIcon.Error, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' Enables the layer buttons here and in ZoneMere from the active layer's index ic in the plan.
    ''' Index 0 disables everything. Index 1 cannot move up, can be deleted, and can move down only
    ''' when there are more than 2 layers. The last index cannot move down. Any other index enables
    ''' all. For example, with 4 layers, index 2 enables all, while index 3 enables up and delete
    ''' but not down.
    ''' </summary>
    Public Sub ActiveCalqueChanged()
        Try

            If ZoneMere.PlanEnCours IsNot Nothing Then
                ' A layer that is not in the plan gives -1, which matches none of the named cases
                ' and falls through to the branch that enables every button.
                Dim ic As Integer = ZoneMere.PlanEnCours.Calques.IndexOf(ZoneMere.CalqueEnCours)
                If ic = 0 Then
                    'Si le calque en cours est le dernier, griser les boutons
                    Me.bt_remonter_calque_actif.Enabled = False
                    Me.bt_descendre_calque_actif.Enabled = False
                    Me.bt_suppr_calque_actif.Enabled = False
                    'idem pour la ribbonzone:
                    Me.ZoneMere.bt_remonter_calque.Enabled = False
                    Me.ZoneMere.bt_descendre_calque_actif.Enabled = False
                    'Forcer option affichage du premier calque
                    bt_proprietes_calque_actif.Enabled = False

                ElseIf ic = 1 Then
                    Me.bt_proprietes_calque_actif.Enabled = True

                    Me.bt_remonter_calque_actif.Enabled = False
                    Me.ZoneMere.bt_remonter_calque.Enabled = False

                    Me.bt_suppr_calque_actif.Enabled = True
                    If ZoneMere.PlanEnCours.Calques.Count > 2 Then
                        Me.bt_descendre_calque_actif.Enabled = True
                        Me.ZoneMere.bt_descendre_calque_actif.Enabled = True
                    Else
                        Me.bt_descendre_calque_actif.Enabled = False
                        Me.ZoneMere.bt_descendre_calque_actif.Enabled = False
                    End If

                ElseIf ic = ZoneMere.PlanEnCours.Calques.IndexOf(ZoneMere.PlanEnCours.Calques.Last) Then
                    'descendre calque
                    Me.bt_proprietes_calque_actif.Enabled = True

                    If ZoneMere.PlanEnCours.Calques.IndexOf(ZoneMere.PlanEnCours.Calques.Last) = 1 Then
                        'griser monter calque, car le seul calque actif est le dernier:
                        Me.bt_remonter_calque_actif.Enabled = False
                        Me.ZoneMere.bt_remonter_calque.Enabled = False
                    Else
                        Me.bt_remonter_calque_actif.Enabled = True
                        Me.ZoneMere.bt_remonter_calque.Enabled = True
                    End If


                    Me.bt_descendre_calque_actif.Enabled = False
                    Me.ZoneMere.bt_descendre_calque_actif.Enabled = False
                    Me.bt_suppr_calque_actif.Enabled = True
                Else
                    'Autres:
                    Me.bt_remonter_calque_actif.Enabled = True
                    Me.ZoneMere.bt_remonter_calque.Enabled = True
                    Me.bt_descendre_calque_actif.Enabled = True
                    Me.ZoneMere.bt_descendre_calque_actif.Enabled = True
                    Me.bt_suppr_calque_actif.Enabled = True
                    Me.bt_proprietes_calque_actif.Enabled = True

                End If

            End If

        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "ActiveCalqueChanged", "RefreshMesures", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from the current plan like RefreshArbre, but reports any error to the user
    ''' instead of ignoring it.
    ''' </summary>
    Public Sub RechargerArbre()
        Try
            If ZoneMere.PlanEnCours IsNot Nothing Then SetPlan(ZoneMere.PlanEnCours)

        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "GestionnaireMesure", "RechargerArbre", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

End Class

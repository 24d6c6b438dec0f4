' Event handlers for a form with three measurement trees (list, annex, details) and a tile view.
' The tile view feeds the annex tree through ListerAnnexes, and a click on an annex row feeds the
' details tree through ListerDetail. Buttons inside the perimeter, surface and quantity cells
' round the selected node's value to g_Options.Calcul.Precision, then copy it or export it with
' the row label. Cell-edit and cell-style handlers change editors and fonts by node level. A
' double-click in the list stores the row's ID_Selection in ResulatSelection and closes the form.
Imports DevExpress.XtraTreeList.Nodes
Partial Public Class frm_Mesures_Affaire
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Shows two levels: each root node is expanded and its direct children are collapsed.
    ''' Grandchildren stay hidden whatever their own expanded state is.
    ''' </summary>
    Private Sub bt_niveau2_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_niveau2.ItemClick

        For Each noeud As TreeListNode In tree_Liste.Nodes

            noeud.Expand()
            If noeud.HasChildren Then
                For Each nd As TreeListNode In noeud.Nodes
                    nd.Collapse()
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows every level by expanding all nodes of the list tree.
    ''' </summary>
    Private Sub bt_niveau3_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_niveau3.ItemClick
        tree_Liste.ExpandAll()
    End Sub
#Region "Gestion des mess affaires"

    ''' <summary>
    ''' Reads the perimeter and label of the first selected annex node only, even when several nodes
    ''' are selected. Any exception, such as an empty selection making Selection(0) fail, is caught
    ''' and the click does nothing.
    ''' </summary>
    Private Sub rep_perimetre_annexe_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles rep_perimetre_annexe.ButtonClick
        Try
            Dim Res As Single

            Dim ceci As String
            ' The cell value is converted implicitly for Math.Round, then stored as a Single. For
            ' example, 12.3456 with a precision of 2 gives 12.35.
            Res = Math.Round(tree_Annexe.Selection(0)(treecol_perimetre_annexe), g_Options.Calcul.Precision)

            ceci = tree_Annexe.Selection(0)(treecol_Libelle_annexe)
            ' Button index 0 copies the rounded value and index 1 exports it with its label as a
            ' linear measure. Any other button index does nothing.
            Select Case e.Button.Index
                Case 0
                    CopierDonnees(Res)
                Case 1
                    ExportMultidoc(Res, ceci, TypeEnvoi.Lineaire)
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Does the same as the annex perimeter handler, but reads the first selected node of the
    ''' details tree.
    ''' </summary>
    Private Sub rep_Perimetre_detail_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles rep_Perimetre_detail.ButtonClick
        Try
            Dim res As Single
            Dim ceci As String
            res = Math.Round(tree_Details.Selection(0)(treecol_Perimetre_detail), g_Options.Calcul.Precision)

            ceci = tree_Details.Selection(0)(treecol_Libelle_detail)

            Select Case e.Button.Index
                Case 0
                    CopierDonnees(res)
                Case 1
                    ExportMultidoc(res, ceci, TypeEnvoi.Lineaire)
            End Select
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Handles the annex surface cell and exports with TypeEnvoi.Surface rather than Lineaire.
    ''' </summary>
    Private Sub rep_surface_annexe_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles rep_surface_annexe.ButtonClick
        Try
            Dim res As Single
            Dim ceci As String
            res = Math.Round(tree_Annexe.Selection(0)(treecol_surface_annexe), g_Options.Calcul.Precision)


            ceci = tree_Annexe.Selection(0)(treecol_Libelle_annexe)
            Select Case e.Button.Index
                Case 0
                    CopierDonnees(res)
                Case 1
                    ExportMultidoc(res, ceci, TypeEnvoi.Surface)
            End Select
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Handles the details surface cell and exports with TypeEnvoi.Surface.
    ''' </summary>
    Private Sub rep_surface_detail_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles rep_surface_detail.ButtonClick
        Try
            Dim res As Single
            Dim ceci As String

            res = Math.Round(tree_Details.Selection(0)(treecol_Surface_detail), g_Options.Calcul.Precision)

            ceci = tree_Details.Selection(0)(treecol_Libelle_detail)

            Select Case e.Button.Index
                Case 0
                    CopierDonnees(res)
                Case 1
                    ExportMultidoc(res, ceci, TypeEnvoi.Surface)
            End Select
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Has no Try block, unlike the perimeter and surface handlers, so an exception from an empty
    ''' selection is not caught here.
    ''' </summary>
    Private Sub rep_qt_detail_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles rep_qt_detail.ButtonClick
        Dim res As Single
        Dim ceci As String
        res = Math.Round(tree_Details.Selection(0)(treecol_qt_detail), g_Options.Calcul.Precision)
        ceci = tree_Details.Selection(0)(treecol_Libelle_detail)
        Select Case e.Button.Index
            Case 0
                CopierDonnees(res)
            Case 1
                ' Quantities are exported with the same send type as surfaces.
                ExportMultidoc(res, ceci, TypeEnvoi.Surface)
        End Select

    End Sub

    ''' <summary>
    ''' Runs on ButtonPressed, so it acts when the button is pressed rather than on a completed
    ''' click.
    ''' </summary>
    Private Sub rep_qt_annexe_ButtonPressed(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles rep_qt_annexe.ButtonPressed
        Dim res As Single
        Dim ceci As String
        res = Math.Round(tree_Annexe.Selection(0)(treecol_qt_annexe), g_Options.Calcul.Precision)
        ceci = tree_Annexe.Selection(0)(treecol_Libelle_annexe)

        Select Case e.Button.Index
            Case 0
                CopierDonnees(res)
            Case 1
                ExportMultidoc(res, ceci, TypeEnvoi.Surface)
        End Select

    End Sub

    ''' <summary>
    ''' Handles list tree buttons for the perimeter column, sent as a linear measure.
    ''' </summary>
    Private Sub rep_liste_perimetre_ButtonPressed(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles rep_liste_perimetre.ButtonPressed
        Dim res As Single
        Dim ceci As String
        res = Math.Round(tree_Liste.Selection(0)(tree_liste_perimetre), g_Options.Calcul.Precision)
        ceci = tree_Liste.Selection(0)(tree_liste_libelle)
        Select Case e.Button.Index
            Case 0
                CopierDonnees(res)
            Case 1
                ExportMultidoc(res, ceci, TypeEnvoi.Lineaire)
        End Select

    End Sub

    ''' <summary>
    ''' Handles list tree buttons for the quantity column, sent with the surface type.
    ''' </summary>
    Private Sub rep_liste_qt_ButtonPressed(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles rep_liste_qt.ButtonPressed
        Dim res As Single
        Dim ceci As String
        res = Math.Round(tree_Liste.Selection(0)(tree_liste_Qt), g_Options.Calcul.Precision)
        ceci = tree_Liste.Selection(0)(tree_liste_libelle)
        Select Case e.Button.Index
            Case 0
                CopierDonnees(res)
            Case 1
                ExportMultidoc(res, ceci, TypeEnvoi.Surface)
        End Select

    End Sub

    ''' <summary>
    ''' Handles list tree buttons for the surface column.
    ''' </summary>
    Private Sub rep_liste_surface_ButtonPressed(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles rep_liste_surface.ButtonPressed
        Dim res As Single
        Dim ceci As String
        res = Math.Round(tree_Liste.Selection(0)(tree_liste_surface), g_Options.Calcul.Precision)
        ceci = tree_Liste.Selection(0)(tree_liste_libelle)
        Select Case e.Button.Index
            Case 0
                CopierDonnees(res)
            Case 1
                ExportMultidoc(res, ceci, TypeEnvoi.Surface)
        End Select

    End Sub

#End Region

    ''' <summary>
    ''' For child nodes only, a perimeter, quantity or surface cell whose row value is 0 gets
    ''' emptyEditor instead of its button editor. For example, a row with Perimetre = 0 and Surface
    ''' = 12.5 changes only its perimeter cell. The row is found by using the node Id as an index
    ''' into the List(Of cls_Custom_Row) data source. Any other data source type makes the cast
    ''' throw, and the exception is caught.
    ''' </summary>
    Private Sub tree_Details_CustomNodeCellEdit(sender As Object, e As DevExpress.XtraTreeList.GetCustomNodeCellEditEventArgs) Handles tree_Details.CustomNodeCellEdit
        Try
            If e.Node.Level <> 0 Then
                If e.Column Is treecol_Perimetre_detail AndAlso (CType(tree_Details.DataSource, List(Of cls_Custom_Row))(e.Node.Id).Perimetre = 0) Then
                    e.RepositoryItem = emptyEditor
                End If
                If e.Column Is treecol_qt_detail AndAlso (CType(tree_Details.DataSource, List(Of cls_Custom_Row))(e.Node.Id).Qt = 0) Then
                    e.RepositoryItem = emptyEditor
                End If
                If e.Column Is treecol_Surface_detail AndAlso (CType(tree_Details.DataSource, List(Of cls_Custom_Row))(e.Node.Id).Surface = 0) Then
                    e.RepositoryItem = emptyEditor
                End If

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Serves both the annex and details trees. For MonTri values Mesures, Plans, Localisations and
    ''' Calques, root nodes get a bold font of size 10 in their current family. Other sort values
    ''' keep the default style.
    ''' </summary>
    Private Sub tree_Annexe_NodeCellStyle(sender As Object, e As DevExpress.XtraTreeList.GetCustomNodeCellStyleEventArgs) Handles tree_Annexe.NodeCellStyle, tree_Details.NodeCellStyle
        Try
            Select Case MonTri
                Case Tri.Mesures, Tri.Plans
                    If e.Node.Level = 0 Then
                        e.Appearance.Font = New Font(e.Appearance.Font.FontFamily, 10, FontStyle.Bold)
                    End If
                Case Tri.Localisations
                    If e.Node.Level = 0 Then
                        e.Appearance.Font = New Font(e.Appearance.Font.FontFamily, 10, FontStyle.Bold)
                    End If

                Case Tri.Calques
                    If e.Node.Level = 0 Then
                        e.Appearance.Font = New Font(e.Appearance.Font.FontFamily, 10, FontStyle.Bold)
                    End If

            End Select

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Applies styles only while SourceListe holds items. The focused node gets a light blue
    ''' background. Level 0 is underlined Verdana 10, level 1 is regular Verdana 9, and level 2 is
    ''' grey italic Verdana at its current size. Deeper levels keep their fonts.
    ''' </summary>
    Private Sub tree_Liste_NodeCellStyle(sender As Object, e As DevExpress.XtraTreeList.GetCustomNodeCellStyleEventArgs) Handles tree_Liste.NodeCellStyle
        Try


            If SourceListe IsNot Nothing AndAlso SourceListe.Count > 0 Then

                If e.Node.Focused Then
                    e.Appearance.BackColor = Color.FromArgb(198, 230, 250)
                End If

                If e.Node.Level = 0 Then
                    e.Appearance.Font = New Font(New FontFamily("Verdana"), 10, FontStyle.Underline)
                End If

                If e.Node.Level = 1 Then
                    e.Appearance.Font = New Font(New FontFamily("Verdana"), 9, FontStyle.Regular)

                End If

                If e.Node.Level = 2 Then
                    e.Appearance.Font = New Font("Verdana", e.Appearance.Font.Size, FontStyle.Italic)
                    e.Appearance.ForeColor = Color.Gray
                End If

            End If

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Gets the row behind the clicked tile and lists its annexes. If GetRow returns Nothing,
    ''' nothing is listed.
    ''' </summary>
    Private Sub TileView_Principal_ItemClick(sender As Object, e As DevExpress.XtraGrid.Views.Tile.TileViewItemClickEventArgs) Handles TileView_Principal.ItemClick
        Try
            Dim Row As cls_Custom_Row
            Row = TileView_Principal.GetRow(e.Item.RowHandle)
            If Row IsNot Nothing Then
                ListerAnnexes(Row)
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Passes the clicked annex node's Id to ListerDetail, which fills the details tree.
    ''' </summary>
    Private Sub tree_Plans_RowClick(sender As Object, e As DevExpress.XtraTreeList.RowClickEventArgs) Handles tree_Annexe.RowClick
        ListerDetail(e.Node.Id)
    End Sub

    ''' <summary>
    ''' Closes the form on Escape. In WinForms, key presses made while a child control has focus
    ''' reach this handler only when KeyPreview is enabled.
    ''' </summary>
    Private Sub frm_Mesures_Affaire_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                Me.Close()
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Hands the mouse-up event and the annex tree to DoMouseUp.
    ''' </summary>
    Private Sub tree_Annexe_MouseUp(sender As Object, e As MouseEventArgs) Handles tree_Annexe.MouseUp
        DoMouseUp(e, tree_Annexe)

    End Sub

    ''' <summary>
    ''' Hands the double-click on the details tree to DoDoubleClick.
    ''' </summary>
    Private Sub tree_Details_DoubleClick(sender As Object, e As EventArgs) Handles tree_Details.DoubleClick
        DoDoubleClick(sender, e)

    End Sub

    ''' <summary>
    ''' Chooses a list row and closes the form. This needs exactly one selected node and a hit on a
    ''' row under the current mouse position, converted to tree client coordinates.
    ''' </summary>
    Private Sub tree_Liste_DoubleClick(sender As Object, e As EventArgs) Handles tree_Liste.DoubleClick

        Try
            Dim Info As DevExpress.XtraTreeList.TreeListHitInfo
            Dim Value As cls_Custom_Row
            Info = tree_Liste.CalcHitInfo(tree_Liste.PointToClient(Control.MousePosition))
            If tree_Liste.Selection.Count = 1 Then
                If Info.Node IsNot Nothing AndAlso Info.InRow Then
                    ' The node Id is used as an index into the List(Of cls_Custom_Row) data
                    ' source, as in the details cell-edit handler.
                    Value = CType(tree_Liste.DataSource, List(Of cls_Custom_Row))(Info.Node.Id)
                    ' In VB, comparing with Nothing tests against the type's default value, so a
                    ' row without a meaningful ID_Selection leaves the form open.
                    If Value.ID_Selection <> Nothing Then
                        ' ResulatSelection is set before Close, so it still holds the chosen ID
                        ' after the form has closed.
                        Me.ResulatSelection = Value.ID_Selection
                        Me.Close()
                    End If
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

End Class

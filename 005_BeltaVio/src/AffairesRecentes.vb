' Shows the recent-project list from g_Affaires.Affaires as tiles, with pinned entries sorted
' first. A left click opens the selected project's workspace through g_Fenetre_General, or drops
' the entry if its file is gone. Context buttons on each tile pin it, remove it, or open its
' folder. Every list change ends with g_Fenetre_General.RefreshAffairesRecentes(), and
' AffairesUpdate rebinds the grid. Most handlers swallow exceptions in an empty Catch.
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Tile

Public Class AffairesRecentes

    ''' <summary>
    ''' Re-entry guard for ItemClick. It is set while a click is handled so that a second click
    ''' taken in during DoEvents is ignored.
    ''' </summary>
    Dim bln_clique_en_cours As Boolean = False

    Private Sub AffairesRecentes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            GridControl_AffairesRecentes.DataSource = g_Affaires.Affaires

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Takes over sorting of the Epingle column so that pinned items come first. For example,
    ''' Value1 True and Value2 False give -1, so row 1 sorts above row 2. Equal values leave
    ''' e.Result as the event supplied it.
    ''' </summary>
    Private Sub Tile_AffairesRecentes_CustomColumnSort(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnSortEventArgs) Handles Tile_AffairesRecentes.CustomColumnSort
        Try

            If e.Column.FieldName = "Epingle" Then
                e.Handled = True
                If e.Value1 And Not e.Value2 Then
                    e.Result = -1
                End If
                If Not e.Value1 And e.Value2 Then
                    e.Result = 1
                End If

            End If
        Catch ex As Exception

        End Try
    End Sub


    Private Sub GridControl_AffairesRecentes_MouseMove(sender As Object, e As MouseEventArgs) Handles GridControl_AffairesRecentes.MouseMove


    End Sub

    Private Sub Tile_AffairesRecentes_ItemClick(sender As Object, e As TileViewItemClickEventArgs) Handles Tile_AffairesRecentes.ItemClick
        Try

            If bln_clique_en_cours = False Then
                bln_clique_en_cours = True
                ' Only the first selected row is used, even if several are selected.
                Dim l_ints As Integer() = Tile_AffairesRecentes.GetSelectedRows()
                If l_ints.Count > 0 Then
                    Dim fic As cls_Affaire = TryCast(Tile_AffairesRecentes.GetRow(l_ints(0)), cls_Affaire)
                    If System.IO.File.Exists(fic.Path) Then
                        g_Fenetre_General.g_Accueil.Visible = False
                        g_Fenetre_General.menu_Fichier.Close()
                        ' Lets the hidden home view and the closed menu repaint before
                        ' OuvrirWorkSpace begins its work.
                        System.Windows.Forms.Application.DoEvents()
                        g_Fenetre_General.DescriptionActionPrincipale("Ouverture : " & fic.Path)
                        g_Fenetre_General.OuvrirWorkSpace(fic.Path, True)
                    Else
                        ' A missing file removes its entry from the shared list, and the refresh
                        ' then redraws the tiles without it.
                        MsgBox("Le fichier n'existe plus ou a été déplacé")
                        If g_Affaires.Affaires.Contains(fic) Then
                            g_Affaires.Affaires.Remove(fic)
                        End If
                        g_Fenetre_General.RefreshAffairesRecentes()

                    End If


                End If
                ' The guard is cleared on the normal path here and in the Catch, so a failed open
                ' does not block later clicks.
                bln_clique_en_cours = False
            End If
        Catch ex As Exception
            bln_clique_en_cours = False

        End Try
    End Sub

    Private Sub Tile_AffairesRecentes_ContextButtonClick(sender As Object, e As ContextItemClickEventArgs) Handles Tile_AffairesRecentes.ContextButtonClick
        Try


            ' The tile's row object. It is used directly for pinning, and matched by Path for
            ' removal.
            Dim l_aff As cls_Affaire = TryCast(Tile_AffairesRecentes.GetRow(e.DataItem.RowHandle), cls_Affaire)
            Select Case e.Item.Name
                Case "bt_epingler"
                    Dim bt_checkbutton As CheckContextButton = TryCast(e.Item, CheckContextButton)
                    ' Flips the button's checked state and the model's Epingle flag together, so
                    ' the two stay in step until ContextButtonCustomize sets the button from the
                    ' model again.
                    bt_checkbutton.Checked = Not bt_checkbutton.Checked
                    l_aff.Epingle = Not l_aff.Epingle

                Case "bt_remove"

                    ' Finds the list's own entry with the same Path, so that Contains and Remove
                    ' work on the object held by g_Affaires.Affaires.
                    For Each aff_ea In g_Affaires.Affaires
                        If l_aff.Path = aff_ea.Path Then
                            l_aff = aff_ea
                            Exit For
                        End If
                    Next
                    If g_Affaires.Affaires.Contains(l_aff) Then
                        g_Affaires.Affaires.Remove(l_aff)
                    End If

                Case "bt_ouvrir_explorer"
                    ' Opens the folder that holds the project file rather than the file itself.
                    Dim l_Fi As New System.IO.FileInfo(l_aff.Path)
                    Process.Start(l_Fi.DirectoryName)

            End Select
            ' Runs after every context action, including unknown button names, so the tiles
            ' reflect any pin or removal.
            g_Fenetre_General.RefreshAffairesRecentes()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Tile_AffairesRecentes_ContextButtonCustomize(sender As Object, e As TileViewContextButtonCustomizeEventArgs) Handles Tile_AffairesRecentes.ContextButtonCustomize
        Try

            Dim l_aff As cls_Affaire = TryCast(Tile_AffairesRecentes.GetRow(e.RowHandle), cls_Affaire)
            Dim bt_checkbutton As CheckContextButton = TryCast(e.Item, CheckContextButton)
            ' Sets the button's checked state from the model each time the button is customised.
            bt_checkbutton.Checked = l_aff.Epingle
            ' Pinned tiles always show the pin button; unpinned tiles show it as Auto.
            If l_aff.Epingle Then
                bt_checkbutton.Visibility = DevExpress.Utils.ContextItemVisibility.Visible
            Else
                bt_checkbutton.Visibility = DevExpress.Utils.ContextItemVisibility.Auto
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Tile_AffairesRecentes_ItemRightClick(sender As Object, e As TileViewItemClickEventArgs) Handles Tile_AffairesRecentes.ItemRightClick
        g_Fenetre_General.RefreshAffairesRecentes()
    End Sub


    Private Sub Tile_AffairesRecentes_CustomDrawEmptyForeground(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs) Handles Tile_AffairesRecentes.CustomDrawEmptyForeground
        Try
            ' The font's size of 4 is not used for drawing. Only its family and style reach
            ' AddString, which draws at an em size of 14.
            Using path As New System.Drawing.Drawing2D.GraphicsPath(), sf As New StringFormat(), font As New Font("Verdana", 4, FontStyle.Regular)
                sf.Alignment = StringAlignment.Center
                sf.LineAlignment = StringAlignment.Center
                Dim rectF As New RectangleF(GridControl_AffairesRecentes.Bounds.X, GridControl_AffairesRecentes.Bounds.Y, GridControl_AffairesRecentes.Bounds.Width, GridControl_AffairesRecentes.Bounds.Height)
                ' The text is centred on half the control's width and height, and the StringFormat
                ' centres it on that point. The Bounds X and Y values do not affect where it is
                ' placed.
                path.AddString("- Aucune affaire -", font.FontFamily, font.Style, 14, New Point(CInt(rectF.Width / 2), CInt(rectF.Height / 2)), sf)
                e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
                e.Graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
                ' Black with alpha 180, so the placeholder is drawn partly transparent.
                Using brush As New SolidBrush(Color.FromArgb(180, Color.Black))
                    e.Graphics.FillPath(brush, path)
                End Using



            End Using
        Catch ex As Exception

        End Try
    End Sub
    Public Sub AffairesUpdate()
        Try
            ' Clearing the DataSource before setting it again makes the grid read the list anew,
            ' even though the same list object is assigned.
            GridControl_AffairesRecentes.DataSource = Nothing

            GridControl_AffairesRecentes.DataSource = g_Affaires.Affaires

            Tile_AffairesRecentes.RefreshData()
            Tile_AffairesRecentes.LayoutChanged()
        Catch ex As Exception

        End Try
    End Sub


    Private Sub GridControl_AffairesRecentes_Click(sender As Object, e As EventArgs) Handles GridControl_AffairesRecentes.Click


    End Sub
End Class

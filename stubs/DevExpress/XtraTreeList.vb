' Stand-in for DevExpress.XtraTreeList (TreeList, its nodes and columns, hit info, print preview and xlsx export), written
' from the callers: an owner-drawn tree whose nodes come from the ID/ParentID of the DataSource rows, node Id = list index.
Imports System.IO
Imports System.IO.Compression
Imports System.Text
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes

Namespace DevExpress.XtraTreeList

    Public Enum DrawFocusRectStyle
        None
        CellFocus
        RowFocus
        RowFullFocus
    End Enum
    Public Enum ShowButtonModeEnum
        [Default]
        ShowAlways
        ShowForFocusedCell
        ShowForFocusedRow
        ShowOnlyInEditor
    End Enum
    Public Enum TreeListEditorShowMode
        [Default]
        MouseDown
    End Enum
    Public Enum ShowFilterPanelMode
        [Default]
        Never
    End Enum
    Public Enum TreeListViewStyle
        [Default]
        TreeView
    End Enum

    ''' <summary>
    ''' None of these options is read anywhere in this stub, so expand animation, editor show mode
    ''' and service columns act the same whatever their values; DevExpress acts on each of them.
    ''' </summary>
    Public Class TreeListOptionsBehavior
        Public Property AllowExpandAnimation As DefaultBoolean = DefaultBoolean.Default
        Public Property EditorShowMode As TreeListEditorShowMode
        Public Property PopulateServiceColumns As Boolean
    End Class
    ''' <summary>
    ''' EnableFooterMenu is only stored; this stub shows no footer or other menu.
    ''' </summary>
    Public Class TreeListOptionsMenu
        Public Property EnableFooterMenu As Boolean = True
    End Class
    ''' <summary>
    ''' AutoFocusNewNode is only stored: here nodes appear only when the DataSource is read again,
    ''' and that never moves the focus to them.
    ''' </summary>
    Public Class TreeListOptionsNavigation
        Public Property AutoFocusNewNode As Boolean
    End Class
    ''' <summary>
    ''' Only PrintHorzLines and PrintVertLines are read, by DessinerPage; tree buttons and a report
    ''' footer are never printed here, whatever PrintTreeButtons and PrintReportFooter hold.
    ''' </summary>
    Public Class TreeListOptionsPrint
        Public Property PrintHorzLines As Boolean = True
        Public Property PrintVertLines As Boolean = True
        Public Property PrintTreeButtons As Boolean = True
        Public Property PrintReportFooter As Boolean = True
    End Class
    ''' <summary>
    ''' EnableAppearanceFocusedCell is ignored in this stub: the focused cell is painted with the
    ''' same back color as the rest of its selected row.
    ''' </summary>
    Public Class TreeListOptionsSelection
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property SelectNodesOnRightClick As Boolean
    End Class
    ''' <summary>
    ''' Only ShowColumns, ShowHorzLines and ShowVertLines change the painting here; the focus
    ''' rectangle, filter panel, indicator column and tree lines are never drawn, whatever
    ''' FocusRectStyle, ShowFilterPanelMode, ShowIndicator and ShowTreeLines hold.
    ''' </summary>
    Public Class TreeListOptionsView
        Public Property FocusRectStyle As DrawFocusRectStyle = DrawFocusRectStyle.CellFocus
        Public Property ShowColumns As Boolean = True
        Public Property ShowFilterPanelMode As ShowFilterPanelMode
        Public Property ShowHorzLines As Boolean = True
        Public Property ShowIndicator As Boolean = True
        Public Property ShowTreeLines As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowVertLines As Boolean = True
    End Class

    Public Class TreeListHitInfo
        Public Property Node As TreeListNode
        Public Property Column As TreeListColumn
        Public Property InRow As Boolean
        Public Property InColumnPanel As Boolean
    End Class

    Public Class GetCustomNodeCellStyleEventArgs
        Inherits EventArgs
        Public Sub New(node As TreeListNode, column As TreeListColumn, appearance As AppearanceObject)
            Me.Node = node : Me.Column = column : Me.Appearance = appearance
        End Sub
        Public ReadOnly Property Node As TreeListNode
        Public ReadOnly Property Column As TreeListColumn
        Public ReadOnly Property Appearance As AppearanceObject
    End Class
    Public Delegate Sub GetCustomNodeCellStyleEventHandler(sender As Object, e As GetCustomNodeCellStyleEventArgs)
    Public Class GetCustomNodeCellEditEventArgs
        Inherits EventArgs
        Public Sub New(node As TreeListNode, column As TreeListColumn, repositoryItem As RepositoryItem)
            Me.Node = node : Me.Column = column : Me.RepositoryItem = repositoryItem
        End Sub
        Public ReadOnly Property Node As TreeListNode
        Public ReadOnly Property Column As TreeListColumn
        Public Property RepositoryItem As RepositoryItem
    End Class
    Public Delegate Sub GetCustomNodeCellEditEventHandler(sender As Object, e As GetCustomNodeCellEditEventArgs)
    Public Class RowClickEventArgs
        Inherits MouseEventArgs
        Public Sub New(e As MouseEventArgs, node As TreeListNode)
            MyBase.New(e.Button, e.Clicks, e.X, e.Y, e.Delta)
            Me.Node = node
        End Sub
        Public ReadOnly Property Node As TreeListNode
    End Class
    Public Delegate Sub RowClickEventHandler(sender As Object, e As RowClickEventArgs)

    Public Class TreeListMultiSelection
        Inherits List(Of TreeListNode)
    End Class

    ''' <summary>
    ''' A tree with columns over DataSource (a list whose rows have ID and ParentID; a row whose parent is not found, e.g.
    ''' ParentID -1, is a root). Cells show the column's FieldName value; NodeCellStyle and CustomNodeCellEdit are raised per
    ''' painted cell. A click focuses and selects the node (RowClick), on the +/- box expands or collapses it, on an editor
    ''' button presses it, on a check cell toggles the value.
    ''' </summary>
    Public Class TreeList
        Inherits ScrollableControl
        Implements ISupportInitialize
        Private mSource As Object
        Private mFocus As TreeListNode
        Private ReadOnly tous As New List(Of TreeListNode)

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            AutoScroll = True
            BackColor = Color.White
        End Sub
        Public ReadOnly Property Columns As New List(Of TreeListColumn)
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection()
        Public ReadOnly Property Nodes As New TreeListNodes()
        Public ReadOnly Property Selection As New TreeListMultiSelection()
        Public Property FocusedColumn As TreeListColumn
        Public Property RowHeight As Integer = -1
        Public Property TreeLevelWidth As Integer = 18
        Public Property ShowButtonMode As ShowButtonModeEnum
        Public Property ViewStyle As TreeListViewStyle
        Public ReadOnly Property OptionsBehavior As New TreeListOptionsBehavior()
        Public ReadOnly Property OptionsMenu As New TreeListOptionsMenu()
        Public ReadOnly Property OptionsNavigation As New TreeListOptionsNavigation()
        Public ReadOnly Property OptionsPrint As New TreeListOptionsPrint()
        Public ReadOnly Property OptionsSelection As New TreeListOptionsSelection()
        Public ReadOnly Property OptionsView As New TreeListOptionsView()
        Private WithEvents mRecherche As TextBox
        Public Event NodeCellStyle As GetCustomNodeCellStyleEventHandler
        Public Event CustomNodeCellEdit As GetCustomNodeCellEditEventHandler
        Public Event RowClick As RowClickEventHandler
        Public Event ShowingEditor As CancelEventHandler

        ''' <summary>
        ''' Both this and EndInit do nothing, so properties set during designer initialization take
        ''' effect at once; DevExpress holds such updates until EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>A new list builds the tree afresh (all collapsed); the same list is re-read as RefreshDataSource does.</summary>
        Public Property DataSource As Object
            Get
                Return mSource
            End Get
            Set(value As Object)
                If value IsNot mSource Then
                    mSource = value
                    Construire(New HashSet(Of Integer), -1, New List(Of Integer))
                    AutoScrollPosition = Point.Empty
                Else
                    RefreshDataSource()
                End If
            End Set
        End Property

        ''' <summary>Reads the list again, keeping (by Id) the expanded nodes, the focused node and the selection.</summary>
        Public Sub RefreshDataSource()
            Construire(New HashSet(Of Integer)(tous.Where(Function(n) n.Expanded).Select(Function(n) n.Id)), If(mFocus Is Nothing, -1, mFocus.Id), Selection.Select(Function(n) n.Id).ToList())
        End Sub
        Private Sub Construire(ouverts As HashSet(Of Integer), focus As Integer, choisis As List(Of Integer))
            tous.Clear() : Nodes.Clear() : Selection.Clear() : mFocus = Nothing
            ' Only an IList is read; any other source, such as a DataTable given as an
            ' IListSource, gives an empty tree in this stub, whereas DevExpress also binds to
            ' IListSource sources.
            Dim liste = If(TryCast(mSource, IList), Array.Empty(Of Object)())
            Dim parId As New Dictionary(Of Object, TreeListNode)
            For i = 0 To liste.Count - 1
                Dim n As New TreeListNode(Me, i)
                n.Expanded = ouverts.Contains(i)
                tous.Add(n)
                ' Key and parent fields are fixed to ID and ParentID in this stub; DevExpress
                ' reads the names from KeyFieldName and ParentFieldName, which default to these
                ' two.
                Dim id = Champs.Lire(liste(i), "ID")
                If id IsNot Nothing AndAlso Not parId.ContainsKey(id) Then parId(id) = n
            Next
            For i = 0 To liste.Count - 1
                Dim pid = Champs.Lire(liste(i), "ParentID")
                Dim parent As TreeListNode = Nothing
                If pid IsNot Nothing AndAlso parId.TryGetValue(pid, parent) AndAlso parent IsNot tous(i) Then
                    tous(i).ParentNode = parent
                    parent.Nodes.Add(tous(i))
                Else
                    Nodes.Add(tous(i))
                End If
            Next
            If focus >= 0 AndAlso focus < tous.Count Then mFocus = tous(focus)
            Selection.AddRange(choisis.Where(Function(i) i < tous.Count).Select(Function(i) tous(i)))
            Actualiser()
        End Sub

        Public Function FindNodeByID(id As Integer) As TreeListNode
            Return If(id >= 0 AndAlso id < tous.Count, tous(id), Nothing)
        End Function
        ''' <summary>Setting it selects that node alone, expands its parents and scrolls it into sight.</summary>
        Public Property FocusedNode As TreeListNode
            Get
                Return mFocus
            End Get
            Set(value As TreeListNode)
                mFocus = value
                Selection.Clear()
                If value IsNot Nothing Then
                    Selection.Add(value)
                    Dim p = value.ParentNode
                    While p IsNot Nothing
                        p.Expanded = True
                        p = p.ParentNode
                    End While
                    Actualiser()
                    Dim y = Visibles().IndexOf(value) * HautLigne
                    If y < -AutoScrollPosition.Y OrElse y + HautLigne > -AutoScrollPosition.Y + ClientSize.Height - HautEntete Then AutoScrollPosition = New Point(0, y)
                End If
                Invalidate()
            End Set
        End Property
        Public Sub ExpandAll()
            tous.ForEach(Sub(n) n.Expanded = True)
            Actualiser()
        End Sub
        Public Sub CollapseAll()
            tous.ForEach(Sub(n) n.Expanded = False)
            Actualiser()
        End Sub
        ''' <summary>Expands the nodes of levels 0 to level.</summary>
        Public Sub ExpandToLevel(level As Integer)
            tous.Where(Function(n) n.Level <= level).ToList().ForEach(Sub(n) n.Expanded = True)
            Actualiser()
        End Sub
        ''' <summary>Shows a search box at the top: typing in it keeps visible only the nodes whose cell text holds the
        ''' text (any case), and their parents.</summary>
        Public Sub ShowFindPanel()
            If mRecherche Is Nothing Then
                mRecherche = New TextBox() With {.Width = ClientSize.Width, .Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right}
                Controls.Add(mRecherche)
                Actualiser()
            End If
            mRecherche.Focus()
        End Sub
        ''' <summary>Removes the search box: every node shows again.</summary>
        Public Sub HideFindPanel()
            If mRecherche Is Nothing Then Return
            mRecherche.Dispose()
            mRecherche = Nothing
            Actualiser()
        End Sub
        Public ReadOnly Property IsFindPanelVisible As Boolean
            Get
                Return mRecherche IsNot Nothing
            End Get
        End Property
        Private Sub mRecherche_TextChanged(sender As Object, e As EventArgs) Handles mRecherche.TextChanged
            AutoScrollPosition = Point.Empty
            Actualiser()
        End Sub
        ''' <summary>True when a cell of the node (images and check boxes aside), or of one of its descendants, holds the text (any case).</summary>
        Private Function Trouve(n As TreeListNode, texte As String) As Boolean
            Return ColonnesVisibles().Select(Function(c) Valeur(n, c)).Any(Function(v) TypeOf v IsNot Image AndAlso TypeOf v IsNot Boolean AndAlso Convert.ToString(v).IndexOf(texte, StringComparison.CurrentCultureIgnoreCase) >= 0) OrElse
                n.Nodes.Any(Function(f) Trouve(f, texte))
        End Function
        ''' <summary>Nothing to post: a cell edit is written to the row object at once.</summary>
        Public Sub PostEditor()
        End Sub

        ' Layout
        Private ReadOnly Property HautLigne As Integer
            Get
                Return If(RowHeight > 0, RowHeight, Font.Height + 8)
            End Get
        End Property
        ''' <summary>The search box and the column captions above the rows.</summary>
        Private ReadOnly Property HautEntete As Integer
            Get
                Return HautRecherche + If(OptionsView.ShowColumns, Font.Height + 8, 0)
            End Get
        End Property
        Private ReadOnly Property HautRecherche As Integer
            Get
                Return If(mRecherche Is Nothing, 0, mRecherche.Height)
            End Get
        End Property
        Friend Function ColonnesVisibles() As List(Of TreeListColumn)
            Return Dessin.ColonnesVisibles(Columns)
        End Function
        ''' <summary>The nodes in display order whose parents are all expanded; while the search box holds a text, the
        ''' nodes found and their parents.</summary>
        Friend Function Visibles(Optional toutes As Boolean = False) As List(Of TreeListNode)
            Dim texte = If(mRecherche Is Nothing, "", mRecherche.Text)
            Dim res As New List(Of TreeListNode)
            Dim ajouter As Action(Of TreeListNodes) = Nothing
            ajouter = Sub(ns)
                          For Each n In ns
                              If texte <> "" AndAlso Not Trouve(n, texte) Then Continue For
                              res.Add(n)
                              If toutes OrElse n.Expanded OrElse texte <> "" Then ajouter(n.Nodes)
                          Next
                      End Sub
            ajouter(Nodes)
            Return res
        End Function
        Private Function Cellules(largeur As Integer) As List(Of KeyValuePair(Of TreeListColumn, Rectangle))
            Dim cols = ColonnesVisibles()
            Return Dessin.Cellules(cols, cols.Select(Function(c) Math.Max(c.Width, c.MinWidth)).ToArray(), cols.Select(Function(c) c.OptionsColumn.FixedWidth).ToArray(), largeur)
        End Function
        Friend Sub Actualiser()
            AutoScrollMinSize = New Size(0, HautEntete + Visibles().Count * HautLigne)
            Invalidate()
        End Sub
        Friend Function Valeur(n As TreeListNode, c As TreeListColumn) As Object
            Dim liste = TryCast(mSource, IList)
            Return If(liste Is Nothing OrElse c Is Nothing OrElse n.Id >= liste.Count, Nothing, Champs.Lire(liste(n.Id), c.FieldName))
        End Function
        Private Function Editeur(n As TreeListNode, c As TreeListColumn) As RepositoryItem
            Dim e As New GetCustomNodeCellEditEventArgs(n, c, c.ColumnEdit)
            RaiseEvent CustomNodeCellEdit(Me, e)
            Return e.RepositoryItem
        End Function
        ''' <summary>The cell rectangle in client coordinates (the first column without its indent and +/- box).</summary>
        Private Function RectCellule(n As TreeListNode, ligne As Integer, cel As Rectangle, premiere As Boolean) As Rectangle
            Dim r As New Rectangle(cel.X, HautEntete + AutoScrollPosition.Y + ligne * HautLigne, cel.Width, HautLigne)
            If premiere Then
                Dim retrait = (n.Level + 1) * TreeLevelWidth
                r.X += retrait : r.Width = Math.Max(0, r.Width - retrait)
            End If
            Return r
        End Function

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            Actualiser()
        End Sub
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            g.Clear(Color.White)
            Dim cels = Cellules(ClientSize.Width)
            Dim vis = Visibles()
            For i = 0 To vis.Count - 1
                Dim y = HautEntete + AutoScrollPosition.Y + i * HautLigne
                If y + HautLigne < HautEntete OrElse y > ClientSize.Height Then Continue For
                Dim n = vis(i)
                For k = 0 To cels.Count - 1
                    Dim c = cels(k).Key
                    Dim app As New AppearanceObject()
                    app.Assign(c.AppearanceCell)
                    app.Font = If(c.AppearanceCell.Options.UseFont, c.AppearanceCell.Font, Font)
                    If c.AppearanceCell.Options.UseTextOptions Then app.TextOptions.HAlignment = c.AppearanceCell.TextOptions.HAlignment
                    app.BackColor = If(Selection.Contains(n), Color.FromArgb(229, 243, 255), Color.White)
                    RaiseEvent NodeCellStyle(Me, New GetCustomNodeCellStyleEventArgs(n, c, app))
                    Dim fond As New Rectangle(cels(k).Value.X, y, cels(k).Value.Width, HautLigne)
                    Using b As New SolidBrush(app.BackColor)
                        g.FillRectangle(b, fond)
                    End Using
                    If k = 0 AndAlso n.HasChildren Then
                        Dim bx As New Rectangle(fond.X + n.Level * TreeLevelWidth + (TreeLevelWidth - 9) \ 2, y + (HautLigne - 9) \ 2, 9, 9)
                        g.DrawRectangle(Pens.Gray, bx)
                        g.DrawLine(Pens.Black, bx.X + 2, bx.Y + 4, bx.Right - 2, bx.Y + 4)
                        If Not n.Expanded Then g.DrawLine(Pens.Black, bx.X + 4, bx.Y + 2, bx.X + 4, bx.Bottom - 2)
                    End If
                    Dim ed = Editeur(n, c)
                    ' Only ShowAlways is told apart from the other modes: under any other mode,
                    ' buttons appear on every cell of the focused node, whereas DevExpress limits
                    ' ShowForFocusedCell to the focused cell and ShowOnlyInEditor to an open
                    ' editor.
                    Dim boutons = n Is mFocus OrElse ShowButtonMode = ShowButtonModeEnum.ShowAlways OrElse c.ShowButtonMode = ShowButtonModeEnum.ShowAlways
                    Dessin.Cellule(g, Valeur(n, c), RectCellule(n, i, cels(k).Value, k = 0), app, ed, boutons)
                    If OptionsView.ShowVertLines Then g.DrawLine(Pens.Gainsboro, fond.Right - 1, fond.Top, fond.Right - 1, fond.Bottom)
                Next
                If OptionsView.ShowHorzLines Then g.DrawLine(Pens.Gainsboro, 0, y + HautLigne - 1, ClientSize.Width, y + HautLigne - 1)
            Next
            ' The search box stays at the top whatever the scroll.
            If mRecherche IsNot Nothing Then mRecherche.Location = Point.Empty
            If OptionsView.ShowColumns Then
                For Each kv In cels
                    Dim r As New Rectangle(kv.Value.X, HautRecherche, kv.Value.Width, HautEntete - HautRecherche)
                    ControlPaint.DrawButton(g, r, ButtonState.Flat)
                    TextRenderer.DrawText(g, kv.Key.Caption, Font, r, Color.Black, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                Next
            End If
        End Sub

        ''' <summary>What is at a point of the control: the header panel, or a node's row and the column under the point.</summary>
        Public Function CalcHitInfo(pt As Point) As TreeListHitInfo
            Dim hi As New TreeListHitInfo()
            hi.Column = Cellules(ClientSize.Width).Where(Function(kv) pt.X >= kv.Value.Left AndAlso pt.X < kv.Value.Right).Select(Function(kv) kv.Key).FirstOrDefault()
            If pt.Y < HautEntete Then
                hi.InColumnPanel = True
            ElseIf pt.Y >= 0 Then
                Dim vis = Visibles()
                Dim i = (pt.Y - HautEntete - AutoScrollPosition.Y) \ HautLigne
                If i >= 0 AndAlso i < vis.Count Then
                    hi.Node = vis(i)
                    hi.InRow = True
                End If
            End If
            Return hi
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Focus()
            Dim hi = CalcHitInfo(e.Location)
            If hi.Node IsNot Nothing AndAlso (e.Button = MouseButtons.Left OrElse OptionsSelection.SelectNodesOnRightClick) Then
                Dim n = hi.Node
                Dim cels = Cellules(ClientSize.Width)
                Dim ligne = Visibles().IndexOf(n)
                If e.Button = MouseButtons.Left AndAlso n.HasChildren AndAlso cels.Count > 0 AndAlso e.X >= n.Level * TreeLevelWidth AndAlso e.X < (n.Level + 1) * TreeLevelWidth Then
                    n.Expanded = Not n.Expanded
                    Actualiser()
                    MyBase.OnMouseDown(e)
                    Return
                End If
                If n IsNot mFocus OrElse Selection.Count <> 1 Then
                    mFocus = n
                    Selection.Clear()
                    Selection.Add(n)
                End If
                FocusedColumn = hi.Column
                Invalidate()
                If e.Button = MouseButtons.Left AndAlso Not ActionCellule(e, n, ligne, cels) Then RaiseEvent RowClick(Me, New RowClickEventArgs(e, n))
                If e.Button = MouseButtons.Right Then RaiseEvent RowClick(Me, New RowClickEventArgs(e, n))
            End If
            MyBase.OnMouseDown(e)
        End Sub
        ''' <summary>A click on an editor button presses it; on a check cell toggles the row's value; True when the cell took the click.</summary>
        Private Function ActionCellule(e As MouseEventArgs, n As TreeListNode, ligne As Integer, cels As List(Of KeyValuePair(Of TreeListColumn, Rectangle))) As Boolean
            For k = 0 To cels.Count - 1
                Dim c = cels(k).Key
                Dim r = RectCellule(n, ligne, cels(k).Value, k = 0)
                If Not r.Contains(e.Location) Then Continue For
                If Dessin.Clic(Me, Editeur(n, c), r, e.Location, DirectCast(mSource, IList)(n.Id), c.FieldName, Valeur(n, c), Function() c.OptionsColumn.AllowEdit AndAlso Not EditionAnnulee()) Then
                    Invalidate()
                    Return True
                End If
            Next
            Return False
        End Function
        ''' <summary>Raises ShowingEditor; True when a handler cancels the edit.</summary>
        Private Function EditionAnnulee() As Boolean
            Dim annuler As New CancelEventArgs()
            RaiseEvent ShowingEditor(Me, annuler)
            Return annuler.Cancel
        End Function

        ''' <summary>Every node in tree order with the printable columns' texts (images left out), for print and export.</summary>
        Private Function Tableau() As List(Of KeyValuePair(Of TreeListNode, Object()))
            Dim cols = ColonnesVisibles()
            Return Visibles(True).Select(Function(n) New KeyValuePair(Of TreeListNode, Object())(n, cols.Select(Function(c) Valeur(n, c)).Select(Function(v) If(TypeOf v Is Image, Nothing, v)).ToArray())).ToList()
        End Function

        ''' <summary>
        ''' A print preview of the whole tree (every node, indented by level), paged. Where no printer is installed (the
        ''' preview dialog's PrintDocument then cannot run), the same pages are shown as images in a window.
        ''' </summary>
        Public Sub ShowPrintPreview()
            Dim suivante = 0
            Using doc As New Printing.PrintDocument() With {.DocumentName = Name}
                AddHandler doc.BeginPrint, Sub(s, e) suivante = 0
                AddHandler doc.PrintPage, Sub(s, e) e.HasMorePages = DessinerPage(e.Graphics, e.MarginBounds, suivante)
                If doc.PrinterSettings.IsValid Then
                    Using dlg As New PrintPreviewDialog() With {.Document = doc}
                        dlg.ShowDialog(FindForm())
                    End Using
                    Return
                End If
            End Using
            Using fen As New Form() With {.Text = Name, .Size = New Size(900, 700), .StartPosition = FormStartPosition.CenterParent}
                Dim pages As New FlowLayoutPanel() With {.Dock = DockStyle.Fill, .AutoScroll = True, .BackColor = Color.Gray}
                Do
                    Dim img As New Bitmap(827, 1169)
                    Using g = Graphics.FromImage(img)
                        g.Clear(Color.White)
                        If Not DessinerPage(g, New Rectangle(80, 80, 667, 1009), suivante) Then suivante = -1
                    End Using
                    pages.Controls.Add(New PictureBox() With {.Image = img, .SizeMode = PictureBoxSizeMode.AutoSize, .Margin = New Padding(10)})
                Loop While suivante >= 0
                fen.Controls.Add(pages)
                fen.ShowDialog(FindForm())
            End Using
        End Sub
        ''' <summary>Draws the captions then the rows from index suivante that fit in the zone; True while rows remain (and fit).</summary>
        Private Function DessinerPage(g As Graphics, zone As Rectangle, ByRef suivante As Integer) As Boolean
            Dim lignes = Tableau()
            Dim cols = ColonnesVisibles()
            Dim ls = Dessin.Largeurs(cols.Select(Function(c) c.Width).ToArray(), cols.Select(Function(c) c.OptionsColumn.FixedWidth).ToArray(), zone.Width)
            Dim h = Font.Height + 6, y = zone.Top, x = zone.Left, debut = suivante
            Using gras As New Font(Font, FontStyle.Bold)
                For k = 0 To cols.Count - 1
                    g.DrawString(cols(k).Caption, gras, Brushes.Black, New RectangleF(x, y, ls(k), h))
                    x += ls(k)
                Next
            End Using
            y += h
            g.DrawLine(Pens.Black, zone.Left, y - 2, zone.Right, y - 2)
            While suivante < lignes.Count AndAlso y + h <= zone.Bottom
                x = zone.Left
                For k = 0 To cols.Count - 1
                    Dim retrait = If(k = 0, lignes(suivante).Key.Level * 15, 0)
                    g.DrawString(Convert.ToString(lignes(suivante).Value(k)), Font, Brushes.Black, New RectangleF(x + retrait, y, ls(k) - retrait, h))
                    If OptionsPrint.PrintVertLines Then g.DrawLine(Pens.Gray, x + ls(k) - 1, y, x + ls(k) - 1, y + h)
                    x += ls(k)
                Next
                y += h
                If OptionsPrint.PrintHorzLines Then g.DrawLine(Pens.Gray, zone.Left, y - 1, zone.Right, y - 1)
                suivante += 1
            End While
            Return suivante < lignes.Count AndAlso suivante > debut
        End Function

        ''' <summary>Writes an .xlsx (SpreadsheetML in a zip): one sheet with the visible columns' captions, then every node's values.</summary>
        Public Sub ExportToXlsx(filePath As String, options As DevExpress.XtraPrinting.XlsxExportOptionsEx)
            Dim cols = ColonnesVisibles()
            Dim esc = Function(t As String) System.Security.SecurityElement.Escape(If(t, ""))
            Dim lettre = Function(i As Integer) If(i >= 26, ChrW(64 + i \ 26).ToString(), "") & ChrW(65 + i Mod 26)
            Dim feuille As New StringBuilder("<?xml version=""1.0"" encoding=""UTF-8"" standalone=""yes""?><worksheet xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main"">")
            feuille.Append("<sheetViews><sheetView workbookViewId=""0""" & If(options Is Nothing OrElse options.ShowGridLines, "", " showGridLines=""0""") & "/></sheetViews><sheetData>")
            Dim lignes As New List(Of KeyValuePair(Of Integer, Object()))
            lignes.Add(New KeyValuePair(Of Integer, Object())(0, cols.Select(Function(c) CObj(c.Caption)).ToArray()))
            lignes.AddRange(Tableau().Select(Function(kv) New KeyValuePair(Of Integer, Object())(kv.Key.Level, kv.Value)))
            For r = 0 To lignes.Count - 1
                feuille.Append("<row r=""" & (r + 1) & """" & If(lignes(r).Key > 0, " outlineLevel=""" & lignes(r).Key & """", "") & ">")
                For k = 0 To lignes(r).Value.Length - 1
                    Dim v = lignes(r).Value(k)
                    Dim ref = lettre(k) & (r + 1)
                    If v Is Nothing Then Continue For
                    If TypeOf v Is Boolean Then
                        feuille.Append("<c r=""" & ref & """ t=""b""><v>" & If(CBool(v), "1", "0") & "</v></c>")
                    ElseIf TypeOf v Is Byte OrElse TypeOf v Is Short OrElse TypeOf v Is Integer OrElse TypeOf v Is Long OrElse TypeOf v Is Single OrElse TypeOf v Is Double OrElse TypeOf v Is Decimal Then
                        feuille.Append("<c r=""" & ref & """><v>" & Convert.ToString(v, Globalization.CultureInfo.InvariantCulture) & "</v></c>")
                    Else
                        feuille.Append("<c r=""" & ref & """ t=""inlineStr""><is><t xml:space=""preserve"">" & esc(Convert.ToString(v)) & "</t></is></c>")
                    End If
                Next
                feuille.Append("</row>")
            Next
            feuille.Append("</sheetData></worksheet>")
            Dim nom = New String(If(options Is Nothing OrElse String.IsNullOrEmpty(options.SheetName), "Sheet1", options.SheetName).Where(Function(ch) "[]:*?/\".IndexOf(ch) < 0).ToArray())
            If nom.Length > 31 Then nom = nom.Substring(0, 31)
            Dim parties As New Dictionary(Of String, String) From {
                {"[Content_Types].xml", "<?xml version=""1.0"" encoding=""UTF-8"" standalone=""yes""?><Types xmlns=""http://schemas.openxmlformats.org/package/2006/content-types""><Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/><Default Extension=""xml"" ContentType=""application/xml""/><Override PartName=""/xl/workbook.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml""/><Override PartName=""/xl/worksheets/sheet1.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml""/></Types>"},
                {"_rels/.rels", "<?xml version=""1.0"" encoding=""UTF-8"" standalone=""yes""?><Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" Type=""http://schemas.openxmlformats.org/officeDocument/2006/relationships/officeDocument"" Target=""xl/workbook.xml""/></Relationships>"},
                {"xl/workbook.xml", "<?xml version=""1.0"" encoding=""UTF-8"" standalone=""yes""?><workbook xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main"" xmlns:r=""http://schemas.openxmlformats.org/officeDocument/2006/relationships""><sheets><sheet name=""" & esc(If(nom = "", "Sheet1", nom)) & """ sheetId=""1"" r:id=""rId1""/></sheets></workbook>"},
                {"xl/_rels/workbook.xml.rels", "<?xml version=""1.0"" encoding=""UTF-8"" standalone=""yes""?><Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" Type=""http://schemas.openxmlformats.org/officeDocument/2006/relationships/worksheet"" Target=""worksheets/sheet1.xml""/></Relationships>"},
                {"xl/worksheets/sheet1.xml", feuille.ToString()}}
            Using flux As New FileStream(filePath, FileMode.Create), zip As New ZipArchive(flux, ZipArchiveMode.Create)
                For Each p In parties
                    Using w As New StreamWriter(zip.CreateEntry(p.Key).Open(), New UTF8Encoding(False))
                        w.Write(p.Value)
                    End Using
                Next
            End Using
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraTreeList.Nodes

    Public Class TreeListNodes
        Inherits List(Of TreeListNode)
    End Class

    ''' <summary>A node of the tree; Id is the index of its row in the TreeList's DataSource.</summary>
    Public Class TreeListNode
        Friend Sub New(tree As TreeList, id As Integer)
            TreeList = tree
            Me.Id = id
        End Sub
        Public ReadOnly Property TreeList As TreeList
        Public ReadOnly Property Id As Integer
        Public Property ParentNode As TreeListNode
        Public ReadOnly Property Nodes As New TreeListNodes()
        ''' <summary>
        ''' Setting Expanded only stores the flag in this stub: the scroll size and painting catch
        ''' up only at the next Actualiser call (Expand, Collapse, a refresh or a resize), whereas
        ''' in DevExpress the view changes at once.
        ''' </summary>
        Public Property Expanded As Boolean
        Public ReadOnly Property Level As Integer
            Get
                Return If(ParentNode Is Nothing, 0, ParentNode.Level + 1)
            End Get
        End Property
        Public ReadOnly Property Focused As Boolean
            Get
                Return TreeList.FocusedNode Is Me
            End Get
        End Property
        Public ReadOnly Property HasChildren As Boolean
            Get
                Return Nodes.Count > 0
            End Get
        End Property
        ''' <summary>The cell value of this node's row for a column.</summary>
        Default Public ReadOnly Property Item(column As TreeListColumn) As Object
            Get
                Return TreeList.Valeur(Me, column)
            End Get
        End Property
        Public Sub Expand()
            Expanded = True
            TreeList.Actualiser()
        End Sub
        Public Sub Collapse()
            Expanded = False
            TreeList.Actualiser()
        End Sub
        ''' <summary>Expands this node and all its descendants.</summary>
        Public Sub ExpandAll()
            Dim pile As New Stack(Of TreeListNode)({Me})
            While pile.Count > 0
                Dim n = pile.Pop()
                n.Expanded = True
                n.Nodes.ForEach(Sub(f) pile.Push(f))
            End While
            TreeList.Actualiser()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraTreeList.Columns

    ''' <summary>
    ''' Only AllowEdit and FixedWidth are read in this stub; columns can never be resized, sorted or
    ''' skipped by focus here, so AllowSize, AllowSort and AllowFocus change nothing.
    ''' </summary>
    Public Class TreeListOptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowFocus As Boolean = True
        Public Property AllowSize As Boolean = True
        Public Property AllowSort As Boolean = True
        Public Property FixedWidth As Boolean
    End Class
    ''' <summary>
    ''' AllowFilter is only stored; this stub has no column filters.
    ''' </summary>
    Public Class TreeListOptionsColumnFilter
        Public Property AllowFilter As Boolean = True
    End Class

    Public Class TreeListColumn
        Inherits DevExpress.XtraGrid.Columns.ColonneBase
        Public Property MinWidth As Integer = 20
        Public Property ShowButtonMode As ShowButtonModeEnum
        Public ReadOnly Property OptionsColumn As New TreeListOptionsColumn()
        Public ReadOnly Property OptionsFilter As New TreeListOptionsColumnFilter()
    End Class

End Namespace

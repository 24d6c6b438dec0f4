' Stand-in for DevExpress.XtraGrid (GridControl with its Grid, Tile and WinExplorer views, columns, sort info and event
' args), written from the callers: owner-drawn views over the rows of the DataSource list, row handle = index in that list.
Imports System.Reflection
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid

    Public Enum ColumnSortMode
        [Default]
        Custom
    End Enum

    ''' <summary>Reads and writes a row's field by name through reflection; a dotted name ("A.B") is followed.</summary>
    Friend Module Champs
        Private Function Membre(t As Type, nom As String) As MemberInfo
            Return t.GetMembers(BindingFlags.Public Or BindingFlags.Instance).FirstOrDefault(
                Function(m) m.Name = nom AndAlso (TypeOf m Is FieldInfo OrElse (TypeOf m Is PropertyInfo AndAlso DirectCast(m, PropertyInfo).GetIndexParameters().Length = 0)))
        End Function
        Friend Function Lire(obj As Object, chemin As String) As Object
            If String.IsNullOrEmpty(chemin) Then Return Nothing
            For Each nom In chemin.Split("."c)
                If obj Is Nothing Then Return Nothing
                Dim m = Membre(obj.GetType(), nom)
                Try
                    If TypeOf m Is PropertyInfo Then
                        obj = DirectCast(m, PropertyInfo).GetValue(obj, Nothing)
                    ElseIf TypeOf m Is FieldInfo Then
                        obj = DirectCast(m, FieldInfo).GetValue(obj)
                    Else
                        Return Nothing
                    End If
                Catch
                    Return Nothing
                End Try
            Next
            Return obj
        End Function
        ''' <summary>The member at the end of the path, with the object holding it; Nothing when the path breaks.</summary>
        Friend Function Cible(obj As Object, chemin As String, ByRef porteur As Object) As MemberInfo
            If obj Is Nothing OrElse String.IsNullOrEmpty(chemin) Then Return Nothing
            Dim i = chemin.LastIndexOf("."c)
            porteur = If(i < 0, obj, Lire(obj, chemin.Substring(0, i)))
            Return If(porteur Is Nothing, Nothing, Membre(porteur.GetType(), chemin.Substring(i + 1)))
        End Function
        Friend Function TypeDe(m As MemberInfo) As Type
            Return If(TypeOf m Is PropertyInfo, DirectCast(m, PropertyInfo).PropertyType, DirectCast(m, FieldInfo).FieldType)
        End Function
        Friend Function Modifiable(m As MemberInfo) As Boolean
            Return If(TypeOf m Is PropertyInfo, DirectCast(m, PropertyInfo).CanWrite AndAlso DirectCast(m, PropertyInfo).GetSetMethod() IsNot Nothing, Not DirectCast(m, FieldInfo).IsInitOnly)
        End Function
        Friend Sub Ecrire(obj As Object, chemin As String, valeur As Object)
            Dim porteur As Object = Nothing
            Dim m = Cible(obj, chemin, porteur)
            If m Is Nothing OrElse Not Modifiable(m) Then Return
            Dim t = TypeDe(m)
            If valeur IsNot Nothing AndAlso Not t.IsInstanceOfType(valeur) Then valeur = CTypeDynamic(valeur, If(Nullable.GetUnderlyingType(t), t))
            If TypeOf m Is PropertyInfo Then DirectCast(m, PropertyInfo).SetValue(porteur, valeur, Nothing) Else DirectCast(m, FieldInfo).SetValue(porteur, valeur)
        End Sub
    End Module

    ''' <summary>Painting shared by the grid views and the tree list: cell values, editor buttons, images, column widths.</summary>
    Friend Module Dessin
        ''' <summary>The buttons a plain button editor shows in a cell, right to left from the cell's right edge.</summary>
        Friend Function Boutons(editeur As RepositoryItem, cellule As Rectangle) As List(Of KeyValuePair(Of EditorButton, Rectangle))
            Dim res As New List(Of KeyValuePair(Of EditorButton, Rectangle))
            Dim be = TryCast(editeur, RepositoryItemButtonEdit)
            If be Is Nothing OrElse be.GetType() IsNot GetType(RepositoryItemButtonEdit) Then Return res
            Dim x = cellule.Right
            For Each b In be.Buttons.Where(Function(bt) bt.Visible).Reverse()
                Dim l = If(b.Width > 0, b.Width, If(b.ImageOptions.Image IsNot Nothing, b.ImageOptions.Image.Width + 8, TextRenderer.MeasureText(If(b.Caption, "..."), Control.DefaultFont).Width + 8))
                x -= l
                res.Add(New KeyValuePair(Of EditorButton, Rectangle)(b, New Rectangle(x, cellule.Y + 1, l, cellule.Height - 2)))
            Next
            Return res
        End Function

        ''' <summary>Draws one cell: an image, a check box, or the value's text, then the editor's buttons when asked.</summary>
        Friend Sub Cellule(g As Graphics, valeur As Object, r As Rectangle, app As AppearanceObject, editeur As RepositoryItem, avecBoutons As Boolean)
            Dim bts = If(avecBoutons, Boutons(editeur, r), New List(Of KeyValuePair(Of EditorButton, Rectangle)))
            Dim zone = r
            If bts.Count > 0 Then zone.Width = Math.Max(0, bts.Last().Value.Left - r.Left)
            Dim be = TryCast(editeur, RepositoryItemButtonEdit)
            If TypeOf valeur Is Image Then
                g.DrawImage(DirectCast(valeur, Image), RectImage(DirectCast(valeur, Image).Size, Rectangle.Inflate(zone, -1, -1), DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze, DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter))
            ElseIf TypeOf valeur Is Boolean Then
                If be Is Nothing Then
                    Dim ce = TryCast(editeur, RepositoryItemCheckEdit)
                    Dim img = If(ce Is Nothing, Nothing, If(CBool(valeur), ce.ImageOptions.ImageChecked, ce.ImageOptions.ImageUnchecked))
                    If img IsNot Nothing Then
                        g.DrawImage(img, RectImage(img.Size, zone, DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze, DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter))
                    Else
                        ControlPaint.DrawCheckBox(g, New Rectangle(zone.X + (zone.Width - 13) \ 2, zone.Y + (zone.Height - 13) \ 2, 13, 13), If(CBool(valeur), ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
                    End If
                End If
            ElseIf valeur IsNot Nothing AndAlso Not (be IsNot Nothing AndAlso be.TextEditStyle = TextEditStyles.HideTextEditor) Then
                Dim f = app.TextOptions.GetStringFormat()
                f.Trimming = StringTrimming.EllipsisCharacter
                Using pinceau As New SolidBrush(If(app.ForeColor.IsEmpty, Color.Black, app.ForeColor))
                    g.DrawString(Convert.ToString(valeur), app.Font, pinceau, Rectangle.Inflate(zone, -2, 0), f)
                End Using
            End If
            For Each kv In bts
                ControlPaint.DrawButton(g, kv.Value, ButtonState.Flat)
                Dim img = kv.Key.ImageOptions.Image
                If img IsNot Nothing Then
                    g.DrawImage(img, RectImage(img.Size, kv.Value, DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze, DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter))
                Else
                    TextRenderer.DrawText(g, If(kv.Key.Caption, "..."), Control.DefaultFont, kv.Value, Color.Black)
                End If
            Next
        End Sub

        ''' <summary>Where an image of this size goes in a zone, scaled and aligned as asked.</summary>
        Friend Function RectImage(taille As Size, zone As Rectangle, mode As DevExpress.XtraEditors.TileItemImageScaleMode, alignement As DevExpress.XtraEditors.TileItemContentAlignment) As Rectangle
            If taille.Width <= 0 OrElse taille.Height <= 0 Then Return zone
            Dim k = Math.Min(zone.Width / taille.Width, zone.Height / taille.Height)
            Select Case mode
                Case DevExpress.XtraEditors.TileItemImageScaleMode.Stretch : Return zone
                Case DevExpress.XtraEditors.TileItemImageScaleMode.NoScale : k = 1
                Case DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside, DevExpress.XtraEditors.TileItemImageScaleMode.ZoomOutside
                Case Else : k = Math.Min(1, k)
            End Select
            Dim w = CInt(taille.Width * k), h = CInt(taille.Height * k)
            Dim f = Format(alignement, StringAlignment.Center)
            Dim x = zone.X + If(f.Alignment = StringAlignment.Near, 0, If(f.Alignment = StringAlignment.Far, zone.Width - w, (zone.Width - w) \ 2))
            Dim y = zone.Y + If(f.LineAlignment = StringAlignment.Near, 0, If(f.LineAlignment = StringAlignment.Far, zone.Height - h, (zone.Height - h) \ 2))
            Return New Rectangle(x, y, w, h)
        End Function

        ''' <summary>The StringFormat of a tile alignment (TopLeft … BottomRight); Default gives parDefaut both ways.</summary>
        Friend Function Format(a As DevExpress.XtraEditors.TileItemContentAlignment, parDefaut As StringAlignment) As StringFormat
            Dim s = a.ToString()
            Dim f As New StringFormat() With {.Trimming = StringTrimming.EllipsisCharacter}
            If a = DevExpress.XtraEditors.TileItemContentAlignment.Default Then
                f.Alignment = parDefaut : f.LineAlignment = parDefaut
            Else
                f.Alignment = If(s.EndsWith("Left"), StringAlignment.Near, If(s.EndsWith("Right"), StringAlignment.Far, StringAlignment.Center))
                f.LineAlignment = If(s.StartsWith("Top"), StringAlignment.Near, If(s.StartsWith("Bottom"), StringAlignment.Far, StringAlignment.Center))
            End If
            Return f
        End Function

        ''' <summary>Column widths filling the total width: the columns that are not fixed share what the fixed ones leave.</summary>
        Friend Function Largeurs(souhaits As Integer(), fixes As Boolean(), total As Integer) As Integer()
            Dim res = souhaits.Select(Function(l) Math.Max(1, l)).ToArray()
            Dim libres = Enumerable.Range(0, res.Length).Where(Function(i) Not fixes(i)).ToList()
            If libres.Count = 0 Then Return res
            Dim reste = total - Enumerable.Range(0, res.Length).Where(Function(i) fixes(i)).Sum(Function(i) res(i))
            Dim somme = libres.Sum(Function(i) res(i))
            For Each i In libres
                res(i) = Math.Max(10, CInt(reste * res(i) / somme))
            Next
            Return res
        End Function

        ''' <summary>The visible columns in their order.</summary>
        Friend Function ColonnesVisibles(Of T As ColonneBase)(cols As IEnumerable(Of T)) As List(Of T)
            Return cols.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).ToList()
        End Function
        ''' <summary>The columns side by side from x = 0 with their widths (Largeurs); each rectangle's Y and Height are left 0.</summary>
        Friend Function Cellules(Of T)(cols As List(Of T), souhaits As Integer(), fixes As Boolean(), total As Integer) As List(Of KeyValuePair(Of T, Rectangle))
            Dim ls = Largeurs(souhaits, fixes, total)
            Dim res As New List(Of KeyValuePair(Of T, Rectangle))
            Dim x = 0
            For i = 0 To cols.Count - 1
                res.Add(New KeyValuePair(Of T, Rectangle)(cols(i), New Rectangle(x, 0, ls(i), 0)))
                x += ls(i)
            Next
            Return res
        End Function
        ''' <summary>A click at p in a cell: on an editor button presses it; on a check cell that may be edited (modifiable is
        ''' asked last) toggles the row's field. True when the cell took the click.</summary>
        Friend Function Clic(vue As Object, ed As RepositoryItem, cel As Rectangle, p As Point, ligne As Object, champ As String, valeur As Object, modifiable As Func(Of Boolean)) As Boolean
            For Each bt In Boutons(ed, cel)
                If bt.Value.Contains(p) Then
                    DirectCast(ed, RepositoryItemButtonEdit).PerformButtonClick(vue, bt.Key)
                    Return True
                End If
            Next
            If TypeOf valeur IsNot Boolean OrElse TypeOf ed Is RepositoryItemButtonEdit OrElse Not modifiable() Then Return False
            Champs.Ecrire(ligne, champ, Not CBool(valeur))
            If TypeOf ed Is RepositoryItemCheckEdit Then DirectCast(ed, RepositoryItemCheckEdit).RaiseCheckedChanged(vue, EventArgs.Empty)
            Return True
        End Function
    End Module

    ''' <summary>A control showing its MainView over the rows of DataSource (a list); the view paints and takes the mouse.</summary>
    Public Class GridControl
        Inherits ScrollableControl
        Implements ISupportInitialize
        Private mVue As BaseView
        Private mSource As Object

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            AutoScroll = True
            BackColor = Color.White
        End Sub
        Public ReadOnly Property ViewCollection As New List(Of BaseView)
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection()
        Public Property MenuManager As Object
        Public Property MainView As BaseView
            Get
                Return mVue
            End Get
            Set(value As BaseView)
                mVue = value
                If value IsNot Nothing Then
                    value.GridControl = Me
                    value.RefreshData()
                End If
                Invalidate()
            End Set
        End Property
        Public Property DataSource As Object
            Get
                Return mSource
            End Get
            Set(value As Object)
                ' The new list is read once, here and on RefreshData; this stub does not follow
                ' its later changes, unlike DevExpress, which updates the grid through
                ' IBindingList change notifications.
                mSource = value
                If mVue IsNot Nothing Then mVue.RefreshData()
            End Set
        End Property
        Friend ReadOnly Property Lignes As IList
            Get
                ' Any source that is not an IList, such as a DataTable or another IListSource,
                ' shows no rows in this stub, unlike DevExpress, which binds those sources too.
                Return If(TryCast(mSource, IList), Array.Empty(Of Object)())
            End Get
        End Property
        ''' <summary>
        ''' Does nothing in this stub, unlike DevExpress, where BeginInit holds off layout and data
        ''' updates until EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If mVue IsNot Nothing Then mVue.RefreshData()
        End Sub

        ''' <summary>Takes the size of the view's content for scrolling, then repaints.</summary>
        Friend Sub Actualiser()
            If mVue IsNot Nothing Then AutoScrollMinSize = mVue.TailleContenu(ClientSize.Width)
            Invalidate()
        End Sub
        ''' <summary>The point in the view's content (scroll offset removed).</summary>
        Friend Function VersContenu(p As Point) As Point
            Return New Point(p.X - AutoScrollPosition.X, p.Y - AutoScrollPosition.Y)
        End Function
        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            Actualiser()
        End Sub
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If mVue IsNot Nothing Then mVue.Dessiner(e.Graphics, ClientRectangle, AutoScrollPosition)
        End Sub
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Focus()
            MyBase.OnMouseDown(e)
            If mVue IsNot Nothing Then mVue.SourisBas(e, VersContenu(e.Location))
        End Sub
        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If mVue IsNot Nothing Then mVue.SourisHaut(e, VersContenu(e.Location))
        End Sub
        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            If mVue IsNot Nothing Then mVue.SourisDouble(e, VersContenu(e.Location))
        End Sub
        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If mVue IsNot Nothing Then mVue.Survoler(VersContenu(e.Location))
        End Sub
        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            MyBase.OnMouseLeave(e)
            If mVue IsNot Nothing Then mVue.Survoler(New Point(-1, -1))
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Columns

    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowFocus As Boolean = True
        Public Property AllowSort As DefaultBoolean = DefaultBoolean.Default
        Public Property FixedWidth As Boolean
        Public Property ShowCaption As Boolean = True
    End Class

    ''' <summary>What a grid column and a tree list column share: the row field it shows (FieldName), its caption, place and editor.</summary>
    Public MustInherit Class ColonneBase
        Public Property Caption As String
        Public Property FieldName As String
        Public Property Name As String
        Public Property Visible As Boolean
        ''' <summary>
        ''' Visible and VisibleIndex are independent here, so a column needs both Visible = True and
        ''' its index to be shown. In DevExpress, setting VisibleIndex to 0 or more shows the
        ''' column, and setting Visible to True gives it an index.
        ''' </summary>
        Public Property VisibleIndex As Integer = -1
        Public Property Width As Integer = 75
        Public Property ColumnEdit As RepositoryItem
        Public ReadOnly Property AppearanceCell As New AppearanceObject()
        Public ReadOnly Property AppearanceHeader As New AppearanceObject()
    End Class

    Public Class GridColumn
        Inherits ColonneBase
        Public Property ShowButtonMode As ShowButtonModeEnum
        Public Property SortMode As ColumnSortMode
        Public ReadOnly Property ImageOptions As New ImageOptions()
        Public ReadOnly Property OptionsColumn As New OptionsColumn()
    End Class

    Public Class TileViewColumn
        Inherits GridColumn
    End Class

    Public Class GridColumnSortInfo
        Public Sub New(column As GridColumn, sortOrder As DevExpress.Data.ColumnSortOrder)
            Me.Column = column : Me.SortOrder = sortOrder
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property SortOrder As DevExpress.Data.ColumnSortOrder
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Base

    Public Enum ShowButtonModeEnum
        [Default]
        ShowAlways
        ShowForFocusedCell
        ShowForFocusedRow
        ShowOnlyInEditor
    End Enum

    Public Class CustomDrawEventArgs
        Inherits EventArgs
        Public Sub New(graphics As Graphics)
            Me.Graphics = graphics
        End Sub
        Public ReadOnly Property Graphics As Graphics
    End Class
    Public Delegate Sub CustomDrawEventHandler(sender As Object, e As CustomDrawEventArgs)

    Public Class CustomColumnSortEventArgs
        Inherits EventArgs
        Public Sub New(column As GridColumn, value1 As Object, value2 As Object)
            Me.Column = column : Me.Value1 = value1 : Me.Value2 = value2
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value1 As Object
        Public ReadOnly Property Value2 As Object
        Public Property Result As Integer
        Public Property Handled As Boolean
    End Class
    Public Delegate Sub CustomColumnSortEventHandler(sender As Object, e As CustomColumnSortEventArgs)

    ''' <summary>
    ''' Carries no data in this stub, unlike DevExpress, whose arguments give the previous and the
    ''' new focused row handles.
    ''' </summary>
    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
    End Class
    Public Delegate Sub FocusedRowChangedEventHandler(sender As Object, e As FocusedRowChangedEventArgs)

    Public Class ColumnViewOptionsFind
        ''' <summary>
        ''' Only stored. This stub never shows a find panel, unlike DevExpress, which keeps one
        ''' shown above the rows when this is True.
        ''' </summary>
        Public Property AlwaysVisible As Boolean
    End Class
    Public Class ContextButtonOptions
        Public Property ItemCursor As Cursor
        Public Property TopPanelColor As Color
        Public Property BottomPanelColor As Color
    End Class

    ''' <summary>
    ''' What every view shares: the rows of its GridControl's DataSource (handle = list index, or the sorted position when
    ''' SortInfo is set), focus, selection, scrolling, and the mouse. Each view lays out and paints its items.
    ''' </summary>
    Public MustInherit Class BaseView
        Inherits DXComponent
        Private mFocus As Integer = -1
        Protected ordre As New List(Of Integer)
        Protected ReadOnly choix As New List(Of Integer)
        Protected survol As Integer = -1

        Public Property Name As String
        Public Property GridControl As GridControl
        Public Property BorderStyle As BorderStyles
        ''' <summary>
        ''' Nothing fills this list from the data here, so a view with no columns shows empty rows,
        ''' unlike DevExpress's GridView, which creates columns from the source's fields when it is
        ''' bound with none.
        ''' </summary>
        Public ReadOnly Property Columns As New List(Of GridColumn)
        ''' <summary>
        ''' Adding to or clearing this list does not re-sort the rows until RefreshData runs (or
        ''' MainView or DataSource is set), unlike DevExpress, whose SortInfo collection re-sorts on
        ''' each change.
        ''' </summary>
        Public ReadOnly Property SortInfo As New List(Of GridColumnSortInfo)
        Public ReadOnly Property OptionsFind As New ColumnViewOptionsFind()
        Public ReadOnly Property ContextButtons As New ContextItemCollection()
        Public ReadOnly Property ContextButtonOptions As New ContextButtonOptions()
        Public Event CustomDrawEmptyForeground As CustomDrawEventHandler
        Public Event FocusedRowChanged As FocusedRowChangedEventHandler
        Public Event CustomColumnSort As CustomColumnSortEventHandler
        Public Event ContextButtonClick As ContextItemClickEventHandler
        ''' <summary>Raised with a DXMouseEventArgs: setting Handled stops the view's own handling of the press.</summary>
        Public Event MouseDown As MouseEventHandler

        Friend ReadOnly Property Lignes As IList
            Get
                Return If(GridControl Is Nothing, Array.Empty(Of Object)(), GridControl.Lignes)
            End Get
        End Property
        Public Function GetRow(rowHandle As Integer) As Object
            Return If(rowHandle >= 0 AndAlso rowHandle < ordre.Count AndAlso ordre(rowHandle) < Lignes.Count, Lignes(ordre(rowHandle)), Nothing)
        End Function
        Public Function GetRowCellValue(rowHandle As Integer, column As GridColumn) As Object
            Return If(column Is Nothing, Nothing, Champs.Lire(GetRow(rowHandle), column.FieldName))
        End Function

        ''' <summary>The focused row; setting it selects that row alone and scrolls it into sight.</summary>
        Public Property FocusedRowHandle As Integer
            Get
                Return mFocus
            End Get
            Set(value As Integer)
                If value < -1 OrElse value >= ordre.Count Then value = If(ordre.Count = 0, -1, Math.Max(0, Math.Min(value, ordre.Count - 1)))
                choix.Clear()
                If value >= 0 Then choix.Add(value)
                Focaliser(value)
                Montrer(value)
            End Set
        End Property
        Public Property Position As Integer
            Get
                Return FocusedRowHandle
            End Get
            Set(value As Integer)
                FocusedRowHandle = value
            End Set
        End Property
        Private Sub Focaliser(h As Integer)
            Dim avant = mFocus
            mFocus = h
            If avant <> h Then RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs())
            Invalidate()
        End Sub
        Public Function GetSelectedRows() As Integer()
            Return choix.OrderBy(Function(h) h).ToArray()
        End Function
        Public ReadOnly Property SelectedRowsCount As Integer
            Get
                Return choix.Count
            End Get
        End Property
        Public Sub ClearSelection()
            choix.Clear()
            Invalidate()
        End Sub

        ''' <summary>Reads the rows again (and sorts them when SortInfo is set), keeping focus and selection in range.</summary>
        Public Overridable Sub RefreshData()
            Dim n = Lignes.Count
            ordre = Enumerable.Range(0, n).ToList()
            If SortInfo.Count > 0 Then ordre = ordre.OrderBy(Function(i) i, Comparer(Of Integer).Create(AddressOf ComparerLignes)).ToList()
            choix.RemoveAll(Function(h) h >= n)
            If mFocus >= n Then Focaliser(n - 1)
            If mFocus < 0 AndAlso n > 0 Then Focaliser(0)
            LayoutChanged()
        End Sub
        Private Function ComparerLignes(a As Integer, b As Integer) As Integer
            For Each si In SortInfo
                Dim v1 = Champs.Lire(Lignes(a), si.Column.FieldName), v2 = Champs.Lire(Lignes(b), si.Column.FieldName)
                Dim r = 0
                Dim e As New CustomColumnSortEventArgs(si.Column, v1, v2)
                If si.Column.SortMode = ColumnSortMode.Custom Then RaiseEvent CustomColumnSort(Me, e)
                If e.Handled Then
                    r = e.Result
                Else
                    Try
                        r = System.Collections.Comparer.Default.Compare(v1, v2)
                    Catch ex As ArgumentException
                        r = String.Compare(Convert.ToString(v1), Convert.ToString(v2), StringComparison.CurrentCulture)
                    End Try
                    If si.SortOrder = DevExpress.Data.ColumnSortOrder.Descending Then r = -r
                End If
                If r <> 0 Then Return r
            Next
            Return a.CompareTo(b)
        End Function
        Public Sub LayoutChanged()
            If GridControl IsNot Nothing Then GridControl.Actualiser()
        End Sub
        Protected Sub Invalidate()
            If GridControl IsNot Nothing Then GridControl.Invalidate()
        End Sub
        ''' <summary>Scrolls the GridControl so that the row's item is in sight.</summary>
        Friend Sub Montrer(h As Integer, Optional enHaut As Boolean = False)
            If GridControl Is Nothing OrElse h < 0 Then Return
            Dim r = RectItem(h, GridControl.ClientSize.Width)
            Dim haut = -GridControl.AutoScrollPosition.Y
            If enHaut OrElse r.Top < haut OrElse r.Bottom > haut + GridControl.ClientSize.Height Then GridControl.AutoScrollPosition = New Point(-GridControl.AutoScrollPosition.X, r.Top)
        End Sub

        Friend MustOverride Function TailleContenu(largeur As Integer) As Size
        Friend MustOverride Function RectItem(h As Integer, largeur As Integer) As Rectangle
        Friend MustOverride Sub DessinerItem(g As Graphics, h As Integer, r As Rectangle)
        Friend Overridable Sub DessinerEntete(g As Graphics, largeur As Integer)
        End Sub
        Friend Overridable ReadOnly Property FondVide As Color
            Get
                Return Color.White
            End Get
        End Property

        ''' <summary>Paints the items in sight; with no row, raises CustomDrawEmptyForeground with the control's Graphics.</summary>
        Friend Sub Dessiner(g As Graphics, client As Rectangle, decalage As Point)
            g.Clear(FondVide)
            If ordre.Count = 0 Then
                RaiseEvent CustomDrawEmptyForeground(Me, New CustomDrawEventArgs(g))
                Return
            End If
            Dim vu = client
            vu.Offset(-decalage.X, -decalage.Y)
            Dim etat = g.Save()
            g.TranslateTransform(decalage.X, decalage.Y)
            For h = 0 To ordre.Count - 1
                Dim r = RectItem(h, client.Width)
                If r.IntersectsWith(vu) Then DessinerItem(g, h, r)
            Next
            DessinerEntete(g, client.Width)
            g.Restore(etat)
        End Sub
        Friend Function ItemEn(p As Point) As Integer
            If GridControl Is Nothing Then Return -1
            For h = 0 To ordre.Count - 1
                If RectItem(h, GridControl.ClientSize.Width).Contains(p) Then Return h
            Next
            Return -1
        End Function

        ''' <summary>A press: MouseDown first (it may mark itself handled), then focus and selection (Ctrl adds or removes a row).</summary>
        Friend Overridable Sub SourisBas(e As MouseEventArgs, p As Point)
            Dim dx As New DXMouseEventArgs(e)
            RaiseEvent MouseDown(Me, dx)
            If dx.Handled Then Return
            Dim h = ItemEn(p)
            If h < 0 Then
                If Control.ModifierKeys <> Keys.Control Then ClearSelection()
            ElseIf Control.ModifierKeys = Keys.Control Then
                If choix.Contains(h) Then choix.Remove(h) Else choix.Add(h)
                Focaliser(h)
            ElseIf Not (e.Button = MouseButtons.Right AndAlso choix.Contains(h)) Then
                choix.Clear()
                choix.Add(h)
                Focaliser(h)
            End If
        End Sub
        Friend Overridable Sub SourisHaut(e As MouseEventArgs, p As Point)
        End Sub
        Friend Overridable Sub SourisDouble(e As MouseEventArgs, p As Point)
        End Sub
        Friend Sub Survoler(p As Point)
            Dim h = ItemEn(p)
            If h <> survol Then
                survol = h
                Invalidate()
            End If
        End Sub
        Protected Sub SurBoutonContexte(item As ContextItem, dataItem As Object)
            RaiseEvent ContextButtonClick(Me, New ContextItemClickEventArgs(item, dataItem))
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Enum DrawFocusRectStyle
        None
        CellFocus
        RowFocus
        RowFullFocus
    End Enum

    Public Class GridViewAppearances
        Public ReadOnly Property Row As New AppearanceObject()
    End Class
    Public Class GridOptionsBehavior
        Public Property [ReadOnly] As Boolean
    End Class
    Public Class GridOptionsSelection
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property EnableAppearanceFocusedRow As Boolean = True
    End Class
    Public Class GridOptionsView
        Public Property ShowColumnHeaders As Boolean = True
        Public Property ShowDetailButtons As Boolean = True
        Public Property ShowGroupExpandCollapseButtons As Boolean = True
        ''' <summary>
        ''' ShowGroupPanel, ShowIndicator, ShowDetailButtons and ShowGroupExpandCollapseButtons are
        ''' stored but never read in this stub, so no group panel or row indicator is drawn, unlike
        ''' DevExpress, which shows both by default.
        ''' </summary>
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowIndicator As Boolean = True
        Public Property ShowHorizontalLines As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowVerticalLines As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowPreviewRowLines As DefaultBoolean = DefaultBoolean.Default
    End Class

    Public Class RowCellStyleEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, appearance As AppearanceObject)
            Me.RowHandle = rowHandle : Me.Appearance = appearance
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Appearance As AppearanceObject
    End Class
    Public Delegate Sub RowCellStyleEventHandler(sender As Object, e As RowCellStyleEventArgs)

    Public Class CustomRowCellEditEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, column As GridColumn, repositoryItem As RepositoryItem)
            Me.RowHandle = rowHandle : Me.Column = column : Me.RepositoryItem = repositoryItem
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public Property RepositoryItem As RepositoryItem
    End Class
    Public Delegate Sub CustomRowCellEditEventHandler(sender As Object, e As CustomRowCellEditEventArgs)

    Public Class RowClickEventArgs
        Inherits MouseEventArgs
        Public Sub New(e As MouseEventArgs, rowHandle As Integer)
            MyBase.New(e.Button, e.Clicks, e.X, e.Y, e.Delta)
            Me.RowHandle = rowHandle
        End Sub
        Public ReadOnly Property RowHandle As Integer
    End Class
    Public Delegate Sub RowClickEventHandler(sender As Object, e As RowClickEventArgs)

    ''' <summary>Rows of cells for the visible columns. A click on an editor button presses it, on a check cell toggles the value; other clicks raise RowClick.</summary>
    Public Class GridView
        Inherits BaseView
        Public Property FocusRectStyle As DrawFocusRectStyle = DrawFocusRectStyle.CellFocus
        Public Property RowHeight As Integer = -1
        Public ReadOnly Property Appearance As New GridViewAppearances()
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior()
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection()
        Public ReadOnly Property OptionsView As New GridOptionsView()
        Public Event RowCellStyle As RowCellStyleEventHandler
        Public Event CustomRowCellEdit As CustomRowCellEditEventHandler
        Public Event RowClick As RowClickEventHandler

        ''' <summary>Nothing to post: a cell edit is written to the row object at once.</summary>
        Public Sub PostEditor()
        End Sub
        Private ReadOnly Property HautLigne As Integer
            Get
                Return If(RowHeight > 0, RowHeight, Appearance.Row.Font.Height + 8)
            End Get
        End Property
        Private ReadOnly Property HautEntete As Integer
            Get
                Return If(OptionsView.ShowColumnHeaders, Control.DefaultFont.Height + 8, 0)
            End Get
        End Property
        ''' <summary>The visible columns with their cells' left edges and widths.</summary>
        Private Function Cellules(largeur As Integer) As List(Of KeyValuePair(Of GridColumn, Rectangle))
            Dim cols = Dessin.ColonnesVisibles(Columns)
            Return Dessin.Cellules(cols, cols.Select(Function(c) c.Width).ToArray(), cols.Select(Function(c) c.OptionsColumn.FixedWidth).ToArray(), largeur)
        End Function
        Friend Overrides Function TailleContenu(largeur As Integer) As Size
            Return New Size(0, HautEntete + ordre.Count * HautLigne)
        End Function
        Friend Overrides Function RectItem(h As Integer, largeur As Integer) As Rectangle
            Return New Rectangle(0, HautEntete + h * HautLigne, largeur, HautLigne)
        End Function
        Private Function Editeur(h As Integer, c As GridColumn) As RepositoryItem
            Dim e As New CustomRowCellEditEventArgs(h, c, c.ColumnEdit)
            RaiseEvent CustomRowCellEdit(Me, e)
            Return e.RepositoryItem
        End Function
        Friend Overrides Sub DessinerItem(g As Graphics, h As Integer, r As Rectangle)
            Dim choisie = choix.Contains(h) OrElse h = FocusedRowHandle
            For Each kv In Cellules(r.Width)
                Dim cel As New Rectangle(kv.Value.X, r.Y, kv.Value.Width, r.Height)
                Dim app As New AppearanceObject()
                app.Assign(Appearance.Row)
                If kv.Key.AppearanceCell.Options.UseFont Then app.Font = kv.Key.AppearanceCell.Font
                If kv.Key.AppearanceCell.Options.UseTextOptions Then app.TextOptions.HAlignment = kv.Key.AppearanceCell.TextOptions.HAlignment
                If app.BackColor.IsEmpty Then app.BackColor = If(choisie AndAlso OptionsSelection.EnableAppearanceFocusedRow, Color.FromArgb(222, 236, 252), Color.White)
                RaiseEvent RowCellStyle(Me, New RowCellStyleEventArgs(h, app))
                Using fond As New SolidBrush(app.BackColor)
                    g.FillRectangle(fond, cel)
                End Using
                ' Editor buttons are drawn in every cell whatever the column's ShowButtonMode,
                ' unlike DevExpress, which applies that mode and by default shows them only in the
                ' focused cell.
                Dessin.Cellule(g, GetRowCellValue(h, kv.Key), cel, app, Editeur(h, kv.Key), True)
                If OptionsView.ShowVerticalLines <> DefaultBoolean.False Then g.DrawLine(Pens.Gainsboro, cel.Right - 1, cel.Top, cel.Right - 1, cel.Bottom)
            Next
            If OptionsView.ShowHorizontalLines <> DefaultBoolean.False Then g.DrawLine(Pens.Gainsboro, r.Left, r.Bottom - 1, r.Right, r.Bottom - 1)
            ' Every style but None outlines the whole row here, whereas DevExpress's default
            ' CellFocus outlines only the focused cell.
            If h = FocusedRowHandle AndAlso FocusRectStyle <> DrawFocusRectStyle.None Then ControlPaint.DrawFocusRectangle(g, r)
        End Sub
        Friend Overrides Sub DessinerEntete(g As Graphics, largeur As Integer)
            If HautEntete = 0 OrElse GridControl Is Nothing Then Return
            Dim y = -GridControl.AutoScrollPosition.Y
            For Each kv In Cellules(largeur)
                Dim r As New Rectangle(kv.Value.X, y, kv.Value.Width, HautEntete)
                ControlPaint.DrawButton(g, r, ButtonState.Flat)
                TextRenderer.DrawText(g, If(kv.Key.OptionsColumn.ShowCaption, kv.Key.Caption, ""), Control.DefaultFont, r, Color.Black, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            Next
        End Sub
        Friend Overrides Sub SourisHaut(e As MouseEventArgs, p As Point)
            Dim h = ItemEn(p)
            ' A click on the header row does nothing in this stub, unlike DevExpress, where a
            ' click on a column header sorts by that column.
            If h < 0 OrElse GridControl Is Nothing OrElse p.Y + GridControl.AutoScrollPosition.Y < HautEntete Then Return
            Dim r = RectItem(h, GridControl.ClientSize.Width)
            If e.Button = MouseButtons.Left Then
                For Each kv In Cellules(r.Width)
                    Dim cel As New Rectangle(kv.Value.X, r.Y, kv.Value.Width, r.Height)
                    If Not cel.Contains(p) Then Continue For
                    Dim col = kv.Key
                    ' Only check cells change on a click. No cell opens an in-place text editor in
                    ' this stub, unlike DevExpress's GridView, which edits any cell whose column
                    ' allows it.
                    If Dessin.Clic(Me, Editeur(h, col), cel, p, GetRow(h), col.FieldName, GetRowCellValue(h, col), Function() col.OptionsColumn.AllowEdit AndAlso Not OptionsBehavior.ReadOnly) Then
                        Invalidate()
                        Return
                    End If
                Next
            End If
            RaiseEvent RowClick(Me, New RowClickEventArgs(e, h))
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Tile

    Public Enum TileViewLayoutMode
        [Default]
        List
        Kanban
    End Enum
    Public Enum BackgroundColorMode
        [Default]
        Color
    End Enum

    Public Class TileViewAppearances
        Public ReadOnly Property EmptySpace As New AppearanceObject()
        Public ReadOnly Property ItemNormal As New AppearanceObject()
        Public ReadOnly Property ItemFocused As New AppearanceObject()
        Public ReadOnly Property ItemHovered As New AppearanceObject()
        Public ReadOnly Property ItemPressed As New AppearanceObject()
    End Class
    Public Class TileViewColumns
        Public Property CheckedColumn As GridColumn
    End Class
    Public Class TileViewOptionsTiles
        Public Property AllowItemHover As Boolean
        Public Property GroupTextPadding As Padding
        Public Property IndentBetweenGroups As Integer = 10
        Public Property IndentBetweenItems As Integer = 10
        Public Property ItemBorderVisibility As DevExpress.XtraEditors.TileItemBorderVisibility
        Public Property ItemPadding As New Padding(10)
        Public Property ItemSize As New Size(248, 120)
        Public Property LayoutMode As TileViewLayoutMode
        Public Property Orientation As Orientation = Orientation.Horizontal
        Public Property Padding As New Padding(10)
        Public Property RowCount As Integer
    End Class
    Public Class TileViewOptionsView
        Public Property BackgroundColorMode As BackgroundColorMode
    End Class

    ''' <summary>One element of the tile template: a column's value (text, or image when the value is one), or fixed text/image.</summary>
    Public Class TileViewItemElement
        Public Property Column As GridColumn
        Public Property ColumnIndex As Integer
        Public Property RowIndex As Integer
        Public Property Text As String
        Public Property TextAlignment As DevExpress.XtraEditors.TileItemContentAlignment
        Public Property ImageOptions As New ImageOptions()
        Public Property Appearance As New StateAppearances()
        Public Property Image As Image
            Get
                Return ImageOptions.Image
            End Get
            Set(value As Image)
                ImageOptions.Image = value
            End Set
        End Property
        Friend Function Copie() As TileViewItemElement
            Dim c = DirectCast(MemberwiseClone(), TileViewItemElement)
            c.ImageOptions = DirectCast(GetType(Object).GetMethod("MemberwiseClone", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ImageOptions, Nothing), ImageOptions)
            Return c
        End Function
    End Class

    ''' <summary>The tile of one row, with its own copy of the template elements.</summary>
    Public Class TileViewItem
        Public Sub New(rowHandle As Integer, elements As IEnumerable(Of TileViewItemElement))
            Me.RowHandle = rowHandle
            Me.Elements = elements.Select(Function(el) el.Copie()).ToList()
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Elements As List(Of TileViewItemElement)
    End Class

    Public Class TileViewItemClickEventArgs
        Inherits EventArgs
        Public Sub New(item As TileViewItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As TileViewItem
    End Class
    Public Delegate Sub TileViewItemClickEventHandler(sender As Object, e As TileViewItemClickEventArgs)
    Public Class TileViewItemCustomizeEventArgs
        Inherits EventArgs
        Public Sub New(item As TileViewItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As TileViewItem
        Public ReadOnly Property RowHandle As Integer
            Get
                Return Item.RowHandle
            End Get
        End Property
    End Class
    Public Delegate Sub TileViewItemCustomizeEventHandler(sender As Object, e As TileViewItemCustomizeEventArgs)
    Public Class TileViewContextButtonCustomizeEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, item As ContextItem)
            Me.RowHandle = rowHandle : Me.Item = item
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Item As ContextItem
    End Class
    Public Delegate Sub TileViewContextButtonCustomizeEventHandler(sender As Object, e As TileViewContextButtonCustomizeEventArgs)

    ''' <summary>
    ''' Tiles of OptionsTiles.ItemSize flowing left to right then down (one full-width column in List mode). Each tile lays out
    ''' the TileTemplate in the TileColumns × TileRows table after ItemCustomize; context buttons sit in its bottom or top band.
    ''' </summary>
    Public Class TileView
        Inherits BaseView
        Public ReadOnly Property Appearance As New TileViewAppearances()
        Public ReadOnly Property ColumnSet As New TileViewColumns()
        Public ReadOnly Property OptionsTiles As New TileViewOptionsTiles()
        Public ReadOnly Property OptionsView As New TileViewOptionsView()
        Public ReadOnly Property TileColumns As New List(Of DevExpress.XtraEditors.TableLayout.TableColumnDefinition)
        Public ReadOnly Property TileRows As New List(Of DevExpress.XtraEditors.TableLayout.TableRowDefinition)
        Public ReadOnly Property TileSpans As New List(Of DevExpress.XtraEditors.TableLayout.TableSpan)
        Public ReadOnly Property TileTemplate As New List(Of TileViewItemElement)
        Public Event ItemClick As TileViewItemClickEventHandler
        Public Event ItemDoubleClick As TileViewItemClickEventHandler
        Public Event ItemRightClick As TileViewItemClickEventHandler
        Public Event ItemCustomize As TileViewItemCustomizeEventHandler
        Public Event ContextButtonCustomize As TileViewContextButtonCustomizeEventHandler

        Friend Overrides ReadOnly Property FondVide As Color
            Get
                Return If(Appearance.EmptySpace.BackColor.IsEmpty, Color.White, Appearance.EmptySpace.BackColor)
            End Get
        End Property
        Private Function Geometrie(largeur As Integer, ByRef colonnes As Integer) As Size
            Dim o = OptionsTiles
            ' Kanban is laid out here like Default, unlike DevExpress, which arranges a Kanban
            ' layout in groups.
            If o.LayoutMode = TileViewLayoutMode.List Then
                colonnes = 1
                Return New Size(Math.Max(40, largeur - o.Padding.Horizontal), o.ItemSize.Height)
            End If
            colonnes = Math.Max(1, (largeur - o.Padding.Horizontal + o.IndentBetweenItems) \ (o.ItemSize.Width + o.IndentBetweenItems))
            Return o.ItemSize
        End Function
        Friend Overrides Function TailleContenu(largeur As Integer) As Size
            Dim n = 0
            Dim t = Geometrie(largeur, n)
            Dim lignes = (ordre.Count + n - 1) \ n
            Return New Size(t.Width + OptionsTiles.Padding.Horizontal, OptionsTiles.Padding.Vertical + lignes * (t.Height + OptionsTiles.IndentBetweenItems))
        End Function
        Friend Overrides Function RectItem(h As Integer, largeur As Integer) As Rectangle
            Dim n = 0
            Dim t = Geometrie(largeur, n)
            Dim o = OptionsTiles
            Return New Rectangle(o.Padding.Left + (h Mod n) * (t.Width + o.IndentBetweenItems), o.Padding.Top + (h \ n) * (t.Height + o.IndentBetweenItems), t.Width, t.Height)
        End Function
        ''' <summary>Proportional sizes of the table's columns or rows over a length (one part when none is given).</summary>
        Private Shared Function Parts(longueurs As IEnumerable(Of Double), total As Integer) As Integer()
            Dim l = longueurs.ToArray()
            If l.Length = 0 OrElse l.Sum() <= 0 Then Return {total}
            Return l.Select(Function(v) CInt(total * v / l.Sum())).ToArray()
        End Function
        Private Function Case_(zone As Rectangle, el As TileViewItemElement) As Rectangle
            Dim cs = Parts(TileColumns.Select(Function(c) c.Length.Value), zone.Width)
            Dim rs = Parts(TileRows.Select(Function(r) r.Length.Value), zone.Height)
            Dim ci = Math.Min(el.ColumnIndex, cs.Length - 1), ri = Math.Min(el.RowIndex, rs.Length - 1)
            Dim sp = TileSpans.FirstOrDefault(Function(s) s.ColumnIndex = ci AndAlso s.RowIndex = ri)
            Dim nc = If(sp Is Nothing, 1, Math.Max(1, sp.ColumnSpan)), nr = If(sp Is Nothing, 1, Math.Max(1, sp.RowSpan))
            Dim bas = If(ri < TileRows.Count, TileRows(ri).PaddingBottom, 0)
            Return New Rectangle(zone.X + cs.Take(ci).Sum(), zone.Y + rs.Take(ri).Sum(), cs.Skip(ci).Take(nc).Sum(), Math.Max(1, rs.Skip(ri).Take(nr).Sum() - bas))
        End Function
        ''' <summary>The context buttons the row shows (after ContextButtonCustomize), with their places in the tile.</summary>
        Private Function BoutonsContexte(h As Integer, r As Rectangle) As List(Of KeyValuePair(Of ContextItem, Rectangle))
            Dim res As New List(Of KeyValuePair(Of ContextItem, Rectangle))
            Dim droite = r.Right - 4, gauche = r.Left + 4
            For Each modele In ContextButtons
                Dim b = modele.Clone()
                RaiseEvent ContextButtonCustomize(Me, New TileViewContextButtonCustomizeEventArgs(h, b))
                If b.Visibility = ContextItemVisibility.Hidden OrElse (b.Visibility = ContextItemVisibility.Auto AndAlso survol <> h) Then Continue For
                Dim img = ImageBouton(b)
                Dim t = If(img Is Nothing, New Size(24, 24), img.Size)
                Dim y = If(b.AlignmentOptions.Panel = ContextItemPanel.Top, r.Top + 4, r.Bottom - 4 - t.Height)
                If b.AlignmentOptions.Position = ContextItemPosition.Far Then
                    droite -= t.Width + b.Padding.Right
                    res.Add(New KeyValuePair(Of ContextItem, Rectangle)(b, New Rectangle(droite, y, t.Width, t.Height)))
                    droite -= b.Padding.Left + 2
                Else
                    gauche += b.Padding.Left
                    res.Add(New KeyValuePair(Of ContextItem, Rectangle)(b, New Rectangle(gauche, y, t.Width, t.Height)))
                    gauche += t.Width + b.Padding.Right + 2
                End If
            Next
            Return res
        End Function
        Private Shared Function ImageBouton(b As ContextItem) As Image
            Dim c = TryCast(b, CheckContextButton)
            If c IsNot Nothing AndAlso c.Checked AndAlso b.ImageOptionsCollection.ItemChecked.Image IsNot Nothing Then Return b.ImageOptionsCollection.ItemChecked.Image
            Return b.ImageOptionsCollection.ItemNormal.Image
        End Function

        Friend Overrides Sub DessinerItem(g As Graphics, h As Integer, r As Rectangle)
            Dim item As New TileViewItem(h, TileTemplate)
            RaiseEvent ItemCustomize(Me, New TileViewItemCustomizeEventArgs(item))
            Dim fond = Appearance.ItemNormal.BackColor
            If h = FocusedRowHandle OrElse choix.Contains(h) Then
                fond = If(Appearance.ItemFocused.BackColor.IsEmpty, Color.FromArgb(204, 228, 247), Appearance.ItemFocused.BackColor)
            ElseIf h = survol AndAlso OptionsTiles.AllowItemHover AndAlso Not Appearance.ItemHovered.BackColor.IsEmpty Then
                fond = Appearance.ItemHovered.BackColor
            End If
            Using b As New SolidBrush(If(fond.IsEmpty, Color.WhiteSmoke, fond))
                g.FillRectangle(b, r)
            End Using
            If OptionsTiles.ItemBorderVisibility <> DevExpress.XtraEditors.TileItemBorderVisibility.Never Then g.DrawRectangle(Pens.Silver, r.X, r.Y, r.Width - 1, r.Height - 1)
            Dim zone = New Rectangle(r.X + OptionsTiles.ItemPadding.Left, r.Y + OptionsTiles.ItemPadding.Top, Math.Max(1, r.Width - OptionsTiles.ItemPadding.Horizontal), Math.Max(1, r.Height - OptionsTiles.ItemPadding.Vertical))
            For Each el In item.Elements
                Dim c = Case_(zone, el)
                Dim valeur = If(el.Column Is Nothing, Nothing, GetRowCellValue(h, el.Column))
                Dim img = If(el.Image, TryCast(valeur, Image))
                If img IsNot Nothing Then
                    g.DrawImage(img, Dessin.RectImage(img.Size, c, el.ImageOptions.ImageScaleMode, el.ImageOptions.ImageAlignment))
                Else
                    Dim app = el.Appearance.Normal
                    Dim police = If(app.FontStyleDelta <> FontStyle.Regular, New Font(app.Font, app.Font.Style Or app.FontStyleDelta), app.Font)
                    Using pinceau As New SolidBrush(If(app.ForeColor.IsEmpty, Color.Black, app.ForeColor))
                        g.DrawString(If(el.Column Is Nothing, el.Text, Convert.ToString(valeur)), police, pinceau, c, Dessin.Format(el.TextAlignment, StringAlignment.Near))
                    End Using
                End If
            Next
            If ColumnSet.CheckedColumn IsNot Nothing AndAlso TypeOf GetRowCellValue(h, ColumnSet.CheckedColumn) Is Boolean AndAlso CBool(GetRowCellValue(h, ColumnSet.CheckedColumn)) Then
                ' A checked row's tile: a marked border and a check in its top-right corner.
                Using trait As New Pen(Color.SteelBlue, 3)
                    g.DrawRectangle(trait, r.X + 1, r.Y + 1, r.Width - 3, r.Height - 3)
                End Using
                ControlPaint.DrawCheckBox(g, New Rectangle(r.Right - 20, r.Top + 6, 14, 14), ButtonState.Checked Or ButtonState.Flat)
            End If
            For Each kv In BoutonsContexte(h, r)
                Dim img = ImageBouton(kv.Key)
                If img IsNot Nothing Then g.DrawImage(img, kv.Value) Else ControlPaint.DrawButton(g, kv.Value, ButtonState.Flat)
            Next
        End Sub

        Friend Overrides Sub SourisHaut(e As MouseEventArgs, p As Point)
            Dim h = ItemEn(p)
            If h < 0 OrElse GridControl Is Nothing Then Return
            Dim item As New TileViewItem(h, TileTemplate)
            For Each kv In BoutonsContexte(h, RectItem(h, GridControl.ClientSize.Width))
                If kv.Value.Contains(p) Then
                    SurBoutonContexte(kv.Key, item)
                    Return
                End If
            Next
            If e.Button = MouseButtons.Right Then
                RaiseEvent ItemRightClick(Me, New TileViewItemClickEventArgs(item))
            ElseIf e.Button = MouseButtons.Left Then
                RaiseEvent ItemClick(Me, New TileViewItemClickEventArgs(item))
            End If
        End Sub
        Friend Overrides Sub SourisDouble(e As MouseEventArgs, p As Point)
            Dim h = ItemEn(p)
            If h >= 0 AndAlso e.Button = MouseButtons.Left Then RaiseEvent ItemDoubleClick(Me, New TileViewItemClickEventArgs(New TileViewItem(h, TileTemplate)))
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.WinExplorer
    Public Enum ItemHoverBordersShowMode
        [Default]
        Always
    End Enum
End Namespace

Namespace DevExpress.XtraGrid.Views.WinExplorer.ViewInfo
    Public Class WinExplorerRowInfo
        Public Sub New(rowKey As Object)
            Me.RowKey = rowKey
        End Sub
        ''' <summary>The row object itself.</summary>
        Public ReadOnly Property RowKey As Object
    End Class
    Public Class WinExplorerItemViewInfo
        Public Sub New(row As WinExplorerRowInfo)
            Me.Row = row
        End Sub
        Public ReadOnly Property Row As WinExplorerRowInfo
    End Class
    Public Class WinExplorerViewInfoCalculator
        Private ReadOnly vue As WinExplorerView
        Friend Sub New(vue As WinExplorerView)
            Me.vue = vue
        End Sub
        ''' <summary>Scrolls the view so that the item of this row handle is at the top (or in sight).</summary>
        Public Sub ScrollToItem(rowHandle As Integer)
            vue.Montrer(rowHandle, True)
        End Sub
    End Class
    Public Class WinExplorerViewInfo
        Friend Sub New(vue As WinExplorerView)
            Calculator = New WinExplorerViewInfoCalculator(vue)
        End Sub
        Public ReadOnly Property Calculator As WinExplorerViewInfoCalculator
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.WinExplorer

    Public Enum WinExplorerViewStyle
        [Default]
        ExtraLarge
        Large
        Medium
        Small
        List
    End Enum

    Public Class WinExplorerViewColumns
        Public Property TextColumn As GridColumn
        Public Property DescriptionColumn As GridColumn
        Public Property SmallImageColumn As GridColumn
        Public Property MediumImageColumn As GridColumn
        Public Property LargeImageColumn As GridColumn
        Public Property ExtraLargeImageColumn As GridColumn
        Public Property SmallImageIndexColumn As GridColumn
        Public Property MediumImageIndexColumn As GridColumn
        Public Property LargeImageIndexColumn As GridColumn
    End Class
    Public Class WinExplorerViewOptionsView
        Private ReadOnly vue As BaseView
        Private mStyle As WinExplorerViewStyle
        Friend Sub New(vue As BaseView)
            Me.vue = vue
        End Sub
        ''' <summary>Switching the style lays the items out again at once.</summary>
        Public Property Style As WinExplorerViewStyle
            Get
                Return mStyle
            End Get
            Set(value As WinExplorerViewStyle)
                mStyle = value
                vue.LayoutChanged()
            End Set
        End Property
        Public Property ItemHoverBordersShowMode As DevExpress.XtraGrid.WinExplorer.ItemHoverBordersShowMode
    End Class
    Public Class WinExplorerViewOptionsBehavior
        Public Property Editable As Boolean = True
    End Class
    Public Class WinExplorerViewOptionsImageLoad
        Public Property AsyncLoad As Boolean
        Public Property AnimationType As ImageContentAnimationType
    End Class

    Public Class WinExplorerViewItemClickEventArgs
        Inherits EventArgs
        Public Sub New(mouseInfo As MouseEventArgs, itemInfo As ViewInfo.WinExplorerItemViewInfo)
            Me.MouseInfo = mouseInfo : Me.ItemInfo = itemInfo
        End Sub
        Public ReadOnly Property MouseInfo As MouseEventArgs
        Public ReadOnly Property ItemInfo As ViewInfo.WinExplorerItemViewInfo
    End Class
    Public Delegate Sub WinExplorerViewItemClickEventHandler(sender As Object, e As WinExplorerViewItemClickEventArgs)
    Public Class WinExplorerViewItemDoubleClickEventArgs
        Inherits WinExplorerViewItemClickEventArgs
        Public Sub New(mouseInfo As MouseEventArgs, itemInfo As ViewInfo.WinExplorerItemViewInfo)
            MyBase.New(mouseInfo, itemInfo)
        End Sub
    End Class
    Public Delegate Sub WinExplorerViewItemDoubleClickEventHandler(sender As Object, e As WinExplorerViewItemDoubleClickEventArgs)

    ''' <summary>Each row as an image (the style's image column) over its text, like a file explorer; Small and List give one line per row.</summary>
    Public Class WinExplorerView
        Inherits BaseView
        Public Sub New()
            OptionsView = New WinExplorerViewOptionsView(Me)
        End Sub
        Public ReadOnly Property ColumnSet As New WinExplorerViewColumns()
        Public ReadOnly Property OptionsView As WinExplorerViewOptionsView
        Public ReadOnly Property OptionsBehavior As New WinExplorerViewOptionsBehavior()
        Public ReadOnly Property OptionsImageLoad As New WinExplorerViewOptionsImageLoad()
        Public Property ViewCaption As String
        Public Event ItemClick As WinExplorerViewItemClickEventHandler
        Public Event ItemDoubleClick As WinExplorerViewItemDoubleClickEventHandler

        Public Function GetViewInfo() As ViewInfo.WinExplorerViewInfo
            Return New ViewInfo.WinExplorerViewInfo(Me)
        End Function
        Private ReadOnly Property CoteImage As Integer
            Get
                Select Case OptionsView.Style
                    Case WinExplorerViewStyle.ExtraLarge : Return 256
                    Case WinExplorerViewStyle.Large, WinExplorerViewStyle.Default : Return 96
                    Case WinExplorerViewStyle.Medium : Return 48
                    Case Else : Return 16
                End Select
            End Get
        End Property
        Private ReadOnly Property Ligne As Boolean
            Get
                Return OptionsView.Style = WinExplorerViewStyle.List OrElse OptionsView.Style = WinExplorerViewStyle.Small
            End Get
        End Property
        ''' <summary>The style's image column, else the nearest larger one, else the nearest smaller one.</summary>
        Private Function ColonneImage() As GridColumn
            Dim tailles = {ColumnSet.SmallImageColumn, ColumnSet.MediumImageColumn, ColumnSet.LargeImageColumn, ColumnSet.ExtraLargeImageColumn}
            Dim i = If(Ligne, 0, If(OptionsView.Style = WinExplorerViewStyle.Medium, 1, If(OptionsView.Style = WinExplorerViewStyle.ExtraLarge, 3, 2)))
            Return tailles.Skip(i).Concat(tailles.Take(i).Reverse()).FirstOrDefault(Function(c) c IsNot Nothing)
        End Function
        Private Function TailleItem(largeur As Integer) As Size
            If OptionsView.Style = WinExplorerViewStyle.List Then Return New Size(Math.Max(40, largeur - 8), 22)
            If Ligne Then Return New Size(200, 22)
            Dim lignesTexte = If(ColumnSet.DescriptionColumn Is Nothing OrElse ColumnSet.DescriptionColumn Is ColumnSet.TextColumn, 2, 3)
            Return New Size(CoteImage + 24, CoteImage + 12 + Control.DefaultFont.Height * lignesTexte)
        End Function
        Private Function Colonnes(largeur As Integer) As Integer
            Return Math.Max(1, (largeur - 4) \ (TailleItem(largeur).Width + 4))
        End Function
        Friend Overrides Function TailleContenu(largeur As Integer) As Size
            Dim t = TailleItem(largeur), n = Colonnes(largeur)
            Return New Size(t.Width + 8, 4 + ((ordre.Count + n - 1) \ n) * (t.Height + 4))
        End Function
        Friend Overrides Function RectItem(h As Integer, largeur As Integer) As Rectangle
            Dim t = TailleItem(largeur), n = Colonnes(largeur)
            Return New Rectangle(4 + (h Mod n) * (t.Width + 4), 4 + (h \ n) * (t.Height + 4), t.Width, t.Height)
        End Function
        Friend Overrides Sub DessinerItem(g As Graphics, h As Integer, r As Rectangle)
            If choix.Contains(h) Then
                Using b As New SolidBrush(Color.FromArgb(204, 232, 255))
                    g.FillRectangle(b, r)
                End Using
            End If
            If h = survol OrElse choix.Contains(h) OrElse (OptionsView.ItemHoverBordersShowMode = DevExpress.XtraGrid.WinExplorer.ItemHoverBordersShowMode.Always AndAlso h = FocusedRowHandle) Then
                g.DrawRectangle(If(choix.Contains(h), Pens.CornflowerBlue, Pens.LightSteelBlue), r.X, r.Y, r.Width - 1, r.Height - 1)
            End If
            Dim img = TryCast(GetRowCellValue(h, ColonneImage()), Image)
            Dim texte = Convert.ToString(GetRowCellValue(h, ColumnSet.TextColumn))
            Dim desc = If(ColumnSet.DescriptionColumn Is Nothing OrElse ColumnSet.DescriptionColumn Is ColumnSet.TextColumn, Nothing, Convert.ToString(GetRowCellValue(h, ColumnSet.DescriptionColumn)))
            Dim cote = CoteImage
            If Ligne Then
                Dim zi As New Rectangle(r.X + 3, r.Y + (r.Height - cote) \ 2, cote, cote)
                If img IsNot Nothing Then g.DrawImage(img, Dessin.RectImage(img.Size, zi, DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside, DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter))
                TextRenderer.DrawText(g, texte & If(desc Is Nothing, "", "   " & desc), Control.DefaultFont, New Rectangle(zi.Right + 4, r.Y, r.Right - zi.Right - 4, r.Height), Color.Black, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            Else
                Dim zi As New Rectangle(r.X + (r.Width - cote) \ 2, r.Y + 6, cote, cote)
                If img IsNot Nothing Then g.DrawImage(img, Dessin.RectImage(img.Size, zi, DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside, DevExpress.XtraEditors.TileItemContentAlignment.BottomCenter))
                Dim t = Control.DefaultFont.Height
                TextRenderer.DrawText(g, texte, Control.DefaultFont, New Rectangle(r.X + 2, zi.Bottom + 4, r.Width - 4, t * 2), Color.Black, TextFormatFlags.HorizontalCenter Or TextFormatFlags.WordBreak Or TextFormatFlags.EndEllipsis)
                If desc IsNot Nothing Then TextRenderer.DrawText(g, desc, Control.DefaultFont, New Rectangle(r.X + 2, zi.Bottom + 4 + t * 2, r.Width - 4, t), Color.Gray, TextFormatFlags.HorizontalCenter Or TextFormatFlags.EndEllipsis)
            End If
        End Sub
        Private Function Info(h As Integer) As ViewInfo.WinExplorerItemViewInfo
            Return New ViewInfo.WinExplorerItemViewInfo(New ViewInfo.WinExplorerRowInfo(GetRow(h)))
        End Function
        Friend Overrides Sub SourisHaut(e As MouseEventArgs, p As Point)
            Dim h = ItemEn(p)
            If h >= 0 Then RaiseEvent ItemClick(Me, New WinExplorerViewItemClickEventArgs(e, Info(h)))
        End Sub
        Friend Overrides Sub SourisDouble(e As MouseEventArgs, p As Point)
            Dim h = ItemEn(p)
            If h >= 0 Then RaiseEvent ItemDoubleClick(Me, New WinExplorerViewItemDoubleClickEventArgs(e, Info(h)))
        End Sub
    End Class

End Namespace

' Stand-in for DevExpress.XtraBars (bar items, bar manager, popup menus), XtraBars.Ribbon (ribbon, gallery, backstage
' view, RibbonForm), XtraBars.Docking and XtraBars.Docking2010 (WindowsUIButtonPanel),
' written from the callers and built on Windows Forms: items show as ToolStrip items, menus as ContextMenuStrip/ToolStripDropDown.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraBars
    Public Enum BarButtonStyle : [Default] : Check : DropDown : CheckDropDown : End Enum
    Public Enum BarItemVisibility : Always : Never : OnlyInCustomizing : OnlyInRuntime : End Enum
    Public Enum BarItemPaintStyle : Standard : Caption : CaptionInMenu : CaptionGlyph : End Enum
    Public Enum BarItemLinkAlignment : [Default] : Left : Right : End Enum
    Public Enum BarItemContentAlignment : [Default] : Near : Center : Far : End Enum
    Public Enum BarDockStyle : None : Left : Top : Right : Bottom : Standalone : End Enum
    <Flags> Public Enum BarCanDockStyle : Floating = 1 : Left = 2 : Top = 4 : Right = 8 : Bottom = 16 : Standalone = 32 : All = 63 : End Enum
    ''' <summary>One appearance of an item in a ribbon group, status bar, bar or menu.</summary>
    Public Class BarItemLink
        Private mCaption As String
        Friend Sub New(item As BarItem, Optional caption As String = Nothing)
            Me.Item = item : mCaption = caption
        End Sub
        Public ReadOnly Property Item As BarItem
        Public Property BeginGroup As Boolean
        ''' <summary>The item's caption, or the entry's own text (a BarListItem string).</summary>
        Public ReadOnly Property Caption As String
            Get
                Return If(mCaption, Item.Caption)
            End Get
        End Property
    End Class
    Public Class BarItemLinkCollection
        Inherits System.Collections.ObjectModel.Collection(Of BarItemLink)
        Private ReadOnly mSurModif As Action
        Public Sub New()
        End Sub
        Friend Sub New(surModif As Action)
            mSurModif = surModif
        End Sub
        Public Overloads Function Add(item As BarItem) As BarItemLink
            Return Add(item, False)
        End Function
        Public Overloads Function Add(item As BarItem, beginGroup As Boolean) As BarItemLink
            Dim l As New BarItemLink(item) With {.BeginGroup = beginGroup}
            Add(l)
            Return l
        End Function
        Protected Overrides Sub InsertItem(index As Integer, item As BarItemLink)
            MyBase.InsertItem(index, item)
            mSurModif?.Invoke()
        End Sub
    End Class
    Public Class LinkPersistInfo
        Public Sub New(item As BarItem, Optional beginGroup As Boolean = False)
            Me.Item = item : Me.BeginGroup = beginGroup
        End Sub
        Public ReadOnly Property Item As BarItem
        Public Property BeginGroup As Boolean
    End Class
    ''' <summary>Designer form of the links: AddRange adds them to the owner's ItemLinks.</summary>
    Public Class LinkPersistInfoCollection
        Inherits List(Of LinkPersistInfo)
        Private ReadOnly mLiens As BarItemLinkCollection
        Friend Sub New(liens As BarItemLinkCollection)
            mLiens = liens
        End Sub
        Public Overloads Sub AddRange(infos As LinkPersistInfo())
            MyBase.AddRange(infos)
            For Each i In infos
                mLiens.Add(i.Item, i.BeginGroup)
            Next
        End Sub
    End Class
    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public Sub New(link As BarItemLink)
            Me.Link = link
        End Sub
        Public ReadOnly Property Link As BarItemLink
    End Class
    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)
    ''' <summary>Builds the ToolStrip items that show links, and frees them again.</summary>
    Friend Module Vues
        Friend Sub Remplir(dest As ToolStripItemCollection, liens As IEnumerable(Of BarItemLink), dansMenu As Boolean)
            For Each l In liens.ToList()
                If l.Item Is Nothing Then Continue For
                If l.BeginGroup AndAlso dest.Count > 0 Then dest.Add(New ToolStripSeparator())
                Dim liste = TryCast(l.Item, BarListItem)
                If liste IsNot Nothing AndAlso dansMenu Then
                    liste.AjouterEntrees(dest)
                Else
                    dest.Add(l.Item.CreerVue(l, dansMenu))
                End If
            Next
        End Sub
        Friend Sub Vider(items As ToolStripItemCollection)
            Dim anciens = items.Cast(Of ToolStripItem)().ToList()
            items.Clear()
            For Each i In anciens
                Dim dd = TryCast(i, ToolStripDropDownItem)
                If dd IsNot Nothing AndAlso TypeOf dd.DropDown Is DeroulantConteneur Then dd.DropDown = New ToolStripDropDownMenu()
                i.Dispose()
            Next
        End Sub
        ''' <summary>The screen point under an item, where its drop-down opens.</summary>
        Friend Function PointSous(v As ToolStripItem) As Point
            Dim o = v.Owner
            If o Is Nothing Then Return Control.MousePosition
            Return o.PointToScreen(New Point(v.Bounds.Left, v.Bounds.Bottom))
        End Function
    End Module
    ''' <summary>The popup of a PopupControlContainer (it must not be disposed with the item that shows it).</summary>
    Friend Class DeroulantConteneur
        Inherits ToolStripDropDown
    End Class
    ''' <summary>Base of every bar and ribbon item. Each change shows on the items' views; a click raises ItemClick.</summary>
    Public Class BarItem
        Inherits Component
        Private mCaption As String
        Private mEnabled As Boolean = True
        Private mVisibility As BarItemVisibility
        Friend Event Modifie As EventHandler
        Public Event ItemClick As ItemClickEventHandler
        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(value As String)
                mCaption = value : Notifier()
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(value As Boolean)
                mEnabled = value : Notifier()
            End Set
        End Property
        Public Property Visibility As BarItemVisibility
            Get
                Return mVisibility
            End Get
            Set(value As BarItemVisibility)
                mVisibility = value : Notifier()
            End Set
        End Property
        Public Property Id As Integer
        Public Property Name As String
        Public Property SuperTip As SuperToolTip
        Public Property PaintStyle As BarItemPaintStyle
        Public Property Alignment As BarItemLinkAlignment
        Public Property AllowHtmlText As DefaultBoolean = DefaultBoolean.Default
        Public ReadOnly Property ImageOptions As New ImageOptions()
        Public ReadOnly Property ItemAppearance As New StateAppearances()
        Protected Sub Notifier()
            RaiseEvent Modifie(Me, EventArgs.Empty)
        End Sub
        ''' <summary>Does what a click on the item does.</summary>
        Public Sub PerformClick()
            OnClick(New BarItemLink(Me))
        End Sub
        Friend Overridable Sub OnClick(link As BarItemLink)
            If Not Enabled Then Return
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(link))
        End Sub
        Friend Function CreerVue(link As BarItemLink, dansMenu As Boolean) As ToolStripItem
            Dim v = NouvelleVue(link, dansMenu)
            Dim maj As EventHandler = Sub(s, e) MajVue(v, dansMenu)
            AddHandler Modifie, maj
            AddHandler v.Disposed, Sub(s, e) RemoveHandler Modifie, maj
            MajVue(v, dansMenu)
            Return v
        End Function
        Friend Overridable Function NouvelleVue(link As BarItemLink, dansMenu As Boolean) As ToolStripItem
            Dim v As ToolStripItem = If(dansMenu, New ToolStripMenuItem(), CType(New ToolStripButton(), ToolStripItem))
            AddHandler v.Click, Sub(s, e) OnClick(link)
            Return v
        End Function
        Friend Overridable Sub MajVue(v As ToolStripItem, dansMenu As Boolean)
            ' The caption is shown as plain text whatever AllowHtmlText says; DevExpress renders
            ' HTML tags in the caption when that option is on.
            v.Text = Caption
            v.Enabled = Enabled
            ' OnlyInCustomizing counts as shown here, because only Never hides the view;
            ' DevExpress hides such items at run time outside customization.
            v.Available = Visibility <> BarItemVisibility.Never
            If dansMenu OrElse ImageOptions.LargeImage Is Nothing Then
                v.Image = ImageOptions.Image
            Else
                v.Image = ImageOptions.LargeImage
                v.TextImageRelation = TextImageRelation.ImageAboveText
            End If
            v.ImageScaling = ToolStripItemImageScaling.SizeToFit
            If SuperTip IsNot Nothing Then v.ToolTipText = SuperTip.ToString()
            If Alignment = BarItemLinkAlignment.Right Then v.Alignment = ToolStripItemAlignment.Right
            Dim ap = ItemAppearance.Normal
            If ap.Options.UseFont Then v.Font = ap.Font
            If ap.Options.UseBackColor OrElse Not ap.BackColor.IsEmpty Then v.BackColor = ap.BackColor
        End Sub
    End Class
    Public Class BarButtonItem
        Inherits BarItem
        Private mDown As Boolean
        Public Property ActAsDropDown As Boolean
        Public Property AllowAllUp As Boolean
        Public Property ButtonStyle As BarButtonStyle
        Public Property LargeWidth As Integer
        Public Property ShowItemShortcut As DefaultBoolean = DefaultBoolean.Default
        ''' <summary>A PopupMenu or a PopupControlContainer, opened by a DropDown button.</summary>
        Public Property DropDownControl As Object
        Public Property Down As Boolean
            Get
                Return mDown
            End Get
            Set(value As Boolean)
                If value = mDown Then Return
                mDown = value : Notifier()
            End Set
        End Property
        Friend Overrides Sub OnClick(link As BarItemLink)
            If Not Enabled Then Return
            If ButtonStyle = BarButtonStyle.Check OrElse ButtonStyle = BarButtonStyle.CheckDropDown Then Down = Not Down
            MyBase.OnClick(link)
        End Sub
        Friend Overrides Function NouvelleVue(link As BarItemLink, dansMenu As Boolean) As ToolStripItem
            If ButtonStyle <> BarButtonStyle.DropDown OrElse DropDownControl Is Nothing Then Return MyBase.NouvelleVue(link, dansMenu)
            Dim d As ToolStripDropDownItem
            If dansMenu OrElse ActAsDropDown Then
                d = If(dansMenu, New ToolStripMenuItem(), CType(New ToolStripDropDownButton(), ToolStripDropDownItem))
                If Not ActAsDropDown Then AddHandler d.Click, Sub(s, e) OnClick(link)
            Else
                Dim sb As New ToolStripSplitButton()
                AddHandler sb.ButtonClick, Sub(s, e) OnClick(link)
                d = sb
            End If
            Dim conteneur = TryCast(DropDownControl, PopupControlContainer)
            Dim menu = TryCast(DropDownControl, PopupMenu)
            If conteneur IsNot Nothing Then
                d.DropDown = conteneur.Deroulant
            ElseIf menu IsNot Nothing Then
                d.DropDownItems.Add(New ToolStripSeparator())
                AddHandler d.DropDownOpening, Sub(s, e) menu.Remplir(d.DropDown)
            End If
            Return d
        End Function
        Friend Overrides Sub MajVue(v As ToolStripItem, dansMenu As Boolean)
            MyBase.MajVue(v, dansMenu)
            If TypeOf v Is ToolStripButton Then CType(v, ToolStripButton).Checked = Down
            If TypeOf v Is ToolStripMenuItem Then CType(v, ToolStripMenuItem).Checked = Down
        End Sub
    End Class
    ''' <summary>A caption (status bar text); it shows in the status bar and raises ItemClick when clicked.</summary>
    Public Class BarStaticItem
        Inherits BarItem
        Public Property Border As DevExpress.XtraEditors.Controls.BorderStyles
        Friend Overrides Function NouvelleVue(link As BarItemLink, dansMenu As Boolean) As ToolStripItem
            If dansMenu Then Return MyBase.NouvelleVue(link, dansMenu)
            Dim v As New ToolStripLabel()
            AddHandler v.Click, Sub(s, e) OnClick(link)
            Return v
        End Function
    End Class
    ''' <summary>A header line of a menu.</summary>
    Public Class BarHeaderItem
        Inherits BarItem
        Friend Overrides Function NouvelleVue(link As BarItemLink, dansMenu As Boolean) As ToolStripItem
            Return New ToolStripLabel() With {.BackColor = SystemColors.ControlLight}
        End Function
        Friend Overrides Sub MajVue(v As ToolStripItem, dansMenu As Boolean)
            MyBase.MajVue(v, dansMenu)
            v.Font = New Font(Control.DefaultFont, FontStyle.Bold)
        End Sub
    End Class
    ''' <summary>An editor in a bar: its Edit (a RepositoryItem) chooses the control; EditValueChanged is raised only on a real change.</summary>
    Public Class BarEditItem
        Inherits BarItem
        Private mEditValue As Object
        Private mEdit As RepositoryItem
        Public Property Edit As RepositoryItem
            Get
                Return mEdit
            End Get
            Set(value As RepositoryItem)
                mEdit = value : Notifier()
            End Set
        End Property
        Public Property EditWidth As Integer = 100
        Public Property AllowRightClickInMenu As Boolean = True
        Public Property CanOpenEdit As Boolean = True
        Public Property ContentHorizontalAlignment As BarItemContentAlignment
        Public Event EditValueChanged As EventHandler
        Public Property EditValue As Object
            Get
                Return mEditValue
            End Get
            Set(value As Object)
                If MemeValeur(mEditValue, value) Then Return
                mEditValue = value : Notifier()
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Private Shared Function MemeValeur(a As Object, b As Object) As Boolean
            If Object.Equals(a, b) Then Return True
            If EstNombre(a) AndAlso EstNombre(b) Then Return Convert.ToDouble(a) = Convert.ToDouble(b)
            Return False
        End Function
        Private Shared Function EstNombre(a As Object) As Boolean
            If a Is Nothing Then Return False
            Dim c = Type.GetTypeCode(a.GetType())
            Return c >= TypeCode.SByte AndAlso c <= TypeCode.Decimal
        End Function
        Friend Overrides Function NouvelleVue(link As BarItemLink, dansMenu As Boolean) As ToolStripItem
            Return New ToolStripControlHost(New PanneauEdition(Me))
        End Function
        Friend Overrides Sub MajVue(v As ToolStripItem, dansMenu As Boolean)
            Dim h = CType(v, ToolStripControlHost)
            v.Enabled = Enabled
            v.Available = Visibility <> BarItemVisibility.Never
            If Alignment = BarItemLinkAlignment.Right Then v.Alignment = ToolStripItemAlignment.Right
            If SuperTip IsNot Nothing Then v.ToolTipText = SuperTip.ToString()
            CType(h.Control, PanneauEdition).Maj()
            h.Size = h.Control.Size
        End Sub
    End Class
    ''' <summary>Caption and editor of a BarEditItem.</summary>
    Friend Class PanneauEdition
        Inherits Panel
        Private ReadOnly mItem As BarEditItem
        Private ReadOnly mLibelle As New Label With {.AutoSize = True, .Location = New Point(0, 4)}
        Private mEditeur As Control
        Private mEdit As RepositoryItem
        Private mMaj As Boolean
        Private mDeroulant As ToolStripDropDown
        Friend Sub New(item As BarEditItem)
            mItem = item
            Height = 24
            Controls.Add(mLibelle)
        End Sub
        ''' <summary>The control for the item's Edit: a track bar, a combo box, a picture, a pop-up button or a text box.</summary>
        Private Function CreerEditeur() As Control
            Dim edit = mItem.Edit
            If TypeOf edit Is RepositoryItemTrackBar Then
                Dim rt = CType(edit, RepositoryItemTrackBar)
                Dim tb As New TrackBar With {.AutoSize = False, .TickStyle = TickStyle.None, .Minimum = rt.Minimum, .Maximum = Math.Max(rt.Minimum, rt.Maximum)}
                AddHandler tb.ValueChanged, Sub(s, e) If tb.Focused OrElse tb.Capture Then Poster(tb.Value)
                Return tb
            ElseIf TypeOf edit Is RepositoryItemComboBox Then
                Dim rc = CType(edit, RepositoryItemComboBox)
                Dim cb As New DevExpress.XtraEditors.ComboBoxEdit With {.DropDownStyle = If(rc.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)}
                cb.Items.AddRange(rc.Items.ToArray())
                cb.Properties.Items.AddRange(rc.Items)
                AddHandler cb.SelectedIndexChanged, Sub(s, e)
                                                         If mMaj Then Return
                                                         Poster(cb.SelectedItem)
                                                         rc.RaiseSelectedValueChanged(cb, EventArgs.Empty)
                                                     End Sub
                Return cb
            ElseIf TypeOf edit Is RepositoryItemPictureEdit Then
                Return New PictureBox With {.SizeMode = PictureBoxSizeMode.Zoom}
            ElseIf TypeOf edit Is RepositoryItemPopupContainerEdit Then
                Dim b As New Button With {.Text = ChrW(&H25BE), .FlatStyle = FlatStyle.Flat}
                AddHandler b.Click, Sub(s, e) OuvrirConteneur(b, CType(edit, RepositoryItemPopupContainerEdit).PopupControl)
                Return b
            End If
            Dim t As New TextBox()
            AddHandler t.Validated, Sub(s, e) Poster(t.Text)
            AddHandler t.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter Then Poster(t.Text)
            Return t
        End Function
        Public Overrides Function GetPreferredSize(proposedSize As Size) As Size
            Return Size
        End Function
        Private Sub OuvrirConteneur(b As Control, pc As Control)
            If pc Is Nothing Then Return
            If mDeroulant Is Nothing Then
                mDeroulant = New ToolStripDropDown With {.Padding = Padding.Empty}
                pc.Visible = True
                mDeroulant.Items.Add(New ToolStripControlHost(pc) With {.AutoSize = False, .Size = pc.Size, .Margin = Padding.Empty})
            End If
            mDeroulant.Show(b, New Point(0, b.Height))
        End Sub
        Private Sub Poster(valeur As Object)
            If mMaj Then Return
            mItem.EditValue = valeur
            End Sub
        Friend Sub Maj()
            mMaj = True
            Try
                If mEditeur Is Nothing OrElse mEdit IsNot mItem.Edit Then
                    mEditeur?.Dispose()
                    mEdit = mItem.Edit
                    mEditeur = CreerEditeur()
                    Controls.Add(mEditeur)
                End If
                mLibelle.Text = mItem.Caption
                mLibelle.Visible = Not String.IsNullOrEmpty(mItem.Caption)
                Dim x = If(mLibelle.Visible, mLibelle.PreferredWidth + 4, 0)
                mEditeur.Bounds = New Rectangle(x, 0, If(mItem.EditWidth > 0, mItem.EditWidth, 100), Height)
                Width = mEditeur.Right
                Dim v = mItem.EditValue
                If TypeOf mEditeur Is TrackBar Then
                    Dim tb = CType(mEditeur, TrackBar)
                    Dim d As Double
                    If v IsNot Nothing AndAlso Double.TryParse(Convert.ToString(v, Globalization.CultureInfo.InvariantCulture), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d) Then
                        tb.Value = CInt(Math.Max(tb.Minimum, Math.Min(tb.Maximum, Math.Round(d))))
                    End If
                ElseIf TypeOf mEditeur Is ComboBox Then
                    Dim cb = CType(mEditeur, ComboBox)
                    Dim i = cb.Items.Cast(Of Object)().ToList().FindIndex(Function(o) Object.Equals(CStr(o), CStr(v)))
                    If i >= 0 Then cb.SelectedIndex = i Else If cb.DropDownStyle = ComboBoxStyle.DropDown Then cb.Text = CStr(v)
                ElseIf TypeOf mEditeur Is PictureBox Then
                    CType(mEditeur, PictureBox).Image = TryCast(v, Image)
                ElseIf TypeOf mEditeur Is TextBox AndAlso Not mEditeur.Focused Then
                    mEditeur.Text = Convert.ToString(v)
                End If
            Finally
                mMaj = False
            End Try
        End Sub
    End Class
    ''' <summary>A sub-menu: GetItemData is raised before it opens, then its links are listed.</summary>
    Public Class BarSubItem
        Inherits BarItem
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection()
        Public ReadOnly Property LinksPersistInfo As New LinkPersistInfoCollection(ItemLinks)
        Public Event GetItemData As EventHandler
        Friend Overrides Function NouvelleVue(link As BarItemLink, dansMenu As Boolean) As ToolStripItem
            Dim d As ToolStripDropDownItem = If(dansMenu, New ToolStripMenuItem(), CType(New ToolStripDropDownButton(), ToolStripDropDownItem))
            d.DropDownItems.Add(New ToolStripSeparator())
            AddHandler d.DropDownOpening, Sub(s, e)
                                              RaiseEvent GetItemData(Me, EventArgs.Empty)
                                              Vues.Vider(d.DropDownItems)
                                              Vues.Remplir(d.DropDownItems, ItemLinks, True)
                                          End Sub
            Return d
        End Function
    End Class
    ''' <summary>A list of strings shown as menu entries; an entry's click raises ItemClick with the string as Link.Caption.</summary>
    Public Class BarListItem
        Inherits BarItem
        Public ReadOnly Property Strings As New List(Of String)
        Public Event GetItemData As EventHandler
        Friend Sub AjouterEntrees(dest As ToolStripItemCollection)
            RaiseEvent GetItemData(Me, EventArgs.Empty)
            If Visibility = BarItemVisibility.Never Then Return
            For Each texte In Strings
                Dim lien As New BarItemLink(Me, texte)
                Dim mi As New ToolStripMenuItem(texte) With {.Enabled = Enabled}
                AddHandler mi.Click, Sub(s, e) OnClick(lien)
                dest.Add(mi)
            Next
        End Sub
        Friend Overrides Function NouvelleVue(link As BarItemLink, dansMenu As Boolean) As ToolStripItem
            Dim d As New ToolStripDropDownButton()
            d.DropDownItems.Add(New ToolStripSeparator())
            AddHandler d.DropDownOpening, Sub(s, e)
                                              Vues.Vider(d.DropDownItems)
                                              AjouterEntrees(d.DropDownItems)
                                          End Sub
            Return d
        End Function
    End Class
    ''' <summary>A gallery shown as a drop-down list of its items (checked items ticked).</summary>
    Public Class RibbonGalleryBarItem
        Inherits BarItem
        Public Sub New()
            Gallery = New DevExpress.XtraBars.Ribbon.InRibbonGallery(Me)
        End Sub
        Public ReadOnly Property Gallery As DevExpress.XtraBars.Ribbon.InRibbonGallery
        Public Property ShowItemShortcut As DefaultBoolean = DefaultBoolean.Default
        Public Event GalleryItemClick As DevExpress.XtraBars.Ribbon.GalleryItemClickEventHandler
        Friend Sub OnGalleryItemClick(item As DevExpress.XtraBars.Ribbon.GalleryItem)
            RaiseEvent GalleryItemClick(Me, New DevExpress.XtraBars.Ribbon.GalleryItemClickEventArgs(item))
        End Sub
        ''' <summary>
        ''' The gallery opens as a drop-down list of menu entries; DevExpress's in-ribbon gallery
        ''' shows its items inside the ribbon group.
        ''' </summary>
        Friend Overrides Function NouvelleVue(link As BarItemLink, dansMenu As Boolean) As ToolStripItem
            Dim d As ToolStripDropDownItem = If(dansMenu, New ToolStripMenuItem(), CType(New ToolStripDropDownButton(), ToolStripDropDownItem))
            d.DropDownItems.Add(New ToolStripSeparator())
            AddHandler d.DropDownOpening, Sub(s, e)
                                              Vues.Vider(d.DropDownItems)
                                              Gallery.Remplir(d.DropDownItems)
                                          End Sub
            Return d
        End Function
    End Class
    ''' <summary>A gallery of the skins known when it is created (bonus skins once BonusSkins.Register has run).</summary>
    Public Class SkinRibbonGalleryBarItem
        Inherits RibbonGalleryBarItem
        Public Sub New()
            Dim groupe As New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
            For Each nom In DevExpress.Skins.Habillages.Noms
                groupe.Items.Add(New DevExpress.XtraBars.Ribbon.GalleryItem() With {.Caption = nom})
            Next
            Gallery.Groups.Add(groupe)
        End Sub
    End Class
    ''' <summary>A context menu: ShowPopup raises BeforePopup, then lists the links; their clicks raise the items' ItemClick.</summary>
    Public Class PopupMenu
        Inherits DXComponent
        Private mMenu As ContextMenuStrip
        Private mOuvert As ToolStripDropDown
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection()
        Public ReadOnly Property LinksPersistInfo As New LinkPersistInfoCollection(ItemLinks)
        Public Property Manager As BarManager
        Public Property Ribbon As DevExpress.XtraBars.Ribbon.RibbonControl
        Public Property Name As String
        Public Event BeforePopup As CancelEventHandler
        ''' <summary>Raises BeforePopup and, unless cancelled, fills the drop-down with the links.</summary>
        Friend Function Remplir(dd As ToolStripDropDown) As Boolean
            Dim e As New CancelEventArgs()
            RaiseEvent BeforePopup(Me, e)
            Vues.Vider(dd.Items)
            If e.Cancel Then Return False
            Vues.Remplir(dd.Items, ItemLinks, True)
            mOuvert = dd
            Return True
        End Function
        ''' <summary>Opens the menu at a point in screen coordinates.</summary>
        Public Sub ShowPopup(p As Point)
            If mMenu Is Nothing Then mMenu = New ContextMenuStrip()
            If Remplir(mMenu) AndAlso mMenu.Items.Count > 0 Then mMenu.Show(p)
        End Sub
        Public Sub HidePopup()
            mOuvert?.Close()
        End Sub
    End Class
    ''' <summary>A panel shown as a drop-down by a BarButtonItem (DropDownControl).</summary>
    Public Class PopupControlContainer
        Inherits Panel
        Implements ISupportInitialize
        Private mDeroulant As DeroulantConteneur
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        ''' <summary>
        ''' BorderStyle, ShowCloseButton and ShowSizeGrip are only stored here; DevExpress draws the
        ''' border, close button and size grip on the popup.
        ''' </summary>
        Public Shadows Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
        Public Property Ribbon As DevExpress.XtraBars.Ribbon.RibbonControl
        Public Property ShowCloseButton As Boolean
        Public Property ShowSizeGrip As Boolean
        Friend ReadOnly Property Deroulant As DeroulantConteneur
            Get
                If mDeroulant Is Nothing Then
                    mDeroulant = New DeroulantConteneur With {.Padding = Padding.Empty}
                    Visible = True
                    mDeroulant.Items.Add(New ToolStripControlHost(Me) With {.AutoSize = False, .Size = Size, .Margin = Padding.Empty})
                End If
                Return mDeroulant
            End Get
        End Property
        Public Sub ShowPopup(p As Point)
            Deroulant.Show(p)
        End Sub
        Public Sub HidePopup()
            mDeroulant?.Close()
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
    Public Class OptionsBar
        Public Property AllowQuickCustomization As Boolean = True
        Public Property DrawDragBorder As Boolean = True
        Public Property UseWholeRow As Boolean
    End Class
    ''' <summary>A toolbar of a BarManager, shown by the BarDockControl on its DockStyle side.</summary>
    Public Class Bar
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection()
        Public ReadOnly Property LinksPersistInfo As New LinkPersistInfoCollection(ItemLinks)
        Public ReadOnly Property OptionsBar As New OptionsBar()
        Public Property BarName As String
        Public Property Text As String
        Public Property CanDockStyle As BarCanDockStyle = BarCanDockStyle.All
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle
    End Class
    Public Class BarManager
        Inherits DXComponent
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
        Public ReadOnly Property Bars As New List(Of Bar)
        Public ReadOnly Property DockControls As New List(Of BarDockControl)
        Public ReadOnly Property Items As New List(Of BarItem)
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection()
        Public Property DockManager As DevExpress.XtraBars.Docking.DockManager
        Public Property Form As Control
        Public Property MaxItemId As Integer
        Public Property StatusBar As Bar
        Public Overrides Sub EndInit()
            For Each dc In DockControls
                dc.Reconstruire()
            Next
        End Sub
    End Class
    ''' <summary>Shows the bars of its Manager docked on its own side.</summary>
    Public Class BarDockControl
        Inherits Panel
        Private mManager As BarManager
        Public Property Manager As BarManager
            Get
                Return mManager
            End Get
            Set(value As BarManager)
                mManager = value
                Reconstruire()
            End Set
        End Property
        Friend Sub Reconstruire()
            For Each ts In Controls.OfType(Of ToolStrip)().ToList()
                Vues.Vider(ts.Items)
                ts.Dispose()
            Next
            If mManager Is Nothing Then Return
            Dim cote = If(Dock = DockStyle.Top, BarDockStyle.Top, If(Dock = DockStyle.Bottom, BarDockStyle.Bottom, If(Dock = DockStyle.Left, BarDockStyle.Left, If(Dock = DockStyle.Right, BarDockStyle.Right, BarDockStyle.None))))
            Dim vertical = cote = BarDockStyle.Left OrElse cote = BarDockStyle.Right
            Dim taille = 0
            ' Each bar on this side gets its own ToolStrip and row, and DockRow and DockCol are
            ' not read; DevExpress places the bars by their row and column.
            For Each b In mManager.Bars.Where(Function(x) x.DockStyle = cote)
                Dim ts As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = If(vertical, DockStyle.Left, DockStyle.Top)}
                If vertical Then ts.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow
                Vues.Remplir(ts.Items, b.ItemLinks, False)
                Controls.Add(ts)
                taille += If(vertical, ts.PreferredSize.Width, ts.PreferredSize.Height)
            Next
            If cote = BarDockStyle.None Then Return
            If vertical Then Width = taille Else Height = taille
        End Sub
        Protected Overrides Sub OnDockChanged(e As EventArgs)
            MyBase.OnDockChanged(e)
            Reconstruire()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars.Ribbon.Gallery
    Public Enum CheckDrawMode : [Default] : ImageAndText : OnlyImage : Glyph : End Enum
    Public Enum ItemCheckMode : None : SingleCheck : SingleRadio : Multiple : SingleRadioInGroup : SingleCheckInGroup : End Enum
End Namespace

Namespace DevExpress.XtraBars.Ribbon
    Public Enum RibbonControlStyle : [Default] : Office2007 : Office2010 : Office2013 : MacOffice : TabletOffice : OfficeUniversal : Office2019 : End Enum
    Public Enum BackstageViewStyle : [Default] : Office2010 : Office2013 : End Enum
    Public Class GalleryItem
        Public Property Caption As String
        Public Property Checked As Boolean
        Public ReadOnly Property ImageOptions As New ImageOptions()
        Public ReadOnly Property AppearanceCaption As New StateAppearances()
    End Class
    Public Class GalleryItemCollection
        Inherits DevExpress.Utils.CollectionDX(Of GalleryItem)
    End Class
    Public Class GalleryItemGroup
        Public Property Caption As String
        Public ReadOnly Property Items As New GalleryItemCollection()
    End Class
    Public Class GalleryItemGroupCollection
        Inherits List(Of GalleryItemGroup)
    End Class
    ''' <summary>The gallery of a RibbonGalleryBarItem: its groups and items, with the checking rule.</summary>
    Public Class InRibbonGallery
        Private ReadOnly mItem As RibbonGalleryBarItem
        Friend Sub New(item As RibbonGalleryBarItem)
            mItem = item
        End Sub
        Public ReadOnly Property Groups As New GalleryItemGroupCollection()
        Public Property CheckDrawMode As Global.DevExpress.XtraBars.Ribbon.Gallery.CheckDrawMode
        Public Property ItemCheckMode As Global.DevExpress.XtraBars.Ribbon.Gallery.ItemCheckMode
        Public Property ColumnCount As Integer
        ''' <summary>An ImageCollection (or ImageList) read by the items' ImageIndex.</summary>
        Public Property Images As Object
        Public Property ItemImageLocation As Locations
        Public Property ShowItemText As Boolean
        ''' <summary>A click on an item: checks it as ItemCheckMode says, then raises GalleryItemClick.</summary>
        Private Sub PerformItemClick(item As GalleryItem)
            ' SingleRadioInGroup and SingleCheckInGroup fall through without changing any check
            ' mark here; in DevExpress they check the item within its own group.
            Select Case ItemCheckMode
                Case Global.DevExpress.XtraBars.Ribbon.Gallery.ItemCheckMode.SingleRadio, Global.DevExpress.XtraBars.Ribbon.Gallery.ItemCheckMode.SingleCheck
                    Dim etait = item.Checked
                    For Each g In Groups
                        For Each i In g.Items
                            i.Checked = False
                        Next
                    Next
                    item.Checked = ItemCheckMode = Global.DevExpress.XtraBars.Ribbon.Gallery.ItemCheckMode.SingleRadio OrElse Not etait
                Case Global.DevExpress.XtraBars.Ribbon.Gallery.ItemCheckMode.Multiple
                    item.Checked = Not item.Checked
            End Select
            mItem.OnGalleryItemClick(item)
        End Sub
        Private Function ImageDe(index As Integer) As Image
            If index < 0 Then Return Nothing
            Dim ic = TryCast(Images, ImageCollection)
            If ic IsNot Nothing Then Return ic.Images(index)
            Dim il = TryCast(Images, ImageList)
            If il IsNot Nothing AndAlso index < il.Images.Count Then Return il.Images(index)
            Return Nothing
        End Function
        Friend Sub Remplir(dest As ToolStripItemCollection)
            For Each g In Groups
                If Not String.IsNullOrEmpty(g.Caption) Then dest.Add(New ToolStripLabel(g.Caption) With {.Font = New Font(Control.DefaultFont, FontStyle.Bold)})
                For Each i In g.Items
                    Dim item = i
                    Dim mi As New ToolStripMenuItem(i.Caption, If(i.ImageOptions.Image, ImageDe(i.ImageOptions.ImageIndex))) With {.Checked = i.Checked, .Enabled = mItem.Enabled}
                    AddHandler mi.Click, Sub(s, e) PerformItemClick(item)
                    dest.Add(mi)
                Next
            Next
        End Sub
    End Class
    Public Class GalleryItemEventArgs
        Inherits EventArgs
        Public Sub New(item As GalleryItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As GalleryItem
    End Class
    Public Class GalleryItemClickEventArgs
        Inherits GalleryItemEventArgs
        Public Sub New(item As GalleryItem)
            MyBase.New(item)
        End Sub
    End Class
    Public Delegate Sub GalleryItemClickEventHandler(sender As Object, e As GalleryItemClickEventArgs)
    ''' <summary>Category, page and group of a ribbon: a change is shown by the ribbon they belong to.</summary>
    Public MustInherit Class ElementRibbon
        Inherits Component
        Private mText As String
        Private mVisible As Boolean = True
        Friend Parent As Object
        Public Property Name As String
        Public Property Text As String
            Get
                Return mText
            End Get
            Set(value As String)
                mText = value : Changer()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                mVisible = value : Changer()
            End Set
        End Property
        Friend ReadOnly Property Ribbon As RibbonControl
            Get
                Dim p = Parent
                While TypeOf p Is ElementRibbon
                    p = DirectCast(p, ElementRibbon).Parent
                End While
                Return TryCast(p, RibbonControl)
            End Get
        End Property
        Friend Sub Changer()
            Ribbon?.Reconstruire()
        End Sub
    End Class
    Public Class CollectionRibbon(Of T As ElementRibbon)
        Inherits DevExpress.Utils.CollectionDX(Of T)
        Private ReadOnly mParent As Object
        Friend Sub New(parent As Object)
            mParent = parent
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            item.Parent = mParent
            MyBase.InsertItem(index, item)
            Changer()
        End Sub
        Private Sub Changer()
            If TypeOf mParent Is ElementRibbon Then DirectCast(mParent, ElementRibbon).Changer()
            If TypeOf mParent Is RibbonControl Then DirectCast(mParent, RibbonControl).Reconstruire()
        End Sub
    End Class
    Public Class RibbonPageCategory
        Inherits ElementRibbon
        Public Sub New()
            Pages = New CollectionRibbon(Of RibbonPage)(Me)
        End Sub
        Public ReadOnly Property Pages As CollectionRibbon(Of RibbonPage)
    End Class
    Public Class RibbonPage
        Inherits ElementRibbon
        Public Sub New()
            Groups = New CollectionRibbon(Of RibbonPageGroup)(Me)
        End Sub
        Public ReadOnly Property Groups As CollectionRibbon(Of RibbonPageGroup)
        Public ReadOnly Property Category As RibbonPageCategory
            Get
                Return TryCast(Parent, RibbonPageCategory)
            End Get
        End Property
    End Class
    ''' <summary>A group of item links; a disabled group disables its items.</summary>
    Public Class RibbonPageGroup
        Inherits ElementRibbon
        Private mEnabled As Boolean = True
        Public Sub New()
            ItemLinks = New BarItemLinkCollection(AddressOf Changer)
        End Sub
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public Property ShowCaptionButton As Boolean = True
        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(value As Boolean)
                mEnabled = value : Changer()
            End Set
        End Property
    End Class
    Public Class RibbonPageChangingEventArgs
        Inherits CancelEventArgs
        Public Sub New(page As RibbonPage)
            Me.Page = page
        End Sub
        Public ReadOnly Property Page As RibbonPage
    End Class
    Public Delegate Sub RibbonPageChangingEventHandler(sender As Object, e As RibbonPageChangingEventArgs)
    Public Class RibbonQuickAccessToolbar
        Public Property ShowCustomizeItem As Boolean = True
    End Class
    ''' <summary>
    ''' The ribbon: a strip of page tabs (with the application button), and for the selected page a row of group boxes holding
    ''' the item links. SelectedPageChanging may cancel a change of page; a hidden category hides its pages.
    ''' </summary>
    Public Class RibbonControl
        Inherits Control
        Implements ISupportInitialize
        Private ReadOnly mOnglets As New ToolStrip With {.Dock = DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden, .CanOverflow = True}
        Private ReadOnly mGroupes As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .WrapContents = False, .AutoScroll = True}
        Private mPage As RibbonPage
        Private mInit As Boolean
        Private mEnAttente As Boolean
        Public Sub New()
            Pages = New CollectionRibbon(Of RibbonPage)(Me)
            PageCategories = New CollectionRibbon(Of RibbonPageCategory)(Me)
            ExpandCollapseItem = New BarButtonItem() With {.Visibility = BarItemVisibility.Never, .Name = "ExpandCollapseItem"}
            SearchEditItem = New BarEditItem() With {.Visibility = BarItemVisibility.Never, .Name = "SearchEditItem"}
            Dock = DockStyle.Top
            Height = 150
            Controls.Add(mGroupes)
            Controls.Add(mOnglets)
        End Sub
        Public ReadOnly Property Pages As CollectionRibbon(Of RibbonPage)
        Public ReadOnly Property PageCategories As CollectionRibbon(Of RibbonPageCategory)
        Public ReadOnly Property Items As New List(Of BarItem)
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection()
        Public ReadOnly Property Toolbar As New RibbonQuickAccessToolbar()
        Public ReadOnly Property ExpandCollapseItem As BarItem
        Public ReadOnly Property SearchEditItem As BarItem
        ''' <summary>A BackstageViewControl or a PopupMenu, opened by the application button.</summary>
        Public Property ApplicationButtonDropDownControl As Object
        Public Property ApplicationButtonText As String
        Public Property ShowApplicationButton As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowToolbarCustomizeItem As Boolean = True
        Public Property MaxItemId As Integer
        Public Property PageHeaderMinWidth As Integer
        Public Property RibbonStyle As RibbonControlStyle
        Public Property StatusBar As RibbonStatusBar
        Public Event SelectedPageChanging As RibbonPageChangingEventHandler
        Public Event SelectedPageChanged As EventHandler
        ''' <summary>Setting it raises SelectedPageChanging, which may cancel, then SelectedPageChanged.</summary>
        Public Property SelectedPage As RibbonPage
            Get
                Return mPage
            End Get
            Set(value As RibbonPage)
                If value Is mPage Then Return
                Dim e As New RibbonPageChangingEventArgs(value)
                RaiseEvent SelectedPageChanging(Me, e)
                If e.Cancel Then
                    Reconstruire()
                    Return
                End If
                mPage = value
                Reconstruire()
                RaiseEvent SelectedPageChanged(Me, EventArgs.Empty)
            End Set
        End Property
        ''' <summary>The pages shown as tabs: the ribbon's own, then those of the visible categories.</summary>
        Friend Function GetVisiblePages() As List(Of RibbonPage)
            Dim l = Pages.Where(Function(p) p.Visible).ToList()
            For Each c In PageCategories.Where(Function(x) x.Visible)
                l.AddRange(c.Pages.Where(Function(p) p.Visible))
            Next
            Return l
        End Function
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInit = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInit = False
            Reconstruire()
        End Sub
        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            Reconstruire()
        End Sub
        ''' <summary>Shows the pages and groups again (after the current event, so a clicked item is not freed under it).</summary>
        Friend Sub Reconstruire()
            If mInit OrElse IsDisposed Then Return
            Dim visibles = GetVisiblePages()
            If mPage IsNot Nothing AndAlso Not visibles.Contains(mPage) Then mPage = Nothing
            If mPage Is Nothing Then mPage = visibles.FirstOrDefault()
            If Not IsHandleCreated Then
                Construire()
            ElseIf Not mEnAttente Then
                mEnAttente = True
                BeginInvoke(New MethodInvoker(AddressOf Construire))
            End If
        End Sub
        Private Sub Construire()
            mEnAttente = False
            If IsDisposed Then Return
            mOnglets.SuspendLayout()
            Vues.Vider(mOnglets.Items)
            If ShowApplicationButton <> DefaultBoolean.False AndAlso ApplicationButtonDropDownControl IsNot Nothing Then
                Dim b As New ToolStripButton(If(String.IsNullOrWhiteSpace(ApplicationButtonText), "...", ApplicationButtonText.Trim())) With {.BackColor = SystemColors.Highlight, .ForeColor = SystemColors.HighlightText}
                AddHandler b.Click, Sub(s, e) OuvrirMenuApplication(b)
                mOnglets.Items.Add(b)
            End If
            For Each p In GetVisiblePages()
                Dim page = p
                Dim t As New ToolStripButton(p.Text) With {.Checked = p Is mPage, .AutoSize = True}
                If p.Category IsNot Nothing Then t.ToolTipText = p.Category.Text
                If PageHeaderMinWidth > 0 Then t.AutoSize = False : t.Width = Math.Max(PageHeaderMinWidth, t.GetPreferredSize(Size.Empty).Width) : t.Height = 22
                AddHandler t.Click, Sub(s, e)
                                        TryCast(ApplicationButtonDropDownControl, BackstageViewControl)?.Close()
                                        SelectedPage = page
                                    End Sub
                mOnglets.Items.Add(t)
            Next
            mOnglets.ResumeLayout()
            mGroupes.SuspendLayout()
            For Each boite In mGroupes.Controls.Cast(Of Control)().ToList()
                For Each ts In boite.Controls.OfType(Of ToolStrip)().ToList()
                    Vues.Vider(ts.Items)
                Next
                boite.Dispose()
            Next
            If mPage IsNot Nothing Then
                For Each g In mPage.Groups.Where(Function(x) x.Visible)
                    Dim boite As New GroupBox With {.Text = g.Text, .Enabled = g.Enabled, .Height = Math.Max(60, mGroupes.ClientSize.Height - 8)}
                    Dim barre As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.None, .AutoSize = True, .CanOverflow = False, .Location = New Point(3, 16), .ImageScalingSize = New Size(32, 32)}
                    Vues.Remplir(barre.Items, g.ItemLinks, False)
                    ' The box follows the width of the items, which changes when one is shown, hidden or renamed.
                    Dim ajuster = Sub()
                                      Dim l = barre.Padding.Horizontal + 4 + barre.Items.Cast(Of ToolStripItem)().Where(Function(i) i.Available).Sum(Function(i) i.GetPreferredSize(Size.Empty).Width + i.Margin.Horizontal)
                                      If barre.MinimumSize.Width <> l Then barre.MinimumSize = New Size(l, 0)
                                      boite.Width = Math.Max(40, l + 8)
                                  End Sub
                    AddHandler barre.Layout, Sub(s, e) ajuster()
                    ajuster()
                    boite.Controls.Add(barre)
                    mGroupes.Controls.Add(boite)
                Next
            End If
            mGroupes.ResumeLayout()
        End Sub
        Private Sub OuvrirMenuApplication(b As ToolStripItem)
            Dim bv = TryCast(ApplicationButtonDropDownControl, BackstageViewControl)
            If bv IsNot Nothing Then
                If bv.Visible Then bv.Close() Else bv.ShowPopup()
                Return
            End If
            TryCast(ApplicationButtonDropDownControl, PopupMenu)?.ShowPopup(Vues.PointSous(b))
            TryCast(ApplicationButtonDropDownControl, PopupControlContainer)?.ShowPopup(Vues.PointSous(b))
        End Sub
    End Class
    ''' <summary>The status bar: the item links in a strip docked at the bottom (links aligned Right go right).</summary>
    Public Class RibbonStatusBar
        Inherits Control
        Private ReadOnly mBarre As New ToolStrip With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden, .CanOverflow = False}
        Public Sub New()
            ItemLinks = New BarItemLinkCollection(AddressOf Reconstruire)
            Dock = DockStyle.Bottom
            Height = 24
            Controls.Add(mBarre)
        End Sub
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public Property Ribbon As RibbonControl
        Private Sub Reconstruire()
            mBarre.SuspendLayout()
            Vues.Vider(mBarre.Items)
            Vues.Remplir(mBarre.Items, ItemLinks, False)
            mBarre.ResumeLayout()
        End Sub
    End Class
    ''' <summary>A form with a ribbon on top and a status bar at the bottom.</summary>
    Public Class RibbonForm
        Inherits DevExpress.XtraEditors.XtraForm
        ''' <summary>
        ''' Setting Ribbon or StatusBar here only stores the value; DevExpress's RibbonForm merges
        ''' the ribbon into its title bar.
        ''' </summary>
        Public Property Ribbon As RibbonControl
        Public Property StatusBar As RibbonStatusBar
    End Class
    ' Backstage view
    Public Class BackstageViewItemImageOptions
        Public ReadOnly Property ItemNormal As New ImageOptions()
    End Class
    Public MustInherit Class BackstageViewItemBase
        Inherits Component
        Private mCaption As String
        Private mEnabled As Boolean = True
        Friend Owner As BackstageViewControl
        Public Property Name As String
        Public ReadOnly Property ImageOptions As New BackstageViewItemImageOptions()
        Public ReadOnly Property Appearance As New AppearanceObject()
        Public ReadOnly Property AppearanceSelected As New AppearanceObject()
        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(value As String)
                mCaption = value : Owner?.MajBoutons()
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(value As Boolean)
                mEnabled = value : Owner?.MajBoutons()
            End Set
        End Property
        ''' <summary>Does what a click on the item does.</summary>
        Public MustOverride Sub PerformClick()
    End Class
    Public Class BackstageViewItemEventArgs
        Inherits EventArgs
    End Class
    Public Delegate Sub BackstageViewItemEventHandler(sender As Object, e As BackstageViewItemEventArgs)
    ''' <summary>A tab: a click selects it (showing its ContentControl) and raises ItemPressed.</summary>
    Public Class BackstageViewTabItem
        Inherits BackstageViewItemBase
        Private mSelected As Boolean
        Public Property ContentControl As BackstageViewClientControl
        Public Event ItemPressed As BackstageViewItemEventHandler
        Public Property Selected As Boolean
            Get
                Return If(Owner Is Nothing, mSelected, Owner.SelectedTab Is Me)
            End Get
            Set(value As Boolean)
                mSelected = value
                If value AndAlso Owner IsNot Nothing Then Owner.SelectedTab = Me
            End Set
        End Property
        Public Overrides Sub PerformClick()
            If Not Enabled Then Return
            If Owner IsNot Nothing Then Owner.SelectedTab = Me
            RaiseEvent ItemPressed(Me, New BackstageViewItemEventArgs())
        End Sub
    End Class
    ''' <summary>A command: a click closes the backstage view and raises ItemClick.</summary>
    Public Class BackstageViewButtonItem
        Inherits BackstageViewItemBase
        Public Event ItemClick As BackstageViewItemEventHandler
        Public Overrides Sub PerformClick()
            If Not Enabled Then Return
            Owner?.Close()
            RaiseEvent ItemClick(Me, New BackstageViewItemEventArgs())
        End Sub
    End Class
    Public Class BackstageViewItemSeparator
        Inherits BackstageViewItemBase
        Public Overrides Sub PerformClick()
        End Sub
    End Class
    Public Class BackstageViewClientControl
        Inherits Panel
    End Class
    Public Class BackstageViewItemCollection
        Inherits DevExpress.Utils.CollectionDX(Of BackstageViewItemBase)
        Private ReadOnly mOwner As BackstageViewControl
        Friend Sub New(owner As BackstageViewControl)
            mOwner = owner
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As BackstageViewItemBase)
            item.Owner = mOwner
            MyBase.InsertItem(index, item)
            Dim t = TryCast(item, BackstageViewTabItem)
            If t IsNot Nothing AndAlso (t.Selected OrElse mOwner.SelectedTab Is Nothing) Then mOwner.SelectedTab = t
            mOwner.ConstruireMenu()
        End Sub
    End Class
    ''' <summary>
    ''' The backstage view (the ribbon's application menu): hidden until ShowPopup (the application button), then it fills
    ''' its parent with the item list on the left and the selected tab's ContentControl on the right; Close hides it.
    ''' </summary>
    Public Class BackstageViewControl
        Inherits Control
        Implements ISupportInitialize
        Private ReadOnly mMenu As New FlowLayoutPanel With {.Dock = DockStyle.Left, .Width = 200, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .AutoScroll = True, .BackColor = SystemColors.ControlDark}
        Private mOnglet As BackstageViewTabItem
        Public Sub New()
            Items = New BackstageViewItemCollection(Me)
            Visible = False
            Controls.Add(mMenu)
        End Sub
        Public ReadOnly Property Items As BackstageViewItemCollection
        Public ReadOnly Property Appearance As New AppearanceObject()
        Public Property OwnerControl As Control
        Public Property Style As BackstageViewStyle
        Public Event Showing As EventHandler
        Public Property SelectedTab As BackstageViewTabItem
            Get
                Return mOnglet
            End Get
            Set(value As BackstageViewTabItem)
                mOnglet = value
                AfficherOnglet()
                MajBoutons()
            End Set
        End Property
        Public Property SelectedTabIndex As Integer
            Get
                Return Items.OfType(Of BackstageViewTabItem)().ToList().IndexOf(mOnglet)
            End Get
            Set(value As Integer)
                Dim tabs = Items.OfType(Of BackstageViewTabItem)().ToList()
                If value >= 0 AndAlso value < tabs.Count Then SelectedTab = tabs(value)
            End Set
        End Property
        ''' <summary>Raises Showing, then shows the view over its parent.</summary>
        Public Sub ShowPopup()
            RaiseEvent Showing(Me, EventArgs.Empty)
            Dock = DockStyle.Fill
            Visible = True
            BringToFront()
            AfficherOnglet()
        End Sub
        Public Sub Close()
            If Not Visible Then Return
            Visible = False
        End Sub
        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is BackstageViewClientControl Then AfficherOnglet()
        End Sub
        Private Sub AfficherOnglet()
            Dim contenu = mOnglet?.ContentControl
            For Each c In Controls.OfType(Of BackstageViewClientControl)()
                c.Visible = c Is contenu
            Next
            If contenu IsNot Nothing AndAlso contenu.Parent Is Me Then
                contenu.Dock = DockStyle.Fill
                contenu.BringToFront()
            End If
        End Sub
        ''' <summary>A button per item (a line per separator), with a back button that closes the view.</summary>
        Friend Sub ConstruireMenu()
            For Each c In mMenu.Controls.Cast(Of Control)().ToList()
                c.Dispose()
            Next
            Dim retour As New Button With {.Text = ChrW(&H2190), .FlatStyle = FlatStyle.Flat, .Width = 40, .Height = 30}
            AddHandler retour.Click, Sub(s, e) Close()
            mMenu.Controls.Add(retour)
            For Each i In Items
                Dim item = i
                If TypeOf i Is BackstageViewItemSeparator Then
                    mMenu.Controls.Add(New Label With {.BorderStyle = BorderStyle.Fixed3D, .Height = 2, .Width = 180, .Tag = i})
                    Continue For
                End If
                Dim b As New Button With {.FlatStyle = FlatStyle.Flat, .Width = 190, .Height = 34, .Tag = i, .TextAlign = ContentAlignment.MiddleLeft,
                    .Image = i.ImageOptions.ItemNormal.Image, .ImageAlign = ContentAlignment.MiddleLeft, .TextImageRelation = TextImageRelation.ImageBeforeText}
                AddHandler b.Click, Sub(s, e) item.PerformClick()
                mMenu.Controls.Add(b)
            Next
            MajBoutons()
        End Sub
        ''' <summary>Shows the items' Caption, Enabled and Visible, and the selected tab, on their buttons.</summary>
        Friend Sub MajBoutons()
            If Appearance.Options.UseBackColor Then BackColor = Appearance.BackColor
            For Each c In mMenu.Controls.Cast(Of Control)()
                Dim i = TryCast(c.Tag, BackstageViewItemBase)
                If i Is Nothing Then Continue For
                c.Enabled = i.Enabled
                If TypeOf i Is BackstageViewItemSeparator Then Continue For
                c.Text = If(i.Caption, "").Trim()
                c.BackColor = If(i Is mOnglet, SystemColors.Highlight, SystemColors.Control)
                c.ForeColor = If(i Is mOnglet, SystemColors.HighlightText, SystemColors.ControlText)
                Dim ap = If(i Is mOnglet, i.AppearanceSelected, i.Appearance)
                c.Font = If(ap.Options.UseFont, ap.Font, Font)
            Next
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ConstruireMenu()
            AfficherOnglet()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars.Docking
    Public Enum DockingStyle : Float : Top : Bottom : Left : Right : Fill : End Enum
    Public Enum DockVisibility : Visible : Hidden : AutoHide : End Enum
    ''' <summary>Lists the panels (the designer places them on the form); the layout is not saved here.</summary>
    Public Class DockManager
        Inherits DXComponent
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
        Public Property Form As Control
        Public Property MenuManager As Object
        Public ReadOnly Property RootPanels As New List(Of DockPanel)
        Public ReadOnly Property AutoHideContainers As New List(Of AutoHideContainer)
        Public ReadOnly Property TopZIndexControls As New List(Of String)
        ''' <summary>
        ''' Both layout methods have empty bodies, so nothing is written to or read from the
        ''' registry; DevExpress saves and restores the dock layout under the given registry path.
        ''' </summary>
        Public Sub SaveLayoutToRegistry(path As String)
        End Sub
        Public Sub RestoreLayoutFromRegistry(path As String)
        End Sub
    End Class
    Public Class DockPanelOptions
        Public Property ShowCloseButton As Boolean = True
    End Class
    ''' <summary>A panel docked on a side of its parent, with its Text as a caption bar; its ControlContainer fills the rest.</summary>
    Public Class DockPanel
        Inherits Panel
        ''' <summary>
        ''' This caption bar has no close button, whatever Options.ShowCloseButton says; DevExpress
        ''' draws one on the caption when that option is True.
        ''' </summary>
        Private ReadOnly mTitre As New Label With {.Dock = DockStyle.Top, .Height = 22, .TextAlign = ContentAlignment.MiddleLeft, .BackColor = SystemColors.ActiveCaption, .ForeColor = SystemColors.ActiveCaptionText}
        Private mDock As DockingStyle
        Private mVisibility As DockVisibility
        Public Sub New()
            Controls.Add(mTitre)
        End Sub
        Public ReadOnly Property Options As New DockPanelOptions()
        Public ReadOnly Property ImageOptions As New ImageOptions()
        Public Property ID As Guid
        Public Property FloatVertical As Boolean
        Public Property OriginalSize As Size
        Public Property SavedDock As DockingStyle
        Public Property SavedIndex As Integer
        Public Property SavedParent As DockPanel
        Public Property SavedSizeFactor As Double
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                mTitre.Text = value
            End Set
        End Property
        Public Shadows Property Dock As DockingStyle
            Get
                Return mDock
            End Get
            Set(value As DockingStyle)
                mDock = value
                If TypeOf Parent Is AutoHideContainer Then Return
                MyBase.Dock = VersDockStyle(value)
            End Set
        End Property
        Public Property Visibility As DockVisibility
            Get
                Return mVisibility
            End Get
            Set(value As DockVisibility)
                mVisibility = value
                If value = DockVisibility.AutoHide AndAlso TypeOf Parent Is AutoHideContainer Then
                    DirectCast(Parent, AutoHideContainer).Attacher(Me)
                Else
                    Visible = value = DockVisibility.Visible
                End If
            End Set
        End Property
        Friend Sub Ancrer(d As DockStyle)
            MyBase.Dock = d
        End Sub
        Private Shared Function VersDockStyle(d As DockingStyle) As DockStyle
            Select Case d
                Case DockingStyle.Top : Return DockStyle.Top
                Case DockingStyle.Bottom : Return DockStyle.Bottom
                Case DockingStyle.Left : Return DockStyle.Left
                Case DockingStyle.Right : Return DockStyle.Right
                Case DockingStyle.Fill : Return DockStyle.Fill
            End Select
            ' Float falls through to DockStyle.None, so a floating panel stays inside its parent
            ' at its own bounds; DevExpress shows such a panel in a separate floating window.
            Return DockStyle.None
        End Function
        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is ControlContainer Then e.Control.BringToFront()
        End Sub
    End Class
    Public Class ControlContainer
        Inherits Panel
        Public Sub New()
            Dock = DockStyle.Fill
        End Sub
    End Class
    ''' <summary>The side strip of auto-hidden panels: a tab per panel; a click on it shows or hides the panel.</summary>
    Public Class AutoHideContainer
        Inherits Panel
        Private ReadOnly mOnglets As New FlowLayoutPanel With {.Dock = DockStyle.Right, .Width = 24, .FlowDirection = FlowDirection.TopDown, .WrapContents = False}
        Private ReadOnly mPanneaux As New List(Of DockPanel)
        Public Sub New()
            Controls.Add(mOnglets)
        End Sub
        Protected Overrides Sub OnDockChanged(e As EventArgs)
            MyBase.OnDockChanged(e)
            mOnglets.Dock = If(Dock = DockStyle.Left, DockStyle.Left, If(Dock = DockStyle.Top, DockStyle.Top, If(Dock = DockStyle.Bottom, DockStyle.Bottom, DockStyle.Right)))
        End Sub
        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim p = TryCast(e.Control, DockPanel)
            If p IsNot Nothing AndAlso p.Visibility = DockVisibility.AutoHide Then Attacher(p)
        End Sub
        Friend Sub Attacher(p As DockPanel)
            If mPanneaux.Contains(p) Then Return
            mPanneaux.Add(p)
            p.Ancrer(DockStyle.Fill)
            p.Visible = False
            p.BringToFront()
            Dim onglet As New OngletVertical With {.Text = p.Text, .Width = 22, .Height = 120}
            AddHandler p.TextChanged, Sub(s, e) onglet.Text = p.Text
            AddHandler onglet.Click, Sub(s, e) Basculer(p)
            mOnglets.Controls.Add(onglet)
        End Sub
        Private Sub Basculer(p As DockPanel)
            Dim montrer = Not p.Visible
            For Each autre In mPanneaux
                autre.Visible = False
            Next
            p.Visible = montrer
            Dim largeur = If(p.OriginalSize.Width > 0, p.OriginalSize.Width, 250)
            If Dock = DockStyle.Top OrElse Dock = DockStyle.Bottom Then
                Height = mOnglets.Height + If(montrer, If(p.OriginalSize.Height > 0, p.OriginalSize.Height, 200), 0)
            Else
                Width = mOnglets.Width + If(montrer, largeur, 0)
            End If
        End Sub
    End Class
    ''' <summary>A tab with its text written downwards.</summary>
    Friend Class OngletVertical
        Inherits Control
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.Clear(SystemColors.ControlLight)
            e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1)
            e.Graphics.TranslateTransform(Width - 3, 4)
            e.Graphics.RotateTransform(90)
            e.Graphics.DrawString(Text, Font, SystemBrushes.ControlText, 0, 0)
        End Sub
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars.Docking2010
    Public Enum ButtonStyle : PushButton : CheckButton : End Enum
    Public Class WindowsUIButtonImageOptions
        Inherits ImageOptions
    End Class
    Public Class WindowsUIButton
        Implements DevExpress.XtraEditors.ButtonPanel.IBaseButton
        Public Sub New(caption As String, useCaption As Boolean, imageOptions As WindowsUIButtonImageOptions, style As ButtonStyle, toolTip As String,
                       visibleIndex As Integer, enabled As Boolean, superTip As DevExpress.Utils.SuperToolTip, useImage As Boolean, checked As Boolean,
                       visible As Boolean, tag As Object, groupIndex As Integer, isLeft As Boolean)
            ' Only caption, tooltip, enabled, image use, visibility and tag are kept; style,
            ' checked, group index, visible index, side and useCaption are dropped, so a
            ' CheckButton never toggles here as it does in DevExpress.
            With Properties
                .Caption = caption : .ToolTip = toolTip : .Enabled = enabled : .UseImage = useImage : .Visible = visible : .Tag = tag
            End With
            If imageOptions IsNot Nothing Then Me.ImageOptions = imageOptions
            Me.SuperTip = superTip
        End Sub
        Public ReadOnly Property Properties As New DevExpress.XtraEditors.ButtonPanel.BaseButtonProperties() Implements DevExpress.XtraEditors.ButtonPanel.IBaseButton.Properties
        Public Property ImageOptions As New WindowsUIButtonImageOptions()
        Public Property SuperTip As DevExpress.Utils.SuperToolTip
    End Class
    Public Class WindowsUISeparator
        Implements DevExpress.XtraEditors.ButtonPanel.IBaseButton
        Public ReadOnly Property Properties As New DevExpress.XtraEditors.ButtonPanel.BaseButtonProperties() Implements DevExpress.XtraEditors.ButtonPanel.IBaseButton.Properties
    End Class
    Public Class ButtonEventArgs
        Inherits EventArgs
        Public Sub New(button As DevExpress.XtraEditors.ButtonPanel.IBaseButton)
            Me.Button = button
        End Sub
        Public ReadOnly Property Button As DevExpress.XtraEditors.ButtonPanel.IBaseButton
    End Class
    Public Delegate Sub ButtonEventHandler(sender As Object, e As ButtonEventArgs)
    Public Class WindowsUIButtonCollection
        Inherits CollectionDX(Of DevExpress.XtraEditors.ButtonPanel.IBaseButton)
        Private ReadOnly mPanel As WindowsUIButtonPanel
        Friend Sub New(panel As WindowsUIButtonPanel)
            mPanel = panel
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As DevExpress.XtraEditors.ButtonPanel.IBaseButton)
            MyBase.InsertItem(index, item)
            mPanel.Construire()
        End Sub
    End Class
    ''' <summary>A row of buttons; a click raises ButtonClick with the button. Caption/Enabled/Visible changes show when the UI is idle
    ''' (the shared BaseButtonProperties has no change event).</summary>
    Public Class WindowsUIButtonPanel
        Inherits Panel
        Private ReadOnly mRangee As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .WrapContents = False}
        Private ReadOnly mBulle As New ToolTip()
        Public Sub New()
            Buttons = New WindowsUIButtonCollection(Me)
            Controls.Add(mRangee)
            AddHandler Application.Idle, AddressOf Synchroniser
        End Sub
        Public ReadOnly Property Buttons As WindowsUIButtonCollection
        Public Event ButtonClick As ButtonEventHandler
        ''' <summary>Does what a click on the button does.</summary>
        Public Sub PerformClick(button As DevExpress.XtraEditors.ButtonPanel.IBaseButton)
            If Not button.Properties.Enabled OrElse TypeOf button Is WindowsUISeparator Then Return
            RaiseEvent ButtonClick(Me, New ButtonEventArgs(button))
        End Sub
        Friend Sub Construire()
            For Each c In mRangee.Controls.Cast(Of Control)().ToList()
                c.Dispose()
            Next
            For Each ib In Buttons
                Dim bouton = ib
                If TypeOf ib Is WindowsUISeparator Then
                    mRangee.Controls.Add(New Label With {.BorderStyle = BorderStyle.Fixed3D, .Width = 2, .Height = 32})
                    Continue For
                End If
                Dim wb = TryCast(ib, WindowsUIButton)
                Dim b As New Button With {.AutoSize = True, .MinimumSize = New Size(40, 36), .TextImageRelation = TextImageRelation.ImageBeforeText, .Tag = ib}
                If wb IsNot Nothing AndAlso ib.Properties.UseImage Then b.Image = wb.ImageOptions.Image
                Dim bulle = If(wb?.SuperTip?.ToString(), ib.Properties.ToolTip)
                If Not String.IsNullOrEmpty(bulle) Then mBulle.SetToolTip(b, bulle)
                AddHandler b.Click, Sub(s, e) PerformClick(bouton)
                mRangee.Controls.Add(b)
            Next
            Synchroniser(Me, EventArgs.Empty)
        End Sub
        Private Sub Synchroniser(sender As Object, e As EventArgs)
            For Each b In mRangee.Controls.OfType(Of Button)()
                Dim p = CType(b.Tag, DevExpress.XtraEditors.ButtonPanel.IBaseButton).Properties
                ' The caption (else the tooltip) is always written: the images may be placeholders.
                Dim texte = If(String.IsNullOrEmpty(p.Caption), mBulle.GetToolTip(b), p.Caption)
                If b.Text <> texte Then b.Text = texte
                If b.Enabled <> p.Enabled Then b.Enabled = p.Enabled
                If Visible AndAlso b.Visible <> p.Visible Then b.Visible = p.Visible
            Next
        End Sub
        Protected Overrides Sub Dispose(disposing As Boolean)
            RemoveHandler Application.Idle, AddressOf Synchroniser
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace

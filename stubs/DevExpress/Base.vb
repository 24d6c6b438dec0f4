' Stand-in for the shared pieces of DevExpress (DevExpress.Utils appearance, image options, tooltips, context buttons,
' image collections; XtraEditors.Repository items and XtraEditors.Controls editor buttons), written from the callers.
Namespace DevExpress.Utils

    Public Enum DefaultBoolean : [True] : [False] : [Default] : End Enum
    Public Enum HorzAlignment : [Default] : Near : Center : Far : End Enum
    Public Enum VertAlignment : [Default] : Top : Center : Bottom : End Enum
    Public Enum ToolTipAnchor : [Default] : [Object] : Cursor : End Enum
    Public Enum ToolTipIconType : None : Hand : Information : End Enum
    Public Enum ContextItemVisibility : Auto : Visible : Hidden : End Enum
    Public Enum ContextItemPanel : Top : Bottom : Left : Right : Center : End Enum
    Public Enum ContextItemPosition : [Default] : Near : Center : Far : End Enum
    Public Enum ImageContentAnimationType : None : Expand : End Enum
    Public Enum Locations : [Default] : Left : Top : Right : Bottom : End Enum

    ''' <summary>No-op ISupportInitialize base for the stand-in components (designers cast them to it).</summary>
    Public MustInherit Class DXComponent
        Inherits Component
        Implements ISupportInitialize
        Public Sub New() : End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A collection the designers fill with AddRange (base of the stand-ins' item collections).</summary>
    Public Class CollectionDX(Of T)
        Inherits System.Collections.ObjectModel.Collection(Of T)
        Public Sub AddRange(items As T())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseBorderColor As Boolean
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseImage As Boolean
        Public Property UseImageAlign As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
        Public Property VAlignment As VertAlignment
        ''' <summary>The StringFormat these options describe, for painting.</summary>
        Friend Function GetStringFormat() As StringFormat
            Dim f As New StringFormat()
            f.Alignment = If(HAlignment = HorzAlignment.Center, StringAlignment.Center, If(HAlignment = HorzAlignment.Far, StringAlignment.Far, StringAlignment.Near))
            f.LineAlignment = If(VAlignment = VertAlignment.Top, StringAlignment.Near, If(VAlignment = VertAlignment.Bottom, StringAlignment.Far, StringAlignment.Center))
            Return f
        End Function
    End Class

    ''' <summary>Colours, font, image and text layout of an element; Options and TextOptions are never Nothing.</summary>
    Public Class AppearanceObject
        Private mFont As Font
        Public Property BackColor As Color = Color.Empty
        Public Property BorderColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property Image As Image
        Public Property ImageAlign As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property FontStyleDelta As FontStyle
        Public ReadOnly Property Options As New AppearanceOptions()
        Public ReadOnly Property TextOptions As New TextOptions()
        Public Property Font As Font
            Get
                Return If(mFont, Control.DefaultFont)
            End Get
            Set(value As Font)
                mFont = value
            End Set
        End Property
        ''' <summary>
        ''' Copies the colours, image, image alignment, font and FontStyleDelta, but leaves Options
        ''' and TextOptions as they were. DevExpress's Assign also copies those option sets.
        ''' </summary>
        Public Sub Assign(source As AppearanceObject)
            If source Is Nothing Then Return
            BackColor = source.BackColor : BorderColor = source.BorderColor : ForeColor = source.ForeColor
            Image = source.Image : ImageAlign = source.ImageAlign : mFont = source.mFont : FontStyleDelta = source.FontStyleDelta
        End Sub
    End Class

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

    ''' <summary>Appearance per state (ItemAppearance, AppearanceCaption, element Appearance).</summary>
    Public Class StateAppearances
        Public ReadOnly Property Normal As New AppearanceObject()
    End Class

    ''' <summary>One shared class for every ImageOptions path (items, buttons, labels, gallery, tile elements).</summary>
    Public Class ImageOptions
        Public Property Image As Image
        Public Property LargeImage As Image
        Public Property ImageIndex As Integer = -1
        Public Property HoverImageIndex As Integer = -1
        ''' <summary>ContentAlignment (labels, columns) or StringAlignment, as the callers write it.</summary>
        Public Property Alignment As Object
        Public Property ImageToTextAlignment As DevExpress.XtraEditors.ImageAlignToText
        Public Property ImageToTextIndent As Integer = -1
        Public Property Location As DevExpress.XtraEditors.ImageLocation
        Public Property ImageAlignment As DevExpress.XtraEditors.TileItemContentAlignment
        Public Property ImageScaleMode As DevExpress.XtraEditors.TileItemImageScaleMode
        Public Property ImageChecked As Image
        Public Property ImageUnchecked As Image
    End Class

    ''' <summary>A button's shortcut, as the designers write it; nothing here reads it.</summary>
    Public Class KeyShortcut
        ''' <summary>
        ''' The key is dropped. DevExpress's KeyShortcut keeps it in its Key property.
        ''' </summary>
        Public Sub New(key As Keys)
        End Sub
    End Class

    ' Super tooltips
    Public MustInherit Class BaseToolTipItem
        Public Property Text As String
        Public Property LeftIndent As Integer
        Public ReadOnly Property ImageOptions As New ImageOptions()
    End Class
    Public Class ToolTipItem
        Inherits BaseToolTipItem
    End Class
    Public Class ToolTipTitleItem
        Inherits BaseToolTipItem
    End Class
    Public Class ToolTipSeparatorItem
        Inherits BaseToolTipItem
    End Class
    Public Class SuperToolTip
        Public ReadOnly Property Items As New List(Of BaseToolTipItem)
        ''' <summary>The text of every item, one a line (used as the plain tooltip text).</summary>
        Public Overrides Function ToString() As String
            Return String.Join(Environment.NewLine, Items.Where(Function(i) Not String.IsNullOrEmpty(i.Text)).Select(Function(i) i.Text))
        End Function
    End Class

    ' Image collections
    <Serializable>
    Public Class ImageCollectionStreamer
        Public Property Images As New List(Of Image)
    End Class

    ''' <summary>Images by index and by key; SetKeyName works before the images are there.</summary>
    Public Class ImageCollectionImages
        Private ReadOnly mImages As New List(Of Image)
        Private ReadOnly mKeys As New List(Of String)
        Public ReadOnly Property Count As Integer
            Get
                Return mImages.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As Image
            Get
                Return If(index >= 0 AndAlso index < mImages.Count, mImages(index), Nothing)
            End Get
        End Property
        Default Public ReadOnly Property Item(key As String) As Image
            Get
                Return Me(mKeys.IndexOf(key))
            End Get
        End Property
        Public Sub SetKeyName(index As Integer, key As String)
            While mKeys.Count <= index
                mKeys.Add(Nothing)
            End While
            mKeys(index) = key
        End Sub
        Public Sub Add(img As Image, Optional key As String = Nothing)
            Insert(mImages.Count, img, key)
        End Sub
        Public Sub Insert(index As Integer, img As Image, key As String)
            index = Math.Max(0, Math.Min(index, mImages.Count))
            mImages.Insert(index, img)
            While mKeys.Count < mImages.Count - 1
                mKeys.Add(Nothing)
            End While
            mKeys.Insert(index, key)
        End Sub
        Public Sub Clear()
            mImages.Clear() : mKeys.Clear()
        End Sub
    End Class

    Public Class ImageCollection
        Inherits DXComponent
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
        Public ReadOnly Property Images As New ImageCollectionImages()
        Public Property ImageSize As New Size(16, 16)
        Public Property ImageStream As ImageCollectionStreamer
            Get
                Dim s As New ImageCollectionStreamer()
                For i = 0 To Images.Count - 1
                    s.Images.Add(Images(i))
                Next
                Return s
            End Get
            Set(value As ImageCollectionStreamer)
                Images.Clear()
                If value IsNot Nothing Then value.Images.ForEach(Sub(img) Images.Add(img))
            End Set
        End Property
        Public Sub InsertImage(img As Image, key As String, resourceType As Type, index As Integer, resourceName As String)
            Images.Insert(index, img, key)
        End Sub
    End Class

    ' Context buttons (tile and explorer views)
    Public Class ContextItemAlignmentOptions
        Public Property Panel As ContextItemPanel
        Public Property Position As ContextItemPosition
    End Class
    Public Class ContextItemImageOptionsCollection
        Public ReadOnly Property ItemNormal As New ImageOptions()
        Public ReadOnly Property ItemHovered As New ImageOptions()
        Public ReadOnly Property ItemPressed As New ImageOptions()
        Public ReadOnly Property ItemChecked As New ImageOptions()
    End Class
    Public MustInherit Class ContextItem
        Public Property Id As Guid
        Public Property Name As String
        Public Property Caption As String
        Public Property Padding As Padding
        Public Property SuperTip As SuperToolTip
        Public Property Visibility As ContextItemVisibility
        Public ReadOnly Property AlignmentOptions As New ContextItemAlignmentOptions()
        Public ReadOnly Property ImageOptionsCollection As New ContextItemImageOptionsCollection()
        ''' <summary>
        ''' MemberwiseClone makes a shallow copy, so the clone shares its AlignmentOptions and
        ''' ImageOptionsCollection objects with the original. DevExpress gives the clone its own
        ''' copies of these settings.
        ''' </summary>
        Public Function Clone() As ContextItem
            Return DirectCast(MemberwiseClone(), ContextItem)
        End Function
    End Class
    Public Class ContextButton
        Inherits ContextItem
    End Class
    Public Class CheckContextButton
        Inherits ContextItem
        Public Property Checked As Boolean
    End Class
    Public Class ContextItemCollection
        Inherits List(Of ContextItem)
    End Class
    Public Class ContextItemClickEventArgs
        Inherits EventArgs
        Public Sub New(item As ContextItem, dataItem As Object)
            Me.Item = item
            Me.DataItem = dataItem
        End Sub
        Public ReadOnly Property Item As ContextItem
        Public ReadOnly Property DataItem As Object
    End Class
    Public Delegate Sub ContextItemClickEventHandler(sender As Object, e As ContextItemClickEventArgs)

    Public Class DXMouseEventArgs
        Inherits MouseEventArgs
        Public Sub New(e As MouseEventArgs)
            MyBase.New(e.Button, e.Clicks, e.X, e.Y, e.Delta)
        End Sub
        Public Property Handled As Boolean
    End Class

End Namespace

Namespace DevExpress.XtraPrinting
    Public Enum XlsxExportMode : SingleFile : SingleFilePageByPage : DifferentFiles : End Enum
    Public Class XlsxExportOptionsEx
        Public Property ExportMode As XlsxExportMode
        Public Property RawDataMode As Boolean
        Public Property ShowGridLines As Boolean = True
        Public Property SheetName As String
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    Public Enum ImageAlignToText : None : LeftTop : LeftCenter : LeftBottom : RightTop : RightCenter : RightBottom : TopLeft : TopCenter : TopRight : BottomLeft : BottomCenter : BottomRight : End Enum
    Public Enum ImageLocation : [Default] : TopCenter : TopLeft : TopRight : MiddleCenter : MiddleLeft : MiddleRight : BottomCenter : BottomLeft : BottomRight : End Enum
    Public Enum TileItemContentAlignment : [Default] : TopLeft : TopCenter : TopRight : MiddleLeft : MiddleCenter : MiddleRight : BottomLeft : BottomCenter : BottomRight : Manual : End Enum
    Public Enum TileItemImageScaleMode : [Default] : NoScale : Stretch : StretchHorizontal : StretchVertical : ZoomInside : ZoomOutside : Squeeze : End Enum
    Public Enum TileItemBorderVisibility : Auto : Always : Never : End Enum
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Enum BorderStyles : [Default] : NoBorder : Simple : Flat : End Enum
    Public Enum ButtonPredefines : Glyph : Ellipsis : Combo : End Enum
    Public Enum TextEditStyles : Standard : DisableTextEditor : HideTextEditor : End Enum
    Public Enum PictureSizeMode : Clip : Stretch : Zoom : Squeeze : End Enum
    Public Enum CameraMenuItemVisibility : Auto : Always : Never : End Enum
    Public Enum ProgressViewStyle : Broken : Solid : End Enum
    Public Enum CheckBoxStyle : [Default] : Standard : Custom : End Enum

    Public Class EditorButtonImageOptions
        Inherits DevExpress.Utils.ImageOptions
    End Class

    Public Class EditorButton
        ''' <summary>
        ''' The kind is ignored here. DevExpress keeps it in the button's Kind property.
        ''' </summary>
        Public Sub New(kind As ButtonPredefines)
        End Sub
        ''' <summary>
        ''' Only the caption, width, visibility and image options are kept. The kind, enabled,
        ''' isLeft, shortcut, the four appearances, toolTip, tag, superTip and toolTipAnchor are all
        ''' dropped, whereas DevExpress stores each of them on the button.
        ''' </summary>
        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean,
                       imageOptions As EditorButtonImageOptions, shortcut As DevExpress.Utils.KeyShortcut,
                       appearance As DevExpress.Utils.AppearanceObject, appearanceHovered As DevExpress.Utils.AppearanceObject,
                       appearancePressed As DevExpress.Utils.AppearanceObject, appearanceDisabled As DevExpress.Utils.AppearanceObject,
                       toolTip As String, tag As Object, superTip As DevExpress.Utils.SuperToolTip, toolTipAnchor As DevExpress.Utils.ToolTipAnchor)
            Me.Caption = caption : Me.Width = width : Me.Visible = visible
            If imageOptions IsNot Nothing Then Me.ImageOptions = imageOptions
        End Sub
        Public Property Caption As String
        Public Property Width As Integer = -1
        Public Property Visible As Boolean = True
        Public Property ImageOptions As New EditorButtonImageOptions()
        Friend Property Owner As EditorButtonCollection
        ''' <summary>Position in the owner's Buttons.</summary>
        Public ReadOnly Property Index As Integer
            Get
                Return If(Owner Is Nothing, -1, Owner.IndexOf(Me))
            End Get
        End Property
    End Class

    Public Class EditorButtonCollection
        Inherits DevExpress.Utils.CollectionDX(Of EditorButton)
        Protected Overrides Sub InsertItem(index As Integer, item As EditorButton)
            item.Owner = Me
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public Sub New(button As EditorButton)
            Me.Button = button
        End Sub
        Public ReadOnly Property Button As EditorButton
    End Class
    Public Delegate Sub ButtonPressedEventHandler(sender As Object, e As ButtonPressedEventArgs)

    Public Class ComboBoxItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of Object)
        Public Sub AddRange(items As ICollection)
            For Each o In items
                Add(o)
            Next
        End Sub
    End Class

    Public Class ImageComboBoxItem
        ''' <summary>
        ''' The value and imageIndex are dropped, so the item keeps only its description. DevExpress
        ''' exposes both as Value and ImageIndex.
        ''' </summary>
        Public Sub New(description As String, value As Object, imageIndex As Integer)
            Me.Description = description
        End Sub
        Public Property Description As String
        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Mask
    Public Enum MaskType : None : Numeric : RegEx : End Enum
    Public Class MaskProperties
        Public Property MaskType As MaskType
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    ''' <summary>Base of the in-place editors' settings: an editor's Properties, a column's ColumnEdit, a bar item's Edit.</summary>
    Public Class RepositoryItem
        Inherits DevExpress.Utils.DXComponent
        Public Property Name As String
        Public Property AutoHeight As Boolean = True
        Public Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
        Public Property [ReadOnly] As Boolean
        Public Property AllowFocused As Boolean = True
        Public Property UseReadOnlyAppearance As Boolean = True
        Public Property NullText As String
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel()
        ''' <summary>
        ''' Click, Enter and Leave are declared but never raised in this stub. In DevExpress the
        ''' editor raises them when it is clicked, entered and left.
        ''' </summary>
        Public Event Click As EventHandler
        Public Event Enter As EventHandler
        Public Event Leave As EventHandler
    End Class

    Public Class RepositoryItemCollection
        Inherits DevExpress.Utils.CollectionDX(Of RepositoryItem)
        ''' <summary>Creates, adds and returns the item of an editor name ("ImageComboBoxEdit" gives a RepositoryItemImageComboBox).</summary>
        Public Overloads Function Add(editorName As String) As RepositoryItem
            Dim t = If(GetType(RepositoryItem).Assembly.GetType(GetType(RepositoryItem).FullName & editorName), GetType(RepositoryItem).Assembly.GetType(GetType(RepositoryItem).FullName & editorName.Substring(0, Math.Max(0, editorName.Length - 4))))
            Dim item = DirectCast(Activator.CreateInstance(If(t, GetType(RepositoryItem))), RepositoryItem)
            Add(item)
            Return item
        End Function
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Public ReadOnly Property Mask As New DevExpress.XtraEditors.Mask.MaskProperties()
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit
        Public Property ScrollBars As ScrollBars = ScrollBars.Vertical
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Public ReadOnly Property Buttons As New DevExpress.XtraEditors.Controls.EditorButtonCollection()
        Public Property TextEditStyle As DevExpress.XtraEditors.Controls.TextEditStyles
        Public Property ButtonsStyle As DevExpress.XtraEditors.Controls.BorderStyles
        Public Event ButtonClick As DevExpress.XtraEditors.Controls.ButtonPressedEventHandler
        Public Event ButtonPressed As DevExpress.XtraEditors.Controls.ButtonPressedEventHandler
        ''' <summary>A press then a click of the button, as a mouse click on it gives.</summary>
        Friend Sub PerformButtonClick(sender As Object, button As DevExpress.XtraEditors.Controls.EditorButton)
            Dim e As New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(button)
            RaiseEvent ButtonPressed(sender, e)
            RaiseEvent ButtonClick(sender, e)
        End Sub
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit
        Public ReadOnly Property Items As New DevExpress.XtraEditors.Controls.ComboBoxItemCollection()
        Public Event SelectedValueChanged As EventHandler
        Friend Sub RaiseSelectedValueChanged(sender As Object, e As EventArgs)
            RaiseEvent SelectedValueChanged(sender, e)
        End Sub
    End Class

    Public Class RepositoryItemImageComboBox
        Inherits RepositoryItemButtonEdit
        Public ReadOnly Property Items As New List(Of DevExpress.XtraEditors.Controls.ImageComboBoxItem)
        Public Property SmallImages As Object
        Public Property GlyphAlignment As DevExpress.Utils.HorzAlignment
    End Class

    Public Class RepositoryItemColorEdit
        Inherits RepositoryItemButtonEdit
        Public Property ColorAlignment As DevExpress.Utils.HorzAlignment
        Public Property ShowSystemColors As Boolean = True
        Public Property ShowWebColors As Boolean = True
    End Class

    Public Class RepositoryItemColorPickEdit
        Inherits RepositoryItemColorEdit
        Public Property AutomaticColor As Color = Color.Black
    End Class

    Public Class RepositoryItemPopupContainerEdit
        Inherits RepositoryItemButtonEdit
        Public Property PopupControl As DevExpress.XtraEditors.PopupContainerControl
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Public ReadOnly Property CheckBoxOptions As New CheckBoxOptions()
        Public ReadOnly Property ImageOptions As New DevExpress.Utils.ImageOptions()
        Public Event CheckedChanged As EventHandler
        Friend Sub RaiseCheckedChanged(sender As Object, e As EventArgs)
            RaiseEvent CheckedChanged(sender, e)
        End Sub
    End Class
    Public Class CheckBoxOptions
        Public Property Style As DevExpress.XtraEditors.Controls.CheckBoxStyle
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem
        Public Property ShowMenu As Boolean = True
        Public Property ShowCameraMenuItem As DevExpress.XtraEditors.Controls.CameraMenuItemVisibility
        Public Property SizeMode As DevExpress.XtraEditors.Controls.PictureSizeMode
    End Class

    Public Class RepositoryItemTrackBar
        Inherits RepositoryItem
        Public Property Minimum As Integer
        Public Property Maximum As Integer = 10
        Public Property ShowValueToolTip As Boolean
    End Class

    Public Class RepositoryItemZoomTrackBar
        Inherits RepositoryItemTrackBar
    End Class

    Public Class RepositoryItemProgressBar
        Inherits RepositoryItem
        Public Property ShowTitle As Boolean
        Public Property StartColor As Color
        Public Property EndColor As Color
        Public Property ProgressViewStyle As DevExpress.XtraEditors.Controls.ProgressViewStyle
    End Class

    Public Class RepositoryItemMarqueeProgressBar
        Inherits RepositoryItemProgressBar
        Public Property MarqueeAnimationSpeed As Integer = 100
    End Class
End Namespace

Namespace DevExpress.XtraEditors.ButtonPanel
    Public Class BaseButtonProperties
        Public Property Caption As String
        Public Property Tag As Object
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property ToolTip As String
        Public Property UseImage As Boolean = True
    End Class
    ''' <summary>A button of a button panel (WindowsUIButton, WindowsUISeparator).</summary>
    Public Interface IBaseButton
        ReadOnly Property Properties As BaseButtonProperties
    End Interface
End Namespace

Namespace DevExpress.XtraEditors.TableLayout
    Public Class TableDefinitionLength
        Public Property Value As Double
    End Class
    Public Class TableColumnDefinition
        Public ReadOnly Property Length As New TableDefinitionLength()
    End Class
    Public Class TableRowDefinition
        Public ReadOnly Property Length As New TableDefinitionLength()
        Public Property PaddingBottom As Integer
    End Class
    Public Class TableSpan
        Public Property RowIndex As Integer
        Public Property ColumnIndex As Integer
        Public Property RowSpan As Integer = 1
        Public Property ColumnSpan As Integer = 1
    End Class
End Namespace

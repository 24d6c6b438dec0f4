' Stand-in for DevExpress.XtraEditors: XtraForm, XtraMessageBox and the editors, each on its natural
' Windows Forms base (TextBox, CheckBox, Button, PictureBox, ComboBox, TrackBar, ProgressBar, GroupBox, Panel...).
' Every editor's Properties is a non-null RepositoryItem of the matching kind; editors implement ISupportInitialize.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    Public Enum LabelAutoSizeMode : [Default] : None : Horizontal : Vertical : End Enum
    Public Enum LabelLineOrientation : [Default] : Horizontal : Vertical : End Enum
    Public Enum LineLocation : [Default] : Left : Right : Top : Bottom : Center : End Enum

    ''' <summary>Shows a WinForms MessageBox and returns the answer. A test may set Reponse to answer in its
    ''' place (it gets the text and caption); it stays Nothing in the program.</summary>
    Public NotInheritable Class XtraMessageBox
        Private Sub New() : End Sub
        Public Shared Property Reponse As Func(Of String, String, DialogResult)
        Public Shared Function Show(text As String) As DialogResult
            Return Show(Nothing, text, "", MessageBoxButtons.OK, MessageBoxIcon.None)
        End Function
        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return Show(Nothing, text, caption, buttons, icon)
        End Function
        Public Shared Function Show(owner As IWin32Window, text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            If Reponse IsNot Nothing Then Return Reponse(text, caption)
            If owner Is Nothing Then Return MessageBox.Show(text, caption, buttons, icon)
            Return MessageBox.Show(owner, text, caption, buttons, icon)
        End Function
    End Class

    ''' <summary>Reads an AppearanceObject as the control's colours and font (only the parts whose Use* option is set).</summary>
    Friend Module Apparence
        Friend Sub Appliquer(ap As AppearanceObject, c As Control)
            If ap.Options.UseFont Then c.Font = ap.Font
            If ap.Options.UseForeColor Then c.ForeColor = ap.ForeColor
            If ap.Options.UseBackColor AndAlso ap.BackColor <> Color.Empty Then
                Try
                    c.BackColor = ap.BackColor
                Catch ex As ArgumentException ' a transparent colour on a control that refuses it
                End Try
            End If
        End Sub
        Friend Function Horizontal(ap As AppearanceObject, defaut As HorizontalAlignment) As HorizontalAlignment
            If Not ap.Options.UseTextOptions Then Return defaut
            Select Case ap.TextOptions.HAlignment
                Case HorzAlignment.Center : Return HorizontalAlignment.Center
                Case HorzAlignment.Far : Return HorizontalAlignment.Right
                Case HorzAlignment.Near : Return HorizontalAlignment.Left
            End Select
            Return defaut
        End Function
        Friend Function BordureWinForms(b As BorderStyles) As BorderStyle
            Return If(b = BorderStyles.NoBorder, BorderStyle.None, If(b = BorderStyles.Simple, BorderStyle.FixedSingle, BorderStyle.Fixed3D))
        End Function
    End Module

    Public Class XtraForm
        Inherits Form
        Public ReadOnly Property Appearance As New AppearanceObject()
        Protected Overrides Sub OnLoad(e As EventArgs)
            Apparence.Appliquer(Appearance, Me)
            MyBase.OnLoad(e)
        End Sub
    End Class

    ''' <summary>A label painted from its Appearance, with an optional image and line.</summary>
    Public Class LabelControl
        Inherits Control
        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint, True)
            BackColor = Color.Transparent
            TabStop = False
        End Sub
        Public ReadOnly Property Appearance As New AppearanceObject()
        Public ReadOnly Property ImageOptions As New ImageOptions()
        Public Shadows Property BorderStyle As BorderStyles
        ''' <summary>
        ''' AutoSizeMode is only stored and is never read, so the label keeps whatever size it is
        ''' given. A DevExpress LabelControl in its default mode instead resizes itself to fit its
        ''' text.
        ''' </summary>
        Public Property AutoSizeMode As LabelAutoSizeMode
        Public Property ImageAlignToText As ImageAlignToText
        Public Property IndentBetweenImageAndText As Integer
        Public Property LineColor As Color = Color.Empty
        Public Property LineLocation As LineLocation
        Public Property LineOrientation As LabelLineOrientation
        Public Property LineVisible As Boolean

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            Dim r = ClientRectangle
            If Appearance.Options.UseBackColor AndAlso Appearance.BackColor <> Color.Empty Then
                Using b As New SolidBrush(Appearance.BackColor)
                    g.FillRectangle(b, r)
                End Using
            End If
            Dim img = If(ImageOptions.Image, Appearance.Image)
            If img IsNot Nothing Then
                Dim ip As Point
                If ImageAlignToText = ImageAlignToText.LeftCenter OrElse ImageAlignToText = ImageAlignToText.LeftTop Then
                    ip = New Point(r.Left, r.Top + (r.Height - img.Height) \ 2)
                    r = New Rectangle(r.Left + img.Width + IndentBetweenImageAndText, r.Top, Math.Max(0, r.Width - img.Width - IndentBetweenImageAndText), r.Height)
                ElseIf ImageAlignToText = ImageAlignToText.RightCenter Then
                    ip = New Point(r.Right - img.Width, r.Top + (r.Height - img.Height) \ 2)
                    r.Width = Math.Max(0, r.Width - img.Width - IndentBetweenImageAndText)
                ElseIf ImageAlignToText = ImageAlignToText.TopCenter Then
                    ip = New Point(r.Left + (r.Width - img.Width) \ 2, r.Top)
                    r = New Rectangle(r.Left, r.Top + img.Height + IndentBetweenImageAndText, r.Width, Math.Max(0, r.Height - img.Height - IndentBetweenImageAndText))
                Else
                    ip = New Point(r.Left + (r.Width - img.Width) \ 2, r.Top + (r.Height - img.Height) \ 2)
                End If
                g.DrawImage(img, New Rectangle(ip, img.Size))
            End If
            Dim fore = If(Appearance.Options.UseForeColor AndAlso Appearance.ForeColor <> Color.Empty, Appearance.ForeColor, ForeColor)
            Dim police = If(Appearance.Options.UseFont, Appearance.Font, Font)
            Using fmt = Appearance.TextOptions.GetStringFormat(), b As New SolidBrush(fore)
                If Not Appearance.Options.UseTextOptions Then fmt.Alignment = StringAlignment.Near : fmt.LineAlignment = StringAlignment.Near
                g.DrawString(Text, police, b, r, fmt)
                If LineVisible Then
                    Dim sz = g.MeasureString(Text, police)
                    Dim y = r.Top + CInt(Math.Min(r.Height - 1, sz.Height / 2))
                    If LineLocation = LineLocation.Bottom Then y = r.Bottom - 1
                    Using p As New Pen(If(LineColor = Color.Empty, Color.Silver, LineColor))
                        Dim x0 = If(LineLocation = LineLocation.Bottom OrElse LineLocation = LineLocation.Left, r.Left, r.Left + CInt(sz.Width))
                        g.DrawLine(p, x0, y, r.Right, y)
                    End Using
                End If
            End Using
            If BorderStyle = BorderStyles.Simple Then
                Using p As New Pen(If(Appearance.Options.UseBorderColor, Appearance.BorderColor, Color.Gray))
                    g.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
                End Using
            End If
            MyBase.OnPaint(e)
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button
        Public ReadOnly Property Appearance As New AppearanceObject()
        Public ReadOnly Property AppearanceHovered As New AppearanceObject()
        Public ReadOnly Property AppearancePressed As New AppearanceObject()
        Public ReadOnly Property ImageOptions As New ImageOptions()
        Public Property AllowFocus As Boolean = True
        Public Property ButtonStyle As BorderStyles
        Public Property ShowFocusRectangle As DefaultBoolean = DefaultBoolean.Default
        Public Property SuperTip As SuperToolTip
        ''' <summary>
        ''' ToolTip, ToolTipTitle, ToolTipIconType and SuperTip are only stored; nothing in this
        ''' stub ever shows them. In DevExpress, a SimpleButton with a ToolTip shows that tip when
        ''' the pointer hovers over it.
        ''' </summary>
        Public Property ToolTip As String
        Public Property ToolTipTitle As String
        Public Property ToolTipIconType As ToolTipIconType
        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            Apparence.Appliquer(Appearance, Me)
            If ImageOptions.Image IsNot Nothing Then
                Image = ImageOptions.Image
                If ImageOptions.ImageToTextAlignment = ImageAlignToText.LeftCenter Then
                    ImageAlign = ContentAlignment.MiddleLeft : TextImageRelation = TextImageRelation.ImageBeforeText
                ElseIf ImageOptions.ImageToTextAlignment = ImageAlignToText.TopCenter Then
                    TextImageRelation = TextImageRelation.ImageAboveText
                ElseIf ImageOptions.ImageToTextAlignment = ImageAlignToText.RightCenter Then
                    TextImageRelation = TextImageRelation.TextBeforeImage
                End If
            End If
            If ButtonStyle = BorderStyles.NoBorder Then FlatStyle = FlatStyle.Flat : FlatAppearance.BorderSize = 0
            If Not AllowFocus Then SetStyle(ControlStyles.Selectable, False)
        End Sub
        ''' <summary>Does what a click does, also when the button takes no focus (Button's own asks CanSelect).</summary>
        Public Shadows Sub PerformClick()
            If Enabled Then OnClick(EventArgs.Empty)
        End Sub
        Protected Overrides Sub OnMouseEnter(e As EventArgs)
            If AppearanceHovered.Options.UseBackColor Then FlatAppearance.MouseOverBackColor = AppearanceHovered.BackColor
            If AppearancePressed.Options.UseBackColor Then FlatAppearance.MouseDownBackColor = AppearancePressed.BackColor
            MyBase.OnMouseEnter(e)
        End Sub
    End Class

    Public Class TextEdit
        Inherits TextBox
        Implements ISupportInitialize
        Private mProperties As RepositoryItemTextEdit
        Public Sub New()
            mProperties = CreerProperties()
        End Sub
        Protected Overridable Function CreerProperties() As RepositoryItemTextEdit
            Return New RepositoryItemTextEdit()
        End Function
        Public ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return mProperties
            End Get
        End Property
        ''' <summary>
        ''' The getter hands back Text, so EditValue always reads back as a string here: set 5 and
        ''' you read "5", set Nothing and you read "". A DevExpress TextEdit keeps the object that
        ''' was set until the user edits it.
        ''' </summary>
        Public Property EditValue As Object
            Get
                Return Text
            End Get
            Set(value As Object)
                Text = If(value Is Nothing, "", value.ToString())
            End Set
        End Property
        Public ReadOnly Property EditorContainsFocus As Boolean
            Get
                Return ContainsFocus
            End Get
        End Property
        ''' <summary>
        ''' The Properties settings (appearance, alignment, ReadOnly, border) are copied onto the
        ''' box only once, when its handle is created. A change made to Properties after that has no
        ''' effect on this stub, while DevExpress applies such a change to the editor at once.
        ''' </summary>
        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            Apparence.Appliquer(Properties.Appearance, Me)
            TextAlign = Apparence.Horizontal(Properties.Appearance, TextAlign)
            [ReadOnly] = Properties.ReadOnly
            If Properties.ReadOnly AndAlso Not Properties.UseReadOnlyAppearance Then BackColor = If(Properties.Appearance.Options.UseBackColor, Properties.Appearance.BackColor, SystemColors.Window)
            If Properties.BorderStyle <> BorderStyles.Default Then BorderStyle = Apparence.BordureWinForms(Properties.BorderStyle)
        End Sub
        ''' <summary>
        ''' BeginInit and EndInit do nothing here, so property changes made between them take effect
        ''' at once and raise their events. DevExpress editors hold back such updates until EndInit.
        ''' </summary>
        Private Sub BeginInitDX() Implements ISupportInitialize.BeginInit : End Sub
        Private Sub EndInitDX() Implements ISupportInitialize.EndInit : End Sub
    End Class

    Public Class MemoEdit
        Inherits TextEdit
        Public Sub New()
            Multiline = True
            AcceptsReturn = True
            ScrollBars = ScrollBars.Vertical
        End Sub
        Protected Overrides Function CreerProperties() As RepositoryItemTextEdit
            Return New RepositoryItemMemoEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemMemoEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemMemoEdit)
            End Get
        End Property
        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            ScrollBars = Properties.ScrollBars
        End Sub
    End Class

    Public Class CheckEdit
        Inherits CheckBox
        Implements ISupportInitialize
        Public ReadOnly Property Properties As New CheckEditProperties(Me)
        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            MyBase.OnCheckedChanged(e)
            Properties.RaiseCheckedChanged(Me, e)
        End Sub
        Private Sub BeginInitDX() Implements ISupportInitialize.BeginInit : End Sub
        Private Sub EndInitDX() Implements ISupportInitialize.EndInit : End Sub
    End Class
    ''' <summary>A CheckEdit's Properties: Caption is the box's text.</summary>
    Public Class CheckEditProperties
        Inherits RepositoryItemCheckEdit
        Private ReadOnly mEdit As CheckEdit
        Friend Sub New(edit As CheckEdit)
            mEdit = edit
        End Sub
        Public Property Caption As String
            Get
                Return mEdit.Text
            End Get
            Set(value As String)
                mEdit.Text = value
            End Set
        End Property
    End Class

    Public Class PictureEdit
        Inherits PictureBox
        Implements ISupportInitialize
        Public ReadOnly Property Properties As New RepositoryItemPictureEdit()
        Public Property ToolTip As String
        ''' <summary>
        ''' A byte array set as EditValue is turned into an Image, and the getter returns that
        ''' Image, not the array. A DevExpress PictureEdit returns the byte array that was set.
        ''' </summary>
        Public Property EditValue As Object
            Get
                Return Image
            End Get
            Set(value As Object)
                Dim octets = TryCast(value, Byte())
                If octets IsNot Nothing Then value = Image.FromStream(New IO.MemoryStream(octets))
                Image = TryCast(value, Image)
                AppliquerTaille()
            End Set
        End Property
        ''' <summary>Squeeze shows a small image as it is and shrinks a large one to fit.</summary>
        Private Sub AppliquerTaille()
            Select Case Properties.SizeMode
                Case PictureSizeMode.Zoom : SizeMode = PictureBoxSizeMode.Zoom
                Case PictureSizeMode.Stretch : SizeMode = PictureBoxSizeMode.StretchImage
                Case PictureSizeMode.Squeeze
                    SizeMode = If(Image IsNot Nothing AndAlso (Image.Width > ClientSize.Width OrElse Image.Height > ClientSize.Height), PictureBoxSizeMode.Zoom, PictureBoxSizeMode.CenterImage)
                Case Else : SizeMode = PictureBoxSizeMode.Normal
            End Select
        End Sub
        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            Apparence.Appliquer(Properties.Appearance, Me)
            If Properties.BorderStyle <> BorderStyles.Default Then BorderStyle = Apparence.BordureWinForms(Properties.BorderStyle)
            AppliquerTaille()
        End Sub
        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            AppliquerTaille()
        End Sub
        Private Sub BeginInitDX() Implements ISupportInitialize.BeginInit : End Sub
        Private Sub EndInitDX() Implements ISupportInitialize.EndInit : End Sub
    End Class

    ''' <summary>The editor that raises its repository item's events, as their sender.</summary>
    Public Interface BaseEdit
        ReadOnly Property EditValue As Object
    End Interface

    ''' <summary>A drop-down list of Properties.Items; EditValue is the chosen item (or the typed text).</summary>
    Public Class ComboBoxEdit
        Inherits ComboBox
        Implements ISupportInitialize, BaseEdit
        Private mEditValue As Object
        Public ReadOnly Property Properties As New RepositoryItemComboBox()
        Public Property EditValue As Object Implements BaseEdit.EditValue
            Get
                Return mEditValue
            End Get
            Set(value As Object)
                ChargerItems()
                Dim i = Items.IndexOf(value)
                If i >= 0 Then SelectedIndex = i Else Text = If(value Is Nothing, "", value.ToString())
                mEditValue = value
            End Set
        End Property
        ''' <summary>Copies Properties.Items into the list when they differ.</summary>
        Private Sub ChargerItems()
            If Items.Count = Properties.Items.Count AndAlso Properties.Items.Select(Function(o, n) Object.Equals(o, Items(n))).All(Function(b) b) Then Return
            Dim texte = Text
            Items.Clear()
            Items.AddRange(Properties.Items.ToArray())
            Dim i = Items.IndexOf(If(mEditValue, texte))
            If i >= 0 Then SelectedIndex = i Else Text = texte
        End Sub
        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            ChargerItems()
            Apparence.Appliquer(Properties.Appearance, Me)
        End Sub
        Protected Overrides Sub OnDropDown(e As EventArgs)
            ChargerItems()
            MyBase.OnDropDown(e)
        End Sub
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If Properties.TextEditStyle <> TextEditStyles.Standard Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub
        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            If SelectedIndex >= 0 Then mEditValue = SelectedItem
            MyBase.OnSelectedIndexChanged(e)
            Properties.RaiseSelectedValueChanged(Me, e)
        End Sub
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If SelectedIndex < 0 AndAlso Properties.TextEditStyle = TextEditStyles.Standard Then mEditValue = Text
        End Sub
        Private Sub BeginInitDX() Implements ISupportInitialize.BeginInit : End Sub
        Private Sub EndInitDX() Implements ISupportInitialize.EndInit : End Sub
    End Class

    Public Class RepositoryItemGridLookUpEdit
        Inherits RepositoryItemButtonEdit
        Private mDataSource As Object
        Private mDisplayMember As String
        Private mValueMember As String
        Public Property PopupView As DevExpress.XtraGrid.Views.Grid.GridView
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection()
        Friend Event SourceChanged As EventHandler
        Public Property DataSource As Object
            Get
                Return mDataSource
            End Get
            Set(value As Object)
                mDataSource = value : RaiseEvent SourceChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property DisplayMember As String
            Get
                Return mDisplayMember
            End Get
            Set(value As String)
                mDisplayMember = value : RaiseEvent SourceChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property ValueMember As String
            Get
                Return mValueMember
            End Get
            Set(value As String)
                mValueMember = value : RaiseEvent SourceChanged(Me, EventArgs.Empty)
            End Set
        End Property
        ''' <summary>A row's member by name (the row itself when no name is given).</summary>
        Friend Shared Function Membre(row As Object, nom As String) As Object
            If row Is Nothing OrElse String.IsNullOrEmpty(nom) Then Return row
            Dim p = TypeDescriptor.GetProperties(row).Find(nom, True)
            Return If(p Is Nothing, row, p.GetValue(row))
        End Function
    End Class

    ''' <summary>Lists the rows of Properties.DataSource (text from DisplayMember); EditValue is the ValueMember
    ''' of the chosen row, or the row itself when no ValueMember is set.</summary>
    Public Class GridLookUpEdit
        Inherits ComboBox
        Implements ISupportInitialize
        Private Class Ligne
            Public Row As Object
            Public Texte As String
            Public Overrides Function ToString() As String
                Return Texte
            End Function
        End Class
        Private mEditValue As Object
        Private WithEvents mProperties As New RepositoryItemGridLookUpEdit()
        Public Sub New()
            DropDownStyle = ComboBoxStyle.DropDownList
        End Sub
        Public ReadOnly Property Properties As RepositoryItemGridLookUpEdit
            Get
                Return mProperties
            End Get
        End Property
        Public Event EditValueChanged As EventHandler
        Public Property EditValue As Object
            Get
                Return mEditValue
            End Get
            Set(value As Object)
                Selectionner(value)
                ChangerValeur(value)
            End Set
        End Property
        Private Sub ChangerValeur(value As Object)
            If Object.Equals(value, mEditValue) Then Return
            mEditValue = value
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
        Private Sub Selectionner(value As Object)
            For i = 0 To Items.Count - 1
                If Object.Equals(RepositoryItemGridLookUpEdit.Membre(DirectCast(Items(i), Ligne).Row, Properties.ValueMember), value) Then SelectedIndex = i : Return
            Next
            SelectedIndex = -1
        End Sub
        Private Sub mProperties_SourceChanged(sender As Object, e As EventArgs) Handles mProperties.SourceChanged
            BeginUpdate()
            Items.Clear()
            Dim liste = TryCast(Properties.DataSource, IEnumerable)
            If liste IsNot Nothing Then
                For Each row In liste
                    Items.Add(New Ligne With {.Row = row, .Texte = Convert.ToString(RepositoryItemGridLookUpEdit.Membre(row, Properties.DisplayMember))})
                Next
            End If
            EndUpdate()
            Selectionner(mEditValue)
        End Sub
        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If SelectedIndex >= 0 Then ChangerValeur(RepositoryItemGridLookUpEdit.Membre(DirectCast(SelectedItem, Ligne).Row, Properties.ValueMember))
        End Sub
        Public Overrides Property Text As String
            Get
                Return If(SelectedIndex >= 0, SelectedItem.ToString(), If(Properties.NullText, ""))
            End Get
            Set(value As String)
                MyBase.Text = value
            End Set
        End Property
        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            Apparence.Appliquer(Properties.Appearance, Me)
        End Sub
        Private Sub BeginInitDX() Implements ISupportInitialize.BeginInit : End Sub
        Private Sub EndInitDX() Implements ISupportInitialize.EndInit : End Sub
    End Class

    ''' <summary>A colour box: a click opens a ColorDialog; setting Color raises ColorChanged and EditValueChanged.</summary>
    Public Class ColorPickEdit
        Inherits Control
        Implements ISupportInitialize
        Private mColor As Color = Color.Empty
        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint, True)
            Size = New Size(100, 20)
        End Sub
        Public ReadOnly Property Properties As New RepositoryItemColorPickEdit()
        Public Event ColorChanged As EventHandler
        Public Event EditValueChanged As EventHandler
        Public Property Color As Color
            Get
                Return mColor
            End Get
            Set(value As Color)
                If value = mColor Then Return
                mColor = value
                Invalidate()
                RaiseEvent ColorChanged(Me, EventArgs.Empty)
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property EditValue As Object
            Get
                Return mColor
            End Get
            Set(value As Object)
                Color = If(TypeOf value Is Color, DirectCast(value, Color), Color.Empty)
            End Set
        End Property
        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            If Properties.ReadOnly Then Return
            Using d As New ColorDialog With {.Color = If(mColor = Color.Empty, Properties.AutomaticColor, mColor), .FullOpen = True}
                If d.ShowDialog(FindForm()) = DialogResult.OK Then Color = d.Color
            End Using
        End Sub
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim r = New Rectangle(2, 2, Width - 22, Height - 5)
            e.Graphics.Clear(SystemColors.Window)
            Using b As New SolidBrush(If(mColor = Color.Empty, Properties.AutomaticColor, mColor))
                e.Graphics.FillRectangle(b, r)
            End Using
            e.Graphics.DrawRectangle(Pens.Gray, 0, 0, Width - 1, Height - 1)
            ControlPaint.DrawComboButton(e.Graphics, New Rectangle(Width - 18, 1, 17, Height - 2), ButtonState.Flat)
            MyBase.OnPaint(e)
        End Sub
        Private Sub BeginInitDX() Implements ISupportInitialize.BeginInit : End Sub
        Private Sub EndInitDX() Implements ISupportInitialize.EndInit : End Sub
    End Class

    ''' <summary>A track bar over Properties.Minimum..Maximum; Value and EditValue are the same number.</summary>
    Public Class ZoomTrackBarControl
        Inherits TrackBar
        Implements ISupportInitialize
        Private mValeur As Integer
        Public Sub New()
            AutoSize = False
            TickStyle = TickStyle.None
            Properties = New ZoomTrackBarProperties(Me)
        End Sub
        ''' <summary>Ends its initialisation by applying the range and the value the designer set before it.</summary>
        Private Class ZoomTrackBarProperties
            Inherits RepositoryItemZoomTrackBar
            Private ReadOnly mEdit As ZoomTrackBarControl
            Public Sub New(edit As ZoomTrackBarControl)
                mEdit = edit
            End Sub
            Public Overrides Sub EndInit()
                mEdit.Value = mEdit.mValeur
            End Sub
        End Class
        Public ReadOnly Property Properties As RepositoryItemZoomTrackBar
        Public Event EditValueChanged As EventHandler
        Public Shadows Property Value As Integer
            Get
                Return MyBase.Value
            End Get
            Set(value As Integer)
                mValeur = value
                If Minimum <> Properties.Minimum OrElse Maximum <> Properties.Maximum Then SetRange(Properties.Minimum, Math.Max(Properties.Minimum, Properties.Maximum))
                MyBase.Value = Math.Max(Minimum, Math.Min(Maximum, value))
            End Set
        End Property
        Public Property EditValue As Object
            Get
                Return MyBase.Value
            End Get
            Set(value As Object)
                Me.Value = CInt(If(value, 0))
            End Set
        End Property
        Protected Overrides Sub OnValueChanged(e As EventArgs)
            MyBase.OnValueChanged(e)
            RaiseEvent EditValueChanged(Me, e)
        End Sub
        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            Value = mValeur
            MyBase.OnHandleCreated(e)
        End Sub
        Private Sub BeginInitDX() Implements ISupportInitialize.BeginInit : End Sub
        Private Sub EndInitDX() Implements ISupportInitialize.EndInit : End Sub
    End Class

    ''' <summary>A progress bar (0 to 100); EditValue is the position (the code adds steps to it).</summary>
    Public Class ProgressBarControl
        Inherits ProgressBar
        Implements ISupportInitialize
        Private mProperties As RepositoryItemProgressBar
        Public Sub New()
            mProperties = CreerProperties()
        End Sub
        Protected Overridable Function CreerProperties() As RepositoryItemProgressBar
            Return New RepositoryItemProgressBar()
        End Function
        Public ReadOnly Property Properties As RepositoryItemProgressBar
            Get
                Return mProperties
            End Get
        End Property
        Public Property MenuManager As Object
        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(value As Object)
                Me.Value = CInt(Math.Max(Minimum, Math.Min(Maximum, CDbl(If(value, 0)))))
            End Set
        End Property
        Private Sub BeginInitDX() Implements ISupportInitialize.BeginInit : End Sub
        Private Sub EndInitDX() Implements ISupportInitialize.EndInit : End Sub
    End Class

    Public Class MarqueeProgressBarControl
        Inherits ProgressBarControl
        Public Sub New()
            Style = ProgressBarStyle.Marquee
        End Sub
        Protected Overrides Function CreerProperties() As RepositoryItemProgressBar
            Return New RepositoryItemMarqueeProgressBar()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemMarqueeProgressBar
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemMarqueeProgressBar)
            End Get
        End Property
        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            MarqueeAnimationSpeed = Properties.MarqueeAnimationSpeed
        End Sub
    End Class

    ''' <summary>A captioned group box.</summary>
    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize
        Private Sub BeginInitDX() Implements ISupportInitialize.BeginInit : End Sub
        Private Sub EndInitDX() Implements ISupportInitialize.EndInit : End Sub
    End Class

    ''' <summary>A horizontal line across the control.</summary>
    Public Class SeparatorControl
        Inherits Control
        Implements ISupportInitialize
        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw, True)
            TabStop = False
        End Sub
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            e.Graphics.DrawLine(Pens.Silver, Padding.Left, Height \ 2, Width - Padding.Right, Height \ 2)
            MyBase.OnPaint(e)
        End Sub
        Private Sub BeginInitDX() Implements ISupportInitialize.BeginInit : End Sub
        Private Sub EndInitDX() Implements ISupportInitialize.EndInit : End Sub
    End Class

    ''' <summary>The panel a popup-container editor drops down.</summary>
    Public Class PopupContainerControl
        Inherits Panel
        Implements ISupportInitialize
        Private Sub BeginInitDX() Implements ISupportInitialize.BeginInit : End Sub
        Private Sub EndInitDX() Implements ISupportInitialize.EndInit : End Sub
    End Class

    Public Class SplitGroupPanel
        Inherits Panel
    End Class

    ''' <summary>Two panels with a movable splitter; Horizontal puts them side by side.</summary>
    Public Class SplitContainerControl
        Inherits Control
        Implements ISupportInitialize
        Private ReadOnly mSplitter As New Splitter()
        Private mHorizontal As Boolean = True
        Private mPosition As Integer = 100
        Public Sub New()
            Panel2.Dock = DockStyle.Fill
            Controls.Add(Panel2)
            Controls.Add(mSplitter)
            Controls.Add(Panel1)
            Disposer()
        End Sub
        Public ReadOnly Property Panel1 As New SplitGroupPanel()
        Public ReadOnly Property Panel2 As New SplitGroupPanel()
        Public Property Horizontal As Boolean
            Get
                Return mHorizontal
            End Get
            Set(value As Boolean)
                mHorizontal = value : Disposer()
            End Set
        End Property
        Public Property SplitterPosition As Integer
            Get
                Return If(mHorizontal, Panel1.Width, Panel1.Height)
            End Get
            Set(value As Integer)
                mPosition = value : Disposer()
            End Set
        End Property
        Private Sub Disposer()
            Panel1.Dock = If(mHorizontal, DockStyle.Left, DockStyle.Top)
            mSplitter.Dock = Panel1.Dock
            If mHorizontal Then Panel1.Width = mPosition Else Panel1.Height = mPosition
        End Sub
        Private Sub BeginInitDX() Implements ISupportInitialize.BeginInit : End Sub
        Private Sub EndInitDX() Implements ISupportInitialize.EndInit : End Sub
    End Class

End Namespace

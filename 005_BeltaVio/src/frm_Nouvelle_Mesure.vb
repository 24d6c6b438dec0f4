' Runs a dialog that creates a new surface, perimeter or distance measurement, or edits an
' existing one, and draws a live preview of its style. The constructor picks the mode. Creation
' modes give the name a free number taken from g_Liste_Mesures. Edit modes copy the given
' measurement into the controls. Each control change repaints the preview through Draw, which
' calls the drawing routine for the current mode. CheckNom turns the validate button on or off
' from the name. On validation, edit modes write the controls back into the edited object, while
' the Surface, Perimetre and Distance properties build a new object from the controls.
Imports PRIVILIXApp.Util
Imports DevExpress.XtraEditors
Imports DevExpress.Export
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.ButtonsPanelControl
Imports DevExpress.XtraEditors.ButtonPanel
Imports DevExpress.XtraBars.Docking2010

Public Class frm_Nouvelle_Mesure

    Enum EnumModeCreation
        Surface
        Perimetre
        Distance
        ModifSurface
        ModifPerimetre
        ModifDistance
    End Enum
    ''' <summary>
    ''' The setter only sets the title for the three creation modes. Edit modes leave the title
    ''' alone here, and the constructor then sets it from the edited measurement's name.
    ''' </summary>
    Public Property ModeCreation As EnumModeCreation
        Get
            Return g_ModeCreation
        End Get
        Set(value As EnumModeCreation)
            g_ModeCreation = value

            Select Case value
                Case EnumModeCreation.Surface
                    Me.Text = "[ Surface ] - Nouvelle Mesure"
                Case EnumModeCreation.Perimetre
                    Me.Text = "[ Périmètre ] - Nouvelle Mesure"
                Case EnumModeCreation.Distance
                    Me.Text = "[ Distance ] - Nouvelle Mesure"
                Case Else

            End Select
        End Set
    End Property
    ''' <summary>
    ''' Backing field for ModeCreation, read by the drawing, naming, validation and pattern routines
    ''' to choose their behaviour.
    ''' </summary>
    Private g_ModeCreation As EnumModeCreation

    Public Property SurfaceModif As cls_Surface
    Public Property PerimetreModif As cls_Perimetre
    Public Property DistanceModif As cls_Distance
    ''' <summary>
    ''' Fill pattern for surfaces: -1 means a plain semi-transparent fill, and any other value is
    ''' used as a HatchStyle. GenererMotifs, PopulateSource and the pattern lookup set it.
    ''' </summary>
    Public Property IndexRemplissage As Integer
    ''' <summary>
    ''' Pattern scale, equal to the scale trackbar value divided by ten (a trackbar value of 15
    ''' gives 1.5). It is passed to TBrush when the preview is drawn.
    ''' </summary>
    Public Property ScaleRemplissage As Single

    ''' <summary>
    ''' Builds a new object from the controls each time it is read. An empty memo becomes "Aucune
    ''' information". The one picked colour is used for both outline and fill, with fixed opacities
    ''' of 150 and 80. The current pattern and scale are carried along.
    ''' </summary>
    Public ReadOnly Property Surface As cls_Surface
        Get
            Dim retour As New cls_Surface With
            {.Nom = txt_nom.Text, .Size = zoom_trackbar_size.EditValue, .Visible = True, .Informations = IIf(MemoEditInfos.Text <> String.Empty, MemoEditInfos.Text, "Aucune information"), .Color_Contour = ColorPickEdit_Mesure.Color, .Color_Remplissage = ColorPickEdit_Mesure.Color,
            .Opacity_Contour = 150, .Opacity_Remplissage = 80, .AfficherLegende = True, .StyleRemplissage = IndexRemplissage, .StyleScale = ScaleRemplissage}
            Return retour
        End Get
    End Property

    ''' <summary>
    ''' Same as Surface but with opacities 160 and 60, and with no fill pattern or scale.
    ''' </summary>
    Public ReadOnly Property Perimetre As cls_Perimetre
        Get
            Dim retour As New cls_Perimetre With
            {.Nom = txt_nom.Text, .Size = zoom_trackbar_size.EditValue, .Visible = True, .Informations = IIf(MemoEditInfos.Text <> String.Empty, MemoEditInfos.Text, "Aucune information"), .Color_Contour = ColorPickEdit_Mesure.Color, .Color_Remplissage = ColorPickEdit_Mesure.Color,
            .Opacity_Contour = 160, .Opacity_Remplissage = 60, .AfficherLegende = True}
            Return retour
        End Get
    End Property

    ''' <summary>
    ''' Same as Perimetre, using opacities 160 and 60 and no fill pattern.
    ''' </summary>
    Public ReadOnly Property Distance As cls_Distance
        Get
            Dim retour As New cls_Distance With
             {.Nom = txt_nom.Text, .Size = zoom_trackbar_size.EditValue, .Visible = True, .Informations = IIf(MemoEditInfos.Text <> String.Empty, MemoEditInfos.Text, "Aucune information"), .Color_Contour = ColorPickEdit_Mesure.Color, .Color_Remplissage = ColorPickEdit_Mesure.Color,
            .Opacity_Contour = 160, .Opacity_Remplissage = 60, .AfficherLegende = True}
            Return retour
        End Get
    End Property
    Private Sub frm_Nouvelle_Mesure_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Key 27 is Escape, which cancels.
        If e.KeyValue = 27 Then
            Terminer(False)
        End If

        ' Key 13 is Enter. It only validates when CheckNom has left the first button enabled, so a
        ' duplicate or empty name cannot be confirmed from the keyboard.
        If e.KeyValue = 13 Then
            If ui_buttons.Buttons(0).Properties.Enabled = True Then
                Terminer(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Buttons are told apart by their Tag strings. A button with any other tag does nothing.
    ''' </summary>
    Private Sub ui_buttons_ButtonClick(sender As Object, e As ButtonEventArgs) Handles ui_buttons.ButtonClick
        Dim buttonTag = e.Button.Properties.Tag
        If buttonTag = "valider" Then
            Terminer(True)
        ElseIf (buttonTag = "annuler") Then
            Terminer(False)
        End If
    End Sub

    Private Sub zoom_trackbar_size_EditValueChanged(sender As Object, e As EventArgs) Handles zoom_trackbar_size.EditValueChanged
        ' Repaints the preview so the pen width follows the new size.
        PanelContainer.Refresh()
    End Sub


    ''' <summary>
    ''' The hatch list is rebuilt only in Surface creation mode, so its swatches take the new
    ''' colour. In ModifSurface the swatches keep the colour they were built with.
    ''' </summary>
    Private Sub ColorPickEdit_Mesure_EditValueChanged(sender As Object, e As EventArgs) Handles ColorPickEdit_Mesure.EditValueChanged
        PanelContainer.Refresh()
        If ModeCreation = EnumModeCreation.Surface Then
            PopulateSource()
        End If
    End Sub

    Private Sub PanelApercu_Paint(sender As Object, e As PaintEventArgs) Handles PanelApercu.Paint
        Draw(e.Graphics)
    End Sub

    Private Sub txt_nom_TextChanged(sender As Object, e As EventArgs) Handles txt_nom.TextChanged
        CheckNom()
    End Sub
    ''' <summary>
    ''' BeginInvoke delays the select-all until the focus change has finished, so the whole name
    ''' ends up selected. Any failure is ignored.
    ''' </summary>
    Private Sub txt_nom_Enter(sender As Object, e As EventArgs) Handles txt_nom.Enter
        Try
            Dim ctrl As DevExpress.XtraEditors.TextEdit = CType(sender, DevExpress.XtraEditors.TextEdit)
            Me.BeginInvoke(New MethodInvoker(Sub()
                                                 ctrl.SelectionStart = 0
                                                 ctrl.SelectionLength =
ctrl.Text.Length
                                             End Sub))
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' InitializeComponent must run before any control is touched. Setting ModeCreation next also
    ''' sets the title for creation modes.
    ''' </summary>
    Public Sub New(mode As EnumModeCreation, Optional _mesure As cls_Mesure = Nothing)
        Try
            InitializeComponent()
            Me.ModeCreation = mode

            Dim rdm As New Random
            ' Random.Next excludes its upper bound, so red ranges over 0 to 255 while green and
            ' blue range over 0 to 254.
            ColorPickEdit_Mesure.Color = System.Drawing.Color.FromArgb(rdm.Next(0, 256), rdm.Next(0, 255), rdm.Next(0, 255))

            Dim futurNom As String = ""

            Select Case ModeCreation
                Case EnumModeCreation.Surface
                    futurNom = "Surface "
                    ' GenererMotifs runs while ModeCreation is Surface, so it also resets the
                    ' pattern to a plain fill with scale 1.0.
                    GenererMotifs()
                    GenererNom(futurNom)
                Case EnumModeCreation.Perimetre
                    futurNom = "Périmètre "

                    ' Perimeters and distances have no fill, so the pattern label, lookup and
                    ' scale trackbar are hidden.
                    lbl_Motif.Visible = False
                    glu_Motifs.Visible = False
                    ZoomTrackBarControlScaleSurface.Visible = False
                    GenererNom(futurNom)
                Case EnumModeCreation.Distance
                    futurNom = "Distance "

                    lbl_Motif.Visible = False
                    glu_Motifs.Visible = False
                    ZoomTrackBarControlScaleSurface.Visible = False
                    GenererNom(futurNom)

                Case EnumModeCreation.ModifSurface
                    ' SurfaceModif must be assigned before txt_nom.Text changes, because that
                    ' change runs CheckNom, which reads SurfaceModif.Nom. GenererMotifs comes last
                    ' because PopulateSource reads the stored pattern and scale.
                    SurfaceModif = TryCast(_mesure, cls_Surface)

                    Me.Text = "[ Surface ] - " & SurfaceModif.Nom
                    txt_nom.Text = SurfaceModif.Nom
                    ColorPickEdit_Mesure.Color = SurfaceModif.Color_Remplissage
                    zoom_trackbar_size.Value = SurfaceModif.Size
                    MemoEditInfos.Text = SurfaceModif.Informations
                    GenererMotifs()

                Case EnumModeCreation.ModifPerimetre
                    ' The edit modes copy the outline colour, while ModifSurface copies the fill
                    ' colour. If _mesure is not of the matching type, TryCast yields Nothing, the
                    ' next line throws, and the empty Catch leaves the rest of the controls as
                    ' they are.
                    PerimetreModif = TryCast(_mesure, cls_Perimetre)
                    Me.Text = "[ Périmètre ] - " & PerimetreModif.Nom
                    txt_nom.Text = PerimetreModif.Nom
                    ColorPickEdit_Mesure.Color = PerimetreModif.Color_Contour
                    zoom_trackbar_size.Value = PerimetreModif.Size
                    MemoEditInfos.Text = PerimetreModif.Informations

                    lbl_Motif.Visible = False
                    glu_Motifs.Visible = False
                    ZoomTrackBarControlScaleSurface.Visible = False

                Case EnumModeCreation.ModifDistance
                    DistanceModif = TryCast(_mesure, cls_Distance)
                    Me.Text = "[ Distance ] - " & DistanceModif.Nom
                    txt_nom.Text = DistanceModif.Nom
                    ColorPickEdit_Mesure.Color = DistanceModif.Color_Contour
                    zoom_trackbar_size.Value = DistanceModif.Size
                    MemoEditInfos.Text = DistanceModif.Informations

                    lbl_Motif.Visible = False
                    glu_Motifs.Visible = False
                    ZoomTrackBarControlScaleSurface.Visible = False
            End Select
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Tries futurNom followed by 1, 2, 3 and so on, and stops at the first name no measurement in
    ''' g_Liste_Mesures uses. For example, if "Surface 1" and "Surface 2" exist, the name becomes
    ''' "Surface 3".
    ''' </summary>
    Friend Sub GenererNom(futurNom As String)
        Try
            Dim flag As Boolean = True

            Dim index As Integer = 0
            While flag
                index += 1
                For Each m In g_Liste_Mesures
                    If m.Nom = futurNom & index Then
                        ' Continue While leaves the scan of measurements and skips flag = False,
                        ' so the next number is tried.
                        Continue While
                    End If

                Next
                flag = False
            End While
            txt_nom.Text = futurNom & index
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' A creation mode and its edit mode share the same preview shape.
    ''' </summary>
    Friend Sub Draw(g As Graphics)
        Try
            Select Case ModeCreation
                Case EnumModeCreation.Surface, EnumModeCreation.ModifSurface
                    DrawSurface(g)
                Case EnumModeCreation.Perimetre, EnumModeCreation.ModifPerimetre
                    DrawPerimetre(g)
                Case EnumModeCreation.Distance, EnumModeCreation.ModifDistance
                    DrawDistance(g)
                Case Else

            End Select
        Catch ex As Exception
            MessageErreur(ex.Message, "Nouvelle Mesure", "Draw", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Draws the preview as a closed eight-corner outline running through (20,110), (20,35),
    ''' (50,35), (50,10), (125,10), (125,85), (95,85) and (95,110). The pen width comes from the
    ''' size trackbar.
    ''' </summary>
    Friend Sub DrawSurface(g As Graphics)
        Try
            Using g_path As New System.Drawing.Drawing2D.GraphicsPath
                g_path.AddLine(20, 110, 20, 35)
                g_path.AddLine(20, 35, 50, 35)
                g_path.AddLine(50, 35, 50, 10)
                g_path.AddLine(50, 10, 125, 10)
                g_path.AddLine(125, 10, 125, 85)
                g_path.AddLine(125, 85, 95, 85)

                g_path.AddLine(95, 85, 95, 110)
                g_path.CloseFigure()

                Dim b As Brush = Nothing
                ' A patterned fill uses the picked colour for the lines and the same colour at
                ' alpha 60 for the background. A plain fill uses only the alpha-60 colour.
                If Not IndexRemplissage = -1 Then
                    b = New System.Drawing.Drawing2D.HatchBrush(IndexRemplissage, ColorPickEdit_Mesure.Color, Color.FromArgb(60, ColorPickEdit_Mesure.Color))
                Else
                    b = New SolidBrush(Color.FromArgb(60, ColorPickEdit_Mesure.Color))
                End If
                ' The outline is stroked first at alpha 120, so the fill painted next lies over
                ' the inner half of the stroke.
                Using p As New Pen(Color.FromArgb(120, ColorPickEdit_Mesure.Color), zoom_trackbar_size.EditValue)
                    g.DrawPath(p, g_path)
                End Using
                If Not IndexRemplissage = -1 Then
                    ' The hatch brush passes through TBrush with ScaleRemplissage. The brush
                    ' TBrush returns is disposed right after filling, and the original brush b is
                    ' disposed on the following lines.
                    Using tb As Brush = TBrush(TryCast(b, System.Drawing.Drawing2D.HatchBrush), ScaleRemplissage)
                        g.FillPath(tb, g_path)
                    End Using
                Else
                    g.FillPath(b, g_path)
                End If
                b.Dispose()

            End Using
        Catch ex As Exception
            MessageErreur(ex.Message, "Nouvelle Mesure", "DrawSurface", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same corners as DrawSurface but never calls CloseFigure, so the segment from
    ''' (95,110) back to (20,110) is not drawn. Nothing is filled.
    ''' </summary>
    Friend Sub DrawPerimetre(g As Graphics)
        Try
            Using g_path As New System.Drawing.Drawing2D.GraphicsPath
                g_path.AddLine(20, 110, 20, 35)
                g_path.AddLine(20, 35, 50, 35)
                g_path.AddLine(50, 35, 50, 10)
                g_path.AddLine(50, 10, 125, 10)
                g_path.AddLine(125, 10, 125, 85)
                g_path.AddLine(125, 85, 95, 85)

                g_path.AddLine(95, 85, 95, 110)


                Using p As New Pen(Color.FromArgb(120, ColorPickEdit_Mesure.Color), zoom_trackbar_size.EditValue)
                    g.DrawPath(p, g_path)
                End Using
            End Using
        Catch ex As Exception
            MessageErreur(ex.Message, "Nouvelle Mesure", "DrawPerimetre", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' A single horizontal segment at y = 73 from x = 15 to x = 135, drawn at alpha 160. Unlike the
    ''' other drawing routines, a failure here is swallowed with no message.
    ''' </summary>
    Private Sub DrawDistance(g As Graphics)
        Try
            Using g_path As New System.Drawing.Drawing2D.GraphicsPath
                g_path.AddLine(15, 73, 135, 73)

                Using p As New Pen(Color.FromArgb(160, ColorPickEdit_Mesure.Color), zoom_trackbar_size.EditValue)
                    g.DrawPath(p, g_path)
                End Using
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Every call, whether from a key or a button, is ignored while focus is inside the memo
    ''' editor, so Enter or Escape typed there does not close the form.
    ''' </summary>
    Friend Sub Terminer(valider As Boolean)
        Try
            If MemoEditInfos.EditorContainsFocus Then
                Exit Sub
            End If

            If valider = True Then
                ' DialogResult is set before the changes are written back and before Close, so the
                ' caller sees OK or Cancel.
                Me.DialogResult = DialogResult.OK
                ValiderChangements()
            Else
                Me.DialogResult = DialogResult.Cancel
            End If
            Me.Close()
        Catch ex As Exception
            MessageErreur(ex.Message, "Nouvelle Mesure", "Cancel", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the validate button and the pe_bloquer marker in step with the name. An empty or blank
    ''' name disables the button without showing the marker. A name already used by another
    ''' measurement disables the button and shows the marker.
    ''' </summary>
    Public Sub CheckNom()
        Try
            Dim txt As String = txt_nom.Text.Trim
            If txt = String.Empty Then
                ui_buttons.Buttons(0).Properties.Enabled = False
                pe_bloquer.Visible = False
                Exit Sub
            End If

            For Each m In g_Liste_Mesures
                If m.Nom = txt Then
                    ' In an edit mode, a match against the edited measurement's own stored name is
                    ' allowed, so keeping the current name (for example "Surface 2") stays valid.
                    ' AndAlso ensures the edited objects, which stay Nothing in creation modes,
                    ' are only read in their own mode.
                    If Not (ModeCreation = EnumModeCreation.ModifSurface AndAlso SurfaceModif.Nom = m.Nom) Then
                        If Not (ModeCreation = EnumModeCreation.ModifPerimetre AndAlso PerimetreModif.Nom = m.Nom) Then
                            If Not (ModeCreation = EnumModeCreation.ModifDistance AndAlso DistanceModif.Nom = m.Nom) Then
                                ui_buttons.Buttons(0).Properties.Enabled = False
                                pe_bloquer.Visible = True
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            Next
            ui_buttons.Buttons(0).Properties.Enabled = True
            pe_bloquer.Visible = False
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Acts only in the three edit modes; creation modes write nothing here. The name is stored
    ''' untrimmed, and the memo text is stored as typed, with no "Aucune information" replacement.
    ''' </summary>
    Public Sub ValiderChangements()
        Try
            If ModeCreation = EnumModeCreation.ModifSurface Then
                With SurfaceModif
                    .Nom = txt_nom.Text
                    .Size = zoom_trackbar_size.EditValue
                    .Informations = MemoEditInfos.Text
                    .Color_Contour = ColorPickEdit_Mesure.Color
                    .Color_Remplissage = ColorPickEdit_Mesure.Color
                    .StyleRemplissage = IndexRemplissage
                    .StyleScale = ScaleRemplissage

                    ' Every shape of the measurement gets its MesureID set to the new name, so
                    ' shapes stay linked to the measurement after a rename.
                    SurfaceModif.Shapes.ToList.ForEach(Sub(sh) sh.MesureID = SurfaceModif.Nom)
                End With

            End If

            If ModeCreation = EnumModeCreation.ModifPerimetre Then
                With PerimetreModif
                    .Nom = txt_nom.Text
                    .Size = zoom_trackbar_size.EditValue
                    .Informations = MemoEditInfos.Text
                    .Color_Contour = ColorPickEdit_Mesure.Color
                    .Color_Remplissage = ColorPickEdit_Mesure.Color

                    ' The perimeter keeps no pattern or scale, only its shapes are relinked to the
                    ' new name.
                    PerimetreModif.Shapes.ToList.ForEach(Sub(sh) sh.MesureID = PerimetreModif.Nom)
                End With

            End If

            If ModeCreation = EnumModeCreation.ModifDistance Then
                With DistanceModif
                    .Nom = txt_nom.Text
                    .Size = zoom_trackbar_size.EditValue
                    .Informations = MemoEditInfos.Text
                    .Color_Contour = ColorPickEdit_Mesure.Color
                    .Color_Remplissage = ColorPickEdit_Mesure.Color

                    DistanceModif.Shapes.ToList.ForEach(Sub(sh) sh.MesureID = DistanceModif.Nom)
                End With

            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' DisplayMember makes the lookup show each entry's Nom. Only Surface creation resets to a
    ''' plain fill at scale 1.0; in ModifSurface, PopulateSource restores the stored values instead.
    ''' </summary>
    Public Sub GenererMotifs()
        Try
            glu_Motifs.Properties.DisplayMember = "Nom"

            PopulateSource()
            If ModeCreation = EnumModeCreation.Surface Then
                IndexRemplissage = -1
                ScaleRemplissage = 1.0
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Builds a fixed list of 37 hatch styles, each tied to the current picked colour, and binds it
    ''' to the pattern lookup.
    ''' </summary>
    Public Sub PopulateSource()
        Try

            Dim MesHatchs As New List(Of MonHatch)

            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.BackwardDiagonal, Me.ColorPickEdit_Mesure.Color))
            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.Cross, Me.ColorPickEdit_Mesure.Color))
            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.DarkDownwardDiagonal, Me.ColorPickEdit_Mesure.Color))
            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.DarkVertical, Me.ColorPickEdit_Mesure.Color))
            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.DashedUpwardDiagonal, Me.ColorPickEdit_Mesure.Color))
            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.DarkHorizontal, Me.ColorPickEdit_Mesure.Color))
            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.DashedHorizontal, Me.ColorPickEdit_Mesure.Color))
            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.DiagonalBrick, Me.ColorPickEdit_Mesure.Color))

            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.DiagonalCross, Me.ColorPickEdit_Mesure.Color))
            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.Divot, Me.ColorPickEdit_Mesure.Color))

            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.DottedDiamond, Me.ColorPickEdit_Mesure.Color))
            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.DottedGrid, Me.ColorPickEdit_Mesure.Color))
            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.Horizontal, Me.ColorPickEdit_Mesure.Color))
            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.HorizontalBrick, Me.ColorPickEdit_Mesure.Color))
            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.LargeCheckerBoard, Me.ColorPickEdit_Mesure.Color))
            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.LargeConfetti, Me.ColorPickEdit_Mesure.Color))

            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.NarrowVertical, Me.ColorPickEdit_Mesure.Color))
            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.OutlinedDiamond, Me.ColorPickEdit_Mesure.Color))
            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.Percent05, Me.ColorPickEdit_Mesure.Color))
            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.Percent10, Me.ColorPickEdit_Mesure.Color))
            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.Percent20, Me.ColorPickEdit_Mesure.Color))
            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.Percent30, Me.ColorPickEdit_Mesure.Color))

            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.Percent75, Me.ColorPickEdit_Mesure.Color))
            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.Plaid, Me.ColorPickEdit_Mesure.Color))
            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.Shingle, Me.ColorPickEdit_Mesure.Color))
            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.SmallCheckerBoard, Me.ColorPickEdit_Mesure.Color))
            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.SmallConfetti, Me.ColorPickEdit_Mesure.Color))
            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.SmallGrid, Me.ColorPickEdit_Mesure.Color))

            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.SolidDiamond, Me.ColorPickEdit_Mesure.Color))
            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.Sphere, Me.ColorPickEdit_Mesure.Color))
            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.Trellis, Me.ColorPickEdit_Mesure.Color))
            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.Vertical, Me.ColorPickEdit_Mesure.Color))
            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.Wave, Me.ColorPickEdit_Mesure.Color))
            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.Weave, Me.ColorPickEdit_Mesure.Color))

            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.WideDownwardDiagonal, Me.ColorPickEdit_Mesure.Color))
            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.WideUpwardDiagonal, Me.ColorPickEdit_Mesure.Color))
            MesHatchs.Add(New MonHatch(System.Drawing.Drawing2D.HatchStyle.ZigZag, Me.ColorPickEdit_Mesure.Color))

            ' The data source is cleared before the new list is assigned, so the lookup binds to
            ' the fresh list.
            glu_Motifs.Properties.DataSource = Nothing
            glu_Motifs.Properties.DataSource = MesHatchs
            ' When editing a surface, the entry whose Index equals the stored pattern is selected.
            ' If no entry matches, the fill falls back to plain (-1). The scale trackbar is set to
            ' the stored scale times ten (1.5 gives 15), and its ValueChanged handler turns that
            ' value back into ScaleRemplissage.
            If ModeCreation = EnumModeCreation.ModifSurface Then
                Dim CurrentHatch As MonHatch = MesHatchs.FirstOrDefault(Function(hatch) hatch.Index = SurfaceModif.StyleRemplissage)
                If CurrentHatch IsNot Nothing Then
                    IndexRemplissage = CurrentHatch.Index
                    glu_Motifs.EditValue = CurrentHatch
                Else
                    IndexRemplissage = -1
                End If
                ZoomTrackBarControlScaleSurface.Value = CInt(SurfaceModif.StyleScale * 10)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Parses the lookup's displayed text as a HatchStyle name to get the pattern value. If the
    ''' text is not a valid name, Parse throws and IndexRemplissage keeps its previous value.
    ''' </summary>
    Private Sub glu_Motifs_EditValueChanged(sender As Object, e As EventArgs) Handles glu_Motifs.EditValueChanged
        Try
            IndexRemplissage = [Enum].Parse(GetType(Drawing2D.HatchStyle), glu_Motifs.Text)
            PanelApercu.Refresh()
        Catch ex As Exception

        End Try
    End Sub


    Private Sub ZoomTrackBarControlScaleSurface_ValueChanged(sender As Object, e As EventArgs) Handles ZoomTrackBarControlScaleSurface.ValueChanged
        Try
            ' Dividing by ten gives a scale in tenths, so a trackbar value of 25 gives 2.5. Only
            ' the preview panel is repainted.
            ScaleRemplissage = CSng(ZoomTrackBarControlScaleSurface.Value / 10)
            PanelApercu.Refresh()
        Catch ex As Exception

        End Try
    End Sub

End Class

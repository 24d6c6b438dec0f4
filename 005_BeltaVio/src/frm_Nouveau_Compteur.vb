' A dialog for creating or editing a counter. In creation mode it proposes a random color and the
' first free name of the form "Compteur N"; in edit mode it loads the existing item's name, color
' and notes. Every name change is checked against g_Liste_Mesures, which enables or disables the
' first button of ui_buttons and shows pe_bloquer when the name is a duplicate. The preview panel
' repaints a filled circle in the chosen color. Terminer sets DialogResult and closes the form,
' writing the edits back only in edit mode; after OK in creation mode the caller reads
' NouveauCompteur.
Imports DevExpress.XtraEditors.ButtonPanel
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.Utils
Imports System.Drawing.Drawing2D

Public Class frm_Nouveau_Compteur

    Enum ModeFrame
        Creation
        Modifier
    End Enum

    Private m_ModeFrame As ModeFrame
    Property Mode() As ModeFrame
        Get
            Return m_ModeFrame
        End Get
        Set(ByVal Value As ModeFrame)
            m_ModeFrame = Value
            ' In Modifier mode the title reads CompteurEnCours.Nom, so CompteurEnCours must be
            ' assigned before Mode, as the constructor does.
            Select Case Value
                Case ModeFrame.Creation
                    Me.Text = "[ Compteur ] - Nouveau Compteur"
                Case ModeFrame.Modifier
                    Me.Text = "[ Compteur ] - " & CompteurEnCours.Nom
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Builds a new object from the current controls on each read. Contour and fill share the
    ''' picked color, size is fixed at 5, opacities are 220 and 150, and empty notes become "Aucune
    ''' information".
    ''' </summary>
    ReadOnly Property NouveauCompteur As cls_Compteur
        Get
            Return New cls_Compteur() With {
                   .Nom = txt_nom.Text,
                   .Color_Contour = ColorPickEdit_Mesure.Color,
                   .Size = 5,
                   .Color_Remplissage = ColorPickEdit_Mesure.Color,
                   .Informations = IIf(MemoEditInfos.Text <> String.Empty, MemoEditInfos.Text, "Aucune information"),
                   .Opacity_Contour = 220,
                   .Opacity_Remplissage = 150,
                   .AfficherLegende = True,
                   .Visible = True}
        End Get
    End Property

    Private _CompteurEnCours As cls_Compteur
    Public Property CompteurEnCours() As cls_Compteur
        Get
            Return _CompteurEnCours
        End Get
        Set(ByVal Value As cls_Compteur)
            _CompteurEnCours = Value
        End Set
    End Property

    Sub New(ByVal type As ModeFrame, Optional cpt As cls_Mesure = Nothing)

        Try
            ' Cet appel est requis par le concepteur.
            InitializeComponent()

            ' CompteurEnCours is filled first so that the Mode setter and NomMesureValide can read
            ' its name.
            If type = ModeFrame.Modifier Then
                CompteurEnCours = cpt
                ColorPickEdit_Mesure.Color = CompteurEnCours.Color_Remplissage
                txt_nom.Text = CompteurEnCours.Nom
                MemoEditInfos.Text = CompteurEnCours.Informations
            Else
                ' Génération de couleur aléatoire
                Dim rnd As New Random()
                ' The three-argument FromArgb gives a fully opaque color.
                ColorPickEdit_Mesure.Color = Color.FromArgb(rnd.Next(0, 256), rnd.Next(0, 255), rnd.Next(0, 255))

                Dim n As String = "Compteur "
                Dim b As Boolean = True
                Dim itr As Integer = 0
                ' Finds the smallest free suffix. If "Compteur 1" and "Compteur 2" exist, itr 1
                ' and 2 jump to Suivant and loop again, while itr 3 matches nothing, b becomes
                ' False, and the name is "Compteur 3".
                While b
                    itr += 1
                    For Each m In g_Liste_Mesures
                        If m.Nom = (n & itr) Then GoTo Suivant
                    Next
                    b = False
Suivant:
                End While

                txt_nom.Text = n & itr
            End If

            ' Set after the fields are loaded so the title uses the loaded name.
            Mode = type

            ' Setting txt_nom.Text above already raised TextChanged before Mode was set, so
            ' validation runs again here with the correct mode.
            NomMesureValide()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txt_nom_TextChanged(sender As Object, e As EventArgs) Handles txt_nom.TextChanged
        NomMesureValide()
    End Sub

    Private Sub ColorPickEdit_Mesure_ColorChanged(sender As Object, e As EventArgs) Handles ColorPickEdit_Mesure.ColorChanged
        PanelApercu.Refresh()
    End Sub

    Private Sub PanelApercu_Paint(sender As Object, e As PaintEventArgs) Handles PanelApercu.Paint
        Draw(e.Graphics)
    End Sub

    Private Sub frm_Nouvelle_Mesure_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape (27) cancels, while Enter (13) confirms only if the validate button is enabled,
        ' so the keyboard obeys the same name rule as the button.
        If e.KeyValue = 27 Then
            Terminer(False)
        End If

        If e.KeyValue = 13 Then
            If ui_buttons.Buttons(0).Properties.Enabled = True Then
                Terminer(True)
            End If
        End If
    End Sub

    Private Sub ui_buttons_ButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.ButtonEventArgs) Handles ui_buttons.ButtonClick
        ' Buttons are told apart by their Tag strings.
        Select Case e.Button.Properties.Tag
            Case "valider"
                Terminer(True)
            Case "annuler"
                Terminer(False)
        End Select
    End Sub

    Private Sub txt_nom_Enter(sender As Object, e As EventArgs) Handles txt_nom.Enter
        Try
            Dim textEdit = DirectCast(sender, DevExpress.XtraEditors.TextEdit)
            ' The selection is posted with BeginInvoke so it runs after the Enter event has
            ' finished, and then the whole text is selected.
            BeginInvoke(New MethodInvoker(Sub()
                                              textEdit.SelectionStart = 0
                                              textEdit.SelectionLength = textEdit.Text.Length
                                          End Sub))
        Catch ex As Exception
        End Try
    End Sub

    Sub NomMesureValide()
        Try
            ' A blank name disables validation without showing pe_bloquer, which is shown only for
            ' a duplicate.
            If txt_nom.Text.Trim = String.Empty Then
                ui_buttons.Buttons(0).Properties.Enabled = False
                pe_bloquer.Visible = False
                Exit Sub
            End If

            ' Uses an exact, case-sensitive match against every existing name. In edit mode the
            ' item's own current name is accepted, so editing "Compteur 2" while keeping that name
            ' stays valid.
            Dim itm = g_Liste_Mesures.FirstOrDefault(Function(m) m.Nom = txt_nom.Text)
            If itm IsNot Nothing Then
                If Mode = ModeFrame.Modifier Then
                    If itm.Nom <> CompteurEnCours.Nom Then
                        ui_buttons.Buttons(0).Properties.Enabled = False
                        pe_bloquer.Visible = True
                        Exit Sub
                    End If
                Else
                    ui_buttons.Buttons(0).Properties.Enabled = False
                    pe_bloquer.Visible = True
                    Exit Sub
                End If
            End If
            ui_buttons.Buttons(0).Properties.Enabled = True
            pe_bloquer.Visible = False
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Draw(ByVal g As Graphics)
        Try
            Using path As New GraphicsPath
                g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality

                ' Centers a 35-pixel circle in the panel; a 100×60 panel centers it at (50,30).
                Dim point = New Point(PanelApercu.Width / 2, PanelApercu.Height / 2)
                Dim scale = 35
                path.AddEllipse(New RectangleF(New Point(point.X - (scale / 2), point.Y - (scale / 2)), New Size(scale, scale)))

                ' The fill uses alpha 220 over the chosen color and is painted after the outline,
                ' so it covers the inner half of the 2-pixel black stroke.
                Using pen As New Pen(Color.Black, 2), brush As New SolidBrush(Color.FromArgb(220, ColorPickEdit_Mesure.Color))
                    g.DrawPath(pen, path)
                    g.FillPath(brush, path)
                End Using
            End Using
        Catch ex As Exception
        End Try
    End Sub

    Friend Sub Terminer(ByVal valider As Boolean)
        Try
            ' While focus is in the notes editor the call is ignored, so Enter or Escape pressed
            ' there does not close the form.
            If MemoEditInfos.EditorContainsFocus Then Exit Sub

            If valider Then
                Me.DialogResult = DialogResult.OK
                ' Only edit mode writes back here; in creation mode the caller builds the result
                ' from NouveauCompteur.
                If Mode = ModeFrame.Modifier Then
                    Call ValiderChangements()
                End If
            Else
                Me.DialogResult = DialogResult.Cancel
            End If

            Me.Close()

        Catch ex As Exception
            Call MessageErreur(ex.Message, "Nouvelle Mesure", "Cancel", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    Sub ValiderChangements()
        Try
            With CompteurEnCours
                .Nom = txt_nom.Text
                .Color_Contour = ColorPickEdit_Mesure.Color
                .Color_Remplissage = ColorPickEdit_Mesure.Color
                .Informations = MemoEditInfos.Text

                ' Each shape's MesureID is set to the new name, keeping the shapes linked to the
                ' item after a rename.
                CompteurEnCours.Shapes.ToList.ForEach(Sub(sh)
                                                          sh.MesureID = CompteurEnCours.Nom
                                                      End Sub)
            End With
        Catch ex As Exception

        End Try
    End Sub
End Class

' Dialog that turns a line drawn on a picture into a scale: the user types the line's real length
' and picks a unit, and the form computes millimetres per document pixel into Echelle. The line's
' endpoints come from the shared g_Echelle_InDrawing and are converted through g_MonPictureEdit.
' Each edit of the length or unit recomputes the scale and refreshes a preview. The valider button
' or Enter checks for a non-zero length, recomputes, and closes with OK. The annuler button or
' Escape closes with Cancel.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars.Docking2010

Public Class frm_Echelle

    ''' <summary>
    ''' Unit of the length typed in txt_size_echelle; CalculerDistanceReelleEnMM uses it to convert
    ''' that length to millimetres.
    ''' </summary>
    Enum Unite
        mm
        m
    End Enum

    ''' <summary>
    ''' Stays Nothing until CalculerEchelle succeeds once; the caller reads it after the dialog
    ''' returns OK.
    ''' </summary>
    Public Property Echelle As cls_Echelle
    Public Property MonUnite As Unite

    ''' <summary>
    ''' The distance is only displayed and plays no part in the calculation; any exception during
    ''' construction is swallowed.
    ''' </summary>
    Public Sub New(distance As Single)
        Try
            InitializeComponent()
            Me.txt_info_distance.Text = distance
            MonUnite = Unite.mm
        Catch ex As Exception

        End Try
    End Sub

    Private Sub buttons_ButtonClick(sender As Object, e As ButtonEventArgs) Handles buttons.ButtonClick
        Try
            Dim objButton As DevExpress.XtraEditors.ButtonPanel.IBaseButton = e.Button
            ' Buttons are told apart by caption text, so a changed caption silently stops its case
            ' from matching.
            Dim clickedButtonName As String = objButton.Properties.Caption

            Select Case clickedButtonName
                Case "valider"
                    ' OrElse stops at an empty string before the numeric comparison; non-numeric
                    ' text makes Text = 0 throw, and the Catch reports it.
                    If txt_size_echelle.Text = String.Empty OrElse txt_size_echelle.Text = 0 Then
                        XtraMessageBox.Show("Veuillez indiquer la valeur de l'échelle", "Valeur échelle nulle",
                                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If

                    ' OK is set even if CalculerEchelle left Echelle unchanged because both points
                    ' coincided.
                    CalculerEchelle()
                    Me.DialogResult = DialogResult.OK
                    Me.Close()
                Case "annuler"
                    Me.DialogResult = DialogResult.Cancel
                    Me.Close()
            End Select
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Echelle", "ButtonClick", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Example: with m selected, 2.5 becomes 2500 mm; with mm the text is converted implicitly.
    ''' Unparsable text returns 0 instead of throwing.
    ''' </summary>
    Public Function CalculerDistanceReelleEnMM() As Single
        Try
            Select Case MonUnite
                Case Unite.mm
                    Return txt_size_echelle.Text
                Case Unite.m
                    Return CSng(txt_size_echelle.Text) * 1000
                Case Else
                    Return 0
            End Select
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Private Sub CalculerEchelle()
        Try
            Dim xStart As Integer
            Dim yStart As Integer
            Dim xFinish As Integer
            Dim yFinish As Integer
            Dim distanceReelleMM As Single

            ' This runs on every keystroke, so empty or zero input simply leaves the scale
            ' unchanged.
            If txt_size_echelle.Text = String.Empty OrElse txt_size_echelle.Text = 0 Then
                Exit Sub
            End If

            distanceReelleMM = CalculerDistanceReelleEnMM()

            '//Conversion de coordonnées
            g_MonPictureEdit.CoordViewerToDocument(g_Echelle_InDrawing.Start.Pt.X, g_Echelle_InDrawing.Start.Pt.Y, xStart, yStart)
            ' Both endpoints go through the same conversion, so the measured length and the ratio
            ' are in document pixels.
            g_MonPictureEdit.CoordViewerToDocument(g_Echelle_InDrawing.Finish.Pt.X, g_Echelle_InDrawing.Finish.Pt.Y, xFinish, yFinish)

            '//Calcul du ratio
            Dim distanceEnPixels As Single = DistanceBetweenPoints(New Point(xStart, yStart), New Point(xFinish, yFinish))
            ' Millimetres per document pixel, e.g. 500 mm over 250 px gives 2. If both points
            ' coincide the divisor is 0, so Echelle keeps whatever value it had before.
            If distanceEnPixels = 0 Then
                Exit Sub
            End If
            Dim ratio As Single = distanceReelleMM / distanceEnPixels

            Dim uneEchelle As New cls_Echelle(ratio)
            Me.Echelle = uneEchelle

        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Echelle", "CalculerEchelle", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    Private Sub frm_Echelle_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            ' KeyData includes modifiers, so only a bare Enter (13) or Escape (27) matches.
            Select Case e.KeyData
                Case 13 'Enter
                    If txt_size_echelle.Text = String.Empty OrElse txt_size_echelle.Text = 0 Then
                        XtraMessageBox.Show("Veuillez indiquer la valeur de l'échelle", "Valeur échelle nulle",
                                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If

                    CalculerEchelle()
                    Me.DialogResult = DialogResult.OK
                    Me.Close()
                Case 27 'Escape
                    Me.DialogResult = DialogResult.Cancel
                    Me.Close()
            End Select
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Echelle", "KeyDown", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Any text other than "m" falls back to millimetres, and the ratio is recomputed right away.
    ''' </summary>
    Private Sub combo_unit_TextChanged(sender As Object, e As EventArgs) Handles combo_unit.TextChanged
        Try
            Select Case combo_unit.Text
                Case "m"
                    MonUnite = Unite.m
                Case "mm"
                    MonUnite = Unite.mm
                Case Else
                    MonUnite = Unite.mm
            End Select

            CalculerRatio()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub CalculerRatio()
        Try
            CalculerEchelle()
            ' Previews 10 converted by Echelle.ConvertToMetres, rounded to 4 decimals; while
            ' Echelle is Nothing, the exception is swallowed and the preview keeps its old value.
            Me.txt_valeur_ref.Text = Math.Round(Me.Echelle.ConvertToMetres(10), 4)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' No Try is needed here because CalculerRatio catches its own exceptions.
    ''' </summary>
    Private Sub txt_size_echelle_TextChanged(sender As Object, e As EventArgs) Handles txt_size_echelle.TextChanged
        CalculerRatio()
    End Sub

End Class

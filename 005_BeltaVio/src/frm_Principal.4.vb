' Part of the main ribbon form. It saves the open case through zEdition and draws centred,
' semi-transparent text onto a supplied Graphics. It also drives a progress panel and syncs the
' measurement precision picker with g_Options.Calcul.Precision. Callers are expected to show the
' panel, then increment it and set its label, then hide it. Each of these steps calls
' Application.DoEvents so the panel repaints while the caller keeps the UI thread busy. The
' precision handlers map between a decimal count (0–3) and the strings "1", "0.1", "0.01" and
' "0.001" in both directions.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Partial Public Class frm_Principal
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend Delegate Sub AffichageMessage(ByVal str_message As String, ByVal str_Fenetre As String, ByVal str_Titre As String, ByVal icone As MessageBoxIcon)

    Public Sub Enregistrer(selectEmplacement As Boolean)
        Try
            ' Saving is a silent no-op when no case is open; selectEmplacement is passed straight
            ' through to zEdition.
            If AffaireEnCours Then
                Me.zEdition.EnregistrerAffaire(selectEmplacement)
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "frm_Principal", "Enregistrer", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    Private Sub DrawEmpty(ByVal g As Graphics, ByVal mesure As String, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer)
        Try
            Using gp As New GraphicsPath(), sFormat As New StringFormat()
                sFormat.Alignment = StringAlignment.Center
                sFormat.LineAlignment = StringAlignment.Center

                Dim rect As New RectangleF(x, y, w, h)
                Using font As New Font("Verdana", 4, FontStyle.Regular)
                    ' The Font only supplies family and style; the em size actually drawn is 14.
                    ' Both alignments are Center, so the text is centred on (w/2, h/2); for w=100,
                    ' h=40 that is (50, 20).
                    gp.AddString(mesure, font.FontFamily, CType(font.Style, Integer), 14, New Point(CInt(rect.Width / 2), CInt(rect.Height / 2)), sFormat)
                End Using
                ' These quality settings stay on the caller's Graphics after the method returns.
                g.SmoothingMode = SmoothingMode.HighQuality
                g.TextRenderingHint = TextRenderingHint.AntiAlias
                ' Alpha 180 of 255 makes the black fill partly see-through over whatever was drawn
                ' before.
                Using brush As New SolidBrush(Color.FromArgb(180, Color.Black))
                    g.FillPath(brush, gp)
                End Using


            End Using
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "frm_Principal", "DrawEmpty", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    Public Sub AfficherProgressPanel()
        Try
            Me.PanelProgress.Visible = True
            ' Each show restarts the bar at 0, so increments from an earlier run do not carry
            ' over.
            Me.ProgressBarGeneral.EditValue = 0
            Application.DoEvents()
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "frm_Principal", "AfficherProgressPanel", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    Public Sub MasquerProgressPanel()
        Try
            ' The bar is pushed to 100 and pumped once so the full bar is drawn before the panel
            ' disappears.
            Me.ProgressBarGeneral.EditValue = 100
            Application.DoEvents()
            Me.PanelProgress.Visible = False
            ' The label is hidden too, so the next run shows no stale text until SetProgressLabel
            ' is called again.
            Me.lbl_action_progress.Visible = False
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "frm_Principal", "MasquerProgressPanel", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    Public Sub AugmenterProgressPanel(ByVal val As Double)
        Try
            ' Increments are added to the current value, so ten calls with 10 take the bar from 0
            ' to 100.
            Me.ProgressBarGeneral.EditValue += val
            Application.DoEvents()
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "frm_Principal", "AugmenterProgressPanel", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    Public Sub SetProgressLabel(ByVal val As String)
        Try
            ' An empty string hides the label instead of showing a blank one.
            If val = "" Then
                Me.lbl_action_progress.Visible = False
            Else
                Me.lbl_action_progress.Text = val
                Me.lbl_action_progress.Visible = True
            End If
            Application.DoEvents()
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "frm_Principal", "SetProgressLabel", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    Private Sub PopupMenuEchelle_BeforePopup(sender As Object, e As CancelEventArgs) Handles PopupMenuEchelle.BeforePopup
        Try

            ' Precision is a decimal count; a value outside 0–3 leaves the editor showing whatever
            ' it had. Errors here are swallowed.
            Select Case g_Options.Calcul.Precision
                Case 0
                    Me.barEdit_Precision.EditValue = "1"
                Case 1
                    Me.barEdit_Precision.EditValue = "0.1"
                Case 2
                    Me.barEdit_Precision.EditValue = "0.01"
                Case 3
                    Me.barEdit_Precision.EditValue = "0.001"
            End Select

        Catch ex As Exception

        End Try
    End Sub

    Private Sub rep_Precision_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles rep_Precision.SelectedValueChanged
        Try
            ' EditValue is compared against the same strings the popup writes; any unrecognised
            ' value falls back to 2 decimals.
            Select Case DirectCast(sender, DevExpress.XtraEditors.BaseEdit).EditValue

                Case "1"
                    g_Options.Calcul.Precision = 0

                Case "0.1"
                    g_Options.Calcul.Precision = 1

                Case "0.01"
                    g_Options.Calcul.Precision = 2

                Case "0.001"
                    g_Options.Calcul.Precision = 3

                Case Else
                    g_Options.Calcul.Precision = 2

            End Select

            ' The picture and, when a case is open, its measures are redrawn so they appear at the
            ' new precision; zEdition is Nothing when no case is loaded.
            g_MonPictureEdit.Refresh()
            If Not zEdition Is Nothing Then
                Me.zEdition.ZoneEsquisseAffaire.GestionnaireMesures.RefreshMesures(True)
            End If

        Catch ex As Exception

        End Try
    End Sub

End Class

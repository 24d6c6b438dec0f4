' Options dialog that shows the settings held in the shared g_Options object and writes them back
' only when the user confirms. When the form is first shown, an overlay covers it while
' RemplirOptions copies every setting into its editor. Confirming, by the "Valider" button or the
' Enter key, runs SauverOptions and then closes the form. Cancelling, by "Annuler" or Escape,
' closes without writing, so any edits are dropped. The text fields select their whole content on
' entry, and the folder buttons fill the two directory fields.
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraEditors
Public Class frm_Options
#Region "Evènements Form"
    Private Sub frm_Options_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Opens on the general tab each time; any failure here is ignored and the form still
            ' loads.
            back_Control.SelectedTab = tab_General
        Catch ex As Exception

        End Try
    End Sub
    Private Sub frm_Options_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        Try
            Dim xOverlayHandle As DevExpress.XtraSplashScreen.IOverlaySplashScreenHandle
            ' The fill runs in Shown rather than Load so the form is already on screen for the
            ' overlay to cover. The overlay is removed only after RemplirOptions returns.
            xOverlayHandle = ShowOverlayForm(Me)
            RemplirOptions()
            CloseOverlayForm(xOverlayHandle)
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Options", "Shown", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    Private Sub buttons_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.ButtonEventArgs) Handles buttons.ButtonClick
        Dim buttonCaption As String = e.Button.Properties.Caption
        ' Buttons are told apart by their caption text, so a caption must match "Valider" or
        ' "Annuler" exactly to act. Any other button does nothing.
        Select Case buttonCaption
            Case "Valider"
                ValiderOptions()
            Case "Annuler"
                AnnulerOptions()
        End Select
    End Sub
    Private Sub frm_Options_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ValiderOptions()
            Case Keys.Escape
                AnnulerOptions()
        End Select
    End Sub
#End Region
#Region "Form"
    Private Sub txt_Enter(sender As Object, e As System.EventArgs) Handles txt_societe.Enter, txt_titre.Enter, txt_cp.Enter, txt_telephone.Enter, txt_fax.Enter, txt_mail.Enter, txt_web.Enter, txt_ville.Enter
        Try
            Dim txt = CType(sender, TextEdit)
            ' The select-all is queued with BeginInvoke so it runs after the Enter event finishes.
            ' Setting it directly could be undone by the editor's own caret placement when it
            ' takes focus.
            BeginInvoke(New MethodInvoker(Sub()
                                              txt.SelectionStart = 0
                                              txt.SelectionLength = txt.Text.Length
                                          End Sub))

        Catch ex As Exception

        End Try
    End Sub
    Private Sub txt_rue_Enter(sender As Object, e As System.EventArgs) Handles txt_rue.Enter
        Try
            ' This is the same select-all as txt_Enter but in its own handler, because the street
            ' field is a MemoEdit, not a TextEdit, and the cast would fail.
            Dim txt = CType(sender, DevExpress.XtraEditors.MemoEdit)
            BeginInvoke(New MethodInvoker(Sub()
                                              txt.SelectionStart = 0
                                              txt.SelectionLength = txt.Text.Length
                                          End Sub))

        Catch ex As Exception

        End Try
    End Sub
    Private Sub txt_rep_DoubleClick(sender As Object, e As System.EventArgs) Handles txt_rep.DoubleClick
        Try
            ' The browser opens only when the field holds an existing folder. Its result is
            ' discarded, so it lets the user look through the folder but never changes the field.
            If System.IO.Directory.Exists(txt_rep.Text) Then
                Using dlg As New System.Windows.Forms.OpenFileDialog
                    dlg.InitialDirectory = txt_rep.Text
                    dlg.ShowDialog()
                End Using
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub txt_plans_import_DoubleClick(sender As Object, e As System.EventArgs) Handles txt_plans_import.DoubleClick
        Try
            If System.IO.Directory.Exists(txt_plans_import.Text) Then
                Using dlg As New System.Windows.Forms.OpenFileDialog
                    dlg.InitialDirectory = txt_plans_import.Text
                    dlg.ShowDialog()
                End Using
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub bt_path_affaire_Click(sender As Object, e As System.EventArgs) Handles bt_path_affaire.Click
        Try
            Using dlg As New System.Windows.Forms.FolderBrowserDialog
                ' Cancelling the picker leaves the field's current path as it is.
                If dlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    txt_rep.Text = dlg.SelectedPath
                End If
            End Using
        Catch ex As Exception

        End Try
    End Sub
    Private Sub bt_path_plans_Click(sender As Object, e As System.EventArgs) Handles bt_path_plans.Click
        Try
            Using dlg As New System.Windows.Forms.FolderBrowserDialog
                If dlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    txt_plans_import.Text = dlg.SelectedPath
                End If
            End Using
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "Sub"
    ''' <summary>
    ''' Each option is copied to one control, in the same pairing SauverOptions reverses. A new
    ''' setting needs a line in both methods. If a read throws, the rest are skipped and
    ''' back_Control is not made visible.
    ''' </summary>
    Public Sub RemplirOptions()
        Try
            chk_Msg_Fermeture.Checked = g_Options.AffichageMessage.Fermeture
            chk_Msg_Suppression.Checked = g_Options.AffichageMessage.Suppression
            txt_societe.Text = g_Options.Societe.NomSociete
            txt_cp.Text = g_Options.Societe.CodePostalSociete
            txt_fax.Text = g_Options.Societe.FaxSociete
            txt_mail.Text = g_Options.Societe.MailSociete
            txt_rue.Text = g_Options.Societe.RueSociete
            txt_telephone.Text = g_Options.Societe.TelephoneSociete
            txt_titre.Text = g_Options.Societe.TitreSociete
            txt_ville.Text = g_Options.Societe.VilleSociete
            txt_web.Text = g_Options.Societe.WebSociete
            txt_rep.Text = g_Options.Repertoires.DossierAffaires
            txt_plans_import.Text = g_Options.Repertoires.DossierPlanImport
            check_CopierVersExcel.Checked = g_Options.Export.CopierVersExcel
            chk_RectangleSelection.Checked = g_Options.Selection.AfficherRectangleSelection
            back_Control.Visible = True
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Options", "RemplirOptions", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    Public Sub SauverOptions()
        Try
            ' Values go straight into g_Options with no validation. If an assignment throws, the
            ' fields before it are already updated and the rest keep their old values.
            g_Options.AffichageMessage.Fermeture = chk_Msg_Fermeture.Checked
            g_Options.AffichageMessage.Suppression = chk_Msg_Suppression.Checked
            g_Options.Societe.NomSociete = txt_societe.Text
            g_Options.Societe.CodePostalSociete = txt_cp.Text
            g_Options.Societe.FaxSociete = txt_fax.Text
            g_Options.Societe.MailSociete = txt_mail.Text
            g_Options.Societe.RueSociete = txt_rue.Text
            g_Options.Societe.TelephoneSociete = txt_telephone.Text
            g_Options.Societe.TitreSociete = txt_titre.Text
            g_Options.Societe.VilleSociete = txt_ville.Text
            g_Options.Societe.WebSociete = txt_web.Text
            g_Options.Repertoires.DossierAffaires = txt_rep.Text
            g_Options.Repertoires.DossierPlanImport = txt_plans_import.Text
            g_Options.Export.CopierVersExcel = check_CopierVersExcel.Checked
            g_Options.Selection.AfficherRectangleSelection = chk_RectangleSelection.Checked
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Options", "SauverOptions", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    Public Sub ValiderOptions()
        Try
            ' SauverOptions handles its own errors, so the form closes even when saving partly
            ' failed.
            SauverOptions()
            Me.Close()
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Options", "ValiderOptions", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    Public Sub AnnulerOptions()
        Try

            ' Nothing is written back, so g_Options keeps the values RemplirOptions loaded and the
            ' edits made in the form are lost.
            Me.Close()
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Options", "AnnulerOptions", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
#End Region
End Class

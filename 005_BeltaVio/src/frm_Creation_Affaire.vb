''' <summary>
''' Dialog that collects a new project's name and description. The caller should read NomAffaire
''' and DescriptionAffaire only when ShowDialog returns OK.
''' </summary>
Public Class frm_Creation_Affaire
    Public Property NomAffaire As String
    Public Property DescriptionAffaire As String

    Private Sub frm_Creation_Affaire_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        'Cette Sub permet de valider la création si l'utilisateur clique sur entrer et d'annuler par la touche "Echap"
        Try
            ' KeyPreview is on, so Enter and Escape reach this handler even while an editor
            ' has focus.
            Select Case e.KeyValue
                Case 13 ' Code touche Entrée
                    Valider()
                Case 27 ' Code touche "Echap"
                    Annuler()
            End Select
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Valider()
        'Cette Sub valide le nom d'affaire enregistré dans le textEdit
        Try
            'On vérifie si le titre saisie est correct
            If TitreAffaireOk(txt_nom.Text) Then
                ' The home panel of the main window is hidden only once the name has passed
                ' the check.
                g_Fenetre_General.g_Accueil.Visible = False

                ' The result and both values are set before Close, so they are ready when
                ' ShowDialog returns to the caller.
                Me.DialogResult = DialogResult.OK
                'Récupère le nom de l'affaire saisie par l'utilisateur
                Me.NomAffaire = txt_nom.Text.Trim
                Me.DescriptionAffaire = edit_Infos.Text
                Me.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Annuler()
        'Sub qui annule l'insertion de données ans l'inteface de l'utilisateur.
        Try
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub buttons_ButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.ButtonEventArgs) Handles buttons.ButtonClick
        'Cette Sub permet de cliquer sur le boutton valider pour valider la création
        Try
            ' Buttons are matched by caption, so renaming "Valider" or "Annuler" in the
            ' designer silently disables them.
            Select Case e.Button.Properties.Caption
                Case "Valider"
                    Valider()
                Case "Annuler"
                    Annuler()
            End Select
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txt_nom_TextChanged(sender As Object, e As EventArgs) Handles txt_nom.TextChanged
        Try
            'On vérifie que le titre saisi par l'utilisateur est correct
            If TitreAffaireOk(txt_nom.Text) Then
                pe_bloquer.Visible = False
                ' Buttons(0) is Valider by its designer order. Enter bypasses this button,
                ' which is why Valider checks the name again.
                Me.buttons.Buttons(0).Properties.Enabled = True
            Else
                pe_bloquer.Visible = True
                Me.buttons.Buttons(0).Properties.Enabled = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txt_nom_Enter(sender As Object, e As EventArgs) Handles txt_nom.Enter
        Try
            Dim edit = DirectCast(sender, DevExpress.XtraEditors.TextEdit)

            ' The selection is deferred until focus handling ends; otherwise the click that
            ' gave focus can reset it.
            BeginInvoke(New MethodInvoker(Sub()
                                              edit.SelectionStart = 0 'Integer Indicating where to start
                                              edit.SelectionLength = edit.Text.Length 'Length of the selection
                                          End Sub))
        Catch ex As Exception
        End Try
    End Sub

End Class

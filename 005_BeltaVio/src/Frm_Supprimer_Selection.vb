''' <summary>
''' Two-choice dialog that the caller reads through DialogResult: the Supprimer button or the Enter
''' key closes it with OK and saves the inverse of check_AfficherMessage into
''' g_Options.AffichageMessage.Suppression, while the cancel button or Escape closes it with Cancel
''' and leaves that option unchanged.
''' </summary>
Public Class frm_Supprimer_Selection

    Public Sub New()

            ' Cet appel est requis par le concepteur.
            Try
            InitializeComponent()
            ' Gives the trash picture the bottom panel's background colour so it blends into the
            ' panel.
            pic_Poubelle.BackColor = PanelBot.BackColor
            ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

        Catch ex As Exception
            Throw
            End Try
        End Sub

    Private Sub bt_Supprimer_Click(sender As Object, e As EventArgs) Handles bt_Supprimer.Click
        DialogResult = DialogResult.OK
        ' A ticked box stores False and an unticked box stores True.
        g_Options.AffichageMessage.Suppression = Not check_AfficherMessage.Checked
        Close()
    End Sub

    Private Sub bt_annuler_Click(sender As Object, e As EventArgs) Handles bt_annuler.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub frm_Supprimer_Selection_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' Enter repeats the Supprimer button's steps and Escape repeats the cancel button's;
            ' any other key does nothing.
            Select Case e.KeyValue
                Case Keys.Enter
                    DialogResult = DialogResult.OK
                    g_Options.AffichageMessage.Suppression = Not check_AfficherMessage.Checked
                    Close()

                Case Keys.Escape
                    DialogResult = DialogResult.Cancel
                    Close()

            End Select
        Catch ex As Exception

        End Try
    End Sub

End Class

''' <summary>
''' Confirmation dialog that returns Yes on the quit button and No on cancel, closing itself either
''' way. Quitting also stores the inverse of the checkbox as the closing-message option.
''' Construction errors, including the colour copy, are silently ignored.
''' </summary>
Public Class frm_Quitter_BeltaVio


    Public Sub New()
        Try

            InitializeComponent()

            pic_Poubelle.BackColor = PanelBot.BackColor

        Catch ex As Exception

        End Try
    End Sub

    Private Sub bt_Quitter_Click(sender As Object, e As EventArgs) Handles bt_Quitter.Click

        Declarations.g_Options.AffichageMessage.Fermeture = Not check_AfficherMessage.Checked
        DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub bt_annuler_Click(sender As Object, e As EventArgs) Handles bt_annuler.Click
        DialogResult = System.Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

End Class

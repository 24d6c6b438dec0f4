Public Class frm_Enregistrer_Affaire
    Public Sub New()
        Try
            ' Cet appel est requis par le concepteur.
            InitializeComponent()

#Disable Warning BC42016 ' Conversion implicite de 'System.Drawing.Color' en 'System.Drawing.Color?'.
            ' Gives the picture the bottom panel's background colour.
            pic_Poubelle.BackColor = PanelBot.BackColor
#Enable Warning BC42016 ' Conversion implicite de 'System.Drawing.Color' en 'System.Drawing.Color?'.
        Catch ex As Exception
            Throw
        End Try
    End Sub
    Private Sub bt_Save_Click(sender As Object, e As EventArgs) Handles bt_Save.Click
        ' Yes means save. Closing with the title bar button returns Cancel, so callers get a third
        ' outcome.
        Me.DialogResult = DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub bt_annuler_Click(sender As Object, e As EventArgs) Handles bt_annuler.Click
        Me.DialogResult = DialogResult.No
        Me.Close()
    End Sub

End Class

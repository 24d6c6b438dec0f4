Public Class frm_Supprimer_Plan
    Public Sub New()

        ' Cet appel est requis par le concepteur.
        Try
            InitializeComponent()
            pic_Poubelle.BackColor = PanelBot.BackColor
            ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

        Catch ex As Exception
            Throw
        End Try
    End Sub
    Private Sub bt_Save_Click(sender As Object, e As EventArgs) Handles bt_Save.Click
        ' Returns Yes, not OK: callers must test for Yes, since closing by the title bar gives
        ' Cancel.
        DialogResult = DialogResult.Yes
        Close()
    End Sub

    Private Sub bt_annuler_Click(sender As Object, e As EventArgs) Handles bt_annuler.Click
        DialogResult = DialogResult.No
        Close()
    End Sub
End Class

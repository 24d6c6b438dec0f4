' Shows error messages in a DevExpress message box with only an OK button, putting a fixed French
' lead-in and a blank line before the text.
Imports DevExpress.XtraEditors

Friend Module [Module]
    Public Sub MessageErreur(ByVal str_Message As String, ByVal str_Fenetre As String, ByVal str_Titre As String, Optional ByVal Type_Icone As MessageBoxIcon = MessageBoxIcon.Error)
        ' The caption is the window name with the title in brackets, e.g. "Main [Save]".
        XtraMessageBox.Show("Un problème a été rencontré, en voici un descriptif : " & vbNewLine &
                            vbNewLine & str_Message,
                            str_Fenetre & " [" & str_Titre & "]",
                            MessageBoxButtons.OK,
                            Type_Icone)
    End Sub
End Module

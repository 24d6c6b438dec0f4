Imports PRIVILIXApp.Declarations

Public Class LectureTests

    ' Without a token and without a key, the licence check refuses and tells why through MessageShow.
    <Fact>
    Public Sub Lire_SansJetonNiCle_Refuse()
        Dim o_Lecture As New ZenteLor.Lecture()
        Dim lst_Messages As New List(Of String)
        ' The handler collects each MessageShow text into the list, so the assertions can check
        ' exactly what the user would have been told.
        AddHandler o_Lecture.MessageShow, Sub(str_Texte As String, Button As MessageBoxButtons, Icon As MessageBoxIcon, bln_LaunchLicence As Boolean) lst_Messages.Add(str_Texte)

        Assert.False(o_Lecture.Lire(True, tApplication.Quantiplan))

        ' CodeLicence stays at 0 after the refusal, so no licence code was set.
        Assert.Equal(0, o_Lecture.CodeLicence)
        ' Assert.Single fails if more than one message was raised; the single text gives the token
        ' cause first, then the general protection-test message.
        Dim str_Message As String = Assert.Single(lst_Messages)
        Assert.StartsWith("Jeton introuvable dans le dossier spécifié", str_Message)
        Assert.Contains("Problème lors du test de la protection.", str_Message)
    End Sub

    ' A protection type stored in the registry that Lire does not know is refused.
    <Fact>
    Public Sub Lire_TypeProtectionInconnu_Refuse()
        Dim o_Lecture As New ZenteLor.Lecture()
        Dim lst_Messages As New List(Of String)
        AddHandler o_Lecture.MessageShow, Sub(str_Texte As String, Button As MessageBoxButtons, Icon As MessageBoxIcon, bln_LaunchLicence As Boolean) lst_Messages.Add(str_Texte)
        ' Storing RD as Quantiplan's protection type makes Lire meet a type it does not handle.
        o_Lecture.EnregistrerTypeProtection("Quantiplan", ZenteLor.Lecture.TypeCleProtection.RD)
        Try
            Assert.False(o_Lecture.Lire(True, tApplication.Quantiplan))
        Finally
            ' Deleting the value in the finally runs even when the assertion fails, so later runs
            ' don't inherit RD.
            Using Cle = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(o_Lecture.REGISTRE_LICENCE & "\TypeProtection", True)
                Cle.DeleteValue("Quantiplan", False)
            End Using
        End Try

        Assert.StartsWith("Le type de protection [7] n'est pas prévu.", Assert.Single(lst_Messages))
    End Sub

End Class

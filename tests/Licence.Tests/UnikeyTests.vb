Imports DevExpress.XtraEditors
Imports ECIApp.Declarations

Public Class UnikeyTests

    ' With no dongle plugged in, the programming class finds no key: it cannot initialise one, and shows no message;
    ' once a key type is chosen, writing fails at the vendor logon, whose message gives the not-found code.
    <Fact>
    Public Sub SansCle_AucuneCleTrouvee()
        Dim lst_Messages As New List(Of String)
        XtraMessageBox.Reponse = Function(str_Texte As String, str_Titre As String)
                                     lst_Messages.Add(str_Titre & " : " & str_Texte)
                                     Return DialogResult.OK
                                 End Function
        Try
            Dim o_Unikey As New Programmation_Unikey.cls_Unikey()

            Assert.False(o_Unikey.Initialiser(tApplication.CLINISOFT))
            Assert.False(o_Unikey.Initialized)
            Assert.Equal("TYPE CLE INCONNU", o_Unikey.Libelle)
            Assert.Empty(lst_Messages)

            o_Unikey.TypeCle = Programmation_Unikey.cls_Unikey.tTypeCle.Monoposte
            Assert.False(o_Unikey.Ecrire(1))
            Assert.Equal("CLASSE UNIKEY [Ouvrir_Cle_Vendeur] : Un problème a été rencontré, en voici un descriptif : " & vbCrLf & vbCrLf &
                         "Impossible de se connecter à la clé" & vbCrLf & vbCrLf & "ERROR_UNIKEY_NOT_FOUND", Assert.Single(lst_Messages))
        Finally
            XtraMessageBox.Reponse = Nothing
        End Try
    End Sub

End Class

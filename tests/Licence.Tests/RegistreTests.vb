''' <summary>
''' Writes a string and an integer under a throwaway HKCU test key through Registre, reads them
''' back, and checks that a missing value or a missing key returns the default passed to Lire. The
''' finally deletes the whole key tree, so each run starts empty.
''' </summary>
Public Class RegistreTests

    Private Const CLE_TEST As String = "SOFTWARE\PRIVILIX-BAT\Licence.Tests"

    <Fact>
    Public Sub Ecrire_PuisLire_RendLaValeur_EtLeDefautSinon()
        Dim o_Registre As New Registre.Registre(True)
        Try
            o_Registre.Ecrire(CLE_TEST & "\Général", "Skin", "Office 2019 Colorful", Nothing)
            o_Registre.Ecrire(CLE_TEST & "\Général", "Page", 3)

            Assert.Equal("Office 2019 Colorful", o_Registre.Lire(CLE_TEST & "\Général", "Skin", "", Nothing))
            Assert.Equal(3, CInt(o_Registre.Lire(CLE_TEST & "\Général", "Page", 1)))
            Assert.Equal("False", o_Registre.Lire(CLE_TEST & "\Général", "STS", "False", Nothing))
            Assert.Equal("0", o_Registre.Lire(CLE_TEST & "\Absente", "Quantiplan", "0"))
        Finally
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(CLE_TEST, False)
        End Try
    End Sub

End Class

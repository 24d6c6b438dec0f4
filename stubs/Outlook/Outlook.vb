' Stand-in for the Outlook interop assembly (Microsoft.Office.Interop.Outlook): Application, MailItem and OlItemType
' as Fonctions.EnvoyerUnEmail uses them. Outlook is not installed here, so creating Application fails as COM does
' when the class is not registered (REGDB_E_CLASSNOTREG, &H80040154).
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Outlook

    Public Enum OlItemType
        olMailItem = 0
    End Enum

    Public Class Application
        Private Const REGDB_E_CLASSNOTREG As Integer = &H80040154

        Public Sub New()
            Throw New COMException("Classe non enregistrée : Outlook n'est pas installé.", REGDB_E_CLASSNOTREG)
        End Sub

        Public Function CreateItem(ItemType As OlItemType) As Object
            Throw New COMException("Classe non enregistrée : Outlook n'est pas installé.", REGDB_E_CLASSNOTREG)
        End Function
    End Class

    Public Interface MailItem
        Property Subject As String
        Property Body As String
        Property [To] As String
        Sub Display(Optional Modal As Object = Nothing)
    End Interface

End Namespace

''' <summary>
''' Echange de chaînes avec Multidoc par messages postés : un message par caractère (son code dans
''' lParam), puis un message de lParam 0 qui termine la chaîne.
''' </summary>
Public Class BuildString

    ''' <summary>
    ''' Levé quand le message de fin arrive, avec la chaîne entière.
    ''' </summary>
    Public Event StringOK(ByVal Result As String)

    Private m_Chaine As New System.Text.StringBuilder

    ''' <summary>
    ''' Envoie s à la fenêtre hWnd : un message msg par caractère, puis le message de fin.
    ''' </summary>
    Public Sub PostString(ByVal hWnd As Integer, ByVal msg As Integer, ByVal wParam As Integer, ByVal s As String)
        For Each c As Char In s
            PostMessage(hWnd, msg, wParam, AscW(c))
        Next
        PostMessage(hWnd, msg, wParam, 0)
    End Sub

    ''' <summary>
    ''' Reçoit un message : ajoute son caractère, ou, pour le message de fin, lève StringOK et repart
    ''' d'une chaîne vide.
    ''' </summary>
    Public Sub ReceiveString(ByVal lParam As IntPtr)
        If lParam.ToInt32 = 0 Then
            Dim Result As String = m_Chaine.ToString
            m_Chaine.Clear()
            RaiseEvent StringOK(Result)
        Else
            m_Chaine.Append(ChrW(lParam.ToInt32))
        End If
    End Sub

End Class

''' <summary>
''' Exchanges pipe-delimited strings with a window located by its exact title. cls_Envoi assembles
''' an eight-field string and posts it through g_Fenetre_Demarrage.BS.PostString. cls_Reception
''' classifies an incoming string, answers INIT_DIALOGUE, and turns a two-part message with action 3
''' into distinct Guids for g_Fenetre_General.OrdresDeMultidoc.
''' </summary>
Public Class cls_Envoi

#Region "Declarations"

    Enum TypeEnvoi
        Mesure = 1
    End Enum

#End Region

    Public Type As TypeEnvoi
    Public Valeur As String
    Public Unite, Id As String
    Public NomAffaire, PathAffaire As String
    Public Detail As String
    Public Libelles As String

    Public ReadOnly Property Chaine As String
        Get
            Try
                ' The enum concatenates as its number, so fields run Type, Valeur, Detail, Unite,
                ' Id, NomAffaire, PathAffaire, Libelles, e.g. "1|12.5|(2x3)|u|a#b|N|P|L". A '|'
                ' inside a field shifts the fields after it.
                Return Me.Type & "|" & Me.Valeur & "|" & Me.Detail & "|" & Me.Unite & "|" & Me.Id & "|" & Me.NomAffaire & "|" & Me.PathAffaire & "|" & Me.Libelles
            Catch ex As Exception
                MessageErreur(ex.Message, "PreparerChaine", "cls_Envoi", MessageBoxIcon.Error, Nothing)
                Return ""
            End Try
        End Get
    End Property

    Public Sub New()

    End Sub

    Public Sub EnvoyerVersMultidoc()
        Try
            Dim hWND As Integer
            hWND = FindWindow(Nothing, "Multidoc 12")
            ' FindWindow returns 0 when no window has that title, and the string is then dropped
            ' silently.
            If hWND <> 0 Then
                g_Fenetre_Demarrage.BS.PostString(hWND, 1792, 0, Chaine)
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "EnvoyerVersMultidoc", "cls_Envoi", MessageBoxIcon.Error, Nothing)
        End Try

    End Sub
End Class

Public Class cls_Reception
#Region "Declarations"
    Enum TypeReception
        Vide
        Initialisation
        ReceptionMesures
    End Enum

    Public Property Action As String
    Public Property Params As String
    Public Property Type As TypeReception

#End Region

    Public Sub New(ByVal Result As String)
        Try
            ' Nothing also equals "" here. A string that is neither of these and has no '|' keeps
            ' the default Vide.
            If Result = "" Then Type = TypeReception.Vide
            If Result = "INIT_DIALOGUE" Then Type = TypeReception.Initialisation

            If Result.Contains("|") Then
                'C'est une reception de mesure
                Type = TypeReception.ReceptionMesures
                If Result.Contains("|") Then
                    Dim tab() As String = Result.Split(Convert.ToChar("|"))
                    ' Only exactly two parts are kept: "3|a#b" gives Action "3" and Params "a#b",
                    ' while "3|a|b" leaves both Nothing.
                    If tab.Length = 2 Then
                        Action = tab(0)
                        Params = tab(1)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Reception", "Constructeur", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    Public Sub ExecuterReception()
        Try
            'Si la fenetre de dessin n'est pas ouverte, alors on ne fait rien!
            If g_Fenetre_General IsNot Nothing Then
                Dim hWND As Integer
                hWND = FindWindow(Nothing, "Multidoc 12")
                Select Case Me.Type
                    Case TypeReception.Initialisation
                        If hWND <> 0 Then
                            g_Fenetre_Demarrage.BS.PostString(hWND, 1792, 0, "INIT_DIALOGUE_OK")
                        End If
                    Case TypeReception.ReceptionMesures
                    Case Else

                End Select

                If Me.Type = TypeReception.ReceptionMesures Then
                    ' Action is a string compared with the number 3, so "3" matches.
                    If Me.Action = 3 AndAlso Not Params = String.Empty Then
                        Dim Ids As String() = Params.Split("#"c)
                        Dim IdsFinaux As New List(Of Guid)
                        For Each uneId In Ids
                            ' Empty pieces are skipped and repeats dropped in first-seen order,
                            ' e.g. "a#b#a#" gives [a, b]. An id that Guid.Parse rejects jumps to
                            ' the catch before OrdresDeMultidoc is called.
                            If uneId <> "" Then
                                If Not IdsFinaux.Contains(Guid.Parse(uneId)) Then
                                    IdsFinaux.Add(Guid.Parse(uneId))
                                End If
                            End If
                        Next
                        g_Fenetre_General.OrdresDeMultidoc(IdsFinaux)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Reception", "ExecuterReception", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

End Class

''' <summary>
''' Fills one evolution from the Type, Titre and Libelle child elements of an XML node; any
''' conversion error is swallowed, leaving the remaining properties unset.
''' </summary>
Public Class cls_Evolution
    Public Property Type As Integer
    Public Property Titre As String
    Public Property Libelle As String


    Public Sub New(evol As XElement)
        Try
            If evol.HasElements Then
                Type = evol.Element("Type")
                Titre = evol.Element("Titre")
                Libelle = evol.Element("Libelle")
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class

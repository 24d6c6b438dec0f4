Imports System.Collections.Generic

Public Class Pages
    'Stocke une liste de pages PDF.
    Public Property MesPages As List(Of PagePDF)
    Public Sub New()
        ' Starts empty, so callers can add pages without checking for Nothing.
        MesPages = New List(Of PagePDF)
    End Sub
End Class

Public Class PagePDF
    Public Property NumeroPage As Integer 'Numéro de la page
    Public Property Thumb As Image 'Miniature de la page
    '20200109 MODIF 1.7.0.14 Ajout propriété pour masquer la page dans l'import Cible
    Public Property Importer As Boolean

    Public Sub New(num As Integer, img As Image)
        Try
            NumeroPage = num
            Thumb = img
            ' Every new page starts excluded from the import until the user selects it.
            Importer = False
        Catch ex As Exception
        End Try
    End Sub
End Class

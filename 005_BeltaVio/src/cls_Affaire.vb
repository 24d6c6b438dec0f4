''' <summary>
''' Une affaire de la liste des affaires récentes : nom affiché, chemin du fichier .plex et
''' épinglage (les affaires épinglées se trient en tête de liste).
''' </summary>
Public Class cls_Affaire

    Public Property Nom As String
    Public Property Path As String
    Public Property Epingle As Boolean

    Public Sub New(ByVal nom As String, ByVal path As String, ByVal epingle As Boolean)
        Me.Nom = nom
        Me.Path = path
        Me.Epingle = epingle
    End Sub

End Class

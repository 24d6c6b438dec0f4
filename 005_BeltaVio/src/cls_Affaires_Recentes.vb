Imports System.IO

''' <summary>
''' Liste des affaires récentes (la plus récente en tête). Elle est gardée dans
''' AffairesRecentes.conf, à côté de Societe.conf dans le répertoire du programme : le constructeur
''' la charge et Save l'écrit.
''' </summary>
Public Class cls_Affaires_Recentes

    Public Const FIC_AFFAIRES_RECENTES As String = "AffairesRecentes.conf"

    Public Property Affaires As List(Of cls_Affaire)

    Public ReadOnly Property PathFichier As String
        Get
            Return Path.Combine(Application.StartupPath, FIC_AFFAIRES_RECENTES)
        End Get
    End Property

    ''' <summary>
    ''' Charge la liste enregistrée. Sans fichier, ou avec un fichier illisible, la liste reste vide.
    ''' </summary>
    Public Sub New()
        Try
            Affaires = New List(Of cls_Affaire)
            If File.Exists(PathFichier) Then
                Dim eltRacine As XElement = XDocument.Load(PathFichier).Element("AffairesRecentes")
                If eltRacine IsNot Nothing Then
                    For Each elt As XElement In eltRacine.Elements("Affaire")
                        Affaires.Add(New cls_Affaire(CType(elt.Element("Nom"), String), CType(elt.Element("Path"), String), CType(elt.Element("Epingle"), Boolean)))
                    Next
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Ecrit la liste, dans son ordre, en remplaçant le fichier précédent.
    ''' </summary>
    Public Sub Save()
        Try
            Dim xmlAffaires As New XDocument(New XElement("AffairesRecentes", From A As cls_Affaire In Affaires Select New XElement("Affaire", New XElement("Nom", A.Nom), New XElement("Path", A.Path), New XElement("Epingle", A.Epingle))))
            xmlAffaires.Save(PathFichier)
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Affaires_Recentes", "Save", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

End Class

Public Class cls_MAJ
    Public Property Version As String
    Public Property DateMAJ As DateTime
    Public Property Evolutions As List(Of cls_Evolution)

    Public Sub New(maj As XElement)
        Try
            Evolutions = New List(Of cls_Evolution)
            If maj.HasElements Then
                Version = maj.Element("Version")
                ' DateTime.Parse uses the current culture; if it throws, Evolutions stays the
                ' empty list created above.
                DateMAJ = DateTime.Parse(maj.Element("Date"))
                Dim nodes = maj.Element("Elements").Nodes
                For Each node In nodes
                    Dim evol As XElement = XElement.Parse(node.ToString)
                    Evolutions.Add(New cls_Evolution(evol))
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class

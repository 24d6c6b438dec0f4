Public Class cls_MAJ
    Public Property Version As String
    Public Property DateMAJ As DateTime
    Public Property Evolutions As List(Of cls_Evolution)

    Public Sub New(maj As XElement)
        Try
            Evolutions = New List(Of cls_Evolution)
            If maj.HasElements Then
                Version = maj.Element("Version")
                ' The date is read with the current culture, then the invariant culture; if neither
                ' parses it, DateMAJ keeps its default value and the evolutions are still read.
                Dim dateLue As DateTime
                If DateTime.TryParse(CStr(maj.Element("Date")), dateLue) OrElse DateTime.TryParse(CStr(maj.Element("Date")), Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dateLue) Then
                    DateMAJ = dateLue
                End If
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

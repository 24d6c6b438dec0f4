''' <summary>
''' Loads an update history from an XML file, turning each child node of Historique/Majs into a
''' cls_MAJ and placing Index on the last one, so three updates give Index 2, CanNext False and
''' CanPrev True. Index is the cursor that CanPrev, CanNext, MajEnCours, GetSource and the two GoTo
''' methods share. GoToNext and GoToPrev move it by one only when that neighbour exists: an
''' out-of-range access throws, is caught, and leaves Index unchanged. Load errors are swallowed,
''' leaving MAJs empty or holding the updates read so far.
''' </summary>
Public Class cls_Historique
    Public Property MAJs As List(Of cls_MAJ)
    Public Property Index As Integer

    Public ReadOnly Property CanPrev As Boolean
        Get
            Return Me.Index > 0
        End Get
    End Property
    Public ReadOnly Property CanNext As Boolean
        Get
            Return Me.Index < MAJs.Count - 1
        End Get
    End Property
    Public ReadOnly Property MajEnCours As cls_MAJ
        Get
            Return MAJs(Index)
        End Get
    End Property


    Public Sub New(path As String)

        Try
            MAJs = New List(Of cls_MAJ)
            Dim source As XElement = XDocument.Load(path).Element("Historique")
            If source.HasElements Then
                Dim nodes = source.Element("Majs").Nodes
                For Each node In nodes
                    Dim elem As XElement = XElement.Parse(node.ToString)
                    Me.MAJs.Add(New cls_MAJ(elem))
                Next
            End If

            Me.Index = MAJs.Count - 1

        Catch ex As Exception

        End Try
    End Sub

    Public Function GetSource() As List(Of cls_Evolution)
        Try
            If MAJs(Index) IsNot Nothing Then
                Return MAJs(Index).Evolutions
            Else : Return Nothing
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Sub GoToNext()
        Try
            If MAJs(Index + 1) IsNot Nothing Then
                Index += 1
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub GoToPrev()
        Try
            If Me.MAJs(Index - 1) IsNot Nothing Then
                Index -= 1
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class

Imports System.Collections.Generic
Imports System.Xml.Linq
Public Class cls_GoBack
    Property Index As Integer
    Property Taille As Integer
    ''' <summary>
    ''' Snapshots in the order they were recorded; Index points at the current one, and -1 means
    ''' nothing has been recorded yet.
    ''' </summary>
    Property Versions As List(Of XElement)

    Public ReadOnly Property CanUndo As Boolean
        Get
            ' The first snapshot is the baseline, so undo needs at least two recorded versions,
            ' with Index 1 or higher.
            Return Index > 0
        End Get
    End Property

    Public ReadOnly Property LibelleUndo As String
        Get
            Dim [lib] As String = "Aucune action à annuler."
            ' The current version's label names the action that produced it, which is the action
            ' an undo would reverse.
            If Me.CanUndo Then [lib] = Me.Versions(Index).Attribute("Libelle").Value
            Return [lib]
        End Get
    End Property

    Public ReadOnly Property CanRedo As Boolean
        Get
            Return Index < Versions.Count - 1
        End Get
    End Property

    Public ReadOnly Property LibelleRedo As String
        Get
            Dim [lib] As String = "Aucune action à rétablir."
            If Me.CanRedo Then [lib] = Me.Versions(Index + 1).Attribute("Libelle").Value
            Return [lib]
        End Get
    End Property

    Public Sub New()
        Try
            Versions = New List(Of XElement)
            Index = -1
            Taille = 50
        Catch ex As Exception
        End Try
    End Sub

    Public Sub Update(calques As XElement, libelle As String, ids As String)
        Try
            ' Recording after some undos discards every version after Index: with Count 5 and
            ' Index 2, versions 3 and 4 are dropped.
            If Index <> Versions.Count - 1 Then Versions.RemoveRange(Index + 1, Versions.Count - Index - 1)
            ' The trim runs before the add, so with Taille 50 a list of 51 drops its oldest entry
            ' and returns to 51 after the add.
            If Versions.Count > Taille Then Versions.RemoveAt(0)
            ' Each snapshot stores the action label as an attribute, the selected ids as a
            ' Selection child, then the layer element itself.
            Dim v As New XElement("Version", _
                                  New XAttribute("Libelle", libelle),
                                  New XElement("Selection", ids),
                                  calques)
            Versions.Add(v)
            Index = Versions.Count - 1
        Catch ex As Exception
        End Try
    End Sub

    Friend Function GetRedo() As XElement
        Try
            ' Index moves before the lookup, so the returned element becomes the new current
            ' version.
            Index += 1
            Return Versions(Index)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Friend Function GetUndo() As XElement
        Try
            Index -= 1
            Return Versions(Index)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
End Class

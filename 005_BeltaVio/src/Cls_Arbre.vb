' Builds and maintains a flat list of tree nodes, each linked to its parent by ID, that lays out a
' plan's calques, their mesures and those mesures' shapes for a DevExpress TreeList. The
' constructor fills the list from a plan in depth-first order with sequential IDs. AjouterNoeud
' and SupprimerNoeud then keep the list in step as single shapes come and go, creating or dropping
' the calque and mesure levels above them. New IDs come from GetMaxId, so nodes must stay appended
' in ascending ID order.
Imports DevExpress.XtraTreeList

Public Class cls_Arbre

#Region "Enum"

    Public Enum TypeArbre
        Affaire
        Plan
    End Enum

#End Region

#Region "Proprietes"

    Public Property Type As TypeArbre

    ''' <summary>
    ''' Roots are calque nodes with ParentID -1, mesure nodes point at a calque node's ID, and shape
    ''' nodes point at a mesure node's ID.
    ''' </summary>
    Public Property Noeuds As List(Of cls_Noeud)

    Public Property Tree As TreeList

#End Region

#Region "Constructeur"

    Public Sub New(Plan As cls_Plan, _Tree As TreeList)
        Try
            Me.Type = TypeArbre.Plan
            Me.Tree = _Tree
            ArbreFromPlan(Plan)
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, "Constructeur", "cls_Arbre", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Gives every node the next integer ID while walking calque, then mesure, then shape. A first
    ''' calque with one mesure holding two of its shapes gives 1 (calque, parent -1), 2 (mesure,
    ''' parent 1), and 3 and 4 (shapes, parent 2), and the next calque gets 5.
    ''' </summary>
    Private Sub ArbreFromPlan(p As cls_Plan)
        Try
            Dim tempList As List(Of cls_Noeud) = New List(Of cls_Noeud)
            Dim idNode As Integer = 0
            For Each c As cls_Calque In p.Calques
                idNode += 1
                Dim ideCalc As Integer = idNode
                tempList.Add(New cls_Noeud(ideCalc, -1, c))
                For Each m As cls_Mesure In c.GetMesures
                    idNode += 1
                    Dim idMes As Integer = idNode
                    tempList.Add(New cls_Noeud(idMes, ideCalc, m, c))
                    For Each s As cls_Forme In m.Shapes
                        ' A shape of this mesure that lies in another calque gets no node here, so
                        ' each branch lists only its own calque's shapes.
                        If c.Formes.Contains(s) Then
                            idNode += 1
                            tempList.Add(New cls_Noeud(idNode, idMes, s))
                        End If
                    Next
                Next
            Next
            ' Assigned only after the whole walk, so an exception partway through leaves Noeuds as
            ' it was rather than half built.
            Noeuds = tempList
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, "ArbreFromPlan", "cls_Arbre", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

#End Region

#Region "Fonctions"

    ''' <summary>
    ''' Creates only the missing levels of the calque, mesure and shape path. GetMaxId is read again
    ''' after each Add, so if the last ID is 7, a new calque, mesure and shape get 8, 9 and 10.
    ''' </summary>
    Public Sub AjouterNoeud(forme As cls_Forme, calque As cls_Calque, focusNode As Boolean)
        Try

            Dim nodeCalc As cls_Noeud = GetNoeud(calque)

            'Test si calque existe dans l'arbre
            If nodeCalc Is Nothing Then
                'Si inexistant -> creation du calque et de la mesure correspondante et ajout des nodes correspondants
                'Ajout du calque
                nodeCalc = New cls_Noeud(GetMaxId() + 1, -1, calque)
                Noeuds.Add(nodeCalc)
                'Ajout de la mesure
                Dim nodeMes As cls_Noeud = New cls_Noeud(GetMaxId() + 1, nodeCalc.ID, forme.MesureParent, calque)
                Noeuds.Add(nodeMes)
                'Ajout de la forme
                Dim nodeForme As cls_Noeud = New cls_Noeud(GetMaxId() + 1, nodeMes.ID, forme)
                Noeuds.Add(nodeForme)
            Else
                'Si Calque existant 
                'Test si mesure existe dans la branche du calque
                Dim nodeMes As cls_Noeud = GetNoeud(forme.MesureParent, nodeCalc.ID)
                If nodeMes Is Nothing Then
                    'Si inexistante => creer la mesure et la forme  puis les ajouter
                    nodeMes = New cls_Noeud(GetMaxId() + 1, nodeCalc.ID, forme.MesureParent, calque)
                    Noeuds.Add(nodeMes)
                    'ajout de leur forme
                    Dim nodeForme As cls_Noeud = New cls_Noeud(GetMaxId() + 1, nodeMes.ID, forme)
                    Noeuds.Add(nodeForme)
                Else
                    'Sinon => juste ajouter la forme avec l'id de la mesure
                    Dim nodeForme As cls_Noeud = New cls_Noeud(GetMaxId() + 1, nodeMes.ID, forme)
                    Noeuds.Add(nodeForme)
                End If
            End If
            ' RefreshDataSource runs first so the control holds the new rows. FindNodeByID is
            ' given the new node's position in Noeuds (Count - 1), not its ID property.
            If focusNode Then
                Tree.RefreshDataSource()
                Tree.FocusedNode = Tree.FindNodeByID(Noeuds.IndexOf(Noeuds.Last))
            End If
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, "AjouterNoeud", "cls_Arbre", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the shape's node, then its mesure node once no other shape remains under it. The
    ''' calque node stays in place either way.
    ''' </summary>
    Public Sub SupprimerNoeud(forme As cls_Forme)
        Try
            Dim nodeForme As cls_Noeud = GetNoeud(forme)
            If nodeForme IsNot Nothing Then
                Dim mesId As Integer = nodeForme.ParentID
                Noeuds.Remove(nodeForme)
                nodeForme = Nothing
                Dim nodeMes As cls_Noeud = GetNodeFromId(mesId)
                If nodeMes IsNot Nothing Then
                    If PossedeEnfants(nodeMes) = False Then
                        Dim calcId As Integer = nodeMes.ParentID
                        Noeuds.Remove(nodeMes)
                        nodeMes = Nothing
                    End If
                End If
            End If
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, "SupprimerNoeud", "cls_Arbre", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Matches the wrapped element by reference and returns the first hit. The default -5 accepts
    ''' any parent; any other value requires that exact ParentID.
    ''' </summary>
    Public Function GetNoeud(obj As Object, Optional _parentID As Integer = -5) As cls_Noeud
        Try
            Dim result As cls_Noeud = Noeuds.FirstOrDefault(Function(node)
                                                                Return If(node.Element Is obj, If(_parentID = -5, True, node.ParentID = _parentID), False)
                                                            End Function)
            Return result
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, "GetNoeud", "cls_Arbre", MessageBoxIcon.Hand, Nothing)
            Return Nothing
        End Try

    End Function

    Public Function GetNodeFromId(_Id As Integer) As cls_Noeud
        Try
            Dim node As cls_Noeud = Noeuds.FirstOrDefault(Function(n) n.ID = _Id)
            Return node
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, "GetNodeFromId", "cls_Arbre", MessageBoxIcon.Hand, Nothing)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns True on error, so SupprimerNoeud keeps the parent rather than deleting it.
    ''' </summary>
    Public Function PossedeEnfants(ParentNode As cls_Noeud) As Boolean
        Try
            Dim has As Boolean = Noeuds.Any(Function(node) node.ParentID = ParentNode.ID)
            Return has
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, "PossedeEnfants", "cls_Arbre", MessageBoxIcon.Hand, Nothing)
            Return True
        End Try

    End Function

    Public Function GetChildNodes(ParentNode As cls_Noeud) As List(Of cls_Noeud)
        Try
            Dim child As List(Of cls_Noeud) = Noeuds.FindAll(Function(node) node.ParentID = ParentNode.ID)
            Return child
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, "GetChildNodes", "cls_Arbre", MessageBoxIcon.Hand, Nothing)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Takes the last element's ID, not a true maximum. An empty or unset list throws, the
    ''' exception is swallowed and 0 is returned, so the first node added gets ID 1.
    ''' </summary>
    Public Function GetMaxId() As Integer
        Try
            Return Noeuds.Last().ID
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Removes only the calque's own node. Its mesure and shape nodes are not touched here.
    ''' </summary>
    Public Sub SupprimerCalque(calque As cls_Calque)
        Try
            Dim nodeCalc As cls_Noeud = GetNoeud(calque)
            If nodeCalc IsNot Nothing Then
                Noeuds.Remove(nodeCalc)
            End If
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, "SupprimerCalque", "cls_Arbre", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

#End Region
End Class

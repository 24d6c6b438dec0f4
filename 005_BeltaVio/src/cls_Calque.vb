''' <summary>
''' Holds one named drawing layer as an ordered list of shapes. The layer is built either empty or
''' from a Calque XML element, whose Formes children become cls_Polygone, cls_Contour, cls_Segment
''' or cls_Tampon objects. ToXML writes the same layout back, so a loaded layer keeps its attributes
''' and recognised shapes when saved again. Totals, detail strings and id or label lists are
''' computed on demand by walking Formes in order, and drawing and view updates are forwarded to
''' each shape. Delete leaves Formes as Nothing, so it must be the last call made on a layer.
''' </summary>
Public Class cls_Calque

    Public Property Nom As String
    Public Property Formes As List(Of cls_Forme)
    ''' <summary>
    ''' Throws once Delete has set Formes to Nothing.
    ''' </summary>
    Public ReadOnly Property NbTraces As Integer
        Get
            Return Formes.Count
        End Get
    End Property
    Public Property Visible As Boolean
    Public Property ActiveCalque As Boolean
    Public ReadOnly Property ToXML As XElement
        Get
            Try

                ' Each shape contributes its own ToXML in list order, giving the layout the XML
                ' constructor reads back. If any shape's ToXML throws, the whole layer yields
                ' Nothing rather than a partial element.
                Return <Calque
                           Nom=<%= Me.Nom %>
                           Visible=<%= Visible %>
                           ActiveCalque=<%= ActiveCalque %>>
                           <Formes>
                               <%= From shape As cls_Forme In Formes
                                       Select FormeXML = shape.ToXML
                               %>
                           </Formes>
                       </Calque>

            Catch ex As Exception
                Return Nothing
            End Try

        End Get
    End Property

#Region "Proprietes"

    ''' <summary>
    ''' Retourne la liste de toutes les mesures pour ce calque
    ''' </summary>
    Public ReadOnly Property GetMesures As List(Of cls_Mesure)
        Get
            ' Gives Nothing rather than an empty list when Formes is Nothing, as after Delete.
            If Me.Formes IsNot Nothing Then
                'On crée une liste de mesures, qu'on originellement vide
                Dim MesListe As New List(Of cls_Mesure)

                'on parcourt chaque forme et on n'ajoute que les mesures uniques
                For Each uneForme As cls_Forme In Me.Formes
                    ' Contains uses the equality of cls_Mesure, and the order is that of first
                    ' appearance, e.g. shapes with measures A, B, A give [A, B].
                    If Not MesListe.Contains(uneForme.MesureParent) Then
                        MesListe.Add(uneForme.MesureParent)
                    End If
                Next

                Return MesListe
            Else
                Return Nothing
            End If
        End Get
    End Property
    Public ReadOnly Property SurfaceGlobale As Single
        Get
            Dim resultat As Single = 0
            For Each uneForme As cls_Forme In Formes
                ' A plain sum, so an empty layer gives 0.
                resultat += uneForme.FormeSurface
            Next
            Return resultat
        End Get
    End Property
    Public ReadOnly Property PerimetreGlobal As Single
        Get
            Dim resultat As Single = 0
            For Each uneForme As cls_Forme In Formes
                resultat += uneForme.FormePerimetre
            Next
            Return resultat
        End Get
    End Property
    Public ReadOnly Property DetailSurfaceGlobale As String
        Get
            Dim resultat As String = "("
            For Each uneForme As cls_Forme In Formes
                ' A plus goes before every shape except the first, so details "2x3" and "4x5" give
                ' "(2x3+4x5)", and an empty layer gives "()".
                If uneForme IsNot Formes.First Then resultat += "+"
                resultat += uneForme.FormeDetailSurface
            Next
            Return resultat & ")"
        End Get
    End Property
    Public ReadOnly Property DetailPerimetreGlobal As String
        Get
            Dim resultat As String = "("
            For Each uneForme As cls_Forme In Formes
                If uneForme IsNot Formes.First Then resultat += "+"
                resultat += uneForme.FormeDetailPerimetre
            Next
            Return resultat & ")"
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Attributes are read only when the element has some. Shapes are read only when it has child
    ''' elements, and then a Formes child is expected.
    ''' </summary>
    Public Sub New(ByVal MonCalque As XElement)
        Try
            ' Created first so the layer still has a list if reading fails and the catch is
            ' reached.
            Formes = New List(Of cls_Forme)

            If MonCalque.HasAttributes Then

                Nom = MonCalque.Attribute("Nom")

                Visible = MonCalque.Attribute("Visible")
                ActiveCalque = MonCalque.Attribute("ActiveCalque")

            End If

            'On parcourt les différentes formes du calque
            If MonCalque.HasElements Then

                Dim allChildLevels = MonCalque.Element("Formes").Nodes
                For Each Child In allChildLevels
                    ' Each node is re-parsed from its text into a standalone XElement for the
                    ' shape constructor.
                    Dim MaForme As XElement = XElement.Parse(Child.ToString)
                    ' Any element name other than the four below is skipped without error.
                    Select Case MaForme.Name

                        'Si on détecte un polygone...
                        Case "Polygone"
                            Dim MyPolygone As New cls_Polygone(MaForme)
                            Me.Formes.Add(MyPolygone)

                        'Si on détecte un contour...
                        Case "Contour"
                            Dim MyContour As New cls_Contour(MaForme)
                            Me.Formes.Add(MyContour)

                        'Si on détecte un segment...
                        Case "Segment"
                            Dim MySegment As New cls_Segment(MaForme)
                            Me.Formes.Add(MySegment)

                        'Si on détecte un Tampon...
                        Case "Tampon"
                            Dim MyTampon As New cls_Tampon(MaForme)
                            Me.Formes.Add(MyTampon)

                    End Select
                Next

            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Calque", "Constructeur", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Empty visible layer, with ActiveCalque False and Nom Nothing.
    ''' </summary>
    Public Sub New()
        Try
            Formes = New List(Of cls_Forme)
            Visible = True
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Calque", "Constructeur", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Dessine toutes les formes du calque
    ''' </summary>
    ''' <param name="g">Support de dessin</param>
    Public Sub Draw(ByVal g As Graphics)

        Try

            Dim MaForme As cls_Forme

            For Each MaForme In Formes
                ' Exceptions are swallowed, so a shape that throws ends drawing of the later
                ' shapes without any message.
                MaForme.Draw(g, True, False)
            Next

        Catch ex As Exception

        End Try
    End Sub
    Public Sub DrawDoc(ByVal g As Graphics, ByRef p As cls_Plan)

        Try

            Dim MaForme As cls_Forme

            For Each MaForme In Formes
                MaForme.DrawDoc(g, p)
            Next

        Catch ex As Exception

        End Try
    End Sub

    Public Sub Delete()
        Try
            'Pour chaque forme, on la supprime
            For Each uneForme As cls_Forme In Me.Formes
                ' Each shape gets its own Delete before the list itself is dropped.
                uneForme.Delete()
            Next

            'On supprime toute trace encore existante
            Formes.Clear()
            ' From here on, GetMesures returns Nothing and members that count or iterate Formes
            ' fail.
            Formes = Nothing
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Calque", "Delete", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    Public Sub ModifierSelonVue()
        Try
            For Each uneForme As cls_Forme In Me.Formes
                uneForme.ModifierSelonVue()
            Next
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Calque", "ModifierSelonVue", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    Public Function GetFormeById(ByVal id As Guid) As cls_Forme
        Try
            ' Returns the first shape with that id, or Nothing when none matches.
            Return Me.Formes.Find(Function(x) x.FormeID = id)
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Calque", "GetFormeById", MessageBoxIcon.Error, Nothing)
            Return Nothing
        End Try
    End Function

    Public Function GetAllId() As String
        Try
            Dim temp As String = ""
            For Each uneForme As cls_Forme In Me.Formes
                temp += uneForme.FormeID.ToString
                ' The separator goes only between ids, e.g. "id1#id2", which is the separator
                ' cls_Reception splits incoming ids on.
                If uneForme IsNot Me.Formes.Last Then temp += "#"
            Next
            Return temp
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Calque", "GetAllId", MessageBoxIcon.Error, Nothing)
            Return ""
        End Try
    End Function

    Public Function GetAllLibelles() As String
        Try
            Dim temp As String = ""
            For Each uneForme As cls_Forme In Me.Formes
                ' Pipes at both ends of each description are trimmed ('|' is the field separator
                ' of cls_Envoi.Chaine), and labels are joined with " - ".
                temp += uneForme.Description.Trim("|"c)
                If uneForme IsNot Me.Formes.Last Then temp += " - "
            Next
            Return temp
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Calque", "GetAllLibelles", MessageBoxIcon.Error, Nothing)
            Return ""
        End Try
    End Function

End Class

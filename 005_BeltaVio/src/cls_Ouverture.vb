''' <summary>
''' Models an opening: a span between two points of a parent cls_Contour, with a length in document
''' pixels and in metres through the contour's scale. It is saved as Ouverture with Debut and Fin
''' children. When loaded, the stored points are matched by document coordinates to the contour's
''' own point objects, so the endpoints are shared with the contour. Points checks both endpoints by
''' reference, in either order.
''' </summary>
Public Class cls_Ouverture

    Private _p_Debut As cls_Point

    Property p_Debut() As cls_Point
        Get
            Return Me._p_Debut
        End Get

        Set(ByVal value As cls_Point)
            Me._p_Debut = value
        End Set
    End Property

    Private _p_Fin As cls_Point

    Property p_Fin() As cls_Point
        Get
            Return Me._p_Fin
        End Get

        Set(ByVal value As cls_Point)
            Me._p_Fin = value
        End Set
    End Property


    Private _Contour As cls_Contour

    Property Contour() As cls_Contour
        Get
            Return Me._Contour
        End Get

        Set(ByVal value As cls_Contour)
            Me._Contour = value
        End Set
    End Property
    ReadOnly Property Echelle() As cls_Echelle
        Get
            Return Contour.Echelle
        End Get
    End Property
    ReadOnly Property DistancePx() As Single
        Get
            ' Measured in document coordinates, so the length does not depend on the current view.
            Return DistanceBetweenPoints(New Point(p_Debut.x_Position_Document, p_Debut.y_Position_Document), New Point(p_Fin.x_Position_Document, p_Fin.y_Position_Document))
        End Get
    End Property
    ReadOnly Property DistanceReelle() As Single
        Get
            ' Returns 0 when the contour has no scale.
            If Not Echelle Is Nothing Then Return Echelle.ConvertToMetres(DistancePx) Else Return 0
        End Get
    End Property
    ReadOnly Property ToXML() As XElement
        Get
            Try
                Return New XElement("Ouverture", New XElement("Debut", p_Debut.ToXML), New XElement("Fin", p_Fin.ToXML))
            Catch ex As Exception

                Return Nothing
            End Try
        End Get
    End Property
    Public Sub New(ByVal c As cls_Contour, ByVal p1 As cls_Point, ByVal p2 As cls_Point)
        Try
            Contour = c
            p_Debut = p1
            p_Fin = p2
        Catch ex As Exception

            MessageErreur(ex.Message, "cls_Ouverture", "Constructeur")

        End Try

    End Sub
    Public Sub New(ByVal c As cls_Contour, ByVal ouverture As XElement)

        Try
            Contour = c
            If ouverture.HasElements Then


                ' These parsed points serve only for their coordinates; the fields are set to
                ' matching instances already in Contour.MesPts, which must be loaded first.
                Dim p1 As New cls_Point(ouverture.Element("Debut").Element("Point"))
                Dim p2 As New cls_Point(ouverture.Element("Fin").Element("Point"))
                For Each Pt As cls_Point In Contour.MesPts
                    ' Matching needs exact coordinate equality; if no point matches, the endpoint
                    ' stays Nothing. Because of ElseIf, a contour point equal to both ends sets
                    ' only p_Debut.
                    If Pt.x_Position_Document = p1.x_Position_Document AndAlso Pt.y_Position_Document = p1.y_Position_Document Then
                        p_Debut = Pt
                    ElseIf Pt.x_Position_Document = p2.x_Position_Document AndAlso Pt.y_Position_Document = p2.y_Position_Document Then
                        p_Fin = Pt
                    End If

                Next

            End If

        Catch ex As Exception

            MessageErreur(ex.Message, "cls_Ouverture", "Constructeur")

        End Try

    End Sub
    Public Function Points(ByVal p1 As cls_Point, ByVal p2 As cls_Point) As Boolean

        Try
            ' And binds tighter than Or, so this is (Debut=p1 and Fin=p2) or (Debut=p2 and
            ' Fin=p1). Identity is compared, so a copy with equal coordinates does not match.
            Return p_Debut Is p1 And p_Fin Is p2 Or p_Debut Is p2 And p_Fin Is p1
        Catch ex As Exception

            MessageErreur(ex.Message, "cls_Ouverture", "Points")
            Return False
        End Try

    End Function
End Class

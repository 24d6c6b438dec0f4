''' <summary>
''' Models a deduction: a polygon of points inside a parent cls_Polygone, whose scale turns pixel
''' lengths and areas into metres. Points are read from and written to XML as
''' Deduction/Points/Point. Draw works in two modes. When selected, it hatches the shape, labels the
''' sides and the area, and circles the first point while tracing. Otherwise it appends the outline
''' to the caller's path and strokes it in the parent's contour colour. The mouse handlers share
''' blnClick, blnMove and the previous cursor position, so OnMouseDown must come before OnMouseMove,
''' and OnMouseUp resets the drag.
''' </summary>
Public Class cls_Deduction

    Private _Polygone As cls_Polygone

    Property Polygone() As cls_Polygone
        Get
            Return Me._Polygone
        End Get

        Set(ByVal value As cls_Polygone)
            Me._Polygone = value
        End Set
    End Property

    ReadOnly Property Echelle() As cls_Echelle
        Get
            Return Polygone.Echelle
        End Get
    End Property

    Private _MesPts As List(Of cls_Point)

    Property MesPts() As List(Of cls_Point)
        Get
            Return Me._MesPts
        End Get

        Set(ByVal value As List(Of cls_Point))
            Me._MesPts = value
        End Set
    End Property
    ''' <summary>
    ''' Passes the points to PolygonArea and converts the pixel area to square metres. Returns 0
    ''' when the parent polygon has no scale; Echelle itself fails if Polygone is Nothing.
    ''' </summary>
    ReadOnly Property Surface As Single
        Get
            If Not Echelle Is Nothing Then
                Return Echelle.ConvertSurfacePixel_Carres_To_Metres_Carres(PolygonArea(MesPts.ToArray()))
            Else
                Return 0
            End If
        End Get
    End Property
    ReadOnly Property ToXML() As XElement
        Get
            Try
                ' Each point serialises itself under a single Points element; any exception, such
                ' as MesPts being Nothing, makes the property return Nothing, so callers must
                ' check.
                Return New XElement("Deduction", New XElement("Points", From pt As cls_Point In MesPts Select PtXML = pt.ToXML _
                                                    ))
            Catch ex As Exception

                Return Nothing

            End Try
        End Get
    End Property
    ''' <summary>
    ''' Centroid of the points, used by Draw to place the area label.
    ''' </summary>
    ReadOnly Property Middle() As Point
        Get
            Return FindCentroid(MesPts.ToArray)
        End Get
    End Property
    Sub New(ByVal surf As cls_Polygone)

        Try
            Polygone = surf
            MesPts = New List(Of cls_Point)
        Catch ex As Exception

            MessageErreur(ex.Message, "cls_Deduction", "Constructeur")

        End Try

    End Sub
    ''' <summary>
    ''' Only Points/Point children are read. An element with no children leaves an empty list; a
    ''' missing Points element raises inside the Try, is reported, and keeps whatever points were
    ''' added so far.
    ''' </summary>
    Public Sub New(surf As cls_Polygone, ByVal MaDeduction As XElement)

        Try
            Polygone = surf
            MesPts = New List(Of cls_Point)

            If MaDeduction.HasElements Then

                Dim MesPoints As IEnumerable(Of XElement) = MaDeduction.Element("Points").Elements("Point")
                For Each pt As XElement In MesPoints

                    MesPts.Add(New cls_Point(pt))

                Next
            End If

        Catch ex As Exception

            MessageErreur(ex.Message, "cls_Deduction", "Constructeur")

        End Try

    End Sub

#Region "Affichage"

    Public Sub Draw(g As Graphics, EnSelection As Boolean, Optional PolygoneGp As System.Drawing.Drawing2D.GraphicsPath = Nothing)

        Try

            If EnSelection Then

                ' Screen points are appended in list order and CloseFigure joins the last one back
                ' to the first, so the list order defines the outline.
                Using gpDeduction As New System.Drawing.Drawing2D.GraphicsPath()

                    For Each pt As cls_Point In MesPts

                        gpDeduction.AddLines({pt.Pt})

                    Next

                    gpDeduction.CloseFigure()
                    Dim pattern As Single() = {1F, 3F, 1F}

                    Using pen As New Pen(Color.Black, 1F), brush As New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.BackwardDiagonal, Color.Black, Color.Transparent)
                        pen.DashPattern = pattern
                        g.DrawPath(pen, gpDeduction)
                        g.FillPath(brush, gpDeduction)
                    End Using
                End Using
                Dim MesLegendes As New List(Of cls_Legende)
                Dim texte As String = ""
                ' Side lengths use document coordinates, not screen ones, so the shown metres do
                ' not change with zoom; they are rounded to g_Options.Calcul.Precision decimals.
                For i As Integer = 0 To MesPts.Count - 2

                    If Not Echelle Is Nothing Then
                        texte = Math.Round(Echelle.ConvertToMetres(DistanceBetweenPoints(New Point(MesPts(i).x_Position_Document, MesPts(i).y_Position_Document), New Point(MesPts(i + 1).x_Position_Document, MesPts(i + 1).y_Position_Document))), g_Options.Calcul.Precision) & " m"
                    Else
                        texte = "?"
                    End If

                    Dim L1 As New cls_Legende(texte, MilieuSegment(MesPts(i).Pt, MesPts(i + 1).Pt), GetAngleDegrees_Droite(MesPts(i).Pt.X, MesPts(i).Pt.Y, MesPts(i + 1).Pt.X, MesPts(i + 1).Pt.Y), False)
                    ' A label is kept only if its width plus a 10 px margin fits along the
                    ' on-screen side, e.g. a 40 px label needs a side longer than 50 px.
                    If L1.Width + 10 < DistanceBetweenPoints(MesPts(i).Pt, MesPts(i + 1).Pt) Then
                        MesLegendes.Add(L1)
                    End If
                Next
                ' The closing side from the last point to the first is labelled only with three or
                ' more points; with two it would repeat the single side.
                If MesPts.Count > 2 Then
                    If Not Echelle Is Nothing Then
                        texte = Math.Round(Echelle.ConvertToMetres(DistanceBetweenPoints(New Point(MesPts(0).x_Position_Document, MesPts(0).y_Position_Document), New Point(MesPts(MesPts.Count - 1).x_Position_Document, MesPts(MesPts.Count - 1).y_Position_Document))), g_Options.Calcul.Precision) & " m"
                    Else
                        texte = "?"
                    End If

                    Dim L1 As New cls_Legende(texte, MilieuSegment(MesPts(0).Pt, MesPts(MesPts.Count - 1).Pt), GetAngleDegrees_Droite(MesPts(0).Pt.X, MesPts(0).Pt.Y, MesPts(MesPts.Count - 1).Pt.X, MesPts(MesPts.Count - 1).Pt.Y), False)
                    If L1.Width + 10 < DistanceBetweenPoints(MesPts(0).Pt, MesPts(MesPts.Count - 1).Pt) Then
                        MesLegendes.Add(L1)
                    End If
                End If

                Dim SurfaceMetreCarre As String = Math.Round(Surface, g_Options.Calcul.Precision) & " m²"

                ' The area label is added only for a real polygon of three or more points, at the
                ' centroid with no rotation.
                If MesPts.Count > 2 Then MesLegendes.Add(New cls_Legende("Surface : " & vbCrLf & SurfaceMetreCarre, Middle, 0, True))
                For Each l As cls_Legende In MesLegendes

                    l.Draw(g)

                Next
                For Each Pt As cls_Point In MesPts

                    ' The first point gets a distinct drawing flag, except in EditDeduction mode.
                    Pt.Draw(g, Pt Is MesPts.First AndAlso Not g_ModeDessin = ModeDessin.EditDeduction)

                Next
                If Not g_Deduction_InDrawing Is Nothing AndAlso g_Deduction_InDrawing Is Me AndAlso Not g_Point_Tracage_Deduction Is Nothing Then
                    ' While this deduction is being traced with at least three points, a cursor
                    ' within 16 px of the first point shows a 24 px circle around it, marking
                    ' where the shape will close.
                    If MesPts.Count > 2 AndAlso DistanceBetweenPoints(MesPts.First.Pt, g_Point_Tracage_Deduction.Pt) < 16 Then

                        Using gpSelect As New Drawing2D.GraphicsPath()
                            gpSelect.AddEllipse(New RectangleF(New Point(MesPts.First.Pt.X - 12, MesPts.First.Pt.Y - 12), New Size(24, 24)))
                            Using pen As New Pen(Color.Black)
                                g.DrawPath(pen, gpSelect)
                            End Using
                        End Using
                    End If

                End If
            Else
                ' Unselected mode requires PolygoneGp; if it is Nothing the call fails and the
                ' error is reported.
                For Each Pt As cls_Point In MesPts

                    PolygoneGp.AddLines({Pt.Pt})

                Next
                PolygoneGp.CloseFigure()

                ' Alpha and colour come from the parent polygon's SurfaceMere, so the outline
                ' matches the surrounding contour.
                Using pen As New Pen(Color.FromArgb(Polygone.SurfaceMere.Opacity_Contour, Polygone.SurfaceMere.Color_Contour), 1)
                    g.DrawPath(pen, PolygoneGp)
                End Using


            End If

        Catch ex As Exception

            MessageErreur(ex.Message, "cls_Deduction", "Draw")

        End Try

    End Sub

#End Region

#Region "Déplacement"

    ''' <summary>
    ''' Set on every press; blnMove is set only when the press is not on a vertex.
    ''' </summary>
    Private blnClick As Boolean = False

    Private blnMove As Boolean = False

    Private intPrevX As Integer
    Private intPrevY As Integer

    Public Sub OnMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)

        Try
            blnClick = True

            For Each Pt As cls_Point In MesPts

                ' A press on a vertex leaves blnMove False, so the whole shape is not dragged.
                If Pt.Contains(e.Location) Then Exit Sub
            Next

            blnMove = True
            intPrevX = e.X
            intPrevY = e.Y

        Catch ex As Exception

            MessageErreur(ex.Message, "cls_Deduction", "OnMouseDown")

        End Try

    End Sub

    Public Sub OnMouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)

        Try
            If Not blnClick Then Exit Sub
            If blnMove Then
                For Each pt As cls_Point In MesPts
                    ' Each point is shifted by the cursor delta in viewer coordinates, then its
                    ' document position is recomputed, e.g. prev (100,50) and now (104,47) moves
                    ' every point by (+4,-3).
                    pt.Pt = New Point(pt.Coord_X + e.X - intPrevX, pt.Coord_Y + e.Y - intPrevY)
                    g_MonPictureEdit.CoordViewerToDocument(pt.Coord_X, pt.Coord_Y, pt.x_Position_Document, pt.y_Position_Document)

                Next

            End If
            ' Stored on every move while the button is down, so the next delta is measured from
            ' this event.
            intPrevX = e.X
            intPrevY = e.Y
        Catch ex As Exception

            MessageErreur(ex.Message, "cls_Deduction", "OnMouseMove")

        End Try

    End Sub

    Public Sub OnMouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        blnClick = False
        blnMove = False

    End Sub
    ''' <summary>
    ''' Lets every point refresh itself for the current view; errors are reported and stop the loop.
    ''' </summary>
    Public Sub ModifierSelonVue()

        Try
            For Each Pt As cls_Point In MesPts

                Pt.ModifierSelonVue()

            Next
        Catch ex As Exception

            MessageErreur(ex.Message, "cls_Deduction", "ModifierSelonVue")

        End Try

    End Sub

#End Region
    Public Function Contains(pt As Point) As Boolean
        Try

            ' Hit test against the points' polygon; on error it reports the error and returns
            ' False.
            Return PointInPolygon(MesPts.ToArray, pt.X, pt.Y)
        Catch ex As Exception

            MessageErreur(ex.Message, "cls_Deduction", "Contains")
            Contains = False
        End Try
    End Function
End Class

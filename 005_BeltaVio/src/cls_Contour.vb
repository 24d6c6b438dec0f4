' Models an open or closed polyline measurement, stored as an ordered list of points, and turns it
' into lengths, labels, XML, drawings and mouse hit tests. Each segment joins consecutive points,
' and a closing segment from last to first is added only when ContourClos is set. Segments can be
' marked as openings (cls_Ouverture): they are drawn dashed and their length is subtracted from
' the net perimeter. Style comes from the parent cls_Perimetre, and the parent also lists this
' contour as a zone. Document coordinates feed the metre lengths, while viewer coordinates (Pt,
' Coord_X/Y) feed drawing and hit tests.
Imports System.Drawing.Drawing2D
Imports System.Xml.Linq
Imports System.Drawing.Text

Partial Public Class cls_Contour
    Inherits cls_Forme

    ''' <summary>
    ''' Ordered vertices; segment i joins index i to i+1. Insertion order defines the shape, so
    ''' InsererPoint inserts at a position instead of appending.
    ''' </summary>
    Public Property MesPts As List(Of cls_Point)

    Public ReadOnly Property NombrePoints As Integer
            Get
                Return MesPts.Count
            End Get
        End Property
    ''' <summary>
    ''' Sums each segment's length, converted to metres and rounded to g_Options.Calcul.Precision
    ''' before adding, so the total matches the sum of the displayed labels. For example, segments
    ''' of 3 m and 4 m with a 5 m closing edge give 12 when ContourClos is set, and 7 when it is
    ''' not. Without a scale (Echelle) the result is 0.
    ''' </summary>
    Public ReadOnly Property PerimetreBrut As Single
            Get
                If Echelle IsNot Nothing Then
                    Dim P As Single = 0
                    ' With exactly two points the single first-to-last segment is counted once
                    ' whatever ContourClos says, so a two-point closed contour is not counted
                    ' twice.
                    If MesPts.Count = 2 Then
                        P += Math.Round(Echelle.ConvertToMetres(DistanceBetweenPoints(New Point(MesPts.First.x_Position_Document, MesPts.First.y_Position_Document), New Point(MesPts.Last.x_Position_Document, MesPts.Last.y_Position_Document))), g_Options.Calcul.Precision)
                    Else
                        ' The loop runs from 0 to Count-2, so it does nothing for zero or one
                        ' point.
                        For i As Integer = 0 To MesPts.Count - 2
                            P += Math.Round(Echelle.ConvertToMetres(DistanceBetweenPoints(New Point(MesPts(i).x_Position_Document, MesPts(i).y_Position_Document), New Point(MesPts(i + 1).x_Position_Document, MesPts(i + 1).y_Position_Document))), g_Options.Calcul.Precision)
                        Next
                        If ContourClos Then
                            P += Math.Round(Echelle.ConvertToMetres(DistanceBetweenPoints(New Point(MesPts.First.x_Position_Document, MesPts.First.y_Position_Document), New Point(MesPts.Last.x_Position_Document, MesPts.Last.y_Position_Document))), g_Options.Calcul.Precision)
                        End If
                    End If

                    Return P
                Else
                    Return 0
                End If
            End Get

        End Property

        Private m_Perimetre As cls_Perimetre
        ''' <summary>
        ''' Setting the parent also copies its Nom into MesureID, which ToXML writes and the XML
        ''' constructor uses to find the parent again.
        ''' </summary>
        Public Property PerimetrePere As cls_Perimetre
            Get
                Return m_Perimetre
            End Get
            Set(value As cls_Perimetre)
                m_Perimetre = value
                MesureID = m_Perimetre.Nom
            End Set
        End Property

        Public Overrides ReadOnly Property PointsForme As cls_Point()
            Get
                Return MesPts.ToArray
            End Get
        End Property

        ''' <summary>
        ''' Serialises attributes, points and openings. XAttribute rejects a Nothing value, so a
        ''' missing Description or Localisation makes the whole getter return Nothing through the
        ''' Catch.
        ''' </summary>
        Public Overrides ReadOnly Property ToXML As XElement
            Get
                Try
                    Return New XElement("Contour", New XAttribute("MesureID", MesureID),
                                              New XAttribute("ContourClos", ContourClos),
                                              New XAttribute("Description", Description),
                                              New XAttribute("Localisation", Localisation),
                                          New XAttribute("FormeID", FormeID),
                                              New XElement("Points", From pt In MesPts Select PtXML = pt.ToXML),
                                               New XElement("Ouvertures", From ouverture In Ouvertures Select OuvXML = ouverture.ToXML))
                Catch ex As Exception
                    Return Nothing
                End Try
            End Get
        End Property

        ''' <summary>
        ''' Set on mouse down and cleared on mouse up; OnMouseMove ignores moves unless it is True.
        ''' </summary>
        Dim blnClick As Boolean = False

        Public Overrides ReadOnly Property IsClicked As Boolean
            Get
                Return blnClick
            End Get

        End Property

        ''' <summary>
        ''' True only while the whole contour is being dragged, meaning the press did not land on
        ''' one of its vertices.
        ''' </summary>
        Dim blnMove As Boolean = False

        Public Overrides ReadOnly Property IsMoving As Boolean
            Get
                Return blnMove
            End Get

        End Property

        Public Overrides ReadOnly Property MesureParent As cls_Mesure
            Get
                Return PerimetrePere
            End Get
        End Property

        ''' <summary>
        ''' A contour is linear, so every surface-related member reports 0.
        ''' </summary>
        Public Overrides ReadOnly Property FormeSurface As Single
            Get
                Return 0
            End Get
        End Property

        ''' <summary>
        ''' Net length: gross perimeter minus the rounded lengths of all openings. For example, 12 m
        ''' gross with one 4 m opening gives 8.
        ''' </summary>
        Public Overrides ReadOnly Property FormePerimetre As Single
            Get
                Return PerimetreBrut - PerimetreDeduitReel
            End Get
        End Property

        Public Overrides ReadOnly Property FormeDetailSurface As String
            Get
                Return "(0)"
            End Get
        End Property

        ''' <summary>
        ''' Builds a formula string such as "(3+4-4+5)". Each segment length is followed by
        ''' "-length" when the segment is an opening, and the closing edge comes last when
        ''' ContourClos is set. Any exception, for example from a missing scale, falls back to "(net
        ''' perimeter)".
        ''' </summary>
        Public Overrides ReadOnly Property FormeDetailPerimetre As String
            Get
                Try
                    Dim strDetail As String = "("

                    ' A two-point contour returns just its single length and ignores openings and
                    ' ContourClos, in line with PerimetreBrut.
                    If MesPts.Count = 2 Then
                        Return "(" & Math.Round(Echelle.ConvertToMetres(DistanceBetweenPoints(New Point(MesPts.First.x_Position_Document, MesPts.First.y_Position_Document), New Point(MesPts.Last.x_Position_Document, MesPts.Last.y_Position_Document))), g_Options.Calcul.Precision) & ")"
                    Else
                        For i As Integer = 0 To MesPts.Count - 2

                            ' The rounded Single is turned into text here with the current
                            ' culture's number format.
                            Dim strTemp As String = Math.Round(Echelle.ConvertToMetres(DistanceBetweenPoints(New Point(MesPts(i).x_Position_Document, MesPts(i).y_Position_Document), New Point(MesPts(i + 1).x_Position_Document, MesPts(i + 1).y_Position_Document))), g_Options.Calcul.Precision)

                            ' Length greater than 1 means something already follows the opening
                            ' "(", so a "+" separator is needed.
                            If strDetail.Length > 1 Then
                                strDetail &= "+"
                            End If
                            strDetail &= strTemp.ToString
                            If CoteOuverture(MesPts(i), MesPts(i + 1)) Then
                                strDetail &= "-" & strTemp.ToString
                            End If

                        Next
                        If ContourClos Then
                            If strDetail.Length > 1 Then
                                strDetail &= "+"
                            End If
                            strDetail &= Math.Round(Echelle.ConvertToMetres(DistanceBetweenPoints(New Point(MesPts.First.x_Position_Document, MesPts.First.y_Position_Document), New Point(MesPts.Last.x_Position_Document, MesPts.Last.y_Position_Document))), g_Options.Calcul.Precision).ToString
                        End If

                        Return strDetail & ")"
                    End If


                Catch ex As Exception
                    Return "(" & FormePerimetre & ")"
                End Try

            End Get
        End Property

        Public ReadOnly Property MesureCouleur As Color
            Get
                Return Color.FromArgb(PerimetrePere.Opacity_Contour, PerimetrePere.Color_Contour)
            End Get

        End Property

        Public Property ContourClos As Boolean

        Public Property Ouvertures As List(Of cls_Ouverture)

        ''' <summary>
        ''' Each opening's DistanceReelle is rounded before summing, using the same precision as the
        ''' segment lengths, so subtraction stays consistent with the displayed numbers.
        ''' </summary>
        Public ReadOnly Property PerimetreDeduitReel As Single
            Get
                Dim Perimetre_Deduit_Reel As Single = 0
                For Each ouverture As cls_Ouverture In Ouvertures
                    Perimetre_Deduit_Reel += Math.Round(ouverture.DistanceReelle, g_Options.Calcul.Precision)
                Next
                Return Perimetre_Deduit_Reel
            End Get
        End Property

        ''' <summary>
        ''' The String-typed summary members return numbers that VB converts to text implicitly.
        ''' </summary>
        Public Overrides ReadOnly Property FormeSurfaceBrute As String
            Get
                Return 0
            End Get
        End Property

        Public Overrides ReadOnly Property FormePerimetreBrut As String
            Get
                Return PerimetreBrut
            End Get
        End Property

        Public Overrides ReadOnly Property FormeSurfaceDeduction As String
            Get
                Return 0
            End Get
        End Property

        Public Overrides ReadOnly Property FormeNbDeductions As String
            Get
                Return 0
            End Get
        End Property

        Public Overrides ReadOnly Property FormePerimetreOuvertures As String
            Get
                Return PerimetreDeduitReel
            End Get
        End Property

        Public Overrides ReadOnly Property FormeNbOuvertures As String
            Get
                Return Ouvertures.Count
            End Get
        End Property

        ''' <summary>
        ''' Bounding box of all vertices in document coordinates, converted to viewer coordinates
        ''' and padded by the pen size plus 15 px on each side. For example, viewer corners (100,50)
        ''' and (300,150) with Size 5 give x=80, y=30, width 200+10+30=240, height 100+10+30=140.
        ''' Any exception leaves the getter without a Return, so it yields an empty Rectangle.
        ''' </summary>
        Public ReadOnly Property RectangleSelection As Rectangle
            Get
                Try
                    Dim PtMinX As Integer = MesPts.Item(0).x_Position_Document
                    Dim PtMinY As Integer = MesPts.Item(0).y_Position_Document


                    Dim PtMaxX As Integer = MesPts.Item(0).x_Position_Document
                    Dim PtMaxY As Integer = MesPts.Item(0).y_Position_Document

                    ' Every point, including item 0 again, is compared to widen the running min
                    ' and max.
                    MesPts.ForEach(
                        Sub(p As cls_Point)
                            If p.x_Position_Document < PtMinX Then
                                PtMinX = p.x_Position_Document
                            End If
                            If p.y_Position_Document < PtMinY Then
                                PtMinY = p.y_Position_Document
                            End If
                            If p.x_Position_Document > PtMaxX Then
                                PtMaxX = p.x_Position_Document
                            End If
                            If p.y_Position_Document > PtMaxY Then
                                PtMaxY = p.y_Position_Document
                            End If
                        End Sub
                    )
                    Dim varX1 As Integer, varY1 As Integer
                    Dim varX2 As Integer, varY2 As Integer

                    g_MonPictureEdit.CoordDocumentToViewer(PtMinX, PtMinY, varX1, varY1)
                    g_MonPictureEdit.CoordDocumentToViewer(PtMaxX, PtMaxY, varX2, varY2)

                    ' The distance between two points on the same y gives the horizontal span, and
                    ' the same trick on the same x gives the vertical span used for H.
                    Dim W = CInt(DistanceBetweenPoints(New Point(varX1, varY1), New Point(varX2, varY1)) + PerimetrePere.Size * 2 + 30)
                    Dim H As Integer = CInt(DistanceBetweenPoints(New Point(varX1, varY1), New Point(varX1, varY2)) + PerimetrePere.Size * 2 + 30)

                    Dim r As New Rectangle(varX1 - PerimetrePere.Size - 15, varY1 - PerimetrePere.Size - 15, W, H)

                    Return r

                Catch ex As Exception

                End Try

            End Get
        End Property

        ''' <summary>
        ''' Creates an empty, open contour tied to its parent and scale, with a fresh FormeID and
        ''' default description and location. Assigning PerimetrePere here also sets MesureID.
        ''' </summary>
        Sub New(perimetre As cls_Perimetre, scale As cls_Echelle)
            Try
                MesPts = New List(Of cls_Point)
                Ouvertures = New List(Of cls_Ouverture)
                PerimetrePere = perimetre

                Echelle = scale
                Description = "Sans nom"
                ContourClos = False
                FormeID = Guid.NewGuid()
                Localisation = "(aucune)"
            Catch ex As Exception
                MessageErreur(ex.Message, "cls_Polygone", "Constructeur", MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Rebuilds a contour from the element written by ToXML, then looks up the parent measure
        ''' by name in g_Liste_Mesures and registers this contour with it through AjouterZone. If no
        ''' measure matches, PerimetrePere stays Nothing. An element that has children but lacks
        ''' Points or Ouvertures throws, and the error is reported.
        ''' </summary>
        Sub New(MonContour As XElement)
            Try
                MesPts = New List(Of cls_Point)
                Ouvertures = New List(Of cls_Ouverture)
                If MonContour.HasAttributes Then
                    MesureID = MonContour.Attribute("MesureID")
                    Description = MonContour.Attribute("Description")
                    ContourClos = MonContour.Attribute("ContourClos")
                    FormeID = MonContour.Attribute("FormeID")
                    ' Localisation is optional in the XML and defaults to an empty string, not the
                    ' "(aucune)" used by the other constructor.
                    If MonContour.Attribute("Localisation") IsNot Nothing Then
                        Localisation = MonContour.Attribute("Localisation")
                    Else
                        Localisation = ""
                    End If

                End If
                If MonContour.HasElements Then
                    Dim XPts = From pt In MonContour.Element("Points").Elements("Point")
                    For Each pt As XElement In XPts
                        AjouterPoint(New cls_Point(pt))
                    Next
                    ' Openings are read after the points and receive Me, so each one is built
                    ' while this contour already holds its vertices.
                    Dim Xouvertures = From ouverture In MonContour.Element("Ouvertures").Elements("Ouverture")
                    For Each ouverture As XElement In Xouvertures
                        AjouterOuverture(New cls_Ouverture(Me, ouverture))

                    Next
                End If
                For Each VarMesure As cls_Mesure In BeltaVio.g_Liste_Mesures
                    If VarMesure.Nom = MesureID Then
                        ' Assigning the parent rewrites MesureID to the parent's Nom, which is the
                        ' same value that matched.
                        PerimetrePere = VarMesure
                        TryCast(VarMesure, cls_Perimetre).AjouterZone(Me)
                        Exit For
                    End If
                Next
            Catch ex As Exception
                MessageErreur(ex.Message, "cls_Polygone", "Constructeur", MessageBoxIcon.Error)
            End Try
        End Sub


        ''' <summary>
        ''' Renders the contour in viewer coordinates. Without openings it draws one solid path
        ''' through all vertices; with openings it draws segment by segment, using a faint (alpha
        ''' 80) DashDotDot pen for the opening segments. Each segment gets a length label that is
        ''' kept only when it fits. When selected, the method also draws labels (if the parent
        ''' allows), vertices and possibly the selection rectangle.
        ''' </summary>
        Public Sub DessinerContourPlein(g As Graphics, selectionne As Boolean, premierPointSpecial As Boolean)
            Try
                Using MonStylo As New Pen(Color.FromArgb(PerimetrePere.Opacity_Contour, PerimetrePere.Color_Contour), PerimetrePere.Size)
                    Dim dottedDashPattern As Single() = {1, 3, 1}   '*** visible_X px, invisible_Y px
                    Using MonStyloOuverture As New Pen(Color.FromArgb(80, PerimetrePere.Color_Contour), PerimetrePere.Size)
                        MonStyloOuverture.DashStyle = DashStyle.DashDotDot
                        Dim Legendes As New List(Of cls_Legende)
                        Dim strLongueur As String = ""
                        ' Solid drawing is done in one pass here; the per-segment drawing further
                        ' down happens only when openings exist, so no segment is drawn twice.
                        If Ouvertures.Count = 0 Then
                            Using g_Path = New GraphicsPath
                                For Each pt In MesPts
                                    g_Path.AddLines(New PointF() {pt.Pt})
                                Next
                                g.DrawPath(MonStylo, g_Path)
                            End Using
                        End If
                        For i As Integer = 0 To MesPts.Count - 2
                            Dim ouv As Boolean = False
                            If Ouvertures.Count > 0 Then
                                Using g_Path = New GraphicsPath
                                    g_Path.AddLine(MesPts(i).Pt, MesPts(i + 1).Pt)
                                    If CoteOuverture(MesPts(i), MesPts(i + 1)) Then
                                        g.DrawPath(MonStyloOuverture, g_Path)
                                        ouv = True
                                    Else
                                        g.DrawPath(MonStylo, g_Path)
                                    End If
                                End Using
                            End If

                            ' Without a scale the label shows "?" instead of a length in metres.
                            If Echelle IsNot Nothing Then
                                strLongueur = Math.Round(Echelle.ConvertToMetres(DistanceBetweenPoints(New Point(MesPts(i).x_Position_Document, MesPts(i).y_Position_Document), New Point(MesPts(i + 1).x_Position_Document, MesPts(i + 1).y_Position_Document))), g_Options.Calcul.Precision) & " m"
                            Else
                                strLongueur = "?"
                            End If

                            Dim maLegende As New cls_Legende(strLongueur, MilieuSegment(MesPts(i).Pt, MesPts(i + 1).Pt), GetAngleDegrees_Droite(MesPts(i).Pt.X, MesPts(i).Pt.Y, MesPts(i + 1).Pt.X, MesPts(i + 1).Pt.Y), ouv)
                            ' The label is dropped when its width plus 10 px margin is not shorter
                            ' than the segment on screen, which keeps text from spilling past
                            ' short segments.
                            If maLegende.Width + 10 < DistanceBetweenPoints(MesPts(i).Pt, MesPts(i + 1).Pt) Then
                                Legendes.Add(maLegende)
                            End If
                        Next

                        ' The closing edge is drawn only for three or more points and always with
                        ' the solid pen, and its label is never flagged as an opening.
                        If MesPts.Count > 0 AndAlso ContourClos AndAlso MesPts.Count > 2 Then

                            Using g_Path = New GraphicsPath
                                g_Path.AddLines(New PointF() {MesPts.First.Pt, MesPts.Last.Pt})
                                g.DrawPath(MonStylo, g_Path)
                            End Using

                            If Echelle IsNot Nothing Then
                                strLongueur = Math.Round(Echelle.ConvertToMetres(DistanceBetweenPoints(New Point(MesPts.First.x_Position_Document, MesPts.First.y_Position_Document), New Point(MesPts.Last.x_Position_Document, MesPts.Last.y_Position_Document))), g_Options.Calcul.Precision) & " m"
                            Else
                                strLongueur = "?"
                            End If

                            Dim maLegende As New cls_Legende(strLongueur, MilieuSegment(MesPts.First.Pt, MesPts.Last.Pt), GetAngleDegrees_Droite(MesPts.First.Pt.X, MesPts.First.Pt.Y, MesPts.Last.Pt.X, MesPts.Last.Pt.Y), False)
                            If maLegende.Width + 10 < DistanceBetweenPoints(MesPts.First.Pt, MesPts.Last.Pt) Then
                                Legendes.Add(maLegende)
                            End If

                        End If

                        If selectionne Then
                            If PerimetrePere.AfficherLegende Then
                                For Each Legende As cls_Legende In Legendes
                                    Legende.Draw(g)

                                Next
                            End If
                            ' When PremierPointSpecial is set the first vertex is drawn
                            ' highlighted (for instance while tracing), and the selection
                            ' rectangle is skipped in that mode.
                            If premierPointSpecial Then
                                For Each pt As cls_Point In MesPts
                                    pt.Draw(g, pt Is MesPts.First)
                                Next
                            Else
                                For Each pt As cls_Point In MesPts
                                    pt.Draw(g, False)
                                Next

                                If OptionsDessinerRectangleSelection() Then
                                    Using PathRectangle = New GraphicsPath
                                        PathRectangle.AddRectangle(RectangleSelection)
                                        Using StyloRectangle As New Pen(Color.Black, 2)
                                            g.DrawPath(StyloRectangle, PathRectangle)
                                        End Using
                                    End Using
                                End If
                            End If


                        End If
                        ' While this contour is being traced, a 24 px circle around the first
                        ' vertex appears once the cursor is within 16 px of it and there are at
                        ' least three points, showing that the shape can be closed there.
                        If g_Contour_InDrawing IsNot Nothing AndAlso g_Contour_InDrawing Is Me AndAlso g_Point_Tracage_Contour IsNot Nothing Then
                            If MesPts.Count > 2 AndAlso DistanceBetweenPoints(MesPts.First.Pt, g_Point_Tracage_Contour.Pt) < 16 Then
                                Using g_Path = New GraphicsPath
                                    g_Path.AddEllipse(New RectangleF(New Point(MesPts.First.Pt.X - 12, MesPts.First.Pt.Y - 12), New Size(24, 24)))
                                    Using StyloCercle As New Pen(Color.Black)
                                        g.DrawPath(StyloCercle, g_Path)
                                    End Using
                                End Using

                            End If
                        End If

                    End Using
                End Using
            Catch ex As Exception
                MessageErreur(ex.Message, "cls_Contour", "DessinerContourPlein", MessageBoxIcon.Error)
            End Try

        End Sub

        ''' <summary>
        ''' Entry point for on-screen drawing: it does nothing when the parent is hidden or there
        ''' are no points, and marks the contour as selected when it appears in g_Selected_Forms.
        ''' </summary>
        Public Overrides Sub Draw(g As Graphics, Optional Selectionnable As Boolean = True, Optional PremierPointSpecial As Boolean = False)
            Try
                If PerimetrePere.Visible Then
                    If MesPts.Count = 0 Then Exit Sub

                    g.SmoothingMode = SmoothingMode.HighQuality
                    Dim selectionne As Boolean = g_Selected_Forms IsNot Nothing AndAlso g_Selected_Forms.Formes.Contains(Me)
                    DessinerContourPlein(g, selectionne, PremierPointSpecial)
                End If
            Catch ex As Exception
                MessageErreur(ex.Message, "cls_Contour", "Draw", MessageBoxIcon.Error)
            End Try

        End Sub

        ''' <summary>
        ''' Draws a thumbnail version: document coordinates are scaled by the plan's thumb ratios
        ''' and drawn as a plain 2 px polyline, without the closing edge, labels or opening styling.
        ''' </summary>
        Public Overrides Sub DrawDoc(g As Graphics, p As cls_Plan)
            Try
                If PerimetrePere.Visible Then
                    Dim _MesPts As New List(Of cls_Point)

                    For Each pt In MesPts
                        ' For example, a point at (1000,500) with ratios 0.1 and 0.2 maps to
                        ' (100,100) after CInt rounding.
                        _MesPts.Add(New cls_Point(New Point(CInt(pt.x_Position_Document * p.width_ThumbRatio), CInt(pt.y_Position_Document * p.height_ThumbRatio))))
                    Next
                    g.SmoothingMode = SmoothingMode.HighQuality
                    Using g_Path = New GraphicsPath
                        For i As Integer = 0 To _MesPts.Count - 2
                            g_Path.AddLine(_MesPts(i).Pt, _MesPts(i + 1).Pt)
                        Next
                        g.DrawPath(New Pen(Color.FromArgb(PerimetrePere.Opacity_Contour, PerimetrePere.Color_Contour), 2), g_Path)
                    End Using
                End If
            Catch ex As Exception

            End Try

        End Sub

        ''' <summary>
        ''' Draws in raw document coordinates, for example to export the plan as an image. Opening
        ''' segments are dashed, and the closing edge is solid when ContourClos is set.
        ''' </summary>
        Public Overrides Sub DrawPic(g As Graphics, _width As Double, _height As Double)
            Try
                If PerimetrePere.Visible Then
                    Dim ListePts As New List(Of Point)
                    For Each pt As cls_Point In MesPts
                        ListePts.Add(New Point(pt.x_Position_Document, pt.y_Position_Document))
                    Next
                    g.SmoothingMode = SmoothingMode.HighQuality
                    Using MonStyloOuverture As New Pen(Color.FromArgb(80, PerimetrePere.Color_Contour), PerimetrePere.Size)
                        MonStyloOuverture.DashStyle = DashStyle.DashDotDot
                        Using MonStylo As New Pen(Color.FromArgb(PerimetrePere.Opacity_Contour, PerimetrePere.Color_Contour), PerimetrePere.Size)
                            For i As Integer = 0 To ListePts.Count - 2
                                Using g_Path = New GraphicsPath
                                    Dim monStyloPath As Pen = Nothing
                                    g_Path.AddLine(ListePts(i), ListePts(i + 1))
                                    ' ListePts and MesPts share indexes, so the opening test uses
                                    ' the original cls_Point objects that the openings refer to.
                                    If Not CoteOuverture(MesPts(i), MesPts(i + 1)) Then
                                        monStyloPath = MonStylo
                                    Else
                                        monStyloPath = MonStyloOuverture
                                    End If
                                    g.DrawPath(monStyloPath, g_Path)
                                End Using
                            Next
                            If ContourClos Then
                                Using g_Path = New GraphicsPath
                                    g_Path.AddLine(ListePts.First, ListePts.Last)
                                    g.DrawPath(MonStylo, g_Path)
                                End Using
                            End If
                        End Using
                    End Using
                End If
            Catch ex As Exception
                MsgBox("Erreur lors de la copie du plan")
            End Try

        End Sub

        ''' <summary>
        ''' Passes the view change on to every vertex so their viewer coordinates follow zoom or
        ''' pan.
        ''' </summary>
        Public Overrides Sub ModifierSelonVue()
            Try
                For Each pt As cls_Point In MesPts
                    pt.ModifierSelonVue()
                Next
            Catch ex As Exception
                MessageErreur(ex.Message, "cls_Polygone", "ModifierSelonVue", MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Detaches the contour from its parent, deletes its points and sets MesPts to Nothing.
        ''' After this, any member that reads MesPts throws, and most of them catch it.
        ''' </summary>
        Public Overrides Sub Delete()
            Try
                PerimetrePere.RetirerZone(Me)
                For Each pt As cls_Point In MesPts
                    pt.Delete()
                Next
                MesPts.Clear()
                MesPts = Nothing
            Catch ex As Exception
                MessageErreur(ex.Message, "cls_Contour", "Delete", MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' A press on a vertex marks the contour as clicked but not moving, so only that vertex is
        ''' handled. A press elsewhere starts a whole-contour drag from the current mouse position.
        ''' </summary>
        Public Overrides Sub OnMouseDown(sender As Object, e As MouseEventArgs)
            Try
                blnClick = True
                For Each pt As cls_Point In MesPts
                    If pt.Contains(e.Location) Then Exit Sub
                Next
                blnMove = True
                intPrevX = e.X
                intPrevY = e.Y
            Catch ex As Exception
                MessageErreur(ex.Message, "cls_Polygone", "OnMouseDown", MessageBoxIcon.Error)
            End Try
        End Sub

        Dim intPrevX As Integer, intPrevY As Integer

        ''' <summary>
        ''' Shifts every vertex by the mouse delta since the last event in viewer coordinates, then
        ''' recomputes its document coordinates from the new viewer position. The previous position
        ''' is updated even when not dragging, so each delta covers only one event.
        ''' </summary>
        Public Overrides Sub OnMouseMove(sender As Object, e As MouseEventArgs)
            Try
                If Not blnClick Then Exit Sub
                If blnMove Then
                    For Each pt As cls_Point In MesPts

                        pt.Pt = New Point(pt.Coord_X + (e.X - intPrevX), pt.Coord_Y + (e.Y - intPrevY))

                        g_MonPictureEdit.CoordViewerToDocument(pt.Coord_X, pt.Coord_Y, pt.x_Position_Document, pt.y_Position_Document)

                    Next
                End If
                intPrevX = e.X
                intPrevY = e.Y
            Catch ex As Exception
                MessageErreur(ex.Message, "cls_Polygone", "OnMouseMove", MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Ends both click and drag state; this must run, otherwise later moves would keep
        ''' dragging.
        ''' </summary>
        Public Overrides Sub OnMouseUp(sender As Object, e As MouseEventArgs)
            blnClick = False
            blnMove = False
        End Sub

        Public Sub AjouterPoint(pt As cls_Point)
            Try
                MesPts.Add(pt)
            Catch ex As Exception
                MessageErreur(ex.Message, "cls_Polygone", "AjouterPoint", MessageBoxIcon.Error)
            End Try

        End Sub
        ''' <summary>
        ''' Removing a point that is not in the list does nothing.
        ''' </summary>
        Public Sub RetirerPoint(pt As cls_Point)
            Try
                If MesPts.Contains(pt) Then
                    MesPts.Remove(pt)
                End If
            Catch ex As Exception
                MessageErreur(ex.Message, "cls_Polygone", "RetirerPoint", MessageBoxIcon.Error)
            End Try
        End Sub
        ''' <summary>
        ''' Hit test. When the contour is selected and selection rectangles are enabled, the padded
        ''' rectangle is tested. Otherwise each segment, plus the closing edge when closed with
        ''' three or more points, is tested with a pen at least 10 px wide. For example, Size 4
        ''' tests with 10 px and Size 14 with 14 px.
        ''' </summary>
        Public Overrides Function Contains(pt As Point) As Boolean
            Try
                If g_Selected_Forms.Formes.Contains(Me) AndAlso OptionsDessinerRectangleSelection() Then
                    Return RectangleSelection.Contains(pt)
                End If

                For i As Integer = 0 To MesPts.Count - 2
                    Using g_path = New GraphicsPath

                        g_path.AddLine(MesPts(i).Pt, MesPts(i + 1).Pt)
                        Dim sz As Integer = CInt(IIf(PerimetrePere.Size > 10, PerimetrePere.Size, 10))
                        Using StyloTest As New Pen(Color.Red, sz)
                            If g_path.IsOutlineVisible(pt, StyloTest) Then
                                Return True
                            End If
                        End Using

                    End Using
                Next
                If MesPts.Count > 2 AndAlso ContourClos Then
                    Using g_path = New GraphicsPath
                        g_path.AddLine(MesPts.First.Pt, MesPts.Last.Pt)
                        Dim sz As Integer = CInt(IIf(PerimetrePere.Size > 10, PerimetrePere.Size, 10))
                        Using StyloTest As New Pen(Color.Red, sz)
                            If g_path.IsOutlineVisible(pt, StyloTest) Then
                                Return True
                            End If
                        End Using
                    End Using

                End If
                Return False
            Catch ex As Exception
                MessageErreur(ex.Message, "cls_Contour", "Contains", MessageBoxIcon.Error)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Rubber-band selection: true as soon as any sampled point along any segment in viewer
        ''' coordinates, or along the closing edge, falls inside rec.
        ''' </summary>
        Public Overrides Function IsInSelection(rec As Rectangle) As Boolean
            Try
                For i As Integer = 0 To MesPts.Count - 2

                    For Each pt As Point In GetPointsOnLine(MesPts(i).Coord_X, MesPts(i).Coord_Y, MesPts(i + 1).Coord_X, MesPts(i + 1).Coord_Y)

                        If rec.Contains(pt) Then
                            Return True
                        End If
                    Next


                Next
                If MesPts.Count > 2 AndAlso ContourClos Then

                    For Each pt As Point In GetPointsOnLine(MesPts.First.Coord_X, MesPts.First.Coord_Y, MesPts.Last.Coord_X, MesPts.Last.Coord_Y)

                        If rec.Contains(pt) Then
                            Return True
                        End If
                    Next

                End If
                Return False
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Finds the opening under a viewer point: it takes each segment the point touches, in
        ''' order, and returns the first opening defined on that segment. The closing edge is not
        ''' searched.
        ''' </summary>
        Public Function GetOuverture(p As Point) As cls_Ouverture
            Try

                For i As Integer = 0 To MesPts.Count - 2
                    Using g_path = New GraphicsPath


                        g_path.AddLine(MesPts(i).Pt, MesPts(i + 1).Pt)


                        Dim sz As Integer = CInt(IIf(PerimetrePere.Size > 10, PerimetrePere.Size, 10))
                        If g_path.IsOutlineVisible(p, New Pen(Color.Red, sz)) Then
                            For Each ouverture In Ouvertures
                                If ouverture.Points(MesPts(i), MesPts(i + 1)) Then
                                    Return ouverture
                                End If
                            Next
                        End If
                    End Using
                Next
                Return Nothing
            Catch ex As Exception
                MessageErreur(ex.Message, "cls_Contour", "GetOuverture", MessageBoxIcon.Error)
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Returns the opening defined on the segment p1-p2, or Nothing.
        ''' </summary>
        Public Function GetOuverture(p1 As cls_Point, p2 As cls_Point) As cls_Ouverture
            Try

                For Each ouverture In Ouvertures
                    If ouverture.Points(p1, p2) Then
                        Return ouverture
                    End If
                Next
                Return Nothing
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

    ''' <summary>
    ''' Prepares an opening on the first segment under p. It returns Nothing when that segment
    ''' already has an opening or when no segment is hit. This method does not call AjouterOuverture
    ''' on the result.
    ''' </summary>
    Public Function NouvelleOuverture(p As Point) As cls_Ouverture
        Try
            For i As Integer = 0 To MesPts.Count - 2

                Using g_path = New GraphicsPath
                    g_path.AddLine(MesPts(i).Pt, MesPts(i + 1).Pt)

                    Dim sz As Integer = CInt(IIf(PerimetrePere.Size > 10, PerimetrePere.Size, 10))
                    If g_path.IsOutlineVisible(p, New Pen(Color.Red, sz)) Then
                        If CoteOuverture(MesPts(i), MesPts(i + 1)) Then
                            Return Nothing
                        Else
                            Return New cls_Ouverture(Me, MesPts(i), MesPts(i + 1))
                        End If
                    End If
                End Using
            Next
            Return Nothing
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Contour", "NouvelleOuverture", MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    Public Sub AjouterOuverture(ouverture As cls_Ouverture)
        Try
            Ouvertures.Add(ouverture)
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Contour", "AjouterOuverture", MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Removing an opening that is not present shows a message box instead of failing silently.
    ''' </summary>
    Public Sub SupprimerOuverture(ouverture As cls_Ouverture)
        Try
            If Ouvertures.Contains(ouverture) Then
                Ouvertures.Remove(ouverture)
            Else
                MsgBox("Ouverture Inexistante")
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Contour", "AjouterOuverture", MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' True when any opening is defined on the segment p1-p2. The drawing, detail-string and
    ''' opening-creation code use it to treat a segment as an opening.
    ''' </summary>
    Public Function CoteOuverture(p1 As cls_Point, p2 As cls_Point) As Boolean
        Try
            For Each ouverture In Ouvertures
                If ouverture.Points(p1, p2) Then
                    Return True
                End If
            Next
            Return False
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Contour", "CoteOuverture", MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Splits the segment under p by inserting a new vertex between its ends, and deletes any
    ''' opening on that segment because the segment no longer exists as it was. Only the first hit
    ''' segment is used; the closing edge is tried only when no ordinary segment matched.
    ''' </summary>
    Public Sub InsererPoint(p As Point)
        Try
            Dim PositionPt As Integer = -1
            For i As Integer = 0 To MesPts.Count - 2

                Using g_path = New GraphicsPath
                g_path.AddLine(MesPts(i).Pt, MesPts(i + 1).Pt)

                Dim sz As Integer = CInt(IIf(PerimetrePere.Size > 10, PerimetrePere.Size, 10))
                If g_path.IsOutlineVisible(p, New Pen(Color.Red, sz)) Then
                    Dim ouv = GetOuverture(MesPts(i), MesPts(i + 1))
                    If ouv IsNot Nothing Then
                        SupprimerOuverture(ouv)
                    End If
                    ' Inserting at i+1 puts the new vertex between MesPts(i) and MesPts(i+1). For
                    ' example, a click on segment 1-2 of four points gives the order 0,1,new,2,3.
                    PositionPt = i + 1
                    Exit For
                End If
                End Using
            Next
            If MesPts.Count > 2 AndAlso PositionPt = -1 AndAlso ContourClos Then

                Using g_path = New GraphicsPath
                g_path.AddLine(MesPts.First.Pt, MesPts.Last.Pt)

                Dim sz As Integer = CInt(IIf(PerimetrePere.Size > 10, PerimetrePere.Size, 10))
                If g_path.IsOutlineVisible(p, New Pen(Color.Red, sz)) Then
                    Dim ouv = GetOuverture(MesPts.First, MesPts.Last)
                    If ouv IsNot Nothing Then
                        SupprimerOuverture(ouv)
                    End If
                    ' Index 0 makes the new vertex the first point, so the old closing edge
                    ' last-first becomes the segments last-new and new-old first, which splits the
                    ' closing edge.
                    PositionPt = 0

                End If
            End Using

        End If
            If PositionPt <> -1 Then
                MesPts.Insert(PositionPt, New cls_Point(p))
            End If
            ' The viewer is refreshed even when nothing was inserted.
            g_MonPictureEdit.Refresh()
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Contour", "InsererPoint", MessageBoxIcon.Error)
        End Try
    End Sub


End Class

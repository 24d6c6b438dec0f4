' Models one polygon zone of a parent surface measure, given as an ordered list of vertices plus
' deduction shapes. It converts the vertices' pixel area and side lengths into square metres and
' metres through its scale, rounding to the configured precision, and subtracts the rounded
' deductions to get the net surface. It writes itself to a Polygone XML element, and the XElement
' constructor reads that element back and re-attaches the polygon to the parent measure whose name
' matches. It draws itself on the viewer with side and total legends, on a plan thumbnail
' (DrawDoc), and at document scale (DrawPic). The mouse handlers share the click, move and
' previous-position fields, so they expect a down, move, up order, and they pass each event on to
' the deductions.
Imports System.Drawing.Drawing2D

Partial Public Class cls_Polygone
    Inherits cls_Forme

    ''' <summary>
    ''' Set by OnMouseDown and cleared by OnMouseUp; OnMouseMove ignores every event while it is
    ''' False, and IsClicked reports it.
    ''' </summary>
    Private blnClick As Boolean = False
    ''' <summary>
    ''' True only when the mouse-down did not land on one of this polygon's own vertices; while it
    ''' is set, OnMouseMove translates every vertex.
    ''' </summary>
    Private blnMove As Boolean = False
    ''' <summary>
    ''' Mouse position from the previous event, in viewer pixels; OnMouseMove takes the drag delta
    ''' from this pair and then overwrites it.
    ''' </summary>
    Private intPrevX As Integer
    Private intPrevY As Integer

#Region "Properties"
    ''' <summary>
    ''' Vertices in tracing order; the closing edge from the last vertex back to the first is never
    ''' stored but added when measuring and drawing. Each point carries a viewer position (Pt,
    ''' Coord_X/Coord_Y) and a document position (x/y_Position_Document). Delete sets the list to
    ''' Nothing.
    ''' </summary>
    Public Property MesPts As List(Of cls_Point)
    ''' <summary>
    ''' Areas subtracted from the gross surface; they are also drawn into the same GraphicsPath as
    ''' the outline.
    ''' </summary>
    Public Property Deductions As List(Of cls_Deduction)
    Public ReadOnly Property NombrePoints As Integer
        Get
            Return MesPts.Count
        End Get
    End Property
    Public ReadOnly Property SurfaceBrute As Single
        Get
            ' Without a scale, pixel area cannot be turned into square metres, so the gross
            ' surface falls back to 0.
            If Echelle IsNot Nothing Then
                ' The pixel area of the vertices is converted by the scale and rounded to the
                ' configured decimals; with precision 2, for example, 12.3456 m² becomes 12.35.
                Return Math.Round(Echelle.ConvertSurfacePixel_Carres_To_Metres_Carres(Fonctions.PolygonArea(MesPts.ToArray())), g_Options.Calcul.Precision)
            Else
                Return 0
            End If
        End Get
    End Property
    Public ReadOnly Property SurfaceNette As Single
        Get
            ' Example: a gross 20.5 with deductions of 3.25 and 1.1 gives about 16.15; the
            ' deductions come from SurfaceDeduiteReelle, already rounded one by one.
            Return SurfaceBrute - SurfaceDeduiteReelle
        End Get
    End Property
    ''' <summary>
    ''' Writes the measure name, description, ID and location as attributes, with Points and
    ''' Deductions children filled by each child's own ToXML; the XElement constructor reads this
    ''' same layout back. Any exception while building the element makes the property return Nothing
    ''' instead.
    ''' </summary>
    Overrides ReadOnly Property ToXML As XElement
        Get
            Try
                Return New XElement("Polygone",
                                    New XAttribute("MesureID", MesureID),
                                    New XAttribute("Description", Description),
                                    New XAttribute("FormeID", FormeID),
                                    New XAttribute("Localisation", Localisation),
                                    New XElement("Points",
                                                 From pt As cls_Point
                                                 In MesPts
                                                 Select ptXML = pt.ToXML()
                                                 ),
                                    New XElement("Deductions",
                                                 From deduction As cls_Deduction
                                                 In Deductions
                                                 Select deductionXML = deduction.ToXML()
                                                 )
                                    )
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Backing field for SurfaceMere.
    ''' </summary>
    Private m_Surface As cls_Surface
    Public Property SurfaceMere As cls_Surface
        Get
            Return m_Surface
        End Get
        Set(value As cls_Surface)
            ' The value must not be Nothing, since its Nom is read at once; copying Nom into
            ' MesureID keeps the serialised MesureID matched to the parent, which is how the XML
            ' constructor finds the parent again.
            m_Surface = value
            MesureID = m_Surface.Nom
        End Set
    End Property
    Overrides ReadOnly Property PointsForme As cls_Point()
        Get
            ' Returns a new array, so callers get a snapshot of the vertices and not the list
            ' itself.
            Return MesPts.ToArray
        End Get
    End Property
    Overrides ReadOnly Property IsClicked As Boolean
        Get
            Return blnClick
        End Get
    End Property
    Overrides ReadOnly Property IsMoving As Boolean
        Get
            Return blnMove
        End Get
    End Property
    ''' <summary>
    ''' Anchor of the total-area legend; DessinerPolygonePlein draws that legend only when this
    ''' point tests as inside the polygon.
    ''' </summary>
    Public ReadOnly Property Middle As Point
        Get
            Return Fonctions.FindCentroid(MesPts.ToArray())
        End Get
    End Property
    Overrides ReadOnly Property MesureParent As cls_Mesure
        Get
            Return SurfaceMere
        End Get
    End Property
    Public ReadOnly Property MesureCouleur As Color
        Get
            ' The parent's fill opacity becomes the alpha channel of its fill colour.
            Return Color.FromArgb(SurfaceMere.Opacity_Remplissage, SurfaceMere.Color_Remplissage)
        End Get
    End Property
    Public Overrides ReadOnly Property FormeSurface As Single
        Get
            ' Rounded again because subtracting rounded Single values can leave extra decimals in
            ' the result.
            Return Math.Round(SurfaceNette, g_Options.Calcul.Precision)
        End Get
    End Property
    Public Overrides ReadOnly Property FormePerimetre As Single
        Get
            If Echelle IsNot Nothing Then
                Dim perimetre As Single = 0
                ' Two vertices form a single segment, so the perimeter is that one length rather
                ' than the segment counted out and back.
                If MesPts.Count = 2 Then
                    Return Math.Round(Echelle.ConvertToMetres(Fonctions.DistanceBetweenPoints(New Point(MesPts.First.x_Position_Document, MesPts.First.y_Position_Document),
                                                                                      New Point(MesPts.Last.x_Position_Document, MesPts.Last.y_Position_Document))), g_Options.Calcul.Precision)
                Else
                    ' Adds edge i to i+1 and then the closing edge from last to first, rounding
                    ' each edge before adding it. For example, sides of 2.004, 3.004 and 4.004 at
                    ' precision 2 give 2+3+4 = 9, not 9.01. A single vertex gives a closing edge
                    ' of length 0.
                    For i As Integer = 0 To MesPts.Count - 2
                        perimetre += Math.Round(Echelle.ConvertToMetres(Fonctions.DistanceBetweenPoints(New Point(MesPts(i).x_Position_Document, MesPts(i).y_Position_Document),
                                                                                            New Point(MesPts(i + 1).x_Position_Document, MesPts(i + 1).y_Position_Document))), g_Options.Calcul.Precision)
                    Next
                    'Final side
                    perimetre += Math.Round(Echelle.ConvertToMetres(Fonctions.DistanceBetweenPoints(New Point(MesPts.First.x_Position_Document, MesPts.First.y_Position_Document),
                                                                                        New Point(MesPts.Last.x_Position_Document, MesPts.Last.y_Position_Document))), g_Options.Calcul.Precision)
                    Return perimetre
                End If
            Else
                ' No scale means no metres, so the perimeter is 0.
                Return 0
            End If
        End Get
    End Property
    Public Overrides ReadOnly Property FormeDetailSurface As String
        Get
            ' Produces text such as "(20.5-3.25-1.1)": the gross surface followed by each rounded
            ' deduction after a minus sign, or just "(20.5)" when there are no deductions. The
            ' numbers are turned into text by implicit conversion, so the decimal separator
            ' follows the current culture.
            Dim detail As String = "(" & SurfaceBrute
            For Each deduction In Deductions
                detail += "-" & Math.Round(deduction.Surface, g_Options.Calcul.Precision)
            Next
            Return detail & ")"
        End Get
    End Property
    Public Overrides ReadOnly Property FormeDetailPerimetre As String
        Get
            Try
                ' Produces the rounded side lengths joined by "+", in vertex order with the
                ' closing edge last; a 3-4-5 triangle gives "(3+4+5)" and a two-vertex shape gives
                ' a single term such as "(5)".
                Dim detail As String = "("
                If MesPts.Count = 2 Then
                    Return "(" & Math.Round(Echelle.ConvertToMetres(Fonctions.DistanceBetweenPoints(New Point(MesPts.First.x_Position_Document, MesPts.First.y_Position_Document),
                                                                                                New Point(MesPts.Last.x_Position_Document, MesPts.Last.y_Position_Document))), g_Options.Calcul.Precision) & ")"
                Else
                    For i As Integer = 0 To MesPts.Count - 2
                        Dim _length As String = Math.Round(Echelle.ConvertToMetres(Fonctions.DistanceBetweenPoints(New Point(MesPts(i).x_Position_Document, MesPts(i).y_Position_Document),
                                                                                        New Point(MesPts(i + 1).x_Position_Document, MesPts(i + 1).y_Position_Document))), g_Options.Calcul.Precision)
                        ' The "+" is written before every side except the first, so the text never
                        ' starts with a plus sign.
                        If i > 0 Then
                            detail &= "+"
                        End If
                        detail &= _length
                    Next
                    'Final side
                    detail &= "+" & Math.Round(Echelle.ConvertToMetres(Fonctions.DistanceBetweenPoints(New Point(MesPts.First.x_Position_Document, MesPts.First.y_Position_Document),
                                                                                       New Point(MesPts.Last.x_Position_Document, MesPts.Last.y_Position_Document))), g_Options.Calcul.Precision)
                    Return detail & ")"
                End If
            Catch ex As Exception
                ' Any failure, for example Echelle being Nothing, falls back to the numeric
                ' perimeter; without a scale that is 0, so the text becomes "(0)".
                Return "(" & FormePerimetre & ")"
            End Try
        End Get
    End Property
    Public ReadOnly Property SurfaceDeduiteReelle As Single
        Get
            ' Each deduction is rounded before it is added, so the total equals the sum of the
            ' terms that FormeDetailSurface prints.
            Dim surfaceDeduite As Single = 0
            For Each deduction In Deductions
                surfaceDeduite += Math.Round(deduction.Surface, g_Options.Calcul.Precision)
            Next
            Return surfaceDeduite
        End Get
    End Property
    Public Overrides ReadOnly Property FormeSurfaceBrute As String
        Get
            ' These string overrides rely on VB's implicit conversion of Single and Integer values
            ' to String.
            Return SurfaceBrute
        End Get
    End Property
    Public Overrides ReadOnly Property FormePerimetreBrut As String
        Get
            Return FormePerimetre
        End Get
    End Property
    Public Overrides ReadOnly Property FormeSurfaceDeduction As String
        Get
            Return SurfaceDeduiteReelle
        End Get
    End Property
    Public Overrides ReadOnly Property FormeNbDeductions As String
        Get
            Return Deductions.Count
        End Get
    End Property
    Public Overrides ReadOnly Property FormePerimetreOuvertures As String
        Get
            ' A polygon has no openings, so both opening figures report 0.
            Return 0
        End Get
    End Property
    Public Overrides ReadOnly Property FormeNbOuvertures As String
        Get
            Return 0
        End Get
    End Property
    ''' <summary>
    ''' Selection rectangle in viewer pixels: the document-space bounding box of all vertices,
    ''' converted through the picture editor and padded on every side by the parent's line Size plus
    ''' 15. For example, converted corners at (100,50) and (300,150) with Size 3 give a rectangle at
    ''' (82,32) whose width is the 200-pixel distance plus 36.
    ''' </summary>
    Public ReadOnly Property RectangleSelection As Rectangle
        Get
            Try
                Dim tlX As Integer
                Dim tlY As Integer
                Dim brX As Integer
                Dim brY As Integer
                ' Minimum and maximum both start at the first vertex, so the ForEach can only
                ' widen them; an empty list fails here and the Catch returns an empty rectangle.
                Dim docTlX As Integer = MesPts(0).x_Position_Document
                Dim docTlY As Integer = MesPts(0).y_Position_Document
                Dim docBrX As Integer = MesPts(0).x_Position_Document
                Dim docBrY As Integer = MesPts(0).y_Position_Document
                MesPts.ForEach(Sub(p)
                                   If p.x_Position_Document < docTlX Then docTlX = p.x_Position_Document
                                   If p.y_Position_Document < docTlY Then docTlY = p.y_Position_Document
                                   If p.x_Position_Document > docBrX Then docBrX = p.x_Position_Document
                                   If p.y_Position_Document > docBrY Then docBrY = p.y_Position_Document
                               End Sub)
                ' The box is built in document coordinates and only then converted, so it follows
                ' whatever mapping the viewer currently applies.
                g_MonPictureEdit.CoordDocumentToViewer(docTlX, docTlY, tlX, tlY)
                g_MonPictureEdit.CoordDocumentToViewer(docBrX, docBrY, brX, brY)
                Dim width As Integer = Fonctions.DistanceBetweenPoints(New Point(tlX, tlY), New Point(brX, tlY)) + (SurfaceMere.Size * 2) + 30
                Dim height As Integer = Fonctions.DistanceBetweenPoints(New Point(tlX, tlY), New Point(tlX, brY)) + (SurfaceMere.Size * 2) + 30
                Return New Rectangle(tlX - SurfaceMere.Size - 15, tlY - SurfaceMere.Size - 15, width, height)
            Catch ex As Exception
                ' Nothing for a Rectangle structure is the all-zero rectangle, which contains no
                ' point.
                Return Nothing
            End Try
        End Get
    End Property
#End Region
#Region "Construction"
    ''' <summary>
    ''' Creates a new polygon with empty point and deduction lists, the given parent and scale, a
    ''' fresh GUID, the description "Sans nom" and the location "(aucune)".
    ''' </summary>
    Public Sub New(ByVal surface As cls_Surface, ByVal scale As cls_Echelle)
        Try
            ' The lists are created first, so they exist even if a later assignment fails and ends
            ' in the Catch.
            MesPts = New List(Of cls_Point)
            Deductions = New List(Of cls_Deduction)
            SurfaceMere = surface
            Echelle = scale
            Description = "Sans nom"
            FormeID = Guid.NewGuid()
            Localisation = "(aucune)"
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "cls_Polygone", "Constructeur", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds a polygon from an element in the layout written by ToXML. The parent is looked up
    ''' in g_Liste_Mesures, so the measures must be loaded before their polygons.
    ''' </summary>
    Public Sub New(ByVal MonPolygone As XElement)
        Try
            MesPts = New List(Of cls_Point)
            Deductions = New List(Of cls_Deduction)
            If MonPolygone.HasAttributes Then
                MesureID = MonPolygone.Attribute("MesureID")
                Description = MonPolygone.Attribute("Description")
                FormeID = MonPolygone.Attribute("FormeID")
                ' Localisation is optional in the XML; when it is absent the location becomes an
                ' empty string rather than "(aucune)".
                If MonPolygone.Attribute("Localisation") IsNot Nothing Then
                    Localisation = CStr(MonPolygone.Attribute("Localisation"))
                Else
                    Localisation = ""
                End If
            End If
            ' Once any child element exists, both Points and Deductions are expected; if either is
            ' absent, Element returns Nothing and the error is reported through the Catch.
            If MonPolygone.HasElements Then
                Dim listePoints = MonPolygone.Element("Points").Elements("Point")
                For Each pt As XElement In listePoints
                    AjouterPoint(New cls_Point(pt))
                Next
                Dim listeDeductions = MonPolygone.Element("Deductions").Elements("Deduction")
                For Each deduction As XElement In listeDeductions
                    ' Each deduction is built with this polygon as its owner.
                    AjouterDeduction(New cls_Deduction(Me, deduction))
                Next
            End If
            ' The first measure whose Nom equals the stored MesureID becomes the parent, and this
            ' polygon adds itself to that measure's zones. When no name matches, SurfaceMere stays
            ' Nothing.
            For Each mes As cls_Mesure In g_Liste_Mesures
                If mes.Nom = MesureID Then
                    SurfaceMere = mes
                    TryCast(mes, cls_Surface).AjouterZone(Me)
                    Exit For
                End If
            Next
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "cls_Polygone", "Constructeur", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
#End Region
#Region "Methods"
    ''' <summary>
    ''' When the polygon is in the global selection and the selection-rectangle option is on, a hit
    ''' anywhere in the padded RectangleSelection counts; otherwise the point must fall inside the
    ''' polygon formed by the vertices.
    ''' </summary>
    Public Overrides Function Contains(pt As Point) As Boolean
        Try
            If g_Selected_Forms.Formes.Contains(Me) AndAlso
                        Fonctions.OptionsDessinerRectangleSelection() Then
                Return RectangleSelection.Contains(pt)
            Else
                Return Fonctions.PointInPolygon(MesPts.ToArray(), pt.X, pt.Y)
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "cls_Polygone", "Contains", MessageBoxIcon.Hand, Nothing)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Dessine un polygone plein avec ses légendes et ses points
    ''' </summary>
    Public Sub DessinerPolygonePlein(ByVal g As Graphics, ByVal selectionne As Boolean, premierPointSpecial As Boolean)
        Try
            ' The outline pen uses the parent's contour colour with its contour opacity as alpha,
            ' and the parent's Size as width.
            Dim calameContour As New Pen(Color.FromArgb(SurfaceMere.Opacity_Contour, SurfaceMere.Color_Contour), SurfaceMere.Size)
            Dim brush As Brush = Nothing
            ' A StyleRemplissage of -1 means a solid fill. Any other value is used as a
            ' HatchStyle, hatched in the fill colour over the fill colour at fill opacity.
            If SurfaceMere.StyleRemplissage <> -1 Then
                brush = New HatchBrush(SurfaceMere.StyleRemplissage, SurfaceMere.Color_Remplissage, Color.FromArgb(SurfaceMere.Opacity_Remplissage, SurfaceMere.Color_Remplissage))
            Else
                brush = New SolidBrush(Color.FromArgb(SurfaceMere.Opacity_Remplissage, SurfaceMere.Color_Remplissage))
            End If
            ' True while this polygon is the one whose deductions are being edited.
            Dim p As Boolean = (g_PolygoneEditDeductions Is Me)
            Using path As New GraphicsPath
                ' Normally the deductions receive the shared path before the vertices are added,
                ' so they take part in the outline and fill. While they are being edited, they are
                ' drawn only after the fill, on top, with p set to True.
                If Not p Then
                    For Each d In Deductions
                        d.Draw(g, p, path)
                    Next
                End If
                For Each pt As cls_Point In MesPts
                    ' Each vertex is added as a one-point line, so consecutive calls connect
                    ' inside the open figure; CloseFigure then supplies the closing edge back to
                    ' the first vertex.
                    path.AddLines(New PointF() {pt.Pt})
                Next
                path.CloseFigure()
                g.DrawPath(calameContour, path)
                If SurfaceMere.StyleRemplissage <> -1 Then
                    ' Hatched brushes go through Fonctions.TBrush with the parent's StyleScale
                    ' before filling; solid brushes are used as they are.
                    g.FillPath(Fonctions.TBrush(brush, SurfaceMere.StyleScale), path)
                Else
                    g.FillPath(brush, path)
                End If
                If p Then
                    For Each d In Deductions
                        d.Draw(g, p, path)
                    Next
                End If
            End Using
            calameContour.Dispose()
            brush.Dispose()
            'Draws the various legends. First the sides' , next the total
            'surface
            If selectionne Then
                'Draws the length of the sides of the polygone
                If SurfaceMere.AfficherLegende AndAlso Not Me.IsMoving Then
                    ' For each edge from i to i+1, a legend shows its length in metres, or "?"
                    ' without a scale. The legend is placed at the edge midpoint and turned to the
                    ' edge angle.
                    Dim listeLegendes As New List(Of cls_Legende)
                    Dim legende As String = ""
                    For i As Integer = 0 To MesPts.Count - 2
                        If Echelle IsNot Nothing Then
                            legende = Math.Round(Echelle.ConvertToMetres(Fonctions.DistanceBetweenPoints(New Point(MesPts(i).x_Position_Document, MesPts(i).y_Position_Document),
                                                                      New Point(MesPts(i + 1).x_Position_Document, MesPts(i + 1).y_Position_Document))), g_Options.Calcul.Precision) & " m"
                        Else
                            legende = "?"
                        End If
                        Dim leg = legende
                        Dim milieu = Fonctions.MilieuSegment(MesPts(i).Pt, MesPts(i + 1).Pt)
                        Dim legendeCote As New cls_Legende(leg, milieu,
                                    Fonctions.GetAngleDegrees_Droite(MesPts(i).Pt.X, MesPts(i).Pt.Y, MesPts(i + 1).Pt.X, MesPts(i + 1).Pt.Y), False)
                        ' A side legend is kept only if its width plus 10 pixels is shorter than
                        ' the edge on screen; for example, a 60-pixel label on a 65-pixel edge is
                        ' dropped, since 70 is not less than 65.
                        If legendeCote.Width + 10 < Fonctions.DistanceBetweenPoints(MesPts(i).Pt, MesPts(i + 1).Pt) Then listeLegendes.Add(legendeCote)
                    Next
                    'Final side
                    If MesPts.Count > 2 AndAlso SurfaceMere.AfficherLegende Then
                        If Echelle IsNot Nothing Then
                            legende = Math.Round(Echelle.ConvertToMetres(Fonctions.DistanceBetweenPoints(New Point(MesPts(0).x_Position_Document, MesPts(0).y_Position_Document),
                                                                     New Point(MesPts(MesPts.Count - 1).x_Position_Document, MesPts(MesPts.Count - 1).y_Position_Document))), g_Options.Calcul.Precision) & " m"
                        Else
                            legende = "?"
                        End If
                        Dim leg = legende
                        Dim milieu = Fonctions.MilieuSegment(MesPts(0).Pt, MesPts(MesPts.Count - 1).Pt)
                        Dim legendeDernierCote As New cls_Legende(leg, milieu,
                             Fonctions.GetAngleDegrees_Droite(MesPts(0).Pt.X, MesPts(0).Pt.Y, MesPts(MesPts.Count - 1).Pt.X, MesPts(MesPts.Count - 1).Pt.Y), False)
                        If legendeDernierCote.Width + 10 < Fonctions.DistanceBetweenPoints(MesPts(0).Pt, MesPts(MesPts.Count - 1).Pt) Then listeLegendes.Add(legendeDernierCote)
                    End If
                    'Draws the total's legend
                    Dim dessinerTotal As Boolean = True
                    ' The total legend shows the rounded net surface at Middle, unrotated.
                    Dim totalLeg As String = FormeSurface & " m²"
                    With New cls_Legende(totalLeg, Me.Middle, 0, False)
                        ' Side legends are drawn only when the polygon is in the global selection.
                        ' Any side legend whose area overlaps the total legend's area suppresses
                        ' the total, so the two texts never overlap.
                        If g_Selected_Forms IsNot Nothing Then
                            If g_Selected_Forms.Formes.Contains(Me) Then
                                For Each leg As cls_Legende In listeLegendes
                                    leg.Draw(g)
                                    Dim rec As Rectangle = leg.ZoneLegende
                                    If rec.IntersectsWith(.ZoneLegende) Then
                                        dessinerTotal = False
                                    End If
                                Next
                            End If
                        End If
                        ' The total is drawn only for a true polygon whose Middle point tests
                        ' inside it, so a concave shape whose middle falls outside gets no
                        ' floating label.
                        If MesPts.Count > 2 AndAlso SurfaceMere.AfficherLegende Then
                            If dessinerTotal Then
                                If Fonctions.PointInPolygon(MesPts.ToArray(), Middle.X, Middle.Y) Then .Draw(g)
                            End If
                        End If
                    End With
                End If
                ' While tracing, the first vertex is drawn distinctly; otherwise every vertex is
                ' drawn plainly and, when the option is on, the selection rectangle is outlined.
                If premierPointSpecial = True Then
                    For Each pt In MesPts
                        pt.Draw(g, pt Is MesPts.First)
                    Next
                Else
                    For Each pt In MesPts
                        pt.Draw(g, False)
                    Next
                    If Fonctions.OptionsDessinerRectangleSelection Then
                        Using selpath As New GraphicsPath
                            selpath.AddRectangle(RectangleSelection)
                            Using selPen As New Pen(Color.Black, 2)
                                g.DrawPath(selPen, selpath)
                            End Using
                        End Using
                    End If
                End If
            End If
            'If the polygon is currently being traced and is closed
            If g_Polygone_InDrawing IsNot Nothing Then
                If g_Polygone_InDrawing Is Me Then
                    'Draws the closing point
                    If premierPointSpecial Then
                        If g_Point_Tracage_Polygone IsNot Nothing Then
                            If MesPts.Count > 2 Then
                                If Fonctions.DistanceBetweenPoints(MesPts.First.Pt, g_Point_Tracage_Polygone.Pt) < 16 Then
                                    Using closingPath As New GraphicsPath
                                        closingPath.AddEllipse(New RectangleF(New Point(MesPts.First.Pt.X - 12, MesPts.First.Pt.Y - 12), New Size(24, 24)))
                                        Using pen As New Pen(Color.Black)
                                            g.DrawPath(pen, closingPath)
                                        End Using
                                    End Using
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "cls_Polygone", "DessinerPolygonePlein", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    Overrides Sub Draw(ByVal g As Graphics, Optional Selectionnable As Boolean = True, Optional PremierPointSpecial As Boolean = False)
        Try
            ' Nothing is drawn when the parent is hidden or there are no vertices; the HighQuality
            ' smoothing is set on the caller's Graphics and left in place.
            If SurfaceMere.Visible = True Then
                If MesPts.Count = 0 Then Exit Sub
                g.SmoothingMode = SmoothingMode.HighQuality
                ' A polygon counts as selected when it is in the global selection set; this drives
                ' the legends and the vertex drawing.
                Dim isSelected As Boolean = (g_Selected_Forms IsNot Nothing AndAlso g_Selected_Forms.Formes.Contains(Me))
                DessinerPolygonePlein(g, isSelected, PremierPointSpecial)
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "cls_Polygone", "Draw", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Draws onto a plan thumbnail by scaling document coordinates with the plan's width and height
    ''' ratios, for example (800,600) with ratios of 0.25 becomes (200,150), using 1-pixel pens.
    ''' </summary>
    Overrides Sub DrawDoc(g As Graphics, p As cls_Plan)
        Try
            Dim listePts As New List(Of cls_Point)
            For Each pt In MesPts
                listePts.Add(New cls_Point(New Point(pt.x_Position_Document * p.width_ThumbRatio, pt.y_Position_Document * p.height_ThumbRatio)))
            Next
            If SurfaceMere.Visible = True Then
                If listePts.Count = 0 Then Exit Sub
                g.SmoothingMode = SmoothingMode.HighQuality
                Using path As New GraphicsPath
                    ' Each deduction's points are added to the same path and closed as a separate
                    ' figure, and the path is stroked after each deduction, so earlier deduction
                    ' outlines are stroked again.
                    For Each d In Deductions
                        With d
                            For Each pt In .MesPts
                                path.AddLines(New PointF() {New cls_Point(New Point(pt.x_Position_Document * p.width_ThumbRatio, pt.y_Position_Document * p.height_ThumbRatio)).Pt})
                            Next
                            path.CloseFigure()
                            Using penDeduction As New Pen(Color.FromArgb(SurfaceMere.Opacity_Contour, SurfaceMere.Color_Contour), 1)
                                g.DrawPath(penDeduction, path)
                            End Using
                        End With
                    Next
                    ' The outer outline is built edge by edge starting from the first two points,
                    ' so at least two points are needed; otherwise the index fails and the empty
                    ' Catch leaves the thumbnail unchanged.
                    path.AddLine(listePts(0).Pt, listePts(1).Pt)
                    For i As Integer = 1 To listePts.Count - 2
                        path.AddLine(listePts(i).Pt, listePts(i + 1).Pt)
                    Next
                    ' The closing edge is added only for three or more vertices.
                    If MesPts.Count > 2 Then
                        path.AddLine(listePts(0).Pt, listePts(listePts.Count - 1).Pt)
                    End If
                    Dim myBrush As Brush = Nothing
                    If SurfaceMere.StyleRemplissage <> -1 Then
                        myBrush = New HatchBrush(SurfaceMere.StyleRemplissage, SurfaceMere.Color_Remplissage, Color.FromArgb(SurfaceMere.Opacity_Remplissage, SurfaceMere.Color_Remplissage))
                    Else
                        myBrush = New SolidBrush(Color.FromArgb(SurfaceMere.Opacity_Remplissage, SurfaceMere.Color_Remplissage))
                    End If
                    Using penContour As New Pen(Color.FromArgb(SurfaceMere.Opacity_Contour, SurfaceMere.Color_Contour), 1)
                        g.DrawPath(penContour, path)
                    End Using
                    ' The fill covers the whole path; wherever a deduction figure lies inside the
                    ' outer outline, the path's default alternate fill mode leaves it unfilled, so
                    ' it shows as a hole.
                    g.FillPath(myBrush, path)
                    myBrush.Dispose()
                End Using
            End If
            listePts.Clear()
            listePts = Nothing
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Draws the same figures as DrawDoc, but at unscaled document coordinates, with the parent's
    ''' line Size for the outline and TBrush for hatched fills; any failure is reported with a
    ''' message box.
    ''' </summary>
    Overrides Sub DrawPic(g As Graphics, _width As Double, _height As Double)
        Try
            Dim listePts As New List(Of Point)
            For Each pt In MesPts
                listePts.Add(New Point(pt.x_Position_Document, pt.y_Position_Document))
            Next
            If SurfaceMere.Visible = True Then
                If listePts.Count = 0 Then Exit Sub
                g.SmoothingMode = SmoothingMode.HighQuality
                Using path As New GraphicsPath
                    For Each d In Deductions
                        With d
                            For Each pt In .MesPts
                                ' Deduction vertices use their document positions directly,
                                ' matching the outer outline built below.
                                path.AddLines(New PointF() {New Point(pt.x_Position_Document, pt.y_Position_Document)})
                            Next
                            path.CloseFigure()
                            Using penDeduction As New Pen(Color.FromArgb(SurfaceMere.Opacity_Contour, SurfaceMere.Color_Contour), 1)
                                g.DrawPath(penDeduction, path)
                            End Using
                        End With
                    Next
                    path.AddLine(listePts(0), listePts(1))
                    For i As Integer = 1 To listePts.Count - 2
                        path.AddLine(listePts(i), listePts(i + 1))
                    Next
                    If MesPts.Count > 2 Then
                        path.AddLine(listePts(0), listePts(listePts.Count - 1))
                    End If
                    Dim myBrush As Brush = Nothing
                    If SurfaceMere.StyleRemplissage <> -1 Then
                        myBrush = New HatchBrush(SurfaceMere.StyleRemplissage, SurfaceMere.Color_Remplissage, Color.FromArgb(SurfaceMere.Opacity_Remplissage, SurfaceMere.Color_Remplissage))
                        ' The hatched fill goes through Fonctions.TBrush with StyleScale, as it
                        ' does on screen.
                        myBrush = Fonctions.TBrush(myBrush, SurfaceMere.StyleScale)
                    Else
                        myBrush = New SolidBrush(Color.FromArgb(SurfaceMere.Opacity_Remplissage, SurfaceMere.Color_Remplissage))
                    End If
                    Using penContour As New Pen(Color.FromArgb(SurfaceMere.Opacity_Contour, SurfaceMere.Color_Contour), SurfaceMere.Size)
                        g.DrawPath(penContour, path)
                    End Using
                    g.FillPath(myBrush, path)
                    myBrush.Dispose()
                End Using
            End If
            listePts.Clear()
            listePts = Nothing
        Catch ex As Exception
            MsgBox("Erreur lors de la copie du plan")
        End Try
    End Sub
    ''' <summary>
    ''' Removes the polygon from its parent's zones, deletes each vertex, then empties the list and
    ''' releases it. Any member that reads MesPts will fail afterwards, so this must be the last
    ''' call made on the polygon.
    ''' </summary>
    Public Overrides Sub Delete()
        Try
            SurfaceMere.RetirerZone(Me)
            For Each p In MesPts
                p.Delete()
            Next
            MesPts.Clear()
            MesPts = Nothing
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "cls_Polygone", "Delete", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Marks the button as down. If the press lands on one of the vertices, it returns before
    ''' starting a whole-shape move and before notifying the deductions. Otherwise it records the
    ''' start position and passes the event on.
    ''' </summary>
    Public Overrides Sub OnMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        Try
            blnClick = True
            For Each pt As cls_Point In MesPts
                If pt.Contains(e.Location) Then
                    Exit Sub
                End If
            Next
            blnMove = True
            intPrevX = e.X
            intPrevY = e.Y
            For Each deduction As cls_Deduction In Deductions
                deduction.OnMouseDown(sender, e)
            Next
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "cls_Polygone", "OnMouseDown", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    Public Overrides Sub OnMouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        Try
            ' Every vertex is shifted in viewer pixels by the delta since the last event, and its
            ' document position is then recomputed through the picture editor, so both positions
            ' stay consistent. For example, going from (100,100) to (105,98) moves each vertex by
            ' (5,-2).
            If blnClick = True Then
                If blnMove = True Then
                    For Each pt As cls_Point In MesPts
                        pt.Pt = New Point(pt.Coord_X + (e.X - intPrevX), pt.Coord_Y + (e.Y - intPrevY))
                        g_MonPictureEdit.CoordViewerToDocument(pt.Coord_X, pt.Coord_Y, pt.x_Position_Document, pt.y_Position_Document)
                    Next
                End If
                ' The previous position is updated on every move while the button is down, so each
                ' delta is measured from the last event rather than from the press.
                intPrevX = e.X
                intPrevY = e.Y
                For Each deduction As cls_Deduction In Deductions
                    deduction.OnMouseMove(sender, e)
                Next
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "cls_Polygone", "OnMouseMove", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    Public Overrides Sub OnMouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Releasing the button ends both the click and the move, and the deductions are told as
        ' well.
        blnClick = False
        blnMove = False
        For Each deduction As cls_Deduction In Deductions
            deduction.OnMouseUp(sender, e)
        Next
    End Sub
    Public Sub AjouterPoint(ByVal pt As cls_Point)
        Try
            MesPts.Add(pt)
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "cls_Polygone", "AjouterPoint", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    Public Sub RetirerPoint(ByVal pt As cls_Point)
        Try
            ' Removing a point that is not in the list does nothing.
            If MesPts.Contains(pt) Then
                MesPts.Remove(pt)
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "cls_Polygone", "RetirerPoint", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    Public Sub AjouterDeduction(ByVal deduction As cls_Deduction)
        Try
            Deductions.Add(deduction)
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "cls_Polygone", "AjouterDeduction", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    Public Overrides Sub ModifierSelonVue()
        Try
            ' Passes the call to every vertex first and then to every deduction.
            For Each pt In Me.MesPts
                pt.ModifierSelonVue()
            Next
            For Each d In Deductions
                d.ModifierSelonVue()
            Next
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "cls_Polygone", "ModifierSelonVue", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a region from the vertices' viewer positions; Region.IsVisible returns True when any
    ''' part of rec lies inside it, so a selection rectangle that only partly overlaps the polygon
    ''' still selects it. An empty vertex list ends in the Catch and gives False.
    ''' </summary>
    Public Overrides Function IsInSelection(ByVal rec As Rectangle) As Boolean
        Try
            Using Chemin As New GraphicsPath
                Dim liste As New List(Of Point)
                For Each pt In MesPts
                    liste.Add(pt.Pt)
                Next
                Chemin.AddLines(liste.ToArray())
                Using region As New Region(Chemin)
                    Return region.IsVisible(rec)
                End Using
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region
End Class

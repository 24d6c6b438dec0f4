Imports System.Drawing.Drawing2D
Imports System.Xml.Linq

Public Class cls_Segment
    Inherits cls_Forme

#Region "Propriétés"
    ''' <summary>
    ''' Référence l'origine du segment
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Start As cls_Point

    ''' <summary>
    ''' Référence l'arrivée du segment
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Finish As cls_Point

    Private m_Size As Integer

    Private m_ColorDraw As Color

    Private m_OpacityDraw As Integer

    ''' <summary>
    ''' Taille du segment
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Size As Integer
        Get
            ' When attached to a distance, the parent's size wins and m_Size is ignored.
            If DistanceMere Is Nothing Then
                Return Me.m_Size
            Else
                Return DistanceMere.Size
            End If
        End Get
        Set(value As Integer)
            m_Size = value
        End Set
    End Property

    ''' <summary>
    ''' Couleur de la mesure
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ColorDraw As Color
        Get
            ' When attached, the colour comes from the parent's contour colour.
            If DistanceMere Is Nothing Then
                Return Me.m_ColorDraw
            Else
                Return DistanceMere.Color_Contour
            End If
        End Get
        Set(value As Color)
            m_ColorDraw = value
        End Set
    End Property

    ''' <summary>
    ''' Opacité de la mesure
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property OpacityDraw As Integer
        Get
            ' When attached, the opacity comes from the parent's contour opacity.
            If DistanceMere Is Nothing Then
                Return Me.m_OpacityDraw
            Else
                Return DistanceMere.Opacity_Contour
            End If
        End Get
        Set(value As Integer)
            m_OpacityDraw = value
        End Set
    End Property


    ''' <summary>
    ''' Retourne la distance en pixels du segment
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property DistancePx As Single
        Get
            ' Measured in document coordinates, so the length does not change with zoom or
            ' panning.
            Return Fonctions.DistanceBetweenPoints(New Point(Start.x_Position_Document, Start.y_Position_Document), New Point(Finish.x_Position_Document, Finish.y_Position_Document))
        End Get
    End Property

    ''' <summary>
    ''' Retourne la distance reelle du segment
    ''' (Segment Linéaire)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property DistanceReelle As Single
        Get
            ' Without a scale the real length is 0, and so are FormePerimetre and the label.
            If Echelle IsNot Nothing Then
                Return Echelle.ConvertToMetres(DistancePx)
            Else
                Return 0
            End If
        End Get
    End Property

    ''' <summary>
    ''' Retourne l'angle du segment
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Angle As Single
        Get
            ' Uses viewer coordinates (Coord_X/Coord_Y), unlike DistancePx, which uses document
            ' coordinates.
            Return CSng(Fonctions.GetAngleDegrees_Droite(Start.Coord_X, Start.Coord_Y, Finish.Coord_X, Finish.Coord_Y))
        End Get
    End Property

    Private blnClick As Boolean = False
    Public Overrides ReadOnly Property IsClicked As Boolean
        Get
            Return blnClick
        End Get
    End Property

    Private blnMove As Boolean = False
    Public Overrides ReadOnly Property IsMoving As Boolean
        Get
            Return blnMove
        End Get
    End Property

    ''' <summary>
    ''' Retourne le Début et la fin du segment
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property PointsForme As cls_Point()
        Get
            ' Order is Start then Finish.
            Return {Start, Finish}
        End Get
    End Property

    ''' <summary>
    ''' Référence la mesure de type Long auquel il est rattaché
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DistanceMere As cls_Distance
        Get
            Return m_Distance
        End Get
        Set(value As cls_Distance)
            m_Distance = value
            ' DistanceMere must not be set to Nothing, because this line reads its Nom. MesureID
            ' always follows the parent's name, which ToXML writes out and the XML constructor
            ' matches on.
            Me.MesureID = m_Distance.Nom
        End Set
    End Property

    Public Overrides ReadOnly Property MesureParent As cls_Mesure
        Get
            Return DistanceMere
        End Get
    End Property

    Public ReadOnly Property Visible As Boolean
        Get
            If DistanceMere IsNot Nothing Then
                Return DistanceMere.Visible
            Else
                Return True
            End If
        End Get
    End Property

    ''' <summary>
    ''' Retourne le parcour en XMl
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property ToXML As XElement
        Get
            ' Any failure yields Nothing instead of an element, so callers must handle a missing
            ' result.
            Try
                Return <Segment MesureID=<%= MesureID %>
                                Description=<%= Description %>
                                FormeID=<%= FormeID %>
                                Localisation=<%= Localisation %>>
                           <PointDepart><%= Start.ToXML %></PointDepart>
                           <PointArrive><%= Finish.ToXML %></PointArrive>
                       </Segment>
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    Public ReadOnly Property MesureCouleur As Color
        Get
            ' Opacity must be within 0 to 255, otherwise Color.FromArgb throws.
            Return Color.FromArgb(Me.OpacityDraw, Me.ColorDraw)
        End Get
    End Property


    ''' <summary>
    ''' Retourne 0 (ligne)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Overrides ReadOnly Property FormeSurface As Single
        Get
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' Retourne 0 (ligne)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Overrides ReadOnly Property FormeDetailSurface As String
        Get
            Return "(0)"
        End Get
    End Property

    ''' <summary>
    ''' Retourne la longueur du segment (pas de déduction sur ligne)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Overrides ReadOnly Property FormePerimetre As Single
        Get
            ' Rounded to the configured number of decimals. For example, 3.14159 with a precision
            ' of 2 gives 3.14.
            Return Math.Round(DistanceReelle, g_Options.Calcul.Precision)
        End Get
    End Property

    ''' <summary>
    ''' Retourne la composition du périmètre
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Overrides ReadOnly Property FormeDetailPerimetre As String
        Get
            Return "(" & FormePerimetre & ")"
        End Get
    End Property

    ''' <summary>
    ''' Retourne la surface brute (aucune déduction)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Overrides ReadOnly Property FormeSurfaceBrute As String
        Get
            ' The numeric 0 is converted implicitly to the string "0".
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' Retourne la longueur du segment (pas de déduction sur ligne)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Overrides ReadOnly Property FormePerimetreBrut As String
        Get
            Return FormePerimetre
        End Get
    End Property

    Overrides ReadOnly Property FormeSurfaceDeduction As String
        Get
            Return 0
        End Get
    End Property
    Overrides ReadOnly Property FormeNbDeductions As String
        Get
            Return 0
        End Get
    End Property

    Overrides ReadOnly Property FormePerimetreOuvertures As String
        Get
            Return 0
        End Get
    End Property
    Overrides ReadOnly Property FormeNbOuvertures As String
        Get
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' Retourne le rectangle de selection du segment
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property RectangleSelection As Rectangle
        Get
            Try
                Dim x1 As Integer
                Dim y1 As Integer

                ' The following comparisons build the bounding box from the minimum and maximum of
                ' each axis, whatever the direction of the segment.
                If Start.y_Position_Document < Finish.y_Position_Document Then
                    y1 = Start.y_Position_Document
                Else
                    y1 = Finish.y_Position_Document
                End If

                If Start.x_Position_Document < Finish.x_Position_Document Then
                    x1 = Start.x_Position_Document
                Else
                    x1 = Finish.x_Position_Document
                End If
                Dim x2 As Integer
                Dim y2 As Integer
                If Start.y_Position_Document > Finish.y_Position_Document Then
                    y2 = Start.y_Position_Document
                Else
                    y2 = Finish.y_Position_Document
                End If

                If Start.x_Position_Document > Finish.x_Position_Document Then
                    x2 = Start.x_Position_Document
                Else
                    x2 = Finish.x_Position_Document
                End If

                'Ajout de la marge
                Dim MargeX1 As Integer
                Dim MargeY1 As Integer
                Dim MargeX2 As Integer
                Dim MargeY2 As Integer
                ' Both corners are converted to viewer coordinates so the box matches what is
                ' drawn.
                g_MonPictureEdit.CoordDocumentToViewer(x1, y1, MargeX1, MargeY1)
                g_MonPictureEdit.CoordDocumentToViewer(x2, y2, MargeX2, MargeY2)

                ' Viewer box grown by Size + 15 on every side. For corners (100,50) and (300,150)
                ' with Size 5, the result is X=80, Y=30, width 240, height 140.
                Dim wid As Integer = CInt(Fonctions.DistanceBetweenPoints(New Point(MargeX1, MargeY1), New Point(MargeX2, MargeY1)) + Me.Size * 2 + 30)
                Dim hei As Integer = CInt(Fonctions.DistanceBetweenPoints(New Point(MargeX1, MargeY1), New Point(MargeX1, MargeY2)) + Me.Size * 2 + 30)

                'Ajout de distance bandeau sur la gauche & haut
                Return New Rectangle(MargeX1 - Me.Size - 15, MargeY1 - Me.Size - 15, wid, hei)
            Catch ex As Exception
            End Try

        End Get
    End Property

    Private m_Distance As cls_Distance
#End Region

#Region "Constructeurs"

    ''' <summary>
    ''' Crée un segment depuis 2 points
    ''' </summary>
    ''' <param name="p1">Premier point</param>
    ''' <param name="p2">Second point</param>
    ''' <param name="s">Taille du segment</param>
    ''' <param name="cd">Couleur du segment</param>
    ''' <param name="od">Opacité du segment</param>
    ''' <remarks></remarks>
    Public Sub New(p1 As Point, p2 As Point, s As Integer, cd As Color, ByVal od As Integer)
        ' This constructor sets no FormeID, no parent and no scale. The stored size, colour and
        ' opacity apply, and the real length stays 0.
        Try
            Me.Start = New cls_Point(p1)
            Me.Finish = New cls_Point(p2)
            Me.Size = s
            Me.ColorDraw = cd
            Me.OpacityDraw = od
            Me.Description = "Sans nom"
            Me.Localisation = "(aucune)"

        Catch ex As Exception
                Fonctions.MessageErreur(ex.Message, "cls_Segment", "Constructeur")
        End Try

    End Sub

    ''' <summary>
    ''' Crée un segment depuis un point, une mesure de type long et une échelle
    ''' </summary>
    ''' <param name="p"></param>
    ''' <param name="distance"></param>
    ''' <param name="scale"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal p As Point, ByVal distance As cls_Distance, ByVal scale As cls_Echelle)
        ' Start and Finish begin at the same point, so the segment has zero length until Finish is
        ' moved.
        Try
            Me.Start = New cls_Point(p)
            Me.Finish = New cls_Point(p)
            ' The parent is assigned before the scale. If distance is Nothing, the exception skips
            ' all the remaining assignments.
            Me.DistanceMere = distance
            Me.Echelle = scale

            Me.Description = "Sans nom"
            Me.FormeID = Guid.NewGuid
            Me.Localisation = "(aucune)"

        Catch ex As Exception
                Fonctions.MessageErreur(ex.Message, "cls_Segment", "Constructeur")
        End Try

    End Sub

    ''' <summary>
    ''' Créer un segment à partir d'un élément XMl
    ''' </summary>
    ''' <param name="MonSegment"></param>
    ''' <remarks></remarks>
    Public Sub New(MonSegment As XElement)
        Try
            If MonSegment.HasAttributes Then
                Me.MesureID = CStr(MonSegment.Attribute("MesureID"))
                Me.Description = CStr(MonSegment.Attribute("Description"))
                ' A missing FormeID attribute throws here, which skips the points and the parent
                ' lookup below.
                Me.FormeID = CType(MonSegment.Attribute("FormeID"), Guid)

                ' Localisation is optional and falls back to an empty string here, not to
                ' "(aucune)".
                If MonSegment.Attribute("Localisation") IsNot Nothing Then
                    Me.Localisation = CStr(MonSegment.Attribute("Localisation"))
                Else
                    Me.Localisation = ""
                End If
            End If

            If MonSegment.HasElements Then
                ' Only the first Point child of each container is used. A missing container
                ' throws.
                Dim PointDepart = MonSegment.Element("PointDepart").Elements("Point")
                Dim PointArrive = MonSegment.Element("PointArrive").Elements("Point")

                Me.Start = New cls_Point(PointDepart(0))
                Me.Finish = New cls_Point(PointArrive(0))
            End If

            'Affectation de la mesure
            For Each mesure In g_Liste_Mesures
                If mesure.Nom = Me.MesureID Then
                    Me.DistanceMere = CType(mesure, cls_Distance)
                    CType(mesure, cls_Distance).AjouterZone(Me)
                    Exit For
                End If
            Next
        Catch ex As Exception
                Fonctions.MessageErreur(ex.Message, "cls_Segment", "Constructeur")

        End Try
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Dessine le segment
    ''' </summary>
    ''' <param name="g"></param>
    ''' <remarks></remarks>
    Public Overrides Sub Draw(ByVal g As System.Drawing.Graphics, Optional Selectionnable As Boolean = True, Optional PremierPointSpecial As Boolean = False)
        Try
            ' Nothing is drawn while the parent measure is hidden.
            If Visible Then
                g.SmoothingMode = SmoothingMode.HighQuality

                'Tracé
                Using _pathContour = New GraphicsPath()
                    _pathContour.AddLine(Start.Pt, Finish.Pt)
                    ' An opacity outside 0 to 255 throws here, and the silent Catch then skips the
                    ' whole drawing.
                    Using _penContour As New Pen(Color.FromArgb(OpacityDraw, ColorDraw), Size)
                        g.DrawPath(_penContour, _pathContour)
                    End Using
                End Using

                'Légende
                If Not Me.IsMoving Then
                    If Me.DistanceMere IsNot Nothing Then
                        If Me.DistanceMere.AfficherLegende Then
                            Dim str_Txt = Math.Round(DistanceReelle, g_Options.Calcul.Precision) & " m"
                            Dim _Legende As New cls_Legende(str_Txt, Fonctions.MilieuSegment(Start.Pt, Finish.Pt), Fonctions.GetAngleDegrees_Droite(Start.Coord_X, Start.Coord_Y, Finish.Coord_X, Finish.Coord_Y), False)
                            _Legende.Draw(g)
                        End If
                    End If
                End If

                ' Endpoints and the selection rectangle are drawn only while this segment is
                ' selected.
                If Not g_Selected_Forms Is Nothing Then
                    If g_Selected_Forms.Formes.Contains(Me) Then
                        Me.Start.Draw(g, False)
                        Me.Finish.Draw(g, False)

                        If Fonctions.OptionsDessinerRectangleSelection() Then
                            ' The rectangle is drawn only when a parent exists.
                            If Me.DistanceMere IsNot Nothing Then
                                '3) Rectangle de sélection
                                'Dessin du rectangle
                                Dim strokeSelection2 As Pen = New Pen(Color.Black, 2)
                                Using _pathSelection2 = New GraphicsPath()
                                    _pathSelection2.AddRectangle(RectangleSelection)
                                    g.DrawPath(strokeSelection2, _pathSelection2)
                                End Using
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub DrawDoc(g As System.Drawing.Graphics, p As cls_Plan)
        Try
            ' Document coordinates are scaled to the thumbnail, and the pen width is fixed at 2
            ' whatever Size is.
            Dim P_Start As New System.Drawing.Point(CInt(Start.x_Position_Document * p.width_ThumbRatio), CInt(Start.y_Position_Document * p.height_ThumbRatio))
            Dim P_Finish As New System.Drawing.Point(CInt(Finish.x_Position_Document * p.width_ThumbRatio), CInt(Finish.y_Position_Document * p.height_ThumbRatio))
            g.SmoothingMode = SmoothingMode.HighQuality

            'Tracé
            Using _pathContour = New GraphicsPath()
                _pathContour.AddLine(P_Start, P_Finish)
                g.DrawPath(New Pen(Color.FromArgb(OpacityDraw, ColorDraw), 2), _pathContour)
            End Using

            P_Start = Nothing
            P_Finish = Nothing

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Dessine l'objet sur le plan (Copie)
    ''' </summary>
    ''' <param name="g"></param>
    ''' <param name="_width"></param>
    ''' <param name="_height"></param>
    ''' <remarks></remarks>
    Public Overrides Sub DrawPic(ByVal g As System.Drawing.Graphics, ByVal _width As Double, ByVal _height As Double)
        Try
            ' Document coordinates are used unscaled.
            Dim _Start As Point = New Point(Start.x_Position_Document, Start.y_Position_Document)
            Dim _Finish As Point = New Point(Finish.x_Position_Document, Finish.y_Position_Document)
            g.SmoothingMode = SmoothingMode.HighQuality

            'Tracé
            Using _pathContour = New GraphicsPath()
                _pathContour.AddLine(_Start, _Finish)
                ' The width comes from Size, which falls back to the stored size without a
                ' parent.
                g.DrawPath(New Pen(Color.FromArgb(OpacityDraw, ColorDraw), Size), _pathContour)
            End Using

        Catch ex As Exception
            MsgBox("Erreur lors de la copie du plan")
        End Try
    End Sub

    ''' <summary>
    ''' Supprimer le segment
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub Delete()
        Try
            ' The segment is detached from its parent before its points are deleted. Afterwards
            ' Start and Finish are Nothing, and any member that reads them fails.
            If DistanceMere IsNot Nothing Then
                DistanceMere.RetirerZone(Me)
            End If

            Start.Delete()
            Start = Nothing
            Finish.Delete()
            Finish = Nothing
        Catch ex As Exception
                Fonctions.MessageErreur(ex.Message, "cls_Segment", "Delete")
        End Try
    End Sub

    ''' <summary>
    ''' Gere le click down sur le segment
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Overrides Sub OnMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            blnClick = True

            ' A press on either endpoint marks the segment as clicked but does not start a move of
            ' the whole segment.
            If Start.Contains(e.Location) OrElse Finish.Contains(e.Location) Then
                Return
            End If

            blnMove = True
            ' Remembers the press position from which the first move delta is computed.
            intPrevX = e.X
            intPrevY = e.Y
        Catch ex As Exception
        End Try
    End Sub

    Private intPrevX As Integer = 0
    Private intPrevY As Integer = 0

    ''' <summary>
    ''' Gere le mousemove sur le segment
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Overrides Sub OnMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            If Not blnClick Then Return
            If blnMove Then
                ' Both ends shift by the mouse delta in viewer coordinates, then their document
                ' coordinates are recomputed. With a previous position of (200,100) and a current
                ' one of (210,95), each end moves by (+10, -5).
                Start.Pt = New Point(Start.Coord_X + e.X - intPrevX, Start.Coord_Y + e.Y - intPrevY)
                g_MonPictureEdit.CoordViewerToDocument(Start.Coord_X, Start.Coord_Y, Start.x_Position_Document, Start.y_Position_Document)

                Finish.Pt = New Point(Finish.Coord_X + e.X - intPrevX, Finish.Coord_Y + e.Y - intPrevY)
                g_MonPictureEdit.CoordViewerToDocument(Finish.Coord_X, Finish.Coord_Y, Finish.x_Position_Document, Finish.y_Position_Document)
            End If
            ' The reference position is updated on every move, so each delta is measured from the
            ' previous event rather than from the press.
            intPrevX = e.X
            intPrevY = e.Y
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Gere le click Up sur le segment
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Overrides Sub OnMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            ' Both flags are always cleared on release, ending any click or move.
            blnClick = False
            blnMove = False
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Detecte si le segment se trouve à l'endroit ou l'utilisateur clique
    ''' Ligne droite
    ''' </summary>
    ''' <param name="pt">Coordonnées du document à vérifier</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function Contains(ByVal pt As System.Drawing.Point) As Boolean
        Try
            ' While selected with rectangle drawing enabled, hits are tested against the larger
            ' selection box. If g_Selected_Forms is Nothing, this throws and the function returns
            ' False.
            If g_Selected_Forms.Formes.Contains(Me) AndAlso Fonctions.OptionsDessinerRectangleSelection() Then
                Return RectangleSelection.Contains(pt)
            End If

            ' The hit band is at least 7 pixels wide: Size 3 gives 7, and Size 10 gives 10.
            Dim _AjoutViseur As Integer = IIf(Size > 7, Size, 7)
            Using _pathContour = New GraphicsPath()
                _pathContour.AddLine(Start.Pt, Finish.Pt)
                Return _pathContour.IsOutlineVisible(pt, New Pen(ColorDraw, _AjoutViseur))
            End Using


        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Modifie la valeur du dessin selon les coordonnées de la vue
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub ModifierSelonVue()
        Try
            Start.ModifierSelonVue()
            Finish.ModifierSelonVue()
        Catch ex As Exception
                Fonctions.MessageErreur(ex.Message, "cls_Segment", "ModifierSelonVue")
        End Try
    End Sub

    ''' <summary>
    ''' Vérifie si la zone est entièrement dans la selection
    ''' Segment de droite
    ''' </summary>
    ''' <param name="rec"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Overrides Function IsInSelection(rec As Rectangle) As Boolean
        Try
            ' Returns True as soon as one point of the line lies in rec, so a segment that is only
            ' partly inside counts as selected. The test uses viewer coordinates.
            For Each pt As Point In Fonctions.GetPointsOnLine(Start.Coord_X, Start.Coord_Y, Finish.Coord_X, Finish.Coord_Y)
                If rec.Contains(pt) Then
                    Return True
                End If
            Next
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region


End Class

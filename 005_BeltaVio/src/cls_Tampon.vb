''' <summary>
''' A stamp is a circle TailleTampon document units across, centred on PointCentre, that belongs to
''' a cls_Compteur through CompteurPere. Draw, Contains and IsInSelection size it for the viewer by
''' mapping a point TailleTampon units right of the centre and measuring the distance. DrawDoc
''' scales by a plan's thumbnail ratios, and DrawPic uses document units directly. The mouse
''' handlers share the click, move and previous-cursor fields, so they expect OnMouseDown, then
''' OnMouseMove calls, then OnMouseUp. ToXML saves the parent's Nom as MesureID, and the XElement
''' constructor uses it to rejoin that counter.
''' </summary>
Public Class cls_Tampon
    Inherits cls_Forme

    ''' <summary>
    ''' Drag state: blnClick holds between OnMouseDown and OnMouseUp, and blnMove is set only when
    ''' the press began off the centre point. intPrevX and intPrevY keep the last cursor position in
    ''' viewer pixels.
    ''' </summary>
    Private blnClick As Boolean = False
    Private blnMove As Boolean = False
    Private intPrevX As Integer
    Private intPrevY As Integer


#Region "Propriétés"
    Public Property PointCentre As cls_Point
    Public Property TailleTampon As Integer

    ''' <summary>
    ''' A stamp has no length or area, so these metrics report zero; the String-typed ones convert
    ''' the integer 0 to "0".
    ''' </summary>
    Public Overrides ReadOnly Property FormePerimetre As Single
        Get
            Return 0
        End Get
    End Property

    Public Overrides ReadOnly Property FormeSurface As Single
        Get
            Return 0
        End Get
    End Property

    Public Overrides ReadOnly Property FormeDetailPerimetre As String
        Get
            Return 0
        End Get
    End Property

    Public Overrides ReadOnly Property FormeDetailSurface As String
        Get
            Return 0
        End Get
    End Property

    Public Overrides ReadOnly Property FormeSurfaceBrute As String
        Get
            Return 0
        End Get
    End Property

    Public Overrides ReadOnly Property FormePerimetreBrut As String
        Get
            Return 0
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
            Return 0
        End Get
    End Property

    Public Overrides ReadOnly Property FormeNbOuvertures As String
        Get
            Return 0
        End Get
    End Property

    Public Overrides ReadOnly Property IsClicked As Boolean
        Get
            Return blnClick
        End Get
    End Property

    Public Overrides ReadOnly Property IsMoving As Boolean
        Get
            Return blnMove
        End Get
    End Property

    Private m_Compteur As cls_Compteur
    Public Property CompteurPere As cls_Compteur
        Get
            Return m_Compteur
        End Get
        Set(value As cls_Compteur)
            m_Compteur = value
            ' Storing the parent also copies its Nom into MesureID, which ToXML writes out;
            ' assigning Nothing stores it and then throws when Nom is read.
            MesureID = m_Compteur.Nom
        End Set
    End Property


    Public Overrides ReadOnly Property MesureParent As cls_Mesure
        Get
            Return CompteurPere
        End Get
    End Property

    Public Overrides ReadOnly Property PointsForme As cls_Point()
        Get
            Return New List(Of cls_Point) From {PointCentre}.ToArray
        End Get
    End Property

    Public Overrides ReadOnly Property ToXML As XElement
        Get
            Try
                ' The stamp is tied to its counter in XML only through MesureID. The centre goes
                ' in a PointCentre child, and the XElement constructor reads it back from
                ' PointCentre's Point element.
                Return <Tampon MesureID=<%= MesureID %> Description=<%= Description %> Localisation=<%= Localisation %> FormeID=<%= FormeID %> TailleTampon=<%= TailleTampon %>>
                           <PointCentre>
                               <%= PointCentre.ToXML %>
                           </PointCentre>
                       </Tampon>
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

#End Region

    ''' <summary>
    ''' The stamp gets a parent but is not added to cpt.Zones here; cls_Compteur.AjouterZone does
    ''' that. It is given a default size of 25 document units and a new random FormeID.
    ''' </summary>
    Sub New(p As Point, cpt As cls_Compteur)
        Try
            PointCentre = New cls_Point(p)
            CompteurPere = cpt
            Description = "Sans nom"
            TailleTampon = 25
            FormeID = Guid.NewGuid
            Me.Localisation = "(aucune)"
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Tampon", "Constructeur", vbCritical)
        End Try
    End Sub

    Sub New(MonTampon As XElement)
        Try
            ' A missing MesureID or Description gives Nothing, but a missing FormeID or
            ' TailleTampon throws and skips the rest, including rejoining the counter.
            If MonTampon.HasAttributes Then
                MesureID = CType(MonTampon.Attribute("MesureID"), String)
                Description = CType(MonTampon.Attribute("Description"), String)
                FormeID = CType(MonTampon.Attribute("FormeID"), Guid)
                TailleTampon = CType(MonTampon.Attribute("TailleTampon"), Integer)
                If MonTampon.Attribute("Localisation") IsNot Nothing Then
                    Localisation = CType(MonTampon.Attribute("Localisation"), String)
                Else
                    Localisation = ""
                End If

            End If
            If MonTampon.HasElements Then
                Me.PointCentre = New cls_Point(MonTampon.Element("PointCentre").Element("Point"))
            End If
            ' Counters must already be in g_Liste_Mesures before stamps load. The first measure
            ' whose Nom equals MesureID is taken, and if none matches, the CompteurPere setter
            ' throws and the stamp joins no Zones.
            Me.CompteurPere = g_Liste_Mesures.FirstOrDefault(Function(mesure) mesure.Nom = MesureID)
            ' AjouterZone sets CompteurPere again to the same value and appends this stamp to the
            ' counter's Zones.
            Me.CompteurPere.AjouterZone(Me)
        Catch ex As Exception
            MessageErreur(ex.Message, "MonTampon", "Constructeur", vbCritical)
        End Try
    End Sub

#Region "Méthodes"

    Public Overrides Sub Draw(g As Graphics, Optional Selectionnable As Boolean = True, Optional PremierPointSpecial As Boolean = False)
        Dim newX, newY As Integer
        Try

            ' When the parent counter is not visible, none of its stamps are drawn.
            If CompteurPere.Visible Then
                g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                Using path As New Drawing2D.GraphicsPath
                    ' ModifierSelonVue runs on the centre before Pt is read below, as Contains and
                    ' IsInSelection also do.
                    Me.PointCentre.ModifierSelonVue()


                    ' The on-screen diameter is the viewer distance from the centre to a point
                    ' TailleTampon document units to its right. E.g. TailleTampon 25 in a view
                    ' that doubles document units gives Taille 50, so the ellipse's box runs from
                    ' Pt−25 to Pt+25.
                    g_MonPictureEdit.CoordDocumentToViewer(PointCentre.x_Position_Document + Me.TailleTampon, PointCentre.y_Position_Document, newX, newY)
                    Dim Taille As Integer = DistanceBetweenPoints(PointCentre.Pt, New Point(newX, newY))


                    ' Taille / 2 is a Double, so the corner is rounded back to whole pixels when
                    ' the Point is built.
                    path.AddEllipse(New RectangleF(New Point(PointCentre.Pt.X - (Taille / 2), PointCentre.Pt.Y - (Taille / 2)), New Size(Taille, Taille)))
                    Using crayonContour As New Pen(Color.Black, 2)
                        g.DrawPath(crayonContour, path)
                    End Using
                    ' The translucent fill (alpha 220) is painted after the 2-pixel outline and
                    ' covers its inner half.
                    Using pinceauRemplissage As New SolidBrush(Color.FromArgb(220, CompteurPere.Color_Remplissage))
                        g.FillPath(pinceauRemplissage, path)
                    End Using

                    If Not g_Selected_Forms Is Nothing Then
                        If g_Selected_Forms.Formes.Contains(Me) Then
                            Using path2 As New Drawing2D.GraphicsPath
                                ' Adding 3 document units makes the red selection square a little
                                ' wider than the circle, e.g. 28 against 25 at a 1:1 view.
                                g_MonPictureEdit.CoordDocumentToViewer(PointCentre.x_Position_Document + Me.TailleTampon + 3, PointCentre.y_Position_Document, newX, newY)
                                Taille = DistanceBetweenPoints(PointCentre.Pt, New Point(newX, newY))
                                path2.AddRectangle(New RectangleF(New Point(PointCentre.Pt.X - (Taille / 2), PointCentre.Pt.Y - (Taille / 2)), New Size(Taille, Taille)))
                                Using crayonSelection As New Pen(Color.Red, 2)
                                    g.DrawPath(crayonSelection, path2)
                                End Using
                            End Using


                            Using path3 As New Drawing2D.GraphicsPath
                                ' A cross of ±5 document units around the centre is mapped point
                                ' by point into viewer coordinates, so it scales with the view
                                ' like the circle.
                                Dim p_topleft As Point = New Point(Me.PointCentre.x_Position_Document - 5, Me.PointCentre.y_Position_Document - 5)
                                g_MonPictureEdit.CoordDocumentToViewer(p_topleft.X, p_topleft.Y, p_topleft.X, p_topleft.Y)
                                Dim p_botright As Point = New Point(Me.PointCentre.x_Position_Document + 5, Me.PointCentre.y_Position_Document + 5)
                                g_MonPictureEdit.CoordDocumentToViewer(p_botright.X, p_botright.Y, p_botright.X, p_botright.Y)
                                Dim p_topright As Point = New Point(Me.PointCentre.x_Position_Document + 5, Me.PointCentre.y_Position_Document - 5)
                                g_MonPictureEdit.CoordDocumentToViewer(p_topright.X, p_topright.Y, p_topright.X, p_topright.Y)
                                Dim p_botleft As Point = New Point(Me.PointCentre.x_Position_Document - 5, Me.PointCentre.y_Position_Document + 5)
                                g_MonPictureEdit.CoordDocumentToViewer(p_botleft.X, p_botleft.Y, p_botleft.X, p_botleft.Y)

                                path3.AddLine(p_topleft, p_botright)
                                Using crayonCroix As New Pen(Color.Black, 1)
                                    g.DrawPath(crayonCroix, path3)
                                End Using
                                ' CloseFigure starts a new figure so the second diagonal is not
                                ' joined to the end of the first; the second DrawPath redraws the
                                ' first diagonal with it.
                                path3.CloseFigure()
                                path3.AddLine(p_topright, p_botleft)
                                Using crayonCroix As New Pen(Color.Black, 1)
                                    g.DrawPath(crayonCroix, path3)
                                End Using
                            End Using
                        End If
                    End If

                End Using
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub DrawDoc(g As Graphics, p As cls_Plan)
        Dim np As Point
        Try
            ' Position and size come from multiplying document coordinates by the plan's ratios.
            ' The vertical ratio applies equally to both points, so only width_ThumbRatio sets the
            ' diameter; e.g. TailleTampon 25 at ratio 0.1 gives about 2 or 3 pixels after
            ' rounding.
            np = New Point(PointCentre.x_Position_Document * p.width_ThumbRatio, PointCentre.y_Position_Document * p.height_ThumbRatio)
            Dim newTaille As New Point((PointCentre.x_Position_Document + TailleTampon) * p.width_ThumbRatio, PointCentre.y_Position_Document * p.height_ThumbRatio)
            Dim Taille As Integer = DistanceBetweenPoints(np, newTaille)

            g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            Using path As New Drawing2D.GraphicsPath
                path.AddEllipse(New RectangleF(New Point(np.X - (Taille / 2), np.Y - (Taille / 2)), New Size(Taille, Taille)))
                g.DrawPath(New Pen(Color.White), path)
                g.FillPath(New SolidBrush(Color.FromArgb(220, CompteurPere.Color_Remplissage)), path)
            End Using
            np = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub DrawPic(g As Graphics, _width As Double, _height As Double)
        Try
            ' Works in raw document coordinates, so Taille equals TailleTampon, e.g. a 25-pixel
            ' circle for a default stamp.
            Dim np As Point = New Point(PointCentre.x_Position_Document, PointCentre.y_Position_Document)
            Dim newTaille As New Point(PointCentre.x_Position_Document + TailleTampon, PointCentre.y_Position_Document)
            Dim Taille As Integer = DistanceBetweenPoints(np, newTaille)

            g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            Using path As New Drawing2D.GraphicsPath
                path.AddEllipse(New RectangleF(New Point(np.X - (Taille / 2), np.Y - (Taille / 2)), New Size(Taille, Taille)))
                g.DrawPath(New Pen(Color.Black, 2), path)
                g.FillPath(New SolidBrush(Color.FromArgb(220, CompteurPere.Color_Remplissage)), path)
            End Using


        Catch ex As Exception
            MsgBox("Erreur lors de la copie du plan")
        End Try
    End Sub

    Public Overrides Sub ModifierSelonVue()
        Try
            PointCentre.ModifierSelonVue()
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub Delete()
        Try
            ' The stamp leaves its counter's Zones first; if CompteurPere is Nothing this throws
            ' and the centre is not deleted.
            CompteurPere.RetirerZone(Me)
            PointCentre.Delete()
            PointCentre = Nothing
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Polygone", "Delete", vbCritical)
        End Try
    End Sub

    Public Overrides Sub OnMouseDown(sender As Object, e As MouseEventArgs)
        Try
            blnClick = True
            ' A press on the centre point marks the stamp clicked but does not start a move, so
            ' later OnMouseMove calls only track the cursor.
            If PointCentre.Contains(e.Location) Then
                Return
            End If
            blnMove = True
            intPrevX = e.X
            intPrevY = e.Y
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub OnMouseMove(sender As Object, e As MouseEventArgs)
        Try
            If Not blnClick Then Return
            If blnMove Then
                ' The centre shifts by the cursor delta since the last event, in viewer pixels.
                ' E.g. Coord (200,200), previous cursor (100,100) and current cursor (104,97) give
                ' (204,197). The document position is then recomputed from it so both stay in
                ' step.
                Me.PointCentre.Pt = New Point(Me.PointCentre.Coord_X + e.X - intPrevX, Me.PointCentre.Coord_Y + e.Y - intPrevY)
                g_MonPictureEdit.CoordViewerToDocument(Me.PointCentre.Coord_X, Me.PointCentre.Coord_Y, Me.PointCentre.x_Position_Document, Me.PointCentre.y_Position_Document)
            End If
            ' The previous position is updated on every move, so each delta covers only the last
            ' step.
            intPrevX = e.X
            intPrevY = e.Y
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub OnMouseUp(sender As Object, e As MouseEventArgs)
        Try
            blnClick = False
            blnMove = False
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Hit testing uses the circle's bounding square, so clicks in its corners, outside the circle,
    ''' also count.
    ''' </summary>
    Public Overrides Function Contains(pt As Point) As Boolean
        Try
            Dim newTaille As Point
            Me.PointCentre.ModifierSelonVue()
            g_MonPictureEdit.CoordDocumentToViewer(Me.PointCentre.x_Position_Document + Me.TailleTampon, Me.PointCentre.y_Position_Document, newTaille.X, newTaille.Y)
            Dim Taille As Integer = DistanceBetweenPoints(Me.PointCentre.Pt, newTaille)
            Dim rec As New RectangleF(New Point(PointCentre.Pt.X - (Taille / 2), PointCentre.Pt.Y - (Taille / 2)), New Size(Taille, Taille))

            Return rec.Contains(pt)
        Catch ex As Exception
            ' Nothing converts to False, so any error reports no hit.
            Return Nothing
        End Try
    End Function

    Public Overrides Function IsInSelection(rec As Rectangle) As Boolean
        Try
            Dim newTaille As Point
            Me.PointCentre.ModifierSelonVue()
            g_MonPictureEdit.CoordDocumentToViewer(Me.PointCentre.x_Position_Document + Me.TailleTampon, Me.PointCentre.y_Position_Document, newTaille.X, newTaille.Y)
            Dim Taille As Integer = DistanceBetweenPoints(Me.PointCentre.Pt, newTaille)
            Dim rec2 As New Rectangle(New Point(Me.PointCentre.Pt.X - (Taille / 2), Me.PointCentre.Pt.Y - (Taille / 2)), New Size(Taille, Taille))
            ' True when the selection rectangle overlaps the stamp's bounding square at all, not
            ' only when it encloses it; errors give False.
            Return rec.IntersectsWith(rec2)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

#End Region



End Class

''' <summary>
''' A perimeter measurement whose shapes are a list of contour zones. Shapes, Pts, the counts and
''' the length all read that list live, so they follow every later change. AjouterZone attaches a
''' zone and points it back at this measurement. The XML constructor restores only the display
''' settings and free text written by ToXML, so zones must be added afterwards. Two stepped-outline
''' bitmaps serve as previews, drawn with the outline colour at the outline opacity.
''' </summary>
Public Class cls_Perimetre
    Inherits cls_Mesure
    ''' <summary>
    ''' Every constructor creates this list, and Delete sets it to Nothing, after which any member
    ''' that walks it throws.
    ''' </summary>
    Public Property Zones As List(Of cls_Contour)

#Region "Attributs et proprietes"

    ''' <summary>
    ''' Returns a new array holding the current zones in list order. Removing items from that array
    ''' does not change Zones.
    ''' </summary>
    Public Overrides ReadOnly Property Shapes As cls_Forme()
        Get
            Return Zones.ToArray
        End Get
    End Property
    ''' <summary>
    ''' Joins each zone's MesPts in zone order, so a point held by two zones appears twice.
    ''' </summary>
    Public Overrides ReadOnly Property Pts As cls_Point()
        Get
            Dim listePts As New List(Of cls_Point)
            For Each p As cls_Contour In Zones
                listePts.AddRange(p.MesPts)
            Next
            Return listePts.ToArray
        End Get
    End Property
    ''' <summary>
    ''' Writes the name, opacities, colours as ARGB integers, legend and visibility flags, size and
    ''' Informations. The zones are not written. The XML constructor reads the same attribute names
    ''' back.
    ''' </summary>
    Public Overrides ReadOnly Property ToXML As XElement
        Get
            Try
                Return <Perimetre Nom=<%= Nom %>
                              Opacity_Contour=<%= Opacity_Contour %>
                              Opacity_Remplissage=<%= Opacity_Remplissage %>
                              Color_Contour=<%= Color_Contour.ToArgb %>
                              Color_Remplissage=<%= Color_Remplissage.ToArgb %>
                              AfficherLegende=<%= AfficherLegende %>
                              Visible=<%= Visible %>
                              Size=<%= Size %>>
                           <Informations><%= Informations %></Informations>
                       </Perimetre>
            Catch ex As Exception
                ' On failure the caller receives Nothing instead of an element.
                Return Nothing
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Sums each zone's FormePerimetre and rounds to the configured precision. The result matches
    ''' PerimetreNetMesure, but as a number rather than text.
    ''' </summary>
    Public ReadOnly Property Perimetre As Single
        Get
            Dim perimetretotal As Single = 0
            For Each z As cls_Contour In Zones
                perimetretotal += z.FormePerimetre
            Next
            Return Math.Round(perimetretotal, g_Options.Calcul.Precision)
        End Get
    End Property

#End Region

#Region "Gestion des NBs"

    Public Overrides ReadOnly Property NbFormes As Integer
        Get
            Return Zones.Count
        End Get
    End Property
    ''' <summary>
    ''' Counts the flattened point array, so shared points are counted once per zone.
    ''' </summary>
    Public Overrides ReadOnly Property NbPoints As Integer
        Get
            Return Pts.Count
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Draws an open, stepped outline of seven joined segments on a 100×100 bitmap, from (15,85) to
    ''' (65,85), with a 6-pixel pen.
    ''' </summary>
    Public ReadOnly Property ApercuPerimetre As Image
        Get
            Try
                Using bmp As New Bitmap(100, 100)
                    Using g As Graphics = Graphics.FromImage(bmp)
                        Using path As New System.Drawing.Drawing2D.GraphicsPath
                            path.AddLine(15, 85, 15, 35)
                            path.AddLine(15, 35, 40, 35)
                            path.AddLine(40, 35, 40, 15)
                            path.AddLine(40, 15, 85, 15)
                            path.AddLine(85, 15, 85, 65)
                            path.AddLine(85, 65, 65, 65)
                            path.AddLine(65, 65, 65, 85)
                            ' Opacity_Contour becomes the pen's alpha, so it must be 0–255.
                            ' Outside that range FromArgb throws, and the error handler returns
                            ' Nothing. At 0 the outline is fully transparent.
                            Using pen As New System.Drawing.Pen(System.Drawing.Color.FromArgb(Opacity_Contour, Color_Contour), 6)
                                g.DrawPath(pen, path)
                            End Using
                        End Using
                    End Using
                    ' The Using block disposes bmp on exit, so a clone is returned for the caller
                    ' to keep.
                    Return bmp.Clone
                End Using
            Catch ex As Exception
                MessageErreur(ex.Message, "cls_Perimetre", "ApercuPerimetre", MessageBoxIcon.Hand, Nothing)
                Return Nothing
            End Try
        End Get
    End Property
    Public Overrides ReadOnly Property RepresentationMesure As Image
        Get
            Return ApercuPerimetre
        End Get
    End Property
    ''' <summary>
    ''' Perimetre is already rounded to the same precision, so rounding again leaves the value
    ''' unchanged. For example, 12.35 stays 12.35.
    ''' </summary>
    Public Overrides ReadOnly Property MesurePrincipale As Double
        Get
            Return Math.Round(Perimetre, g_Options.Calcul.Precision)
        End Get
    End Property
    ''' <summary>
    ''' A 16×16 version of the same stepped outline, with its corners scaled to the small grid and
    ''' drawn with a 1-pixel pen.
    ''' </summary>
    Public Overrides ReadOnly Property Apercu As Image
        Get
            Try
                Using bmp As New Bitmap(16, 16)
                    Using g As Graphics = Graphics.FromImage(bmp)
                        Using path As New System.Drawing.Drawing2D.GraphicsPath
                            path.AddLine(2, 14, 2, 5)
                            path.AddLine(2, 5, 5, 5)
                            path.AddLine(5, 5, 5, 2)
                            path.AddLine(5, 2, 14, 2)
                            path.AddLine(14, 2, 14, 11)
                            path.AddLine(14, 11, 11, 11)
                            path.AddLine(11, 11, 11, 14)
                            Using pen As New System.Drawing.Pen(System.Drawing.Color.FromArgb(Opacity_Contour, Color_Contour), 1)
                                g.DrawPath(pen, path)
                            End Using
                        End Using
                    End Using
                    Return bmp.Clone
                End Using
            Catch ex As Exception
                MessageErreur(ex.Message, "cls_Perimetre", "Apercu", MessageBoxIcon.Hand, Nothing)
                Return Nothing
            End Try
        End Get
    End Property

#Region "Constructeurs"

    ''' <summary>
    ''' Only Zones is set. Opacities stay at 0 until assigned, so the previews draw transparently
    ''' until then.
    ''' </summary>
    Public Sub New()
        Try
            Zones = New List(Of cls_Contour)
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Perimetre", "Constructeur", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Reads back the attributes that ToXML writes. Zones starts empty here and has to be filled
    ''' with AjouterZone.
    ''' </summary>
    Public Sub New(MonPerimetre As XElement)
        Try
            Zones = New List(Of cls_Contour)
            If MonPerimetre.Attribute("Nom") IsNot Nothing Then
                Nom = MonPerimetre.Attribute("Nom")
            End If

            ' These attributes are converted without a presence check. A missing one throws, the
            ' handler shows the error, and the settings after it keep their defaults.
            Opacity_Contour = MonPerimetre.Attribute("Opacity_Contour")
            Opacity_Remplissage = MonPerimetre.Attribute("Opacity_Remplissage")
            ' The colours are stored as ARGB integers, so FromArgb rebuilds the exact colour,
            ' alpha included.
            Color_Contour = Color.FromArgb(MonPerimetre.Attribute("Color_Contour"))
            Color_Remplissage = Color.FromArgb(MonPerimetre.Attribute("Color_Remplissage"))
            Size = MonPerimetre.Attribute("Size")
            AfficherLegende = MonPerimetre.Attribute("AfficherLegende")
            Visible = MonPerimetre.Attribute("Visible")
            ' A missing Informations element gives an empty string, so the text is never Nothing
            ' after a successful load.
            If MonPerimetre.Element("Informations") IsNot Nothing Then
                Informations = MonPerimetre.Element("Informations")
            Else
                Informations = ""
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Perimetre", "Constructeur", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

#End Region

#Region "Autre"

    ''' <summary>
    ''' Empties the list and then drops it. The measurement can no longer be used, and members that
    ''' walk Zones will throw.
    ''' </summary>
    Public Overrides Sub Delete()
        Try
            Zones.Clear()
            Zones = Nothing
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Perimetre", "Delete", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the zone's PerimetrePere back-reference before adding it. There is no duplicate check,
    ''' so adding the same contour twice lists it twice and NbFormes counts it twice.
    ''' </summary>
    Public Sub AjouterZone(contour As cls_Contour)
        Try
            contour.PerimetrePere = Me
            Zones.Add(contour)
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Perimetre", "AjouterZone", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Removes the first occurrence only, and only if the contour is present, so an absent contour
    ''' is ignored. The zone's PerimetrePere is left unchanged.
    ''' </summary>
    Public Sub RetirerZone(contour As cls_Contour)
        Try
            If Zones.Contains(contour) Then Zones.Remove(contour)
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Perimetre", "RetirerZone", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
#End Region

End Class

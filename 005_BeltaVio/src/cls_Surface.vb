' Models an area measure as a list of polygons: it sums their perimeters and areas, draws preview
' icons from its colours and fill style, and converts its settings to and from XML. Polygons join
' through AjouterZone, which also points them back to this surface, and leave through RetirerZone;
' Shapes, Pts and the counters all read Zones. The XML form holds display settings and
' Informations but not the polygons. Setting Color_Contour also overwrites Color_Remplissage, so a
' distinct fill must be set after the outline.
Imports System.Drawing.Drawing2D
Imports System.Xml.Linq

Public Class cls_Surface
    Inherits cls_Mesure

#Region "Main Properties"
    ''' <summary>
    ''' Created empty by both constructors; AjouterZone and RetirerZone change it.
    ''' </summary>
    Public Property Zones As List(Of cls_Polygone)
    Public Overrides ReadOnly Property Shapes As cls_Forme()
        Get
            Return Zones.ToArray
        End Get
    End Property
    ''' <summary>
    ''' Concatenates each polygon's MesPts in Zones order, adding the existing point objects rather
    ''' than copies; deduction points are not included.
    ''' </summary>
    Public Overrides ReadOnly Property Pts As cls_Point()
        Get
            Dim zReturn As New List(Of cls_Point)

            For Each poly In Zones
                zReturn.AddRange(poly.MesPts)
            Next

            Return zReturn.ToArray
        End Get
    End Property
    Public Overrides ReadOnly Property ToXML As XElement
        Get
            ' Colours are written as signed ARGB integers, which the XML constructor reads back
            ' with Color.FromArgb; any exception returns Nothing.
            Try
                Return New XElement(
                    "Surface",
                    New XAttribute("Nom", Nom),
                    New XAttribute("Opacity_Contour", Opacity_Contour),
                    New XAttribute("Opacity_Remplissage", Opacity_Remplissage),
                    New XAttribute("Color_Contour", Color_Contour.ToArgb),
                    New XAttribute("Color_Remplissage", Color_Remplissage.ToArgb),
                    New XAttribute("AfficherLegende", AfficherLegende),
                    New XAttribute("Visible", Visible),
                    New XAttribute("Size", Size),
                    New XAttribute("StyleRemplissage", StyleRemplissage),
                    New XAttribute("StyleScale", StyleScale),
                    New XElement("Informations", Informations)
                )
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property
#End Region

#Region "Methodes"
    Public ReadOnly Property Perimetre As Single
        Get
            Dim tailleperimetres As Single = 0.0
            For Each poly In Zones
                tailleperimetres += poly.FormePerimetre
            Next
            ' Sums FormePerimetre over all polygons, then rounds to g_Options.Calcul.Precision
            ' decimals; for example 3.456 + 2.1 = 5.556 gives 5.56 at precision 2, and an empty
            ' Zones gives 0.
            Return Math.Round(tailleperimetres, g_Options.Calcul.Precision)
        End Get
    End Property

    Public ReadOnly Property Surface As Single
        Get
            Dim tailleperimetres As Single = 0.0
            For Each poly In Zones
                tailleperimetres += poly.FormeSurface
            Next
            ' Same scheme as Perimetre, applied to each polygon's FormeSurface.
            Return Math.Round(tailleperimetres, g_Options.Calcul.Precision)
        End Get
    End Property

    Public ReadOnly Property NbUnites As Integer
        Get
            Return Zones.Count
        End Get
    End Property

    Public ReadOnly Property ApercuSurface As Image
        Get
            Try
                ' The eight joined lines trace a square with its top-left and bottom-right corners
                ' notched, from (15,85) back to (15,85).
                Using UnBitmap As New Bitmap(100, 100)
                    Using g As Graphics = Graphics.FromImage(UnBitmap)
                        Using gp As New GraphicsPath
                            gp.AddLine(15, 85, 15, 35)
                            gp.AddLine(15, 35, 40, 35)
                            gp.AddLine(40, 35, 40, 15)
                            gp.AddLine(40, 15, 85, 15)
                            gp.AddLine(85, 15, 85, 65)
                            gp.AddLine(85, 65, 65, 65)
                            gp.AddLine(65, 65, 65, 85)
                            gp.AddLine(65, 85, 15, 85)

                            Dim br As Brush = Nothing
                            ' StyleRemplissage -1 selects a solid fill; any other value is cast to
                            ' a HatchStyle, with the fill colour as foreground and a background
                            ' whose alpha comes from Opacity_Remplissage.
                            If StyleRemplissage <> -1 Then
                                br = New HatchBrush(CType(StyleRemplissage, HatchStyle), Color_Remplissage, Color.FromArgb(Opacity_Remplissage, Color.FromArgb(60, Color_Remplissage)))
                            Else
                                br = New SolidBrush(Color.FromArgb(Opacity_Remplissage, Color_Remplissage))
                            End If

                            Using pn As New Pen(Color.FromArgb(Opacity_Contour, Color_Contour), CType(Size, Single))
                                g.DrawPath(pn, gp)
                            End Using
                            ' Filling after drawing paints over the inner half of the outline
                            ' stroke, so only its outer half stays visible.
                            g.FillPath(br, gp)
                            br.Dispose()
                        End Using
                    End Using

                    ' Clone returns a copy that outlives the Using block, which disposes the
                    ' original bitmap.
                    Return UnBitmap.Clone
                End Using
            Catch ex As Exception
                Call MessageErreur(ex.Message, "cls_Sauvegarde", "ApercuSurface", MessageBoxIcon.Hand, Nothing)
                Return Nothing
            End Try
        End Get
    End Property

    Public Overrides ReadOnly Property RepresentationMesure As Image
        Get
            Return ApercuSurface
        End Get
    End Property

    Private g_Color_Contour As Color
    Public Overrides Property Color_Contour As Color
        Get
            Return g_Color_Contour
        End Get
        Set(value As Color)
            g_Color_Contour = value
            ' In the XML constructor Color_Remplissage is read after Color_Contour, so the stored
            ' fill colour replaces the one copied here.
            Color_Remplissage = value
        End Set
    End Property

    Public Overrides ReadOnly Property NbFormes As Integer
        Get
            Return Zones.Count
        End Get
    End Property

    Public Overrides ReadOnly Property NbPoints As Integer
        Get
            ' Goes through Pts, so each call rebuilds the whole point array from every polygon.
            Return Pts.Count
        End Get
    End Property

    Public Overrides ReadOnly Property MesurePrincipale As Double
        Get
            ' Surface is already rounded to this precision, so rounding again leaves the value
            ' unchanged.
            Return Math.Round(Surface, g_Options.Calcul.Precision)
        End Get
    End Property

    Public Overrides ReadOnly Property Apercu As Image
        Get
            Try
                ' The same notched shape scaled into a 16×16 icon, filled only and drawn without
                ' an outline.
                Using UnBitmap As New Bitmap(16, 16)
                    Using g As Graphics = Graphics.FromImage(UnBitmap)
                        Using gp As New GraphicsPath
                            gp.AddLine(2, 14, 2, 5)
                            gp.AddLine(2, 5, 5, 5)
                            gp.AddLine(5, 5, 5, 2)
                            gp.AddLine(5, 2, 14, 2)
                            gp.AddLine(14, 2, 14, 11)
                            gp.AddLine(14, 11, 11, 11)
                            gp.AddLine(11, 11, 11, 14)
                            gp.AddLine(11, 14, 2, 14)

                            Dim br As Brush = Nothing
                            If StyleRemplissage <> -1 Then
                                br = New HatchBrush(CType(StyleRemplissage, HatchStyle), Color_Remplissage, Color.FromArgb(Opacity_Remplissage, Color.FromArgb(60, Color_Remplissage)))
                            Else
                                br = New SolidBrush(Color.FromArgb(Opacity_Remplissage, Color_Remplissage))
                            End If

                            g.FillPath(br, gp)
                            br.Dispose()
                        End Using
                    End Using

                    Return UnBitmap.Clone
                End Using
            Catch ex As Exception
                Call MessageErreur(ex.Message, "cls_Sauvegarde", "ApercuSurface", MessageBoxIcon.Hand, Nothing)
                Return Nothing
            End Try
        End Get
    End Property
#End Region

#Region "StyleRemplissage"
    Private _StyleRemplissage As Integer
    ''' <summary>
    ''' -1 means a solid fill in both previews; other values are read as HatchStyle numbers.
    ''' </summary>
    Public Property StyleRemplissage As Integer
        Get
            Return _StyleRemplissage
        End Get
        Set(value As Integer)
            _StyleRemplissage = value
        End Set
    End Property
#End Region

#Region "StyleScale"
    Private _StyleScale As Single
    ''' <summary>
    ''' Set to 1 when loaded XML lacks this attribute, and left at 0 by the parameterless
    ''' constructor.
    ''' </summary>
    Public Property StyleScale As Single
        Get
            Return _StyleScale
        End Get
        Set(value As Single)
            _StyleScale = value
        End Set
    End Property
#End Region

#Region "Constructeur"
    Public Sub New()
        Try
            Zones = New List(Of cls_Polygone)

        Catch ex As Exception
            Call MessageErreur(ex.Message, "cls_Surface", "Constructeur", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Nom, StyleScale and Informations are optional. A missing required attribute makes its
    ''' conversion throw, which the catch reports, and the properties set before it keep their
    ''' values.
    ''' </summary>
    Public Sub New(MaSurface As XElement)
        Try
            Zones = New List(Of cls_Polygone)

            If MaSurface.Attribute("Nom") IsNot Nothing Then Nom = CStr(MaSurface.Attribute("Nom"))
            Opacity_Contour = CInt(MaSurface.Attribute("Opacity_Contour"))
            Opacity_Remplissage = CInt(MaSurface.Attribute("Opacity_Remplissage"))
            Color_Contour = Color.FromArgb(CInt(MaSurface.Attribute("Color_Contour")))
            Color_Remplissage = Color.FromArgb(CInt(MaSurface.Attribute("Color_Remplissage")))
            Size = CInt(MaSurface.Attribute("Size"))
            AfficherLegende = CBool(MaSurface.Attribute("AfficherLegende"))
            Visible = CBool(MaSurface.Attribute("Visible"))
            StyleRemplissage = CInt(MaSurface.Attribute("StyleRemplissage"))
            If MaSurface.Attribute("StyleScale") IsNot Nothing Then StyleScale = CSng(MaSurface.Attribute("StyleScale")) Else StyleScale = 1

            If MaSurface.Element("Informations") IsNot Nothing Then Informations = CStr(MaSurface.Element("Informations")) Else Informations = ""

        Catch ex As Exception
            Call MessageErreur(ex.Message, "cls_Surface", "Constructeur", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
#End Region

#Region "Actions"
    Public Sub AjouterZone(poly As cls_Polygone)
        Try
            ' The back-reference is set before the add, and nothing checks for duplicates, so
            ' adding a polygon twice lists it twice and counts its area twice.
            poly.SurfaceMere = Me
            Zones.Add(poly)

        Catch ex As Exception
            Call MessageErreur(ex.Message, "cls_Surface", "AjouterZone", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    Public Sub RetirerZone(poly As cls_Polygone)
        Try
            ' Removes the first occurrence only, ignores a polygon that is not in the list, and
            ' leaves poly.SurfaceMere pointing here.
            Zones.Remove(poly)

        Catch ex As Exception
            Call MessageErreur(ex.Message, "cls_Surface", "RetirerZone", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    Public Overrides Sub Delete()
        Try
            ' Afterwards Zones is Nothing, so Shapes, Pts, the counters and the totals throw if
            ' read.
            Zones.Clear()
            Zones = Nothing

        Catch ex As Exception
            Call MessageErreur(ex.Message, "cls_Surface", "Delete", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
#End Region

End Class

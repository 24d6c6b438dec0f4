' Models a distance measurement as a list of segments and exposes their summed length, their
' endpoints, an XML form and small preview images. Segments are added through AjouterZone, which
' links each one back to this object, and removed through RetirerZone. Shapes, Pts, NbPoints and
' DistanceGlobale are all recomputed from Zones on every read. DistanceGlobale feeds
' MesurePrincipale, and ApercuDistance feeds RepresentationMesure. Delete empties and drops the
' list, so the members that read Zones cannot be used afterwards.
Imports System.Xml.Linq
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports System.Drawing

''' <summary>
''' Classe de gestion de mesure de distance
''' </summary>
Public Class cls_Distance : Inherits cls_Mesure

    ''' <summary>
    ''' Segments that make up the measurement, in the order they were added; both constructors
    ''' create it empty.
    ''' </summary>
    Public Property Zones As List(Of cls_Segment)

    Public Overrides ReadOnly Property Shapes As cls_Forme()
        Get
            ' ToArray builds a new array on each read, so changing the returned array does not
            ' alter Zones.
            Return Zones.ToArray
        End Get
    End Property

    Public Overrides ReadOnly Property Pts As cls_Point()
        Get
            ' Each segment adds its Start and then its Finish, so a point shared by two segments
            ' appears twice: three segments give six points.
            Dim result As New List(Of cls_Point)
            For Each _segment In Zones
                result.Add(_segment.Start)
                result.Add(_segment.Finish)
            Next
            Return result.ToArray
        End Get
    End Property


    ''' <summary>
    ''' Représentation XML de l'objet
    ''' </summary>
    Public Overrides ReadOnly Property ToXML As XElement
        Get
            Try
                ' Only the name, the style attributes, Size and Informations are written, and
                ' colours are stored as signed ARGB integers; the segments in Zones are not part
                ' of this element.
                Return New XElement("Distance", New XAttribute("Nom", Nom),
                                    New XAttribute("Opacity_Contour", Opacity_Contour),
                                    New XAttribute("Opacity_Remplissage", Opacity_Remplissage),
                                    New XAttribute("Color_Contour", Color_Contour.ToArgb),
                                     New XAttribute("Color_Remplissage", Color_Remplissage.ToArgb),
                                    New XAttribute("AfficherLegende", AfficherLegende),
                                    New XAttribute("Visible", Visible),
                                    New XAttribute("Size", Size),
                                    New XElement("Informations", Informations))
            Catch ex As Exception
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Supprime l'objet
    ''' </summary>
    Public Overrides Sub Delete()
        Try
            ' Clearing first also empties the list for anyone else holding it. Afterwards Zones is
            ' Nothing, so reading Shapes, Pts, NbFormes, NbPoints or DistanceGlobale would throw.
            Zones.Clear()
            Zones = Nothing
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Distance", "Delete", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Retourne le nombre de zones de la mesure
    ''' </summary>
    Public Overrides ReadOnly Property NbFormes As Integer
        Get
            Return Zones.Count
        End Get
    End Property

    ''' <summary>
    ''' Retoune le nombre de point dans la forme
    ''' </summary>
    Public Overrides ReadOnly Property NbPoints As Integer
        Get
            ' Counts the array built by Pts, so the result is twice NbFormes.
            Return Pts.Count
        End Get
    End Property

    ''' <summary>
    ''' Distance globale de la mesure
    ''' </summary>
    Public ReadOnly Property DistanceGlobale As Single
        Get
            ' Sums each segment's FormePerimetre, then rounds to the configured number of
            ' decimals. For example, segments of 1.234 and 2.1 with a precision of 2 total 3.334,
            ' which is returned as 3.33. An empty Zones gives 0.
            Dim result As Single = 0
            For Each _zone In Zones
                result += _zone.FormePerimetre
            Next
            Return Math.Round(result, g_Options.Calcul.Precision)

        End Get
    End Property

    Public ReadOnly Property ApercuDistance As Image
        Get
            Try
                ' Draws one horizontal stroke across a 100 by 100 bitmap in the contour colour,
                ' using Opacity_Contour as alpha. The pen width is Size but never under 10: Size 4
                ' draws 10 pixels wide, and Size 14 draws 14.
                Using bt As New Bitmap(100, 100)
                    Using g As Graphics = Graphics.FromImage(bt)
                        Using myPath As GraphicsPath = New GraphicsPath()
                            myPath.AddLine(10, 50, 90, 50)
                            Using myPen As New Pen(Color.FromArgb(Opacity_Contour, Color_Contour), IIf(Me.Size > 9, Me.Size, 10))
                                g.DrawPath(myPen, myPath)
                            End Using
                        End Using
                    End Using
                    ' A clone is returned because the bitmap itself is disposed when its Using
                    ' block ends.
                    Return bt.Clone()
                End Using
            Catch ex As Exception
                MessageErreur(ex.Message, "cls_Distance", "ApercuDistance", MessageBoxIcon.Error)
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Retourne une représentation de l'objet (ici ApercuDistance)
    ''' </summary>
    Public Overrides ReadOnly Property RepresentationMesure As Image
        Get
            Return ApercuDistance
        End Get
    End Property

    Public Overrides ReadOnly Property Apercu As Image
        Get
            Try
                ' Icon version of the preview: a 2 pixel stroke on a 16 by 16 bitmap, in the same
                ' colour and opacity.
                Using bt As New Bitmap(16, 16)
                    Using g As Graphics = Graphics.FromImage(bt)
                        Using myPath As GraphicsPath = New GraphicsPath()
                            myPath.AddLine(3, 7, 13, 7)
                            g.DrawPath(New Pen(Color.FromArgb(Opacity_Contour, Color_Contour), 2), myPath)
                        End Using
                    End Using
                    Return bt.Clone()
                End Using
            Catch ex As Exception
                MessageErreur(ex.Message, "cls_Distance", "Apercu", MessageBoxIcon.Error)
            End Try
        End Get
    End Property


    Public Overrides ReadOnly Property MesurePrincipale As Double
        Get
            ' DistanceGlobale is already rounded to the same precision, so rounding it again
            ' leaves the value unchanged.
            Return Math.Round(DistanceGlobale, g_Options.Calcul.Precision)
        End Get
    End Property

    ''' <summary>
    ''' Constructeur par defaut
    ''' </summary>
    Public Sub New()
        Try
            Zones = New List(Of cls_Segment)
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Distance", "Constructeur", MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Constructeur à partir d'une représentation XML
    ''' </summary>
    ''' <param name="MaDistance">Reresentation XML de l'objet</param>
    Public Sub New(MaDistance As XElement)
        Try
            ' Zones starts empty here, and no segments are read from the element.
            Zones = New List(Of cls_Segment)
            ' Nom and Informations are optional, while the other attributes are required. A
            ' missing or unparsable attribute throws, which shows an error and leaves the
            ' properties after it at their defaults.
            If MaDistance.Attribute("Nom") IsNot Nothing Then Nom = CType(MaDistance.Attribute("Nom"), String)
            Opacity_Contour = CType(MaDistance.Attribute("Opacity_Contour"), Integer)
            Opacity_Remplissage = CType(MaDistance.Attribute("Opacity_Remplissage"), Integer)
            ' Colours are rebuilt from the ARGB integers that ToXML writes.
            Color_Contour = Color.FromArgb(CType(MaDistance.Attribute("Color_Contour"), Integer))
            Color_Remplissage = Color.FromArgb(CType(MaDistance.Attribute("Color_Remplissage"), Integer))
            Size = CType(MaDistance.Attribute("Size"), Integer)
            AfficherLegende = CType(MaDistance.Attribute("AfficherLegende"), Boolean)
            Visible = CType(MaDistance.Attribute("Visible"), Boolean)
            If MaDistance.Element("Informations") IsNot Nothing Then Informations = CType(MaDistance.Element("Informations"), String) Else Informations = ""
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Perimetre", "Constructeur", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Ajoute une zone (segment) à la mesure
    ''' </summary>
    ''' <param name="segment">Segment</param>
    Public Sub AjouterZone(segment As cls_Segment)
        Try
            ' The back-reference is set before the segment is added. A Nothing segment fails at
            ' this step, so nothing is added to the list.
            segment.DistanceMere = Me
            Zones.Add(segment)
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Distance", "AjouterZone", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Retire un segment à la mesure
    ''' </summary>
    ''' <param name="segment">Segment</param>
    Public Sub RetirerZone(segment As cls_Segment)
        Try
            ' Removes only the first occurrence, and a segment that is not in the list leaves it
            ' unchanged. The removed segment keeps its DistanceMere.
            Zones.Remove(segment)
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Distance", "RetirerZone", MessageBoxIcon.Error)
        End Try
    End Sub

End Class

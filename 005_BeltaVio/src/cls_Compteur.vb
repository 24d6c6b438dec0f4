''' <summary>
''' Groups stamp zones (cls_Tampon) into one counting measure whose main value is how many zones it
''' holds. Zones is the shared list: Shapes, NbFormes and Pts read it, AjouterZone and RetirerZone
''' change it, and Delete sets it to Nothing. Stamps attach through AjouterZone, which first makes
''' the counter their parent so that their MesureID takes the counter's Nom. ToXML and the XElement
''' constructor save and restore only the counter's own attributes and Informations. Zones are not
''' written here, so stamps are restored on their own and find this counter by Nom.
''' </summary>
Public Class cls_Compteur
    Inherits cls_Mesure

#Region "Propriétés"

    Public Property Zones As List(Of cls_Tampon)

    Public Overrides ReadOnly Property Shapes As cls_Forme()
        Get
            ' ToArray returns a new array, so editing the result does not change Zones.
            Return Zones.ToArray
        End Get
    End Property

    Public Overrides ReadOnly Property NbFormes As Integer
        Get
            Return Zones.Count
        End Get
    End Property

    Public Overrides ReadOnly Property NbPoints As Integer
        Get
            Return 0
        End Get
    End Property

    Public Overrides ReadOnly Property Pts As cls_Point()
        Get
            Dim lst As New List(Of cls_Point)
            ' Gives one centre point per zone, in list order; an empty Zones gives an empty array.
            Me.Zones.ForEach(Sub(stamp) lst.Add(stamp.PointCentre))
            Return lst.ToArray
        End Get
    End Property

    Public Overrides ReadOnly Property ToXML As XElement
        Get
            Try
                ' Colours are stored as ARGB integers so the XElement constructor can rebuild them
                ' with Color.FromArgb; any exception while building gives Nothing.
                Return <Compteur Nom=<%= Nom %> Opacity_Contour=<%= Opacity_Contour %> Opacity_Remplissage=<%= Opacity_Remplissage %> Color_Contour=<%= Color_Contour.ToArgb %> Color_Remplissage=<%= Color_Remplissage.ToArgb %> AfficherLegende=<%= AfficherLegende %> Visible=<%= Visible %> Size=<%= Size %>>
                           <Informations><%= Informations %></Informations>
                       </Compteur>
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    Dim g_Color_Contour As Color
    Public Overrides Property Color_Contour As Color
        Get
            Return g_Color_Contour
        End Get
        Set(value As Color)
            g_Color_Contour = value
            ' Setting the outline colour also overwrites the fill colour, so a distinct fill must
            ' be set after it.
            Color_Remplissage = value
        End Set
    End Property

#End Region

    Sub New()
        Try
            Me.Zones = New List(Of cls_Tampon)

        Catch ex As Exception

        End Try
    End Sub

    Sub New(MonCompteur As XElement) 'Création d'un compteur à partir d'un XElement
        Try

            Zones = New List(Of cls_Tampon)
            If MonCompteur.Attribute("Nom") IsNot Nothing Then
                Me.Nom = CType(MonCompteur.Attribute("Nom"), String)
            End If

            ' CType on an XAttribute throws when that attribute is absent (only Nom and
            ' Informations are checked first), which jumps to the catch and leaves the later
            ' fields unset.
            Me.Opacity_Contour = CType(MonCompteur.Attribute("Opacity_Contour"), Integer)
            Me.Opacity_Remplissage = CType(MonCompteur.Attribute("Opacity_Remplissage"), Integer)
            ' Order matters: Color_Contour's setter also sets the fill, so Color_Remplissage must
            ' be read after it or the saved fill would be replaced by the outline colour.
            Me.Color_Contour = Color.FromArgb(CType(MonCompteur.Attribute("Color_Contour"), Integer))
            Me.Color_Remplissage = Color.FromArgb(CType(MonCompteur.Attribute("Color_Remplissage"), Integer))
            Me.Size = CType(MonCompteur.Attribute("Size"), Integer)
            Me.AfficherLegende = CType(MonCompteur.Attribute("AfficherLegende"), Boolean)
            Me.Visible = CType(MonCompteur.Attribute("Visible"), Boolean)
            If MonCompteur.Element("Informations") IsNot Nothing Then
                Me.Informations = CType(MonCompteur.Element("Informations"), String)
            Else
                Informations = ""
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Compteur", "Constructeur", vbCritical)
        End Try
    End Sub


#Region "Propriétés"

    ''' <summary>
    ''' The main measurement is the zone count, e.g. three stamps give 3.0.
    ''' </summary>
    Public Overrides ReadOnly Property MesurePrincipale As Double
        Get
            Return Me.NbFormes
        End Get
    End Property

    Public ReadOnly Property ApercuCompteur As Image
        Get
            Try
                Using bmp As New Bitmap(100, 100)
                    Using g As Graphics = Graphics.FromImage(bmp)
                        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                        Using path As New Drawing2D.GraphicsPath
                            ' The 25-pixel circle spans pixels 38 to 63, roughly centred in the
                            ' 100×100 preview.
                            path.AddEllipse(New RectangleF(New Point(38, 38), New Size(25, 25)))
                            Using myPen As New Pen(Color.Black), myFillBrush As New SolidBrush(Color.FromArgb(220, Me.Color_Remplissage))
                                g.DrawPath(myPen, path)
                                ' The outline is drawn first, and the translucent fill (alpha 220)
                                ' then covers its inner half.
                                g.FillPath(myFillBrush, path)
                            End Using
                        End Using
                    End Using
                    ' The clone is returned because the Using block disposes bmp on exit.
                    Return bmp.Clone
                End Using
            Catch ex As Exception
                MessageErreur(ex.Message, "cls_Sauvegarde", "ApercuSurface", vbCritical)
                Return Nothing
            End Try

        End Get
    End Property

    Public Overrides ReadOnly Property Apercu As Image
        Get
            Try
                Using bmp As New Bitmap(16, 16)
                    Using g As Graphics = Graphics.FromImage(bmp)
                        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                        Using path As New Drawing2D.GraphicsPath
                            path.AddEllipse(New RectangleF(New Point(4, 4), New Size(8, 8)))

                            Using myBrush As Brush = New SolidBrush(Color.FromArgb(220, Me.Color_Remplissage)), myPen As New Pen(Color.FromArgb(220, Color.Black), 1)

                                g.DrawPath(myPen, path)
                                g.FillPath(myBrush, path)
                            End Using
                        End Using
                    End Using
                    Return bmp.Clone
                End Using
            Catch ex As Exception
                ' Returns a blank bitmap instead of Nothing, so callers still get an image.
                Return New Bitmap(10, 10)
            End Try
        End Get
    End Property

    Public Overrides ReadOnly Property RepresentationMesure As Image
        Get
            Return Me.ApercuCompteur
        End Get
    End Property

#End Region

#Region "Méthodes"

    Public Overrides Sub Delete()
        Try
            Me.Zones.Clear()
            ' From here on Zones is Nothing, so Shapes, NbFormes and Pts throw and AjouterZone
            ' fails until a new list is assigned.
            Me.Zones = Nothing
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Compteur", "Delete", vbCritical)
        End Try
    End Sub

    Public Sub AjouterZone(stamp As cls_Tampon)
        Try
            ' The parent is set before adding, so the stamp's MesureID already equals this
            ' counter's Nom.
            stamp.CompteurPere = Me
            Me.Zones.Add(stamp)
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Compteur", "AjouterZone", vbCritical)
        End Try
    End Sub

    Public Sub RetirerZone(stamp As cls_Tampon)
        Try
            ' Removing a stamp that is not in the list does nothing, and the stamp keeps its
            ' CompteurPere.
            Me.Zones.Remove(stamp)
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Compteur", "RetirerZone", vbCritical)
        End Try
    End Sub


#End Region

End Class

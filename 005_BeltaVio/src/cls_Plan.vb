Imports System.Drawing.Drawing2D

''' <summary>
''' Classe représentant un plan et ses différents calques
''' </summary>
Public Class cls_Plan
#Region "Proprietes"
    ''' <summary>
    ''' Nom du PLAN
    ''' </summary>
    Public Property Nom As String
    ''' <summary>
    ''' Nom du fichier sur le disque
    ''' </summary>
    Public ReadOnly Property FullName As String
        Get
            Return IO.Path.Combine(RepertoirePlans, FileName)
        End Get
    End Property
    ''' <summary>
    ''' Réperoire ou est stocké le fichier du plan (THEORIQUEMENT LE MEME POUR TOUS LES PLANS PAR APPEL)
    ''' </summary>
    Property RepertoirePlans As String
    ''' <summary>
    ''' Nom du plan
    ''' </summary>
    Public Property FileName As String
        Get
            Return m_Nom
        End Get
        Set(value As String)
            ' Setting the file name immediately rebuilds the thumbnail from FullName, so
            ' RepertoirePlans must already be set; both constructors set the folder before the
            ' file name.
            m_Nom = value
            CreateThumbnail()
        End Set
    End Property

    Private m_Nom As String
    ReadOnly Property ToXML As XElement
        Get
            Try
                ' Any failure, such as a Nothing name or file name, returns Nothing; a missing
                ' scale is simply left out.
                Return New XElement("Plan",
                                    New XAttribute("Nom", Nom),
                                    New XAttribute("FileName", FileName),
                                    New XAttribute("Gamma", Gamma),
                                    New XAttribute("ActivePlan", ActivePlan),
                                     If(Echelle Is Nothing, Nothing, Echelle.Serialize),
                                    New XElement("Calques", Calques.Select(Function(calc) calc.ToXML))
                                   )
            Catch ex As Exception
                Return Nothing
            End Try
        End Get

    End Property
    ''' <summary>
    ''' echelle du plan
    ''' </summary>
    Property Echelle As cls_Echelle
        Get
            Return m_Echelle
        End Get
        Set(value As cls_Echelle)
            m_Echelle = value
            ' Every shape on every layer is given the new scale, so Calques must not be Nothing
            ' when this is set.
            Calques.ForEach(Sub(c)
                                c.Formes.ForEach(Sub(f) f.Echelle = m_Echelle)

                            End Sub)
        End Set
    End Property
    Private m_Echelle As cls_Echelle
    ''' <summary>
    ''' Liste des calques du plan
    ''' </summary>
    Property Calques As List(Of cls_Calque)
    ''' <summary>
    ''' Calque actuellement actif
    ''' </summary>
    ReadOnly Property ActiveCalque As cls_Calque
        Get
            ' Returns the first layer flagged active, or Nothing if none is.
            Return Calques.FirstOrDefault(Function(c) c.ActiveCalque)
        End Get
    End Property
    ''' <summary>
    ''' Plan acutellement actif
    ''' </summary>
    Property ActivePlan As Boolean
    ''' <summary>
    ''' Miniature du plan
    ''' </summary>
    Property ThumbPlan As Image
        Get
            ' The stored thumbnail is never drawn on; visible layers are painted onto a working
            ' copy, and a further copy is returned, so each read yields a new image the caller
            ' owns.
            Using _newthumb As Image = New Bitmap(m_ThumbNailPlan)
                Using g As Graphics = Graphics.FromImage(_newthumb)
                    For Each c As cls_Calque In Calques
                        If c.Visible Then
                            c.DrawDoc(g, Me)
                        End If
                    Next
                End Using
                Return _newthumb.Clone
            End Using
        End Get
        Set(value As Image)
            If m_ThumbNailPlan IsNot Nothing AndAlso m_ThumbNailPlan IsNot value Then m_ThumbNailPlan.Dispose()
            m_ThumbNailPlan = value
        End Set
    End Property
    Private m_ThumbNailPlan As Image
    ''' <summary>
    ''' Thumbnail width divided by the original width.
    ''' </summary>
    Private _width_ThumbRatio As Double
    ''' <summary>
    ''' Ratio longueur du plan vs longueur du ThumbPlan;
    ''' </summary>
    Property width_ThumbRatio As Double
        Get
            Return _width_ThumbRatio
        End Get
        Set(value As Double)
            _width_ThumbRatio = value
        End Set
    End Property
    Private _height_ThumbRatio As Double
    ''' <summary>
    ''' Ratio largeur du plan vs longueur du ThumbPlan;
    ''' </summary>
    Property height_ThumbRatio As Double
        Get
            Return _height_ThumbRatio
        End Get
        Set(value As Double)
            _height_ThumbRatio = value
        End Set
    End Property
    Private _Gamma As Integer
    Property Gamma As Integer
        Get
            Return _Gamma
        End Get
        Set(value As Integer)
            _Gamma = value
        End Set
    End Property
    ''' <summary>
    ''' Permet de revenir en arrière
    ''' </summary>
    Property BackUp As cls_GoBack
        Get
            Return _BackUp
        End Get
        Set(value As cls_GoBack)
            _BackUp = value

        End Set
    End Property
    Private _BackUp As cls_GoBack
    ''' <summary>
    ''' Plan peut etre undo
    ''' </summary>
    Public ReadOnly Property CanUndo As Boolean
        Get
            ' Requires BackUp to be set; both constructors create it, the first unless it fails earlier.
            Return BackUp.CanUndo
        End Get
    End Property
    ''' <summary>
    ''' Plan peut etre REdo
    ''' </summary>
    Public ReadOnly Property CanRedo As Boolean
        Get
            Return BackUp.CanRedo
        End Get
    End Property
    ''' <summary>
    ''' retourne le libelle Redo
    ''' </summary>
    ReadOnly Property LibelleRedo As String
        Get
            Return BackUp.LibelleRedo
        End Get
    End Property
    ''' <summary>
    ''' retourne le libelle Undo
    ''' </summary>
    ReadOnly Property LibelleUndo As String
        Get
            Return BackUp.LibelleUndo
        End Get
    End Property
#End Region
#Region "Constructeurs"
    ''' <summary>
    ''' Création d'1plan à partir d'une image
    ''' </summary>
    ''' <param name="fNom">nom du fichier de l'image</param>
    Public Sub New(fNom As String, dossier As String)
        Try
            'chemin d'accès au dossier contenant le plan
            RepertoirePlans = dossier
            'nom du fichier image pdf svg......
            FileName = fNom
            'ajustement du nom <=> fichier image
            Nom = IO.Path.GetFileNameWithoutExtension(fNom)

            Calques = New List(Of cls_Calque)
            ' A new plan always starts with one active default layer; a plan loaded from XML gets
            ' only the layers it contains, possibly none.
            Calques.Add(New cls_Calque)
            Calques(0).Nom = "Calque par défaut"
            Calques(0).ActiveCalque = True
            Gamma = 10
            BackUp = New cls_GoBack
            ' Records the starting layers as the first backup entry, with an empty selection.
            Updated("Initial", "")
        Catch ex As Exception
            MessageErreur(ex.message, "cls_Plan", "Constructeur", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub
    Public Sub New(MonPlan As XElement, dossier As String)
        Try
            RepertoirePlans = dossier
            Calques = New List(Of cls_Calque)
            If MonPlan.HasAttributes Then
                Nom = MonPlan.Attribute("Nom")
                FileName = MonPlan.Attribute("FileName")
                ' The Boolean conversion throws if ActivePlan is absent, which aborts loading
                ' before the layers are read; an empty BackUp is then created in the handler.
                ActivePlan = MonPlan.Attribute("ActivePlan")
                If MonPlan.Attribute("Gamma") Is Nothing Then
                    Gamma = 10
                Else
                    Gamma = MonPlan.Attribute("Gamma")
                    ' A gamma outside 0 to 60 falls back to the default of 10; a non-numeric value
                    ' throws and aborts loading.
                    If Gamma > 60 Or Gamma < 0 Then Gamma = 10
                End If

            End If
            If MonPlan.HasElements Then
                ' Any child element requires a Calques element here; the Echelle element is
                ' optional.
                Dim _xsels = MonPlan.Element("Calques").Elements("Calque")
                For Each xs As XElement In _xsels
                    Calques.Add(New cls_Calque(xs))
                Next
                If MonPlan.Element("Echelle") IsNot Nothing Then
                    Echelle = New cls_Echelle(MonPlan.Element("Echelle"))
                End If
            End If
            BackUp = New cls_GoBack
            Updated("Initial", "")
        Catch ex As Exception
            If BackUp Is Nothing Then BackUp = New cls_GoBack
            MessageErreur(ex.message, "cls_Plan", "Constructeur", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Creation de la miniature du plan
    ''' </summary>
    Private Sub CreateThumbnail()
        Try
            ' Image.FromFile keeps the file locked until the image is disposed, which the Using
            ' block ensures.
            Using imgFromImage As Image = Image.FromFile(FullName)

                Dim origH As Single = imgFromImage.Height
                Dim origW As Single = imgFromImage.Width
                Dim newW, newH As Integer

                If origH < 256 AndAlso origW < 256 Then
                    ' The source image is disposed when the Using block ends, so a copy is kept;
                    ' on this path the thumbnail keeps the original size, so both ratios are 1.
                    ThumbPlan = imgFromImage.Clone
                    width_ThumbRatio = 1
                    height_ThumbRatio = 1
                    Exit Sub
                End If

                ' The longer side becomes 256 and the other keeps the proportion, e.g. 1000 x 500
                ' gives 256 x 128 and ratios of 0.256; a square image takes the Else branch.
                If origH > origW Then
                    newH = 256
                    newW = origW / origH * 256
                Else
                    newW = 256
                    newH = origH / origW * 256
                End If

                ' This bitmap is not disposed because it becomes the stored thumbnail.
                Dim newbmp As New Bitmap(newW, newH)
                Using g As Graphics = Graphics.FromImage(newbmp)
                    g.InterpolationMode = InterpolationMode.HighQualityBicubic
                    g.CompositingQuality = CompositingQuality.HighQuality
                    g.SmoothingMode = SmoothingMode.HighQuality
                    g.DrawImage(imgFromImage, 0, 0, newW, newH)
                    ThumbPlan = newbmp
                    width_ThumbRatio = newW / origW
                    height_ThumbRatio = newH / origH
                End Using
            End Using
        Catch ex As Exception
            MessageErreur(ex.Message, "ThumbPlan", "CreateThumbnail", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub
    Sub TransformPdfToImg()
    End Sub
    ''' <summary>
    ''' Creation de la miniature du plan
    ''' </summary>
    Sub RefreshAffichage()
        Try
            CreateThumbnail()
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Plan", "RefreshAffichage", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Definir le calque actif
    ''' </summary>
    Public Sub SetCalqueActif(ByVal c As cls_Calque)
        Try
            ' A layer not in this plan is ignored and the current active layer is kept; otherwise
            ' exactly one layer ends up active.
            If Calques.Contains(c) Then
                For Each calq As cls_Calque In Calques
                    If calq Is c Then
                        calq.ActiveCalque = True
                    Else
                        calq.ActiveCalque = False
                    End If
                Next
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Plan", "SetCalqueActif", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Ajouter un nouveau calque
    ''' </summary>
    Public Sub NouveauCalque()
        Try
            Dim message As String = "Calque "
            Dim nb As Integer = 1
            ' Takes the lowest unused number, e.g. with "Calque 1" and "Calque 3" present the new
            ' layer is "Calque 2"; it is not made active.
            Do Until [Contains](message & CStr(nb)) = False
                nb += 1
            Loop

            Calques.Add(New cls_Calque With {.Nom = message & CStr(nb)})
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' supprimer le calque associé
    ''' </summary>
    Public Sub SupprimerCalque(ByVal c As cls_Calque)
        Try
            If Calques.Contains(c) Then
                ' If the removed layer was the active one, no layer remains active and
                ' ActiveCalque returns Nothing.
                Calques.Remove(c)
                c.Delete()
            Else
                MsgBox("Le calque " & c.Nom & " n'appartient pas au plan " & Nom)
            End If
        Catch ex As Exception
            MessageErreur(ex.message, "cls_Plan", "SupprimerCalque", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Test de l'existance du calque
    ''' </summary>
    Public Overloads Function [Contains](ByVal nom As String) As Boolean
        Try
            Return Calques.Any(Function(c) c.Nom = nom)
        Catch ex As Exception
            Return True
        End Try


    End Function

    ''' <summary>
    ''' supprimer tous les calques et effacer les formes liées
    ''' </summary>
    Sub Delete()
        Try
            For Each c As cls_Calque In Calques
                c.Delete()
            Next
            Calques.Clear()
            ' After this, any member that reads Calques fails until a new list is assigned.
            Calques = Nothing
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Plan", "Delete", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' retourne le calque à partir du nom
    ''' </summary>
    ''' <param name="nom">nom du calque</param>
    ''' <returns>calque ou nothing si pas trouvé</returns>
    Function CalqueParNom(ByVal nom As String) As cls_Calque
        Try
            Return Calques.FirstOrDefault(Function(calc) calc.Nom = nom)
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Plan", "CalqueParNom", MessageBoxIcon.Error, Nothing)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' creer une nouvelle action de backup
    ''' </summary>
    Public Sub Updated(ByVal libelle As String, ByVal ids As String)
        Try
            ' Only the layers are snapshotted; the name, file, gamma and scale are not part of an
            ' undo step and stay as they are on Undo or Redo.
            Dim x As XElement = New XElement("Calques", Calques.Select(Function(calc) calc.ToXML))
            BackUp.Update(x, libelle, ids)
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Plan", "Updated", MessageBoxIcon.Error, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' utiliser undo et revenir en ariere
    ''' </summary>
    ''' <returns>
    ''' renvoi la selection Undo
    ''' </returns>
    Public Function Undo() As List(Of cls_Forme)
        Try
            If Me.CanUndo Then
                ' The old layers are deleted before the list is cleared so their shapes are
                ' removed too.
                For Each calq As cls_Calque In Calques
                    calq.Delete
                Next
                Calques.Clear
                Dim x As XElement = BackUp.GetUndo
                ' The snapshot must hold both a Calques and a Selection element.
                Dim xsels = x.Element("Calques").Elements("Calque")
                For Each xs As XElement In xsels
                    Calques.Add(New cls_Calque(xs))
                Next
                ' Reassigning the same scale pushes it onto every shape just rebuilt from the
                ' snapshot, which carries layers only, not the scale.
                Me.Echelle = Me.Echelle

                'selection
                Dim ss As String() = x.Element("Selection").Value.Split("#")
                If ss.Length > 0 Then
                    Dim formes As New List(Of cls_Forme)
                    For Each item As String In ss
                        If item <> String.Empty Then
                            ' Ids are looked up in the active layer only, so selected shapes on
                            ' other layers are dropped; a malformed id throws after the layers
                            ' have already been replaced.
                            Dim f As cls_Forme = ActiveCalque.GetFormeById(Guid.Parse(item))
                            If f IsNot Nothing Then formes.Add(f)
                        End If

                    Next
                    Return formes
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Plan", "Undo", MessageBoxIcon.Error, Nothing)
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' utiliser redo et avancer  
    ''' </summary>
    ''' <returns>
    ''' renvoi la selection REDO
    ''' </returns>
    Public Function Redo() As List(Of cls_Forme)
        Try
            If Me.CanRedo Then
                For Each calq As cls_Calque In Calques
                    calq.Delete
                Next
                Calques.Clear
                Dim x As XElement = BackUp.GetRedo
                Dim xsels = x.Element("Calques").Elements("Calque")
                For Each xs As XElement In xsels
                    Calques.Add(New cls_Calque(xs))
                Next
                Me.Echelle = Me.Echelle

                'selection
                Dim ss As String() = x.Element("Selection").Value.Split("#")
                If ss.Length > 0 Then
                    Dim formes As New List(Of cls_Forme)
                    For Each item As String In ss
                        If item <> String.Empty Then
                            Dim f As cls_Forme = ActiveCalque.GetFormeById(Guid.Parse(item))
                            If f IsNot Nothing Then formes.Add(f)
                        End If

                    Next
                    Return formes
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Plan", "Redo", MessageBoxIcon.Error, Nothing)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' retourne true si le plan contient la forme (selon id)
    ''' </summary>
    Public Function ContientTrace(ByVal id As Guid) As Boolean
        Try
            ' Searches every layer, not only the active one.
            Return Calques.Any(Function(c) c.Formes.Any(Function(f) f.FormeID = id))
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Plan", "ContientTrace", MessageBoxIcon.Error, Nothing)
            Return False
        End Try
    End Function
End Class

''' <summary>
''' Wraps one calque, mesure or shape together with its own ID and its parent's ID, forming one row
''' of the flat tree list. The constructor overload that is used fixes the node kind. Every property
''' then switches on that kind to read, format or write through to the wrapped object. Mesure nodes
''' also hold their calque, so their totals, labels, counts and visibility are worked out within
''' that calque. Setting Nom, Localisation or Visible changes the underlying objects, and setting
''' Visible also redraws the shared picture control.
''' </summary>
Public Class cls_Noeud

#Region "enum"
    Private Enum TypeNoeud
        Plan
        Calque
        Forme
        Mesure
    End Enum
#End Region

#Region "Proprietes"
    ''' <summary>
    ''' Set by the constructor and never changed afterwards. Every Select Case below branches on it.
    ''' </summary>
    Private Property mType As TypeNoeud
    Public Property ID As Integer
    Public Property ParentID As Integer
    Public Property Forme As cls_Forme
    Public Property Calque As cls_Calque
    Public Property Mesure As cls_Mesure
    ''' <summary>
    ''' Reads the shape's description, or the calque's or mesure's name, with fallback text when the
    ''' object is missing. Only shape nodes accept a new value; on other kinds the assignment is
    ''' dropped.
    ''' </summary>
    Public Property Nom() As String
        Get
            Select Case mType
                Case TypeNoeud.Forme
                    Return If(Forme IsNot Nothing, Forme.Description, "No Forme")
                Case TypeNoeud.Calque
                    Return If(Calque IsNot Nothing, Calque.Nom, "Not calque")
                Case TypeNoeud.Mesure
                    Return If(Mesure IsNot Nothing, Mesure.Nom, "Not calque")
                Case Else
                    Return "Not Type"
            End Select
        End Get
        Set(value As String)
            If mType = TypeNoeud.Forme Then
                Forme.Description = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Only shapes carry a location. Calque and mesure nodes show an empty string, or fallback text
    ''' when their object is missing.
    ''' </summary>
    Public Property Localisation() As String
        Get
            Select Case mType
                Case TypeNoeud.Forme
                    Return If(Forme IsNot Nothing, Forme.Localisation, "No Forme")
                Case TypeNoeud.Calque
                    Return If(Calque IsNot Nothing, "", "Not calque")
                Case TypeNoeud.Mesure
                    Return If(Mesure IsNot Nothing, "", "Not calque")
                Case Else
                    Return "Not Type"
            End Select
        End Get
        Set(value As String)
            If mType = TypeNoeud.Forme Then
                Forme.Localisation = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Rounds to g_Options.Calcul.Precision decimals, so 12.3456 with precision 2 gives 12.35. A
    ''' mesure's surface counts only this node's calque. Any failure, such as a missing object or a
    ''' precision that Math.Round rejects, yields 0.
    ''' </summary>
    Public ReadOnly Property Surface As Single
        Get
            Try
                Select Case mType
                    Case TypeNoeud.Forme
                        Return Math.Round(Forme.FormeSurface, g_Options.Calcul.Precision)
                    Case TypeNoeud.Calque
                        Return Math.Round(Calque.SurfaceGlobale, g_Options.Calcul.Precision)
                    Case TypeNoeud.Mesure
                        Return Math.Round(Mesure.SurfaceMesure(Calque), g_Options.Calcul.Precision)
                    Case Else
                        Return 0.0F
                End Select
            Catch ex As Exception
                Return 0.0F
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Uses the same rounding and zero fallback as Surface, applied to perimeters.
    ''' </summary>
    Public ReadOnly Property Perimetre As Single
        Get
            Try
                Select Case mType
                    Case TypeNoeud.Forme
                        Return Math.Round(Forme.FormePerimetre, g_Options.Calcul.Precision)
                    Case TypeNoeud.Calque
                        Return Math.Round(Calque.PerimetreGlobal, g_Options.Calcul.Precision)
                    Case TypeNoeud.Mesure
                        Return Math.Round(Mesure.PerimetreMesure(Calque), g_Options.Calcul.Precision)
                    Case Else
                        Return 0.0F
                End Select
            Catch ex As Exception
                Return 0.0F
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Detail text comes from the wrapped object, scoped to the calque for a mesure. "vide" is
    ''' returned for an unknown kind or when the lookup throws.
    ''' </summary>
    Public ReadOnly Property DetailSurface As String
        Get
            Try
                Select Case mType
                    Case TypeNoeud.Forme
                        Return Forme.FormeDetailSurface
                    Case TypeNoeud.Calque
                        Return Calque.DetailSurfaceGlobale
                    Case TypeNoeud.Mesure
                        Return Mesure.DetailSurfaceMesure(Calque)
                    Case Else
                        Return "vide"
                End Select
            Catch ex As Exception
                Return "vide"
            End Try
        End Get
    End Property
    Public ReadOnly Property DetailPerimetre As String
        Get
            Try
                Select Case mType
                    Case TypeNoeud.Forme
                        Return Forme.FormeDetailPerimetre
                    Case TypeNoeud.Calque
                        Return Calque.DetailPerimetreGlobal
                    Case TypeNoeud.Mesure
                        Return Mesure.DetailPerimetreMesure(Calque)
                    Case Else
                        Return "vide"
                End Select
            Catch ex As Exception
                Return "vide"
            End Try
        End Get
    End Property
    ''' <summary>
    ''' This is the object that cls_Arbre.GetNoeud compares by reference. It is Nothing for a node
    ''' of no known kind.
    ''' </summary>
    Public ReadOnly Property Element As Object
        Get
            Select Case mType
                Case TypeNoeud.Calque
                    Return Calque
                Case TypeNoeud.Forme
                    Return Forme
                Case TypeNoeud.Mesure
                    Return Mesure
                Case Else
                    Return Nothing
            End Select
        End Get
    End Property
    Private Shared ReadOnly mApercuForme As New Bitmap(10, 10)
    ''' <summary>
    ''' Mesure nodes show the mesure's own image and calque nodes the shared g_Image_Calque. Any
    ''' other kind gets a new blank bitmap on each read.
    ''' </summary>
    Public ReadOnly Property Apercu As Image
        Get
            Select Case mType
                Case TypeNoeud.Mesure
                    Dim img As Image = Mesure.Apercu
                    Return img
                Case TypeNoeud.Calque
                    Dim img As Image = g_Image_Calque
                    Return img
                Case TypeNoeud.Forme
                    ' Shapes get a blank 10 by 10 bitmap, shared by every shape node.
                    Dim img As Image = mApercuForme
                    Return img
                Case Else
                    Dim img As New Bitmap(10, 10)
                    Return img
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Draws a short black horizontal line along row 6, from x 2 to x 8, on a 10 by 11 bitmap.
    ''' </summary>
    Public ReadOnly Property ApercuPoint As Bitmap
        Get
            Try
                Using img As New Bitmap(10, 11)
                    Using g As Graphics = Graphics.FromImage(img)
                        g.SmoothingMode = Drawing.Drawing2D.SmoothingMode.HighQuality
                        Using path As New System.Drawing.Drawing2D.GraphicsPath
                            path.AddLine(2, 6, 8, 6)
                            g.DrawPath(Pens.Black, path)
                        End Using
                    End Using

                    ' A clone is returned because the Using block disposes img as soon as it
                    ' exits.
                    Return img.Clone
                End Using
            Catch ex As Exception
                ' Blank 10 by 10 fallback if drawing fails.
                Dim img As New Bitmap(10, 10)
                Return img
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Shape and mesure nodes report their class directly, while a calque node reports the runtime
    ''' type of its element.
    ''' </summary>
    Public ReadOnly Property InfoTypeNoeud() As Type
        Get
            Select Case mType
                Case TypeNoeud.Forme
                    Return GetType(cls_Forme)
                Case TypeNoeud.Mesure
                    Return GetType(cls_Mesure)
                Case Else
                    Return Element.GetType
            End Select
        End Get
    End Property
    ''' <summary>
    ''' A shape is shown when its parent mesure is. A mesure counts as visible only when it is
    ''' visible and its calque, if set, is visible too. A missing object reads as hidden.
    ''' </summary>
    Public Property Visible() As Boolean
        Get
            Select Case mType
                Case TypeNoeud.Forme
                    Return If(Forme IsNot Nothing, Forme.MesureParent.Visible, False)
                Case TypeNoeud.Calque
                    Return If(Calque IsNot Nothing, Calque.Visible, False)
                Case TypeNoeud.Mesure
                    Return If(Mesure IsNot Nothing, If(Calque IsNot Nothing, If(Not Calque.Visible, False, Mesure.Visible), Mesure.Visible), False)
                Case Else
                    Return False
            End Select
        End Get
        Set(value As Boolean)
            ' Setting a shape's visibility changes its whole parent mesure. Showing a mesure also
            ' shows its calque, while hiding a mesure leaves the calque as it was.
            Select Case mType
                Case TypeNoeud.Forme
                    If Forme IsNot Nothing Then Forme.MesureParent.Visible = value
                Case TypeNoeud.Calque
                    If Calque IsNot Nothing Then Calque.Visible = value
                Case TypeNoeud.Mesure
                    If Mesure IsNot Nothing Then
                        If value Then
                            If Calque IsNot Nothing Then Calque.Visible = value
                        End If
                        Mesure.Visible = value
                    End If
            End Select
            ' The picture control is redrawn after every assignment, whatever the node kind.
            g_MonPictureEdit.Refresh()
        End Set
    End Property
    ''' <summary>
    ''' A shape sends its own ID. Calque and mesure nodes return the combined IDs built by their
    ''' object, the mesure's limited to this calque.
    ''' </summary>
    Public ReadOnly Property IdPourEnvoi As String
        Get
            Select Case mType
                Case TypeNoeud.Forme
                    Return Forme.FormeID.ToString
                Case TypeNoeud.Calque
                    Return Calque.GetAllId()
                Case TypeNoeud.Mesure
                    Return Mesure.GetAllId(Calque)
                Case Else
                    Return Nothing
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Follows the same pattern as IdPourEnvoi, applied to labels.
    ''' </summary>
    Public ReadOnly Property Libelles As String
        Get
            Select Case mType
                Case TypeNoeud.Forme
                    Return Forme.Description.ToString
                Case TypeNoeud.Calque
                    Return Calque.GetAllLibelles()
                Case TypeNoeud.Mesure
                    Return Mesure.GetAllLibelles(Calque)
                Case Else
                    Return Nothing
            End Select
        End Get
    End Property
    ''' <summary>
    ''' A shape counts as one. A mesure counts the shapes of its calque whose MesureParent is this
    ''' same mesure object. A calque reports its NbTraces.
    ''' </summary>
    Public ReadOnly Property Cpt As Integer
        Get
            Select Case mType
                Case TypeNoeud.Calque
                    Return Calque.NbTraces
                Case TypeNoeud.Forme
                    Return 1
                Case TypeNoeud.Mesure
                    Return Calque.Formes.FindAll(Function(f) f.MesureParent Is Mesure).Count

                Case Else
                    Return 0
            End Select
        End Get
    End Property


#End Region

#Region "Constructeur"
    ''' <summary>
    ''' Shape node. cls_Arbre passes a mesure node's ID as its parent.
    ''' </summary>
    Public Sub New(_ID As Integer, _ParentID As Integer, shape As cls_Forme)
        Try
            Me.ID = _ID
            Me.ParentID = _ParentID
            Me.Forme = shape
            mType = TypeNoeud.Forme
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, "Constructeur", "cls_Noeud", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Calque node. cls_Arbre passes -1 as the parent ID, which makes it a root.
    ''' </summary>
    Public Sub New(_ID As Integer, _ParentID As Integer, calc As cls_Calque)
        Try
            Me.ID = _ID
            Me.ParentID = _ParentID
            Me.Calque = calc
            mType = TypeNoeud.Calque
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, "Constructeur", "cls_Noeud", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Mesure node. The calque is kept because the mesure's figures, labels, counts and visibility
    ''' are all evaluated per calque.
    ''' </summary>
    Public Sub New(_ID As Integer, _ParentID As Integer, measure As cls_Mesure, calc As cls_Calque)
        Try
            Me.ID = _ID
            Me.ParentID = _ParentID
            Me.Mesure = measure
            Me.Calque = calc
            mType = TypeNoeud.Mesure
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, "Constructeur", "cls_Noeud", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
#End Region

End Class

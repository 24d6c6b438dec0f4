Imports System.Xml.Linq
Imports System.Drawing
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid

''' <summary>
''' Classe maternel des formes des mesures
''' </summary>
Public MustInherit Class cls_Forme

    ''' <summary>
    ''' This is the base of every measured shape, and cls_Distance relies on it when it returns its
    ''' cls_Segment list as cls_Forme(). MesureID is a String, distinct from the Guid FormeID.
    ''' </summary>
    Public Property MesureID As String

    ''' <summary>
    ''' A cls_Echelle left at 0, as when loaded without a Scale attribute, converts every length to
    ''' 0.
    ''' </summary>
    Public Property Echelle As cls_Echelle

    ''' <summary>
    ''' Represente le nom de la mesure
    ''' </summary>
    Public Property Description As String

    Public Property Localisation As String

    ''' <summary>
    ''' Identifiant unique de la forme
    ''' </summary>
    Public Property FormeID As Guid


    ''' <summary>
    ''' Typed as the base cls_Mesure. FormeSurfaceBrute, FormePerimetreBrut and the deduction and
    ''' opening counts below are declared String, so callers receive text rather than numbers.
    ''' cls_Distance.DistanceGlobale adds FormePerimetre over its segments and rounds only the sum.
    ''' </summary>
    Public MustOverride ReadOnly Property MesureParent As cls_Mesure

    ''' <summary>
    ''' Retourne les points de la forme
    ''' </summary>
    Public MustOverride ReadOnly Property PointsForme As cls_Point()

    ''' <summary>
    ''' Indique si la forme contient le point spécifié
    ''' </summary>
    ''' <param name="pt">Point à tester</param>
    ''' <returns>Un booleen, True ou False</returns>
    Public MustOverride Function Contains(pt As Point) As Boolean

    ''' <summary>
    ''' Represente le perimetre de la forme
    ''' </summary>
    Public MustOverride ReadOnly Property FormePerimetre As Single

    ''' <summary>
    ''' Represente la surface de la forme
    ''' </summary>
    Public MustOverride ReadOnly Property FormeSurface As Single

    ''' <summary>
    ''' Détail du périmétre de la forme 2m20 + 3m10 + 1m12
    ''' </summary>
    Public MustOverride ReadOnly Property FormeDetailPerimetre As String

    ''' <summary>
    ''' Détail de la succession des surfaces 20 m2 + 32 m2
    ''' </summary>
    Public MustOverride ReadOnly Property FormeDetailSurface As String

    ''' <summary>
    ''' Retourne la surface brute d'une forme. (Surface avant prise en compte des déductions)
    ''' </summary>
    Public MustOverride ReadOnly Property FormeSurfaceBrute As String

    ''' <summary>
    ''' Retourne le perimetre d'une forme. (Perimetre avant prise en compte des déductions)
    ''' </summary>
    Public MustOverride ReadOnly Property FormePerimetreBrut As String

    ''' <summary>
    ''' Retourne le total des surfaces déduites (combinée)
    ''' </summary>
    Public MustOverride ReadOnly Property FormeSurfaceDeduction As String

    ''' <summary>
    ''' Retourne le nombre total de déductions (les deduction combiné ne sont comptées qu'une seule fois)
    ''' </summary>
    Public MustOverride ReadOnly Property FormeNbDeductions As String

    ''' <summary>
    ''' Retourne le périmètre total des ouvertures (pour les type "Déduire surface et prendre tout le périmetre en compte")
    ''' </summary>
    Public MustOverride ReadOnly Property FormePerimetreOuvertures As String

    ''' <summary>
    ''' Retourne le nombre total d'ouvertures
    ''' </summary>
    Public MustOverride ReadOnly Property FormeNbOuvertures As String

    ''' <summary>
    ''' Dessiner la forme à l'écran
    ''' </summary>
    ''' <param name="g">Dessinateur</param>
    ''' <param name="Selectionnable">  Indique si l'objet est sélectionnable par l'utilisateur</param>
    Public MustOverride Sub Draw(g As Graphics, Optional Selectionnable As Boolean = True, Optional PremierPointSpecial As Boolean = False)


    ''' <summary>
    ''' Dessiner la forme sur le document
    ''' </summary>
    ''' <param name="g">Dessinateur</param>
    Public MustOverride Sub DrawDoc(ByVal g As Graphics, ByVal p As cls_Plan)

    ''' <summary>
    ''' Dessiner la forme sur une image
    ''' </summary>
    ''' <param name="g">Dessinateur</param>
    ''' <param name="_width">Largeur de l'image</param>
    ''' <param name="_height">Hauteur de l'image</param>
    Public MustOverride Sub DrawPic(ByVal g As Graphics, ByVal _width As Double, ByVal _height As Double)

    ''' <summary>
    ''' Modifier la stucture de l'objet en fonction du point de vue
    ''' </summary>
    Public MustOverride Sub ModifierSelonVue()

    ''' <summary>
    ''' Supprime la forme
    ''' </summary>
    Public MustOverride Sub Delete()

    ''' <summary>
    ''' Evénement onmousedown
    ''' </summary>
    ''' <param name="sender">Événement personnalisé</param>
    ''' <param name="e">Paramètres de l'événement</param>
    Public MustOverride Sub OnMouseDown(sender As Object, e As MouseEventArgs)

    ''' <summary>
    ''' Evénement onmousemove
    ''' </summary>
    ''' <param name="sender">Événement personnalisé</param>
    ''' <param name="e">Paramètres de l'événement</param>
    Public MustOverride Sub OnMouseMove(sender As Object, e As MouseEventArgs)

    ''' <summary>
    ''' Evénement Onmouseup
    ''' </summary>
    ''' <param name="sender">Événement personnalisé</param>
    ''' <param name="e">Paramètres de l'événement</param>
    Public MustOverride Sub OnMouseUp(sender As Object, e As MouseEventArgs)

    'Propriétés********************************************
    ''' <summary>
    ''' Représentation XML de l'objet
    ''' </summary>
    Public MustOverride ReadOnly Property ToXML As XElement

    ''' <summary>
    ''' Indique si l'objet est selectionné à l'écran
    ''' </summary>
    Public MustOverride ReadOnly Property IsClicked As Boolean

    ''' <summary>
    ''' Indique si l'objet est entrain d'être déplacé
    ''' </summary>
    Public MustOverride ReadOnly Property IsMoving As Boolean

    ''' <summary>
    ''' Tests a selection rectangle, separate from Contains, which tests a single point.
    ''' </summary>
    Public MustOverride Function IsInSelection(rec As Rectangle) As Boolean

    ''' <summary>
    ''' Protected, so only derived shapes create instances. Each subclass must implement every
    ''' MustOverride member above, including the three mouse handlers and the three drawing methods.
    ''' </summary>
    Protected Sub New()
    End Sub

End Class

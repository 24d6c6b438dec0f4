' Holds the program's shared state as public module-level fields that any code in the project can
' read or change without qualification, grouped by drawing tool: the current drawing mode, scale,
' selection, measurement list, and for each tool the points, shape and tracking point of the
' figure being drawn. Only g_Affaires is created here; every other reference field starts as
' Nothing and must be assigned before use. It also defines registry key constants, the project
' file extension and the enums for drawing modes, units and send targets.
Imports DevExpress.XtraTreeList
Imports GdPicture9

Module Declarations

#Region "Variables Globales"

    ''' <summary>
    ''' The only field constructed when the module loads.
    ''' </summary>
    Public g_Affaires As cls_Affaires_Recentes = New cls_Affaires_Recentes
    Public g_Fenetre_General As frm_Principal
    Public g_Fenetre_Demarrage As frm_Demarrage
    Public g_MonPictureEdit As GdViewer
    ''' <summary>
    ''' Set explicitly, because an unassigned ModeDessin would hold 0, which is Distance.
    ''' </summary>
    Public g_ModeDessin As ModeDessin = ModeDessin.Null
    Public g_Echelle As cls_Echelle

    Public g_Selected_Forms As cls_Selection
    ''' <summary>
    ''' Declared without New, so it stays Nothing until something assigns a list; calling Add before
    ''' that throws.
    ''' </summary>
    Public g_Liste_Mesures As List(Of cls_Mesure)
    Public g_Position_Souris As Point

    Public g_Point_Start_Selection As Point

    Public g_Image_Calque As Image

    Public g_Options As Options.Options_BeltaVio
    Public g_o_Registre As Registre.Registre

    ''' <summary>
    ''' Both flags start False.
    ''' </summary>
    Public g_Chargement_En_Cours As Boolean = False
    Public g_IsPointHovered As Boolean = False

    Public g_WorkSpaceDirectory As System.IO.DirectoryInfo

#Region "Echelle"
    ''' <summary>
    ''' Holds plain Point structures, unlike the other in-progress lists, which hold cls_Point.
    ''' </summary>
    Public g_Liste_Points_Echelle_InProgress As List(Of Point)
    Public g_Echelle_InDrawing As cls_Segment

#End Region

#Region "Surface"

    Public g_Liste_Points_Polygone_InProgress As List(Of cls_Point)
    Public g_Polygone_InDrawing As cls_Polygone
    Public g_Point_Tracage_Polygone As cls_Point

#End Region

#Region "Deduction"
    Public g_DeductionSelectionnee As cls_Deduction
    Public g_PolygoneEditDeductions As cls_Polygone
    Public g_PolygoneDeduit As cls_Polygone
    Public g_Liste_Points_Deduction_InProgress As List(Of cls_Point)
    Public g_Deduction_InDrawing As cls_Deduction
    Public g_Point_Tracage_Deduction As cls_Point
#End Region

#Region "Contour"
    Public g_Surface_InDrawing As cls_Surface
    Public g_Liste_Points_Contour_InProgress As List(Of cls_Point)
    Public g_Contour_InDrawing As cls_Contour
    Public g_Point_Tracage_Contour As cls_Point
#End Region

#Region "Perimetre"
    Public g_Perimetre_InDrawing As cls_Perimetre
#End Region

#Region "Segment"
    Public g_Segment_InDrawing As cls_Segment
#End Region

#Region "Distance"
    Public g_Distance_InDrawing As cls_Distance
#End Region

#Region "Compteur"
    Public g_Compteur_InDrawing As cls_Compteur
#End Region
    Public MODE_DEBUG As Boolean = False

#End Region

#Region "Constante"

    ''' <summary>
    ''' The suffix constants below each begin with a backslash, so concatenating, for example,
    ''' REGISTRE_QUANTI &amp; Reg_Options &amp; OPT_Calcul gives a nested sub-key path.
    ''' </summary>
    Public Const REGISTRE_MULTIDOC As String = "SOFTWARE\ECI-BAT\Quantiplan"
    Public Const REGISTRE_QUANTI As String = "SOFTWARE\ECI-BAT\Quantiplan"
    Public Const Reg_Options As String = "\Options"
    Public Const OPT_Calcul As String = "\Calcul"
    Public Const OPT_AffichageMessage As String = "\AffichageMessage"
    Public Const OPT_Apparence As String = "\Apparence"
    Public Const OPT_Repertoires As String = "\Repertoires"

    Public Const OPT_Export As String = "\Export"
    Public Const OPT_Selection As String = "\Selection"
    Public Const OPT_Recapitulatif As String = "\Recapitulatif"

    ''' <summary>
    ''' Includes the leading dot, matching the form FileInfo.Extension returns.
    ''' </summary>
    Public Const BELTAVIO_Extension_Affaire As String = ".plex"

    Public Const CONST_NOTRE_ADRESSE_EMAIL As String = "developpement@editeur.example"

    Public Const FIC_HISTORIQUE_QP As String = "HistoriqueQP.xml"

    Public Const VERSION_BETA As Boolean = False
#End Region

#Region "Enumeration"
    Public Enum EnumGestionPage
        Affaire
        Plans
    End Enum
    ''' <summary>
    ''' Members number from 0 in the order listed, so Null is 7 and Compteur is 8.
    ''' </summary>
    Public Enum ModeDessin
        Distance
        Echelle
        Surface
        Deduction
        EditDeduction
        Perimetre
        CliqueDroit
        Null
        Compteur
    End Enum
    Public Enum EnumActions
        ReDo
        UnDo
    End Enum

    ''' <summary>
    ''' Values 0 to 3 run from smallest to largest unit.
    ''' </summary>
    Public Enum Unite
        Milimetre
        Centimetre
        Decimetre
        Metre
    End Enum

    Public Enum Envoi
        Personnalise
        Perimetre
        DetailPerimetre
        Surface
        DetailSurface
        NbTraces
    End Enum

#End Region

End Module

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_Principal
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents bt_Compteur As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents popup_liste_Compteurs As DevExpress.XtraBars.PopupControlContainer
    Friend WithEvents GridControl_Liste_Compteurs As DevExpress.XtraGrid.GridControl
    Friend WithEvents explorer_list_compteurs As DevExpress.XtraGrid.Views.WinExplorer.WinExplorerView
    Friend WithEvents col_cpt_nom As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_cpt_apercu As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents bt_CopierPlanEnCours As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_arbre_niveau As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_niveau_calques As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroupArbre As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents PopupMenuNiveaux As DevExpress.XtraBars.PopupMenu
    Friend WithEvents PopupMenuCalques As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bt_reduire_calques As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_reduire_mesures As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_reduire_detail As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_ajouter_calque As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_afficher_tout_calque As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_masquer_calques As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_refresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_show_findpanel_arbre As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_print_arbre As DevExpress.XtraBars.BarButtonItem

#Region " Variables "
    ''' <summary>
    ''' Friend, so other types in the assembly can read or assign it. It holds Nothing until
    ''' assigned, and invoking it while Nothing throws a NullReferenceException.
    ''' </summary>
    Friend myDelegate_AffichageMessage As AffichageMessage
    ''' <summary>
    ''' Private and not WithEvents, so no Handles clause can target it. Any events it raises must be
    ''' wired with AddHandler.
    ''' </summary>
    Private _zEdition As ZoneEdition
    ''' <summary>
    ''' Starts False, so the form reads as not closing a workspace until code sets the flag.
    ''' </summary>
    Private _FermetureWorkSpaceEnCours As Boolean
    ''' <summary>
    ''' Stays Nothing until an overlay is shown. The same handle must be passed back to
    ''' SplashScreenManager.CloseOverlayForm to remove that overlay. If it is overwritten while an
    ''' overlay is visible, the earlier overlay can no longer be closed through it.
    ''' </summary>
    Private _Splash_Handle As DevExpress.XtraSplashScreen.IOverlaySplashScreenHandle

    ''' <summary>
    ''' Starts as Nothing, not as an empty string, until a title is assigned.
    ''' </summary>
    Private m_Titre As String
    ''' <summary>
    ''' Starts False, so the form treats no job as open until code sets the flag.
    ''' </summary>
    Private m_AffaireOuverte As Boolean
#End Region

End Class

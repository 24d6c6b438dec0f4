Partial Class frm_Principal
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents BackstageViewTabItemAccueil As DevExpress.XtraBars.Ribbon.BackstageViewTabItem
    Friend WithEvents BackstageViewClientControlOuvrir As DevExpress.XtraBars.Ribbon.BackstageViewClientControl
    Friend WithEvents BackstageViewTabItemOuvrir As DevExpress.XtraBars.Ribbon.BackstageViewTabItem
    Friend WithEvents g_back_Ouvrir As BeltaVio.Back_Ouvrir
    Friend WithEvents back_bt_enregistrer As DevExpress.XtraBars.Ribbon.BackstageViewButtonItem
    Friend WithEvents back_bt_enregistrer_sous As DevExpress.XtraBars.Ribbon.BackstageViewButtonItem
    Friend WithEvents BackstageViewItemSeparator2 As DevExpress.XtraBars.Ribbon.BackstageViewItemSeparator
    Friend WithEvents bt_Rotate_Droite As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_Rotate_Gauche As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarEditLuminosite As DevExpress.XtraBars.BarEditItem
    Friend WithEvents BarEditZoom As DevExpress.XtraBars.BarEditItem
    Friend WithEvents rep_ZoomTrackBar As DevExpress.XtraEditors.Repository.RepositoryItemZoomTrackBar
    Friend WithEvents rep_LuminositeTrackBar As DevExpress.XtraEditors.Repository.RepositoryItemZoomTrackBar
    Friend WithEvents bt_test As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_multidoc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pop_up_multidoc As DevExpress.XtraBars.PopupMenu
    Friend WithEvents RibbonPageGroupQuantites As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bt_copier_quantites As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pop_up_copier As DevExpress.XtraBars.PopupMenu
    Friend WithEvents barHeaderSurface As DevExpress.XtraBars.BarHeaderItem
    Friend WithEvents bt_multidoc_surface As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_multidoc_detailSurface As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barHeaderPerimetre As DevExpress.XtraBars.BarHeaderItem
    Friend WithEvents bt_multidoc_perimetre As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_multidoc_detailPerimetre As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_copy_surface As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_copy_detailSurface As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_copy_perimetre As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_copy_detailPerimetre As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_proprietes_plan As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents back_view_Informations As DevExpress.XtraBars.Ribbon.BackstageViewClientControl
    Friend WithEvents back_Tab_Informations As DevExpress.XtraBars.Ribbon.BackstageViewTabItem
    Friend WithEvents InformationsAffaireEnCours As BeltaVio.InformationsAffaire
    Friend WithEvents g_Back_Accueil As BeltaVio.Back_Accueil
    Friend WithEvents bt_nous_contacter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_open_m12 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_options As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents back_bt_options As DevExpress.XtraBars.Ribbon.BackstageViewButtonItem
    Friend WithEvents bt_UnDO As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_ReDO As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_mesures As DevExpress.XtraBars.BarButtonItem
End Class

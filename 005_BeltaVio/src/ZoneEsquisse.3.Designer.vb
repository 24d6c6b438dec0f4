Partial Class ZoneEsquisse
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents barList_Mesures As DevExpress.XtraBars.BarListItem
    Friend WithEvents barHead_Deplacement As DevExpress.XtraBars.BarHeaderItem
    Friend WithEvents barHead_PressePapier As DevExpress.XtraBars.BarHeaderItem
    Friend WithEvents barHead_Selection As DevExpress.XtraBars.BarHeaderItem
    Friend WithEvents bt_Deplacer_VersCalque As DevExpress.XtraBars.BarSubItem
    Friend WithEvents barList_Calques As DevExpress.XtraBars.BarListItem
    Friend WithEvents bt_coller_special As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents row_DescriptionForme As DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow

    Friend WithEvents GestionnaireMesures As GestionnaireMesures
    Friend WithEvents barList_CalquesSurZone As DevExpress.XtraBars.BarListItem
    Friend WithEvents rep_SurfaceGlobaleSelection As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents rep_PerimetreGlobalSelection As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents bt_add_deduction As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_Modifier_deductions As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_add_trace As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_Outils_Souris As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents popup_Mesure_EnCours As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bt_transformer_ouverture As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_ouverture_perimetre As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_insert_point As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rep_Surface As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents rep_Perimetre As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents rep_Distance As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents rep_CountSelection As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents ToolTipGeneral As ToolTip
    Friend WithEvents barHeaderEnvoi As DevExpress.XtraBars.BarHeaderItem
    Friend WithEvents bt_menu_Envoi_Donnees As DevExpress.XtraBars.BarSubItem
    Friend WithEvents barHeaderQtGlobal As DevExpress.XtraBars.BarHeaderItem
    Friend WithEvents bt_perimetre_copier As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_perimetre_multidoc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barHeaderQtDetail As DevExpress.XtraBars.BarHeaderItem
    Friend WithEvents bt_perimetre_copier_detail As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_perimetre_multidoc_detail As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_menu_perimetre_selection As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bt_menu_surface_selection As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bt_surface_copier As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_surface_multidoc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_surface_copier_detail As DevExpress.XtraBars.BarButtonItem
End Class

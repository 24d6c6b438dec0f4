Partial Class ZoneEsquisse
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents gdview_pic As GdPicture9.GdViewer
    Friend WithEvents DockManagerEsquisse As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockProprietes As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents PropertyGridMesures As DevExpress.XtraVerticalGrid.PropertyGridControl
    Friend WithEvents DockPlans As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents ControlContainer1 As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents DockMesures As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents ControlContainer2 As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents hideContainerRight As DevExpress.XtraBars.Docking.AutoHideContainer

    Friend WithEvents GridControl_PlansEsquisse As DevExpress.XtraGrid.GridControl
    Friend WithEvents TileView_Plans As DevExpress.XtraGrid.Views.Tile.TileView
    Friend WithEvents col_NomPlan As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents col_Thumb As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents col_ActivePlan As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents m_category_Mesure As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents row_NomMesure As DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow
    Friend WithEvents category_Apparence As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents row_Couleur As DevExpress.XtraVerticalGrid.Rows.PGridColorEditorRow
    Friend WithEvents row_Size As DevExpress.XtraVerticalGrid.Rows.PGridNumericEditorRow
    Friend WithEvents row_Visible As DevExpress.XtraVerticalGrid.Rows.PGridBooleanEditorRow
    Friend WithEvents row_AfficherLegende As DevExpress.XtraVerticalGrid.Rows.PGridBooleanEditorRow
    Friend WithEvents category_Donnees As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents row_Surface As DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow
    Friend WithEvents row_Perimetre As DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow
    Friend WithEvents row_DistanceG As DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow
    Friend WithEvents row_NbFormes As DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow
    Friend WithEvents row_NbPoints As DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow
    Friend WithEvents m_category_Selection As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents row_UnitesSelection As DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow
    Friend WithEvents row_SurfaceSelection As DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow
    Friend WithEvents row_PerimetreSelection As DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow
    Friend WithEvents rep_CouleurMesure As DevExpress.XtraEditors.Repository.RepositoryItemColorEdit

    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barManager_Edition As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl

    Friend WithEvents popup_Vide As DevExpress.XtraBars.PopupMenu


    Friend WithEvents bt_SelectAllFormesDansCalque As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_CollerSelection As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents popup_Hit As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bt_CopierSelection As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_CouperSelection As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_SupprSelection As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_UnselectAll As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_SendToFront As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_SendToBack As DevExpress.XtraBars.BarButtonItem

    Friend WithEvents bt_Menu_DeplacerMesureVersMesure As DevExpress.XtraBars.BarSubItem
End Class

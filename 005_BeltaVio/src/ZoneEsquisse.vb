' Declares the designer-managed fields of the ZoneEsquisse user control, plus a few private state
' fields. The fields cover a DevExpress bar manager with dock controls and buttons, a popup grid
' hosted in a bar edit item, and vertical-grid rows with button-edit repository items. The private
' fields hold a selected point, a clipboard object for copied shapes, a menu point and a move flag
' with its point. No methods are declared here, so these fields are shared state for the rest of
' the partial class.
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.BarCode
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ZoneEsquisse
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Container that the Windows Forms designer pattern uses to track non-visual components; it
    ''' stays Nothing until something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class attach to these fields, and
    ''' reassigning one of them moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents bt_surface_multidoc_detail As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barEdit_calques As DevExpress.XtraBars.BarEditItem
    ''' <summary>
    ''' A RepositoryItemPopupContainerEdit shows a PopupContainerControl as its dropdown, and
    ''' PopupContainerControlCalques is the only such control declared here.
    ''' </summary>
    Friend WithEvents rep_ContainerCalques As DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit
    Friend WithEvents PopupContainerControlCalques As DevExpress.XtraEditors.PopupContainerControl
    Friend WithEvents GridControl_PopUpCalques As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView_PopUpCalques As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents col_pop_Calque_Visible As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_pop_Calque_Nom As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Check edit and button edit repository items are in-place editors that grid columns can use;
    ''' each column's editor is chosen wherever the columns are configured.
    ''' </summary>
    Friend WithEvents rep_PopupCalque_Visible As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents col_pop_Suppr As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents rep_popup_Suppr As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents BarDockControl3 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarManagerCalques As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar4 As DevExpress.XtraBars.Bar
    Friend WithEvents BarDockControl1 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl2 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl4 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents bt_add_calque As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_remonter_calque As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_descendre_calque_actif As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_afficher_tous_calques As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_masquer_tous_calques As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PanelContainer As Panel
    Friend WithEvents lbl_control_text As DevExpress.XtraEditors.LabelControl
    Friend WithEvents bt_Undo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_ReDo As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Six PGridTextEditorRow rows are declared here, and six RepositoryItemButtonEdit items are
    ''' declared under the category rows below.
    ''' </summary>
    Friend WithEvents row_Surface_Sans_Deductions As DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow
    Friend WithEvents row_Perimetre_Sans_Ouvertures As DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow
    Friend WithEvents row_Surface_Deduction As DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow
    Friend WithEvents row_Nombre_Deduction As DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow
    Friend WithEvents row_Perimetre_Ouverture As DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow
    Friend WithEvents row_Nombre_Ouverture As DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow
    Friend WithEvents category_Detail As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents rep_Surface_Sans_Deductions As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents rep_Perimetre_Sans_Ouvertures As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents rep_Surface_Deduction As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents rep_NbDeductions As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents rep_PerimetreOuverture As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents rep_NbOuvertures As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents category_Surface As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents category_Perimetre As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents row_LocalisationForme As DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow
    ''' <summary>
    ''' Unlike the text rows above, this row is a numeric editor row.
    ''' </summary>
    Friend WithEvents row_Taille_Stamp As DevExpress.XtraVerticalGrid.Rows.PGridNumericEditorRow
    Friend WithEvents rep_NomMesure As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit

#Region "Variables membre"
    ''' <summary>
    ''' Holds a cls_Point reference that stays Nothing until it is assigned.
    ''' </summary>
    Private _PointSelectionne As cls_Point

    ''' <summary>
    ''' Keeps its cls_Presse_Papier_Formes instance across calls, so copied shapes persist in the
    ''' control rather than in the system clipboard; it stays Nothing until set.
    ''' </summary>
    Private _FormesCopiees As cls_Presse_Papier_Formes
    ''' <summary>
    ''' System.Drawing.Point is a structure, so this starts at (0,0) rather than Nothing.
    ''' </summary>
    Private _PointMenuPop As Point

    ''' <summary>
    ''' Defaults to False, and the PointMove field below defaults to (0,0).
    ''' </summary>
    Private bln_DoMove As Boolean
    Private PointMove As Point

#End Region

End Class

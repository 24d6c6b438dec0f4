Partial Class ZoneEsquisse
    Inherits System.Windows.Forms.UserControl

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TableColumnDefinition1 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableRowDefinition1 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition2 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableSpan1 As DevExpress.XtraEditors.TableLayout.TableSpan = New DevExpress.XtraEditors.TableLayout.TableSpan()
        Dim TileViewItemElement1 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement2 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ZoneEsquisse))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions5 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject17 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject18 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject19 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject20 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions6 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject21 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject22 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject23 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject24 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions7 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject25 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject26 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject27 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject28 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions8 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject29 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject30 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject31 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject32 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions9 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject33 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject34 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject35 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject36 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions10 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject37 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject38 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject39 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject40 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions11 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject41 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject42 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject43 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject44 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions12 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject45 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject46 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject47 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject48 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions13 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject49 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject50 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject51 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject52 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions14 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject53 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject54 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject55 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject56 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions15 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject57 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject58 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject59 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject60 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions16 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject61 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject62 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject63 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject64 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions17 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject65 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject66 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject67 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject68 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions18 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject69 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject70 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject71 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject72 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions19 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject73 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject74 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject75 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject76 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions20 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject77 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject78 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject79 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject80 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions21 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject81 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject82 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject83 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject84 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions22 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject85 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject86 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject87 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject88 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions23 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject89 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject90 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject91 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject92 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions24 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject93 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject94 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject95 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject96 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions25 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject97 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject98 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject99 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject100 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions26 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject101 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject102 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject103 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject104 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions27 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject105 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject106 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject107 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject108 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.col_NomPlan = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.col_Thumb = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.gdview_pic = New GdPicture9.GdViewer()
        Me.DockManagerEsquisse = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.hideContainerRight = New DevExpress.XtraBars.Docking.AutoHideContainer()
        Me.DockPlans = New DevExpress.XtraBars.Docking.DockPanel()
        Me.ControlContainer1 = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.GridControl_PlansEsquisse = New DevExpress.XtraGrid.GridControl()
        Me.TileView_Plans = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.col_ActivePlan = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.DockMesures = New DevExpress.XtraBars.Docking.DockPanel()
        Me.ControlContainer2 = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.GestionnaireMesures = New BeltaVio.GestionnaireMesures()
        Me.BarManagerCalques = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar4 = New DevExpress.XtraBars.Bar()
        Me.bt_add_calque = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_remonter_calque = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_descendre_calque_actif = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_afficher_tous_calques = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_masquer_tous_calques = New DevExpress.XtraBars.BarButtonItem()
        Me.BarDockControl1 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl2 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl3 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl4 = New DevExpress.XtraBars.BarDockControl()
        Me.PopupContainerControlCalques = New DevExpress.XtraEditors.PopupContainerControl()
        Me.GridControl_PopUpCalques = New DevExpress.XtraGrid.GridControl()
        Me.GridView_PopUpCalques = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.col_pop_Calque_Visible = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.rep_PopupCalque_Visible = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.col_pop_Calque_Nom = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_pop_Suppr = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.rep_popup_Suppr = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.DockProprietes = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.PropertyGridMesures = New DevExpress.XtraVerticalGrid.PropertyGridControl()
        Me.rep_CouleurMesure = New DevExpress.XtraEditors.Repository.RepositoryItemColorEdit()
        Me.rep_SurfaceGlobaleSelection = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.rep_PerimetreGlobalSelection = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.rep_Surface = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.rep_Perimetre = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.rep_Distance = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.rep_CountSelection = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.rep_Surface_Sans_Deductions = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.rep_Perimetre_Sans_Ouvertures = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.rep_Surface_Deduction = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.rep_NbDeductions = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.rep_PerimetreOuverture = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.rep_NbOuvertures = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.rep_NomMesure = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.m_category_Selection = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.row_Taille_Stamp = New DevExpress.XtraVerticalGrid.Rows.PGridNumericEditorRow()
        Me.row_DescriptionForme = New DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow()
        Me.row_LocalisationForme = New DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow()
        Me.row_UnitesSelection = New DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow()
        Me.row_SurfaceSelection = New DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow()
        Me.row_PerimetreSelection = New DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow()
        Me.category_Detail = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.category_Surface = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.row_Surface_Sans_Deductions = New DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow()
        Me.row_Surface_Deduction = New DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow()
        Me.row_Nombre_Deduction = New DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow()
        Me.category_Perimetre = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.row_Perimetre_Sans_Ouvertures = New DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow()
        Me.row_Nombre_Ouverture = New DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow()
        Me.row_Perimetre_Ouverture = New DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow()
        Me.m_category_Mesure = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.row_NomMesure = New DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow()
        Me.category_Apparence = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.row_Couleur = New DevExpress.XtraVerticalGrid.Rows.PGridColorEditorRow()
        Me.row_Size = New DevExpress.XtraVerticalGrid.Rows.PGridNumericEditorRow()
        Me.row_Visible = New DevExpress.XtraVerticalGrid.Rows.PGridBooleanEditorRow()
        Me.row_AfficherLegende = New DevExpress.XtraVerticalGrid.Rows.PGridBooleanEditorRow()
        Me.category_Donnees = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.row_Surface = New DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow()
        Me.row_Perimetre = New DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow()
        Me.row_DistanceG = New DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow()
        Me.row_NbFormes = New DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow()
        Me.row_NbPoints = New DevExpress.XtraVerticalGrid.Rows.PGridTextEditorRow()
        Me.popup_Vide = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.barList_CalquesSurZone = New DevExpress.XtraBars.BarListItem()
        Me.bt_Undo = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_ReDo = New DevExpress.XtraBars.BarButtonItem()
        Me.barEdit_calques = New DevExpress.XtraBars.BarEditItem()
        Me.rep_ContainerCalques = New DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit()
        Me.bt_CollerSelection = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_coller_special = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_SelectAllFormesDansCalque = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_UnselectAll = New DevExpress.XtraBars.BarButtonItem()
        Me.barManager_Edition = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.bt_CopierSelection = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_CouperSelection = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_SupprSelection = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_SendToFront = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_SendToBack = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_Menu_DeplacerMesureVersMesure = New DevExpress.XtraBars.BarSubItem()
        Me.barList_Mesures = New DevExpress.XtraBars.BarListItem()
        Me.barHead_Deplacement = New DevExpress.XtraBars.BarHeaderItem()
        Me.barHead_PressePapier = New DevExpress.XtraBars.BarHeaderItem()
        Me.barHead_Selection = New DevExpress.XtraBars.BarHeaderItem()
        Me.bt_Deplacer_VersCalque = New DevExpress.XtraBars.BarSubItem()
        Me.barList_Calques = New DevExpress.XtraBars.BarListItem()
        Me.bt_add_deduction = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_Modifier_deductions = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_add_trace = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_Outils_Souris = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_transformer_ouverture = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_ouverture_perimetre = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_insert_point = New DevExpress.XtraBars.BarButtonItem()
        Me.barHeaderEnvoi = New DevExpress.XtraBars.BarHeaderItem()
        Me.bt_menu_Envoi_Donnees = New DevExpress.XtraBars.BarSubItem()
        Me.barHeaderQtGlobal = New DevExpress.XtraBars.BarHeaderItem()
        Me.bt_perimetre_copier = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_perimetre_multidoc = New DevExpress.XtraBars.BarButtonItem()
        Me.barHeaderQtDetail = New DevExpress.XtraBars.BarHeaderItem()
        Me.bt_perimetre_copier_detail = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_perimetre_multidoc_detail = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_menu_perimetre_selection = New DevExpress.XtraBars.BarSubItem()
        Me.bt_menu_surface_selection = New DevExpress.XtraBars.BarSubItem()
        Me.bt_surface_copier = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_surface_multidoc = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_surface_copier_detail = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_surface_multidoc_detail = New DevExpress.XtraBars.BarButtonItem()
        Me.popup_Hit = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.popup_Mesure_EnCours = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.ToolTipGeneral = New System.Windows.Forms.ToolTip(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.PanelContainer = New System.Windows.Forms.Panel()
        Me.lbl_control_text = New DevExpress.XtraEditors.LabelControl()
        CType(Me.DockManagerEsquisse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.hideContainerRight.SuspendLayout()
        Me.DockPlans.SuspendLayout()
        Me.ControlContainer1.SuspendLayout()
        CType(Me.GridControl_PlansEsquisse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TileView_Plans, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockMesures.SuspendLayout()
        Me.ControlContainer2.SuspendLayout()
        CType(Me.BarManagerCalques, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupContainerControlCalques, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PopupContainerControlCalques.SuspendLayout()
        CType(Me.GridControl_PopUpCalques, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_PopUpCalques, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_PopupCalque_Visible, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_popup_Suppr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockProprietes.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.PropertyGridMesures, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_CouleurMesure, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_SurfaceGlobaleSelection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_PerimetreGlobalSelection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_Surface, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_Perimetre, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_Distance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_CountSelection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_Surface_Sans_Deductions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_Perimetre_Sans_Ouvertures, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_Surface_Deduction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_NbDeductions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_PerimetreOuverture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_NbOuvertures, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_NomMesure, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popup_Vide, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_ContainerCalques, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.barManager_Edition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popup_Hit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popup_Mesure_EnCours, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'col_NomPlan
        '
        Me.col_NomPlan.FieldName = "Nom"
        Me.col_NomPlan.Name = "col_NomPlan"
        Me.col_NomPlan.Visible = True
        Me.col_NomPlan.VisibleIndex = 0
        '
        'col_Thumb
        '
        Me.col_Thumb.FieldName = "ThumbPlan"
        Me.col_Thumb.Name = "col_Thumb"
        Me.col_Thumb.Visible = True
        Me.col_Thumb.VisibleIndex = 1
        '
        'gdview_pic
        '
        Me.gdview_pic.AllowDropFile = False
        Me.gdview_pic.AnimateGIF = False
        Me.gdview_pic.AnnotationDropShadow = False
        Me.gdview_pic.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.gdview_pic.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.gdview_pic.BackColor = System.Drawing.Color.Transparent
        Me.gdview_pic.BackgroundImage = Nothing
        Me.gdview_pic.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.gdview_pic.ContinuousViewMode = False
        Me.gdview_pic.Cursor = System.Windows.Forms.Cursors.Default
        Me.gdview_pic.DisplayQuality = CType(4, GdPicture9.DisplayQuality)
        Me.gdview_pic.DisplayQualityAuto = False
        Me.gdview_pic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gdview_pic.DocumentAlignment = CType(2, GdPicture9.ViewerDocumentAlignment)
        Me.gdview_pic.DocumentPosition = CType(2, GdPicture9.ViewerDocumentPosition)
        Me.gdview_pic.EnabledProgressBar = True
        Me.gdview_pic.EnableMenu = False
        Me.gdview_pic.EnableMouseWheel = True
        Me.gdview_pic.ForceScrollBars = False
        Me.gdview_pic.ForceTemporaryModeForImage = False
        Me.gdview_pic.ForceTemporaryModeForPDF = False
        Me.gdview_pic.ForeColor = System.Drawing.Color.Black
        Me.gdview_pic.Gamma = 1.0!
        Me.gdview_pic.HQAnnotationRendering = True
        Me.gdview_pic.IgnoreDocumentResolution = False
        Me.gdview_pic.KeepDocumentPosition = False
        Me.gdview_pic.Location = New System.Drawing.Point(0, 38)
        Me.gdview_pic.LockViewer = False
        Me.gdview_pic.MagnifierHeight = 90
        Me.gdview_pic.MagnifierWidth = 160
        Me.gdview_pic.MagnifierZoomX = 2.0!
        Me.gdview_pic.MagnifierZoomY = 2.0!
        Me.gdview_pic.MouseButtonForMouseMode = CType(2, GdPicture9.MouseButton)
        Me.gdview_pic.MouseMode = CType(2, GdPicture9.ViewerMouseMode)
        Me.gdview_pic.MouseWheelMode = CType(0, GdPicture9.ViewerMouseWheelMode)
        Me.gdview_pic.Name = "gdview_pic"
        Me.gdview_pic.OptimizeDrawingSpeed = False
        Me.gdview_pic.PdfDisplayFormField = True
        Me.gdview_pic.PdfEnableFileLinks = True
        Me.gdview_pic.PdfEnableLinks = True
        Me.gdview_pic.PdfShowDialogForPassword = True
        Me.gdview_pic.RectBorderColor = System.Drawing.Color.Black
        Me.gdview_pic.RectBorderSize = 1
        Me.gdview_pic.RectIsEditable = True
        Me.gdview_pic.RegionsAreEditable = True
        Me.gdview_pic.ScrollBars = True
        Me.gdview_pic.ScrollLargeChange = CType(50, Short)
        Me.gdview_pic.ScrollSmallChange = CType(1, Short)
        Me.gdview_pic.SilentMode = True
        Me.gdview_pic.Size = New System.Drawing.Size(423, 730)
        Me.gdview_pic.TabIndex = 2
        Me.gdview_pic.Zoom = 1.0R
        Me.gdview_pic.ZoomCenterAtMousePosition = True
        Me.gdview_pic.ZoomMode = CType(1, GdPicture9.ViewerZoomMode)
        Me.gdview_pic.ZoomStep = 10
        '
        'DockManagerEsquisse
        '
        Me.DockManagerEsquisse.AutoHideContainers.AddRange(New DevExpress.XtraBars.Docking.AutoHideContainer() {Me.hideContainerRight})
        Me.DockManagerEsquisse.Form = Me
        Me.DockManagerEsquisse.MenuManager = Me.BarManagerCalques
        Me.DockManagerEsquisse.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.DockProprietes, Me.DockMesures})
        Me.DockManagerEsquisse.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "DevExpress.XtraBars.StandaloneBarDockControl", "System.Windows.Forms.StatusBar", "System.Windows.Forms.MenuStrip", "System.Windows.Forms.StatusStrip", "DevExpress.XtraBars.Ribbon.RibbonStatusBar", "DevExpress.XtraBars.Ribbon.RibbonControl", "DevExpress.XtraBars.Navigation.OfficeNavigationBar", "DevExpress.XtraBars.Navigation.TileNavPane", "DevExpress.XtraBars.TabFormControl", "DevExpress.XtraBars.FluentDesignSystem.FluentDesignFormControl"})
        '
        'hideContainerRight
        '
        Me.hideContainerRight.BackColor = System.Drawing.SystemColors.Control
        Me.hideContainerRight.Controls.Add(Me.DockPlans)
        Me.hideContainerRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.hideContainerRight.Location = New System.Drawing.Point(1141, 0)
        Me.hideContainerRight.Name = "hideContainerRight"
        Me.hideContainerRight.Size = New System.Drawing.Size(24, 768)
        '
        'DockPlans
        '
        Me.DockPlans.Controls.Add(Me.ControlContainer1)
        Me.DockPlans.Dock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.DockPlans.FloatVertical = True
        Me.DockPlans.ID = New System.Guid("84143ef2-3547-4eb9-9271-d02fb0c52ec8")
        Me.DockPlans.Location = New System.Drawing.Point(806, 0)
        Me.DockPlans.Name = "DockPlans"
        Me.DockPlans.Options.ShowCloseButton = False
        Me.DockPlans.OriginalSize = New System.Drawing.Size(331, 331)
        Me.DockPlans.SavedDock = DevExpress.XtraBars.Docking.DockingStyle.Fill
        Me.DockPlans.SavedIndex = 1
        Me.DockPlans.SavedParent = Me.DockMesures
        Me.DockPlans.SavedSizeFactor = 0.47626R
        Me.DockPlans.Size = New System.Drawing.Size(331, 768)
        Me.DockPlans.Text = "Plans"
        Me.DockPlans.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        '
        'ControlContainer1
        '
        Me.ControlContainer1.Controls.Add(Me.GridControl_PlansEsquisse)
        Me.ControlContainer1.Location = New System.Drawing.Point(4, 46)
        Me.ControlContainer1.Name = "ControlContainer1"
        Me.ControlContainer1.Size = New System.Drawing.Size(324, 719)
        Me.ControlContainer1.TabIndex = 0
        '
        'GridControl_PlansEsquisse
        '
        Me.GridControl_PlansEsquisse.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_PlansEsquisse.Location = New System.Drawing.Point(0, 0)
        Me.GridControl_PlansEsquisse.MainView = Me.TileView_Plans
        Me.GridControl_PlansEsquisse.Name = "GridControl_PlansEsquisse"
        Me.GridControl_PlansEsquisse.Size = New System.Drawing.Size(324, 719)
        Me.GridControl_PlansEsquisse.TabIndex = 0
        Me.GridControl_PlansEsquisse.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.TileView_Plans})
        '
        'TileView_Plans
        '
        Me.TileView_Plans.Appearance.EmptySpace.BackColor = System.Drawing.Color.White
        Me.TileView_Plans.Appearance.EmptySpace.Options.UseBackColor = True
        Me.TileView_Plans.Appearance.ItemFocused.BackColor = System.Drawing.Color.Silver
        Me.TileView_Plans.Appearance.ItemFocused.Options.UseBackColor = True
        Me.TileView_Plans.Appearance.ItemHovered.BackColor = System.Drawing.Color.Gainsboro
        Me.TileView_Plans.Appearance.ItemHovered.Options.UseBackColor = True
        Me.TileView_Plans.Appearance.ItemNormal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TileView_Plans.Appearance.ItemNormal.Options.UseBackColor = True
        Me.TileView_Plans.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.TileView_Plans.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.col_NomPlan, Me.col_Thumb, Me.col_ActivePlan})
        Me.TileView_Plans.ColumnSet.CheckedColumn = Me.col_ActivePlan
        Me.TileView_Plans.GridControl = Me.GridControl_PlansEsquisse
        Me.TileView_Plans.Name = "TileView_Plans"
        Me.TileView_Plans.OptionsTiles.AllowItemHover = True
        Me.TileView_Plans.OptionsTiles.IndentBetweenItems = 12
        Me.TileView_Plans.OptionsTiles.ItemBorderVisibility = DevExpress.XtraEditors.TileItemBorderVisibility.Always
        Me.TileView_Plans.OptionsTiles.ItemPadding = New System.Windows.Forms.Padding(0)
        Me.TileView_Plans.OptionsTiles.ItemSize = New System.Drawing.Size(212, 153)
        Me.TileView_Plans.OptionsTiles.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TileView_Plans.OptionsTiles.Padding = New System.Windows.Forms.Padding(29)
        Me.TileView_Plans.OptionsTiles.RowCount = 0
        TableColumnDefinition1.Length.Value = 147.0R
        Me.TileView_Plans.TileColumns.Add(TableColumnDefinition1)
        TableRowDefinition1.Length.Value = 122.0R
        TableRowDefinition2.Length.Value = 31.0R
        Me.TileView_Plans.TileRows.Add(TableRowDefinition1)
        Me.TileView_Plans.TileRows.Add(TableRowDefinition2)
        TableSpan1.ColumnSpan = 2
        Me.TileView_Plans.TileSpans.Add(TableSpan1)
        TileViewItemElement1.Appearance.Normal.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TileViewItemElement1.Appearance.Normal.Options.UseFont = True
        TileViewItemElement1.Column = Me.col_NomPlan
        TileViewItemElement1.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement1.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement1.RowIndex = 1
        TileViewItemElement1.Text = "col_NomPlan"
        TileViewItemElement1.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement2.Column = Me.col_Thumb
        TileViewItemElement2.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement2.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement2.Text = "col_Thumb"
        TileViewItemElement2.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        Me.TileView_Plans.TileTemplate.Add(TileViewItemElement1)
        Me.TileView_Plans.TileTemplate.Add(TileViewItemElement2)
        '
        'col_ActivePlan
        '
        Me.col_ActivePlan.FieldName = "ActivePlan"
        Me.col_ActivePlan.Name = "col_ActivePlan"
        Me.col_ActivePlan.Visible = True
        Me.col_ActivePlan.VisibleIndex = 2
        '
        'DockMesures
        '
        Me.DockMesures.Controls.Add(Me.ControlContainer2)
        Me.DockMesures.Dock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.DockMesures.ID = New System.Guid("7565f46a-1710-4622-9e81-3120c0b5a68c")
        Me.DockMesures.Location = New System.Drawing.Point(707, 0)
        Me.DockMesures.Name = "DockMesures"
        Me.DockMesures.Options.ShowCloseButton = False
        Me.DockMesures.OriginalSize = New System.Drawing.Size(434, 200)
        Me.DockMesures.SavedDock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.DockMesures.SavedIndex = 1
        Me.DockMesures.SavedSizeFactor = 0.52374R
        Me.DockMesures.Size = New System.Drawing.Size(434, 768)
        Me.DockMesures.Text = "Objets du plan"
        '
        'ControlContainer2
        '
        Me.ControlContainer2.Controls.Add(Me.GestionnaireMesures)
        Me.ControlContainer2.Location = New System.Drawing.Point(5, 38)
        Me.ControlContainer2.Name = "ControlContainer2"
        Me.ControlContainer2.Size = New System.Drawing.Size(425, 726)
        Me.ControlContainer2.TabIndex = 0
        '
        'GestionnaireMesures
        '
        Me.GestionnaireMesures.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GestionnaireMesures.Location = New System.Drawing.Point(0, 0)
        Me.GestionnaireMesures.MonAbre = Nothing
        Me.GestionnaireMesures.Name = "GestionnaireMesures"
        Me.GestionnaireMesures.Size = New System.Drawing.Size(425, 726)
        Me.GestionnaireMesures.TabIndex = 0
        Me.GestionnaireMesures.TypeColonne = BeltaVio.GestionnaireMesures.EnumTypeColonne.Surface
        Me.GestionnaireMesures.ZoneMere = Nothing
        '
        'BarManagerCalques
        '
        Me.BarManagerCalques.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar4})
        Me.BarManagerCalques.DockControls.Add(Me.BarDockControl1)
        Me.BarManagerCalques.DockControls.Add(Me.BarDockControl2)
        Me.BarManagerCalques.DockControls.Add(Me.BarDockControl3)
        Me.BarManagerCalques.DockControls.Add(Me.BarDockControl4)
        Me.BarManagerCalques.DockManager = Me.DockManagerEsquisse
        Me.BarManagerCalques.Form = Me.PopupContainerControlCalques
        Me.BarManagerCalques.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bt_add_calque, Me.bt_remonter_calque, Me.bt_descendre_calque_actif, Me.bt_afficher_tous_calques, Me.bt_masquer_tous_calques})
        Me.BarManagerCalques.MaxItemId = 5
        Me.BarManagerCalques.StatusBar = Me.Bar4
        '
        'Bar4
        '
        Me.Bar4.BarName = "Status bar"
        Me.Bar4.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar4.DockCol = 0
        Me.Bar4.DockRow = 0
        Me.Bar4.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar4.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bt_add_calque), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_remonter_calque), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_descendre_calque_actif), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_afficher_tous_calques), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_masquer_tous_calques)})
        Me.Bar4.OptionsBar.AllowQuickCustomization = False
        Me.Bar4.OptionsBar.DrawDragBorder = False
        Me.Bar4.OptionsBar.UseWholeRow = True
        Me.Bar4.Text = "Status bar"
        '
        'bt_add_calque
        '
        Me.bt_add_calque.Caption = "Ajouter"
        Me.bt_add_calque.Id = 0
        Me.bt_add_calque.ImageOptions.Image = CType(resources.GetObject("bt_add_calque.ImageOptions.Image"), System.Drawing.Image)
        Me.bt_add_calque.ImageOptions.LargeImage = CType(resources.GetObject("bt_add_calque.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_add_calque.Name = "bt_add_calque"
        '
        'bt_remonter_calque
        '
        Me.bt_remonter_calque.Caption = "Remonter le calque actif"
        Me.bt_remonter_calque.Id = 1
        Me.bt_remonter_calque.ImageOptions.Image = CType(resources.GetObject("bt_remonter_calque.ImageOptions.Image"), System.Drawing.Image)
        Me.bt_remonter_calque.ImageOptions.LargeImage = CType(resources.GetObject("bt_remonter_calque.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_remonter_calque.Name = "bt_remonter_calque"
        '
        'bt_descendre_calque_actif
        '
        Me.bt_descendre_calque_actif.Caption = "Descendre le calque actif"
        Me.bt_descendre_calque_actif.Id = 2
        Me.bt_descendre_calque_actif.ImageOptions.Image = CType(resources.GetObject("bt_descendre_calque_actif.ImageOptions.Image"), System.Drawing.Image)
        Me.bt_descendre_calque_actif.ImageOptions.LargeImage = CType(resources.GetObject("bt_descendre_calque_actif.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_descendre_calque_actif.Name = "bt_descendre_calque_actif"
        '
        'bt_afficher_tous_calques
        '
        Me.bt_afficher_tous_calques.Caption = "Afficher tous les calques"
        Me.bt_afficher_tous_calques.Id = 3
        Me.bt_afficher_tous_calques.ImageOptions.Image = Global.BeltaVio.My.Resources.Resources.Visible_16
        Me.bt_afficher_tous_calques.Name = "bt_afficher_tous_calques"
        '
        'bt_masquer_tous_calques
        '
        Me.bt_masquer_tous_calques.Caption = "Afficher seulement le calque actif"
        Me.bt_masquer_tous_calques.Id = 4
        Me.bt_masquer_tous_calques.ImageOptions.Image = Global.BeltaVio.My.Resources.Resources.Invisible_16
        Me.bt_masquer_tous_calques.Name = "bt_masquer_tous_calques"
        '
        'BarDockControl1
        '
        Me.BarDockControl1.CausesValidation = False
        Me.BarDockControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BarDockControl1.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl1.Manager = Me.BarManagerCalques
        Me.BarDockControl1.Size = New System.Drawing.Size(356, 0)
        '
        'BarDockControl2
        '
        Me.BarDockControl2.CausesValidation = False
        Me.BarDockControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BarDockControl2.Location = New System.Drawing.Point(0, 237)
        Me.BarDockControl2.Manager = Me.BarManagerCalques
        Me.BarDockControl2.Size = New System.Drawing.Size(356, 24)
        '
        'BarDockControl3
        '
        Me.BarDockControl3.CausesValidation = False
        Me.BarDockControl3.Dock = System.Windows.Forms.DockStyle.Left
        Me.BarDockControl3.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl3.Manager = Me.BarManagerCalques
        Me.BarDockControl3.Size = New System.Drawing.Size(0, 237)
        '
        'BarDockControl4
        '
        Me.BarDockControl4.CausesValidation = False
        Me.BarDockControl4.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl4.Location = New System.Drawing.Point(356, 0)
        Me.BarDockControl4.Manager = Me.BarManagerCalques
        Me.BarDockControl4.Size = New System.Drawing.Size(0, 237)
        '
        'PopupContainerControlCalques
        '
        Me.PopupContainerControlCalques.Controls.Add(Me.GridControl_PopUpCalques)
        Me.PopupContainerControlCalques.Controls.Add(Me.BarDockControl3)
        Me.PopupContainerControlCalques.Controls.Add(Me.BarDockControl4)
        Me.PopupContainerControlCalques.Controls.Add(Me.BarDockControl2)
        Me.PopupContainerControlCalques.Controls.Add(Me.BarDockControl1)
        Me.PopupContainerControlCalques.Location = New System.Drawing.Point(331, 269)
        Me.PopupContainerControlCalques.Name = "PopupContainerControlCalques"
        Me.PopupContainerControlCalques.Size = New System.Drawing.Size(356, 261)
        Me.PopupContainerControlCalques.TabIndex = 10
        '
        'GridControl_PopUpCalques
        '
        Me.GridControl_PopUpCalques.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_PopUpCalques.Location = New System.Drawing.Point(0, 0)
        Me.GridControl_PopUpCalques.MainView = Me.GridView_PopUpCalques
        Me.GridControl_PopUpCalques.Name = "GridControl_PopUpCalques"
        Me.GridControl_PopUpCalques.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.rep_PopupCalque_Visible, Me.rep_popup_Suppr})
        Me.GridControl_PopUpCalques.Size = New System.Drawing.Size(356, 237)
        Me.GridControl_PopUpCalques.TabIndex = 0
        Me.GridControl_PopUpCalques.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_PopUpCalques})
        '
        'GridView_PopUpCalques
        '
        Me.GridView_PopUpCalques.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView_PopUpCalques.Appearance.Row.Options.UseFont = True
        Me.GridView_PopUpCalques.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.col_pop_Calque_Visible, Me.col_pop_Calque_Nom, Me.col_pop_Suppr})
        Me.GridView_PopUpCalques.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFullFocus
        Me.GridView_PopUpCalques.GridControl = Me.GridControl_PopUpCalques
        Me.GridView_PopUpCalques.Name = "GridView_PopUpCalques"
        Me.GridView_PopUpCalques.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView_PopUpCalques.OptionsView.ShowColumnHeaders = False
        Me.GridView_PopUpCalques.OptionsView.ShowDetailButtons = False
        Me.GridView_PopUpCalques.OptionsView.ShowGroupPanel = False
        Me.GridView_PopUpCalques.OptionsView.ShowIndicator = False
        Me.GridView_PopUpCalques.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView_PopUpCalques.RowHeight = 25
        '
        'col_pop_Calque_Visible
        '
        Me.col_pop_Calque_Visible.Caption = "Visible"
        Me.col_pop_Calque_Visible.ColumnEdit = Me.rep_PopupCalque_Visible
        Me.col_pop_Calque_Visible.FieldName = "Visible"
        Me.col_pop_Calque_Visible.Name = "col_pop_Calque_Visible"
        Me.col_pop_Calque_Visible.OptionsColumn.FixedWidth = True
        Me.col_pop_Calque_Visible.Visible = True
        Me.col_pop_Calque_Visible.VisibleIndex = 0
        Me.col_pop_Calque_Visible.Width = 50
        '
        'rep_PopupCalque_Visible
        '
        Me.rep_PopupCalque_Visible.AutoHeight = False
        Me.rep_PopupCalque_Visible.CheckBoxOptions.Style = CType(3, DevExpress.XtraEditors.Controls.CheckBoxStyle)
        Me.rep_PopupCalque_Visible.ImageOptions.ImageChecked = Global.BeltaVio.My.Resources.Resources.Visible_16
        Me.rep_PopupCalque_Visible.ImageOptions.ImageUnchecked = Global.BeltaVio.My.Resources.Resources.Invisible_16
        Me.rep_PopupCalque_Visible.Name = "rep_PopupCalque_Visible"
        '
        'col_pop_Calque_Nom
        '
        Me.col_pop_Calque_Nom.Caption = "Nom"
        Me.col_pop_Calque_Nom.FieldName = "Nom"
        Me.col_pop_Calque_Nom.Name = "col_pop_Calque_Nom"
        Me.col_pop_Calque_Nom.OptionsColumn.AllowEdit = False
        Me.col_pop_Calque_Nom.Visible = True
        Me.col_pop_Calque_Nom.VisibleIndex = 1
        Me.col_pop_Calque_Nom.Width = 304
        '
        'col_pop_Suppr
        '
        Me.col_pop_Suppr.Caption = "Supprimer"
        Me.col_pop_Suppr.ColumnEdit = Me.rep_popup_Suppr
        Me.col_pop_Suppr.Name = "col_pop_Suppr"
        Me.col_pop_Suppr.Visible = True
        Me.col_pop_Suppr.VisibleIndex = 2
        '
        'rep_popup_Suppr
        '
        Me.rep_popup_Suppr.AutoHeight = False
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        ToolTipTitleItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        ToolTipTitleItem1.Text = "Modifier le calque"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Modifier les propriétés du calque."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions2.Image"), System.Drawing.Image)
        ToolTipTitleItem2.ImageOptions.Image = CType(resources.GetObject("resource.Image1"), System.Drawing.Image)
        ToolTipTitleItem2.Text = "Supprimer le calque"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Supprime le calque et tous ses tracés de façon définitive."
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.rep_popup_Suppr.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Modifier", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, SuperToolTip1, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Supprimer", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, SuperToolTip2, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.rep_popup_Suppr.Name = "rep_popup_Suppr"
        Me.rep_popup_Suppr.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'DockProprietes
        '
        Me.DockProprietes.Controls.Add(Me.DockPanel1_Container)
        Me.DockProprietes.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.DockProprietes.ID = New System.Guid("34d30758-e2bc-4d75-b924-393bac3b6bd8")
        Me.DockProprietes.ImageOptions.Image = Global.BeltaVio.My.Resources.Resources.gearwheels_32
        Me.DockProprietes.Location = New System.Drawing.Point(0, 0)
        Me.DockProprietes.Name = "DockProprietes"
        Me.DockProprietes.Options.ShowCloseButton = False
        Me.DockProprietes.OriginalSize = New System.Drawing.Size(284, 200)
        Me.DockProprietes.SavedDock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.DockProprietes.SavedIndex = 0
        Me.DockProprietes.SavedSizeFactor = 1.15885R
        Me.DockProprietes.Size = New System.Drawing.Size(284, 768)
        Me.DockProprietes.Text = "Propriétés"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.Controls.Add(Me.PropertyGridMesures)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(4, 38)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(275, 726)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'PropertyGridMesures
        '
        Me.PropertyGridMesures.ActiveViewType = DevExpress.XtraVerticalGrid.PropertyGridView.Office
        Me.PropertyGridMesures.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PropertyGridMesures.Location = New System.Drawing.Point(0, 0)
        Me.PropertyGridMesures.Name = "PropertyGridMesures"
        Me.PropertyGridMesures.OptionsBehavior.PropertySort = DevExpress.XtraVerticalGrid.PropertySort.NoSort
        Me.PropertyGridMesures.OptionsMenu.EnableContextMenu = False
        Me.PropertyGridMesures.OptionsView.CategoryLevelIndentStyle = CType(1, DevExpress.XtraVerticalGrid.CategoryLevelIndentStyle)
        Me.PropertyGridMesures.RecordWidth = 110
        Me.PropertyGridMesures.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.rep_CouleurMesure, Me.rep_SurfaceGlobaleSelection, Me.rep_PerimetreGlobalSelection, Me.rep_Surface, Me.rep_Perimetre, Me.rep_Distance, Me.rep_CountSelection, Me.rep_Surface_Sans_Deductions, Me.rep_Perimetre_Sans_Ouvertures, Me.rep_Surface_Deduction, Me.rep_NbDeductions, Me.rep_PerimetreOuverture, Me.rep_NbOuvertures, Me.rep_NomMesure})
        Me.PropertyGridMesures.RowHeaderWidth = 90
        Me.PropertyGridMesures.Rows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.m_category_Selection, Me.m_category_Mesure})
        Me.PropertyGridMesures.Size = New System.Drawing.Size(275, 726)
        Me.PropertyGridMesures.TabIndex = 0
        '
        'rep_CouleurMesure
        '
        Me.rep_CouleurMesure.AutoHeight = False
        Me.rep_CouleurMesure.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.rep_CouleurMesure.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.rep_CouleurMesure.ColorAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.rep_CouleurMesure.Name = "rep_CouleurMesure"
        '
        'rep_SurfaceGlobaleSelection
        '
        Me.rep_SurfaceGlobaleSelection.AutoHeight = False
        Me.rep_SurfaceGlobaleSelection.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        EditorButtonImageOptions3.Image = Global.BeltaVio.My.Resources.Resources.M_doc_16_orange
        EditorButtonImageOptions4.Image = Global.BeltaVio.My.Resources.Resources.copylink_16
        Me.rep_SurfaceGlobaleSelection.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "multidoc", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "Exporter la quantité vers Multidoc.", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "copy", -1, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "Copier", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.rep_SurfaceGlobaleSelection.Name = "rep_SurfaceGlobaleSelection"
        Me.rep_SurfaceGlobaleSelection.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'rep_PerimetreGlobalSelection
        '
        Me.rep_PerimetreGlobalSelection.AutoHeight = False
        Me.rep_PerimetreGlobalSelection.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        EditorButtonImageOptions5.Image = Global.BeltaVio.My.Resources.Resources.M_doc_16_orange
        EditorButtonImageOptions6.Image = Global.BeltaVio.My.Resources.Resources.copylink_16
        Me.rep_PerimetreGlobalSelection.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "multidoc", -1, True, True, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "Exporter la quantité vers Multidoc.", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "copy", -1, True, True, False, EditorButtonImageOptions6, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject21, SerializableAppearanceObject22, SerializableAppearanceObject23, SerializableAppearanceObject24, "Copier", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.rep_PerimetreGlobalSelection.Name = "rep_PerimetreGlobalSelection"
        Me.rep_PerimetreGlobalSelection.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'rep_Surface
        '
        Me.rep_Surface.AutoHeight = False
        Me.rep_Surface.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        EditorButtonImageOptions7.Image = Global.BeltaVio.My.Resources.Resources.M_doc_16_orange
        EditorButtonImageOptions8.Image = Global.BeltaVio.My.Resources.Resources.copylink_16
        Me.rep_Surface.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "multidoc", -1, True, True, False, EditorButtonImageOptions7, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject25, SerializableAppearanceObject26, SerializableAppearanceObject27, SerializableAppearanceObject28, "Exporter la quantité vers Multidoc.", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "copy", -1, True, True, False, EditorButtonImageOptions8, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject29, SerializableAppearanceObject30, SerializableAppearanceObject31, SerializableAppearanceObject32, "Copier", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.rep_Surface.Name = "rep_Surface"
        Me.rep_Surface.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'rep_Perimetre
        '
        Me.rep_Perimetre.AutoHeight = False
        Me.rep_Perimetre.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        EditorButtonImageOptions9.Image = Global.BeltaVio.My.Resources.Resources.M_doc_16_orange
        EditorButtonImageOptions10.Image = Global.BeltaVio.My.Resources.Resources.copylink_16
        Me.rep_Perimetre.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "multidoc", -1, True, True, False, EditorButtonImageOptions9, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject33, SerializableAppearanceObject34, SerializableAppearanceObject35, SerializableAppearanceObject36, "Exporter la quantité vers Multidoc.", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "copy", -1, True, True, False, EditorButtonImageOptions10, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject37, SerializableAppearanceObject38, SerializableAppearanceObject39, SerializableAppearanceObject40, "Copier", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.rep_Perimetre.Name = "rep_Perimetre"
        Me.rep_Perimetre.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'rep_Distance
        '
        Me.rep_Distance.AutoHeight = False
        Me.rep_Distance.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        EditorButtonImageOptions11.Image = Global.BeltaVio.My.Resources.Resources.M_doc_16_orange
        EditorButtonImageOptions12.Image = Global.BeltaVio.My.Resources.Resources.copylink_16
        Me.rep_Distance.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "multidoc", -1, True, True, False, EditorButtonImageOptions11, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject41, SerializableAppearanceObject42, SerializableAppearanceObject43, SerializableAppearanceObject44, "Exporter la quantité vers Multidoc.", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "copy", -1, True, True, False, EditorButtonImageOptions12, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject45, SerializableAppearanceObject46, SerializableAppearanceObject47, SerializableAppearanceObject48, "Copier", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.rep_Distance.Name = "rep_Distance"
        Me.rep_Distance.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'rep_CountSelection
        '
        Me.rep_CountSelection.AutoHeight = False
        Me.rep_CountSelection.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        EditorButtonImageOptions13.Image = Global.BeltaVio.My.Resources.Resources.M_doc_16_orange
        EditorButtonImageOptions14.Image = Global.BeltaVio.My.Resources.Resources.copylink_16
        Me.rep_CountSelection.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "multidoc", -1, True, True, False, EditorButtonImageOptions13, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject49, SerializableAppearanceObject50, SerializableAppearanceObject51, SerializableAppearanceObject52, "Exporter la quantité vers Multidoc.", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "copy", -1, True, True, False, EditorButtonImageOptions14, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject53, SerializableAppearanceObject54, SerializableAppearanceObject55, SerializableAppearanceObject56, "Copier", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.rep_CountSelection.Name = "rep_CountSelection"
        Me.rep_CountSelection.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'rep_Surface_Sans_Deductions
        '
        Me.rep_Surface_Sans_Deductions.AutoHeight = False
        Me.rep_Surface_Sans_Deductions.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        EditorButtonImageOptions15.Image = Global.BeltaVio.My.Resources.Resources.M_doc_16_orange
        EditorButtonImageOptions16.Image = Global.BeltaVio.My.Resources.Resources.copylink_16
        Me.rep_Surface_Sans_Deductions.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "multidoc", -1, True, True, False, EditorButtonImageOptions15, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject57, SerializableAppearanceObject58, SerializableAppearanceObject59, SerializableAppearanceObject60, "Exporter la quantité vers Multidoc.", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "copier", -1, True, True, False, EditorButtonImageOptions16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject61, SerializableAppearanceObject62, SerializableAppearanceObject63, SerializableAppearanceObject64, "Copier", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.rep_Surface_Sans_Deductions.Name = "rep_Surface_Sans_Deductions"
        Me.rep_Surface_Sans_Deductions.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'rep_Perimetre_Sans_Ouvertures
        '
        Me.rep_Perimetre_Sans_Ouvertures.AutoHeight = False
        Me.rep_Perimetre_Sans_Ouvertures.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        EditorButtonImageOptions17.Image = Global.BeltaVio.My.Resources.Resources.M_doc_16_orange
        EditorButtonImageOptions18.Image = Global.BeltaVio.My.Resources.Resources.copylink_16
        Me.rep_Perimetre_Sans_Ouvertures.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "multidoc", -1, True, True, False, EditorButtonImageOptions17, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject65, SerializableAppearanceObject66, SerializableAppearanceObject67, SerializableAppearanceObject68, "Exporter la quantité vers Multidoc", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "copier", -1, True, True, False, EditorButtonImageOptions18, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject69, SerializableAppearanceObject70, SerializableAppearanceObject71, SerializableAppearanceObject72, "Copier", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.rep_Perimetre_Sans_Ouvertures.Name = "rep_Perimetre_Sans_Ouvertures"
        Me.rep_Perimetre_Sans_Ouvertures.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'rep_Surface_Deduction
        '
        Me.rep_Surface_Deduction.AutoHeight = False
        Me.rep_Surface_Deduction.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        EditorButtonImageOptions19.Image = Global.BeltaVio.My.Resources.Resources.M_doc_16_orange
        EditorButtonImageOptions20.Image = Global.BeltaVio.My.Resources.Resources.copylink_16
        Me.rep_Surface_Deduction.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "multidoc", -1, True, True, False, EditorButtonImageOptions19, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject73, SerializableAppearanceObject74, SerializableAppearanceObject75, SerializableAppearanceObject76, "Exporter la quantité vers Multidoc.", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "copier", -1, True, True, False, EditorButtonImageOptions20, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject77, SerializableAppearanceObject78, SerializableAppearanceObject79, SerializableAppearanceObject80, "Copier", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.rep_Surface_Deduction.Name = "rep_Surface_Deduction"
        Me.rep_Surface_Deduction.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'rep_NbDeductions
        '
        Me.rep_NbDeductions.AutoHeight = False
        Me.rep_NbDeductions.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        EditorButtonImageOptions21.Image = Global.BeltaVio.My.Resources.Resources.M_doc_16_orange
        EditorButtonImageOptions22.Image = Global.BeltaVio.My.Resources.Resources.copylink_16
        Me.rep_NbDeductions.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "multidoc", -1, True, True, False, EditorButtonImageOptions21, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject81, SerializableAppearanceObject82, SerializableAppearanceObject83, SerializableAppearanceObject84, "Exporter la quantité vers Multidoc.", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "copier", -1, True, True, False, EditorButtonImageOptions22, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject85, SerializableAppearanceObject86, SerializableAppearanceObject87, SerializableAppearanceObject88, "Copier", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.rep_NbDeductions.Name = "rep_NbDeductions"
        Me.rep_NbDeductions.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'rep_PerimetreOuverture
        '
        Me.rep_PerimetreOuverture.AutoHeight = False
        Me.rep_PerimetreOuverture.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        EditorButtonImageOptions23.Image = Global.BeltaVio.My.Resources.Resources.M_doc_16_orange
        EditorButtonImageOptions24.Image = Global.BeltaVio.My.Resources.Resources.copylink_16
        Me.rep_PerimetreOuverture.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "multidoc", -1, True, True, False, EditorButtonImageOptions23, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject89, SerializableAppearanceObject90, SerializableAppearanceObject91, SerializableAppearanceObject92, "Exporter la quantité vers Multidoc.", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "copier", -1, True, True, False, EditorButtonImageOptions24, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject93, SerializableAppearanceObject94, SerializableAppearanceObject95, SerializableAppearanceObject96, "Copier", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.rep_PerimetreOuverture.Name = "rep_PerimetreOuverture"
        Me.rep_PerimetreOuverture.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'rep_NbOuvertures
        '
        Me.rep_NbOuvertures.AutoHeight = False
        Me.rep_NbOuvertures.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        EditorButtonImageOptions25.Image = Global.BeltaVio.My.Resources.Resources.M_doc_16_orange
        EditorButtonImageOptions26.Image = Global.BeltaVio.My.Resources.Resources.copylink_16
        Me.rep_NbOuvertures.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "multidoc", -1, True, True, False, EditorButtonImageOptions25, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject97, SerializableAppearanceObject98, SerializableAppearanceObject99, SerializableAppearanceObject100, "Exporter la quantité vers Multidoc.", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "copier", -1, True, True, False, EditorButtonImageOptions26, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject101, SerializableAppearanceObject102, SerializableAppearanceObject103, SerializableAppearanceObject104, "Copier", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.rep_NbOuvertures.Name = "rep_NbOuvertures"
        Me.rep_NbOuvertures.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'rep_NomMesure
        '
        Me.rep_NomMesure.AutoHeight = False
        Me.rep_NomMesure.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        EditorButtonImageOptions27.Image = Global.BeltaVio.My.Resources.Resources.more_16
        ToolTipTitleItem3.ImageOptions.Image = Global.BeltaVio.My.Resources.Resources.more_32
        ToolTipTitleItem3.Text = "Modifier"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Modifier la mesure en cours de sélection."
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.rep_NomMesure.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", 25, True, True, False, EditorButtonImageOptions27, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject105, SerializableAppearanceObject106, SerializableAppearanceObject107, SerializableAppearanceObject108, "", Nothing, SuperToolTip3, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.rep_NomMesure.Name = "rep_NomMesure"
        Me.rep_NomMesure.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'm_category_Selection
        '
        Me.m_category_Selection.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.m_category_Selection.Appearance.Options.UseFont = True
        Me.m_category_Selection.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.row_Taille_Stamp, Me.row_DescriptionForme, Me.row_LocalisationForme, Me.row_UnitesSelection, Me.row_SurfaceSelection, Me.row_PerimetreSelection, Me.category_Detail})
        Me.m_category_Selection.Height = 35
        Me.m_category_Selection.Name = "m_category_Selection"
        Me.m_category_Selection.Properties.Caption = "Sélection"
        Me.m_category_Selection.Visible = False
        '
        'row_Taille_Stamp
        '
        Me.row_Taille_Stamp.Height = 30
        Me.row_Taille_Stamp.IgnoreMinMaxForSpinEdit = False
        Me.row_Taille_Stamp.MaxValue = New Nullable(Of Integer)(250)
        Me.row_Taille_Stamp.MinValue = New Nullable(Of Integer)(2)
        Me.row_Taille_Stamp.Name = "row_Taille_Stamp"
        Me.row_Taille_Stamp.Properties.Caption = "Taille du marqueur :"
        Me.row_Taille_Stamp.Properties.FieldName = "TailleStamp"
        Me.row_Taille_Stamp.ShowTrackBar = True
        '
        'row_DescriptionForme
        '
        Me.row_DescriptionForme.Height = 30
        Me.row_DescriptionForme.IsChildRowsLoaded = True
        Me.row_DescriptionForme.Name = "row_DescriptionForme"
        Me.row_DescriptionForme.Properties.Caption = "Description :"
        Me.row_DescriptionForme.Properties.FieldName = "Description"
        '
        'row_LocalisationForme
        '
        Me.row_LocalisationForme.Height = 30
        Me.row_LocalisationForme.Name = "row_LocalisationForme"
        Me.row_LocalisationForme.Properties.Caption = "Localisation : "
        Me.row_LocalisationForme.Properties.FieldName = "Localisation"
        '
        'row_UnitesSelection
        '
        Me.row_UnitesSelection.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.row_UnitesSelection.Appearance.Options.UseFont = True
        Me.row_UnitesSelection.Height = 30
        Me.row_UnitesSelection.IsChildRowsLoaded = True
        Me.row_UnitesSelection.Name = "row_UnitesSelection"
        Me.row_UnitesSelection.Properties.Caption = "Formes sélectionnées :"
        Me.row_UnitesSelection.Properties.FieldName = "Count"
        Me.row_UnitesSelection.Properties.RowEdit = Me.rep_CountSelection
        '
        'row_SurfaceSelection
        '
        Me.row_SurfaceSelection.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.row_SurfaceSelection.Appearance.Options.UseFont = True
        Me.row_SurfaceSelection.Height = 30
        Me.row_SurfaceSelection.IsChildRowsLoaded = True
        Me.row_SurfaceSelection.Name = "row_SurfaceSelection"
        Me.row_SurfaceSelection.Properties.Caption = "Surface Sélection :"
        Me.row_SurfaceSelection.Properties.FieldName = "SurfaceSelection"
        Me.row_SurfaceSelection.Properties.RowEdit = Me.rep_SurfaceGlobaleSelection
        '
        'row_PerimetreSelection
        '
        Me.row_PerimetreSelection.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.row_PerimetreSelection.Appearance.Options.UseFont = True
        Me.row_PerimetreSelection.Height = 30
        Me.row_PerimetreSelection.IsChildRowsLoaded = True
        Me.row_PerimetreSelection.Name = "row_PerimetreSelection"
        Me.row_PerimetreSelection.Properties.Caption = "Périmètre Sélection :"
        Me.row_PerimetreSelection.Properties.FieldName = "PerimetreSelection"
        Me.row_PerimetreSelection.Properties.RowEdit = Me.rep_PerimetreGlobalSelection
        '
        'category_Detail
        '
        Me.category_Detail.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.category_Surface, Me.category_Perimetre})
        Me.category_Detail.Height = 35
        Me.category_Detail.Name = "category_Detail"
        Me.category_Detail.Properties.Caption = "Détail"
        '
        'category_Surface
        '
        Me.category_Surface.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.row_Surface_Sans_Deductions, Me.row_Surface_Deduction, Me.row_Nombre_Deduction})
        Me.category_Surface.Height = 35
        Me.category_Surface.Name = "category_Surface"
        Me.category_Surface.Properties.Caption = "Surface"
        '
        'row_Surface_Sans_Deductions
        '
        Me.row_Surface_Sans_Deductions.Height = 30
        Me.row_Surface_Sans_Deductions.IsChildRowsLoaded = True
        Me.row_Surface_Sans_Deductions.Name = "row_Surface_Sans_Deductions"
        Me.row_Surface_Sans_Deductions.Properties.Caption = "Surface sans déductions :"
        Me.row_Surface_Sans_Deductions.Properties.FieldName = "SurfaceNonDeduiteSelection"
        Me.row_Surface_Sans_Deductions.Properties.RowEdit = Me.rep_Surface_Sans_Deductions
        '
        'row_Surface_Deduction
        '
        Me.row_Surface_Deduction.Height = 30
        Me.row_Surface_Deduction.IsChildRowsLoaded = True
        Me.row_Surface_Deduction.Name = "row_Surface_Deduction"
        Me.row_Surface_Deduction.Properties.Caption = "Surface total déduite :"
        Me.row_Surface_Deduction.Properties.FieldName = "SurfaceDeductionSelection"
        Me.row_Surface_Deduction.Properties.RowEdit = Me.rep_Surface_Deduction
        '
        'row_Nombre_Deduction
        '
        Me.row_Nombre_Deduction.Height = 30
        Me.row_Nombre_Deduction.IsChildRowsLoaded = True
        Me.row_Nombre_Deduction.Name = "row_Nombre_Deduction"
        Me.row_Nombre_Deduction.Properties.Caption = "Nombre de déductions : "
        Me.row_Nombre_Deduction.Properties.FieldName = "NbDeductionsSelection"
        Me.row_Nombre_Deduction.Properties.RowEdit = Me.rep_NbDeductions
        '
        'category_Perimetre
        '
        Me.category_Perimetre.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.row_Perimetre_Sans_Ouvertures, Me.row_Nombre_Ouverture, Me.row_Perimetre_Ouverture})
        Me.category_Perimetre.Height = 35
        Me.category_Perimetre.Name = "category_Perimetre"
        Me.category_Perimetre.Properties.Caption = "Périmètre"
        '
        'row_Perimetre_Sans_Ouvertures
        '
        Me.row_Perimetre_Sans_Ouvertures.Height = 30
        Me.row_Perimetre_Sans_Ouvertures.IsChildRowsLoaded = True
        Me.row_Perimetre_Sans_Ouvertures.Name = "row_Perimetre_Sans_Ouvertures"
        Me.row_Perimetre_Sans_Ouvertures.Properties.Caption = "Périmètre sans ouvertures :"
        Me.row_Perimetre_Sans_Ouvertures.Properties.FieldName = "PerimetreSansOuverturesSelection"
        Me.row_Perimetre_Sans_Ouvertures.Properties.RowEdit = Me.rep_Perimetre_Sans_Ouvertures
        '
        'row_Nombre_Ouverture
        '
        Me.row_Nombre_Ouverture.Height = 30
        Me.row_Nombre_Ouverture.IsChildRowsLoaded = True
        Me.row_Nombre_Ouverture.Name = "row_Nombre_Ouverture"
        Me.row_Nombre_Ouverture.Properties.Caption = "Nombre d'ouvertures :"
        Me.row_Nombre_Ouverture.Properties.FieldName = "NbOuverturesSelection"
        Me.row_Nombre_Ouverture.Properties.RowEdit = Me.rep_NbOuvertures
        '
        'row_Perimetre_Ouverture
        '
        Me.row_Perimetre_Ouverture.Height = 30
        Me.row_Perimetre_Ouverture.IsChildRowsLoaded = True
        Me.row_Perimetre_Ouverture.Name = "row_Perimetre_Ouverture"
        Me.row_Perimetre_Ouverture.Properties.Caption = "Périmètre total ouvert :"
        Me.row_Perimetre_Ouverture.Properties.FieldName = "PerimetreOuvertureSelection"
        Me.row_Perimetre_Ouverture.Properties.RowEdit = Me.rep_PerimetreOuverture
        '
        'm_category_Mesure
        '
        Me.m_category_Mesure.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.m_category_Mesure.Appearance.Options.UseFont = True
        Me.m_category_Mesure.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.row_NomMesure, Me.category_Apparence, Me.category_Donnees})
        Me.m_category_Mesure.Height = 35
        Me.m_category_Mesure.Name = "m_category_Mesure"
        Me.m_category_Mesure.Properties.Caption = "Mesure"
        Me.m_category_Mesure.Visible = False
        '
        'row_NomMesure
        '
        Me.row_NomMesure.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.row_NomMesure.Appearance.Options.UseFont = True
        Me.row_NomMesure.Appearance.Options.UseTextOptions = True
        Me.row_NomMesure.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.row_NomMesure.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.row_NomMesure.Height = 30
        Me.row_NomMesure.IsChildRowsLoaded = True
        Me.row_NomMesure.Name = "row_NomMesure"
        Me.row_NomMesure.Properties.Caption = "Nom :"
        Me.row_NomMesure.Properties.FieldName = "MesureSelectionnee.Nom"
        Me.row_NomMesure.Properties.RowEdit = Me.rep_NomMesure
        '
        'category_Apparence
        '
        Me.category_Apparence.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.category_Apparence.Appearance.Options.UseFont = True
        Me.category_Apparence.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.row_Couleur, Me.row_Size, Me.row_Visible, Me.row_AfficherLegende})
        Me.category_Apparence.Height = 35
        Me.category_Apparence.Name = "category_Apparence"
        Me.category_Apparence.Properties.Caption = "Apparence"
        '
        'row_Couleur
        '
        Me.row_Couleur.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.row_Couleur.Appearance.Options.UseFont = True
        Me.row_Couleur.Height = 30
        Me.row_Couleur.IsChildRowsLoaded = True
        Me.row_Couleur.Name = "row_Couleur"
        Me.row_Couleur.Properties.Caption = "Couleur :"
        Me.row_Couleur.Properties.FieldName = "MesureSelectionnee.Color_Contour"
        Me.row_Couleur.Properties.RowEdit = Me.rep_CouleurMesure
        '
        'row_Size
        '
        Me.row_Size.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.row_Size.Appearance.Options.UseFont = True
        Me.row_Size.Height = 30
        Me.row_Size.IgnoreMinMaxForSpinEdit = False
        Me.row_Size.IsChildRowsLoaded = True
        Me.row_Size.MaxValue = New Nullable(Of Integer)(35)
        Me.row_Size.MinValue = New Nullable(Of Integer)(1)
        Me.row_Size.Name = "row_Size"
        Me.row_Size.Properties.Caption = "Epaisseur :"
        Me.row_Size.Properties.FieldName = "MesureSelectionnee.Size"
        Me.row_Size.ShowTrackBar = True
        '
        'row_Visible
        '
        Me.row_Visible.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.row_Visible.Appearance.Options.UseFont = True
        Me.row_Visible.Height = 30
        Me.row_Visible.IsChildRowsLoaded = True
        Me.row_Visible.Name = "row_Visible"
        Me.row_Visible.Properties.Caption = "Visible"
        Me.row_Visible.Properties.FieldName = "MesureSelectionnee.Visible"
        '
        'row_AfficherLegende
        '
        Me.row_AfficherLegende.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.row_AfficherLegende.Appearance.Options.UseFont = True
        Me.row_AfficherLegende.Height = 30
        Me.row_AfficherLegende.IsChildRowsLoaded = True
        Me.row_AfficherLegende.Name = "row_AfficherLegende"
        Me.row_AfficherLegende.Properties.Caption = "Légende"
        Me.row_AfficherLegende.Properties.FieldName = "MesureSelectionnee.AfficherLegende"
        '
        'category_Donnees
        '
        Me.category_Donnees.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.category_Donnees.Appearance.Options.UseFont = True
        Me.category_Donnees.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.row_Surface, Me.row_Perimetre, Me.row_DistanceG, Me.row_NbFormes, Me.row_NbPoints})
        Me.category_Donnees.Height = 35
        Me.category_Donnees.Name = "category_Donnees"
        Me.category_Donnees.Properties.Caption = "Informations sur la mesure"
        '
        'row_Surface
        '
        Me.row_Surface.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.row_Surface.Appearance.Options.UseFont = True
        Me.row_Surface.Height = 30
        Me.row_Surface.IsChildRowsLoaded = True
        Me.row_Surface.Name = "row_Surface"
        Me.row_Surface.Properties.Caption = "Surface Totale :"
        Me.row_Surface.Properties.FieldName = "MesureSelectionnee.Surface"
        Me.row_Surface.Properties.RowEdit = Me.rep_Surface
        '
        'row_Perimetre
        '
        Me.row_Perimetre.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.row_Perimetre.Appearance.Options.UseFont = True
        Me.row_Perimetre.Height = 30
        Me.row_Perimetre.IsChildRowsLoaded = True
        Me.row_Perimetre.Name = "row_Perimetre"
        Me.row_Perimetre.Properties.Caption = "Périmètre Total :"
        Me.row_Perimetre.Properties.FieldName = "MesureSelectionnee.Perimetre"
        Me.row_Perimetre.Properties.RowEdit = Me.rep_Perimetre
        '
        'row_DistanceG
        '
        Me.row_DistanceG.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.row_DistanceG.Appearance.Options.UseFont = True
        Me.row_DistanceG.Height = 30
        Me.row_DistanceG.IsChildRowsLoaded = True
        Me.row_DistanceG.Name = "row_DistanceG"
        Me.row_DistanceG.Properties.Caption = "Distance Totale :"
        Me.row_DistanceG.Properties.FieldName = "MesureSelectionnee.DistanceGlobale"
        Me.row_DistanceG.Properties.RowEdit = Me.rep_Distance
        '
        'row_NbFormes
        '
        Me.row_NbFormes.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.row_NbFormes.Appearance.Options.UseFont = True
        Me.row_NbFormes.Height = 30
        Me.row_NbFormes.IsChildRowsLoaded = True
        Me.row_NbFormes.Name = "row_NbFormes"
        Me.row_NbFormes.Properties.AllowEdit = False
        Me.row_NbFormes.Properties.Caption = "Nombre de tracés :"
        Me.row_NbFormes.Properties.FieldName = "MesureSelectionnee.NbFormes"
        '
        'row_NbPoints
        '
        Me.row_NbPoints.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.row_NbPoints.Appearance.Options.UseFont = True
        Me.row_NbPoints.Height = 30
        Me.row_NbPoints.IsChildRowsLoaded = True
        Me.row_NbPoints.Name = "row_NbPoints"
        Me.row_NbPoints.Properties.AllowEdit = False
        Me.row_NbPoints.Properties.Caption = "Nombre de points total :"
        Me.row_NbPoints.Properties.FieldName = "MesureSelectionnee.NbPoints"
        '
        'popup_Vide
        '
        Me.popup_Vide.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barList_CalquesSurZone, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_Undo, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_ReDo), New DevExpress.XtraBars.LinkPersistInfo(Me.barEdit_calques, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_CollerSelection, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_coller_special), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_SelectAllFormesDansCalque, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_UnselectAll)})
        Me.popup_Vide.Manager = Me.barManager_Edition
        Me.popup_Vide.Name = "popup_Vide"
        '
        'barList_CalquesSurZone
        '
        Me.barList_CalquesSurZone.Caption = "Autres calques"
        Me.barList_CalquesSurZone.Id = 26
        Me.barList_CalquesSurZone.Name = "barList_CalquesSurZone"
        '
        'bt_Undo
        '
        Me.bt_Undo.Caption = "Annuler"
        Me.bt_Undo.Id = 49
        Me.bt_Undo.ImageOptions.Image = Global.BeltaVio.My.Resources.Resources.undo_16
        Me.bt_Undo.Name = "bt_Undo"
        '
        'bt_ReDo
        '
        Me.bt_ReDo.Caption = "Répéter"
        Me.bt_ReDo.Id = 50
        Me.bt_ReDo.ImageOptions.Image = Global.BeltaVio.My.Resources.Resources.redo_16
        Me.bt_ReDo.Name = "bt_ReDo"
        '
        'barEdit_calques
        '
        Me.barEdit_calques.Caption = "Calque actif : "
        Me.barEdit_calques.ContentHorizontalAlignment = DevExpress.XtraBars.BarItemContentAlignment.Far
        Me.barEdit_calques.Edit = Me.rep_ContainerCalques
        Me.barEdit_calques.Id = 48
        Me.barEdit_calques.ImageOptions.Image = Global.BeltaVio.My.Resources.Resources.layer
        Me.barEdit_calques.Name = "barEdit_calques"
        '
        'rep_ContainerCalques
        '
        Me.rep_ContainerCalques.Appearance.Options.UseTextOptions = True
        Me.rep_ContainerCalques.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.rep_ContainerCalques.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.rep_ContainerCalques.AutoHeight = False
        Me.rep_ContainerCalques.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.rep_ContainerCalques.Name = "rep_ContainerCalques"
        Me.rep_ContainerCalques.PopupControl = Me.PopupContainerControlCalques
        '
        'bt_CollerSelection
        '
        Me.bt_CollerSelection.Caption = "Coller"
        Me.bt_CollerSelection.Enabled = False
        Me.bt_CollerSelection.Id = 2
        Me.bt_CollerSelection.ImageOptions.Image = Global.BeltaVio.My.Resources.Resources.clipboard_paste_16
        Me.bt_CollerSelection.Name = "bt_CollerSelection"
        '
        'bt_coller_special
        '
        Me.bt_coller_special.Caption = "Coller Vers"
        Me.bt_coller_special.Enabled = False
        Me.bt_coller_special.Id = 25
        Me.bt_coller_special.ImageOptions.Image = Global.BeltaVio.My.Resources.Resources.clipboard_paste_no_format_16
        Me.bt_coller_special.Name = "bt_coller_special"
        '
        'bt_SelectAllFormesDansCalque
        '
        Me.bt_SelectAllFormesDansCalque.Caption = "Tout sélectionner"
        Me.bt_SelectAllFormesDansCalque.Id = 0
        Me.bt_SelectAllFormesDansCalque.ImageOptions.Image = Global.BeltaVio.My.Resources.Resources.elements_selection_16
        Me.bt_SelectAllFormesDansCalque.Name = "bt_SelectAllFormesDansCalque"
        Me.bt_SelectAllFormesDansCalque.ShowItemShortcut = DevExpress.Utils.DefaultBoolean.[True]
        '
        'bt_UnselectAll
        '
        Me.bt_UnselectAll.Caption = "Vider la sélection"
        Me.bt_UnselectAll.Id = 6
        Me.bt_UnselectAll.ImageOptions.Image = Global.BeltaVio.My.Resources.Resources.selection
        Me.bt_UnselectAll.Name = "bt_UnselectAll"
        '
        'barManager_Edition
        '
        Me.barManager_Edition.DockControls.Add(Me.barDockControlTop)
        Me.barManager_Edition.DockControls.Add(Me.barDockControlBottom)
        Me.barManager_Edition.DockControls.Add(Me.barDockControlLeft)
        Me.barManager_Edition.DockControls.Add(Me.barDockControlRight)
        Me.barManager_Edition.Form = Me
        Me.barManager_Edition.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bt_SelectAllFormesDansCalque, Me.bt_CollerSelection, Me.bt_CopierSelection, Me.bt_CouperSelection, Me.bt_SupprSelection, Me.bt_UnselectAll, Me.bt_SendToFront, Me.bt_SendToBack, Me.bt_Menu_DeplacerMesureVersMesure, Me.barList_Mesures, Me.barHead_Deplacement, Me.barHead_PressePapier, Me.barHead_Selection, Me.bt_Deplacer_VersCalque, Me.barList_Calques, Me.bt_coller_special, Me.barList_CalquesSurZone, Me.bt_add_deduction, Me.bt_Modifier_deductions, Me.bt_add_trace, Me.bt_Outils_Souris, Me.bt_transformer_ouverture, Me.bt_ouverture_perimetre, Me.bt_insert_point, Me.barHeaderEnvoi, Me.bt_menu_Envoi_Donnees, Me.barHeaderQtGlobal, Me.bt_perimetre_copier, Me.bt_perimetre_multidoc, Me.barHeaderQtDetail, Me.bt_perimetre_copier_detail, Me.bt_perimetre_multidoc_detail, Me.bt_menu_perimetre_selection, Me.bt_menu_surface_selection, Me.bt_surface_copier, Me.bt_surface_multidoc, Me.bt_surface_copier_detail, Me.bt_surface_multidoc_detail, Me.barEdit_calques, Me.bt_Undo, Me.bt_ReDo})
        Me.barManager_Edition.MaxItemId = 51
        Me.barManager_Edition.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.rep_ContainerCalques})
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.barManager_Edition
        Me.barDockControlTop.Size = New System.Drawing.Size(1165, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 768)
        Me.barDockControlBottom.Manager = Me.barManager_Edition
        Me.barDockControlBottom.Size = New System.Drawing.Size(1165, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.barManager_Edition
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 768)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1165, 0)
        Me.barDockControlRight.Manager = Me.barManager_Edition
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 768)
        '
        'bt_CopierSelection
        '
        Me.bt_CopierSelection.Caption = "Copier"
        Me.bt_CopierSelection.Id = 3
        Me.bt_CopierSelection.ImageOptions.Image = Global.BeltaVio.My.Resources.Resources.copy_16
        Me.bt_CopierSelection.Name = "bt_CopierSelection"
        '
        'bt_CouperSelection
        '
        Me.bt_CouperSelection.Caption = "Couper"
        Me.bt_CouperSelection.Id = 4
        Me.bt_CouperSelection.ImageOptions.Image = Global.BeltaVio.My.Resources.Resources.cut_16
        Me.bt_CouperSelection.Name = "bt_CouperSelection"
        Me.bt_CouperSelection.ShowItemShortcut = DevExpress.Utils.DefaultBoolean.[True]
        '
        'bt_SupprSelection
        '
        Me.bt_SupprSelection.Caption = "Supprimer"
        Me.bt_SupprSelection.Id = 5
        Me.bt_SupprSelection.ImageOptions.Image = CType(resources.GetObject("bt_SupprSelection.ImageOptions.Image"), System.Drawing.Image)
        Me.bt_SupprSelection.ImageOptions.LargeImage = CType(resources.GetObject("bt_SupprSelection.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_SupprSelection.Name = "bt_SupprSelection"
        Me.bt_SupprSelection.ShowItemShortcut = DevExpress.Utils.DefaultBoolean.[True]
        '
        'bt_SendToFront
        '
        Me.bt_SendToFront.Caption = "Mettre au premier plan"
        Me.bt_SendToFront.Id = 7
        Me.bt_SendToFront.ImageOptions.Image = Global.BeltaVio.My.Resources.Resources.front_16
        Me.bt_SendToFront.Name = "bt_SendToFront"
        '
        'bt_SendToBack
        '
        Me.bt_SendToBack.Caption = "Mettre en arrière plan"
        Me.bt_SendToBack.Id = 8
        Me.bt_SendToBack.ImageOptions.Image = Global.BeltaVio.My.Resources.Resources.back_16
        Me.bt_SendToBack.Name = "bt_SendToBack"
        '
        'bt_Menu_DeplacerMesureVersMesure
        '
        Me.bt_Menu_DeplacerMesureVersMesure.Caption = "Affecter la sélection à une autre mesure"
        Me.bt_Menu_DeplacerMesureVersMesure.Id = 11
        Me.bt_Menu_DeplacerMesureVersMesure.ImageOptions.Image = Global.BeltaVio.My.Resources.Resources.hand_point_right2_16
        Me.bt_Menu_DeplacerMesureVersMesure.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barList_Mesures)})
        Me.bt_Menu_DeplacerMesureVersMesure.Name = "bt_Menu_DeplacerMesureVersMesure"
        '
        'barList_Mesures
        '
        Me.barList_Mesures.Caption = "barList_Mesures"
        Me.barList_Mesures.Id = 12
        Me.barList_Mesures.Name = "barList_Mesures"
        '
        'barHead_Deplacement
        '
        Me.barHead_Deplacement.Caption = "Gestion des tracés"
        Me.barHead_Deplacement.Id = 13
        Me.barHead_Deplacement.Name = "barHead_Deplacement"
        '
        'barHead_PressePapier
        '
        Me.barHead_PressePapier.Caption = "Presse-papier"
        Me.barHead_PressePapier.Id = 14
        Me.barHead_PressePapier.Name = "barHead_PressePapier"
        '
        'barHead_Selection
        '
        Me.barHead_Selection.Caption = "Sélection"
        Me.barHead_Selection.Id = 15
        Me.barHead_Selection.Name = "barHead_Selection"
        '
        'bt_Deplacer_VersCalque
        '
        Me.bt_Deplacer_VersCalque.Caption = "Déplacer la sélection vers un autre calque"
        Me.bt_Deplacer_VersCalque.Id = 16
        Me.bt_Deplacer_VersCalque.ImageOptions.Image = CType(resources.GetObject("bt_Deplacer_VersCalque.ImageOptions.Image"), System.Drawing.Image)
        Me.bt_Deplacer_VersCalque.ImageOptions.LargeImage = CType(resources.GetObject("bt_Deplacer_VersCalque.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_Deplacer_VersCalque.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barList_Calques)})
        Me.bt_Deplacer_VersCalque.Name = "bt_Deplacer_VersCalque"
        '
        'barList_Calques
        '
        Me.barList_Calques.Caption = "calques"
        Me.barList_Calques.Id = 17
        Me.barList_Calques.Name = "barList_Calques"
        '
        'bt_add_deduction
        '
        Me.bt_add_deduction.Caption = "Créer une déduction"
        Me.bt_add_deduction.Id = 27
        Me.bt_add_deduction.ImageOptions.Image = CType(resources.GetObject("bt_add_deduction.ImageOptions.Image"), System.Drawing.Image)
        Me.bt_add_deduction.ImageOptions.LargeImage = CType(resources.GetObject("bt_add_deduction.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_add_deduction.Name = "bt_add_deduction"
        '
        'bt_Modifier_deductions
        '
        Me.bt_Modifier_deductions.Caption = "Modifier les déductions"
        Me.bt_Modifier_deductions.Id = 28
        Me.bt_Modifier_deductions.ImageOptions.Image = CType(resources.GetObject("bt_Modifier_deductions.ImageOptions.Image"), System.Drawing.Image)
        Me.bt_Modifier_deductions.ImageOptions.LargeImage = CType(resources.GetObject("bt_Modifier_deductions.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_Modifier_deductions.Name = "bt_Modifier_deductions"
        '
        'bt_add_trace
        '
        Me.bt_add_trace.Caption = "Ajouter un tracé à cette mesure"
        Me.bt_add_trace.Id = 29
        Me.bt_add_trace.ImageOptions.Image = CType(resources.GetObject("bt_add_trace.ImageOptions.Image"), System.Drawing.Image)
        Me.bt_add_trace.Name = "bt_add_trace"
        '
        'bt_Outils_Souris
        '
        Me.bt_Outils_Souris.Caption = "Outils Souris"
        Me.bt_Outils_Souris.Id = 30
        Me.bt_Outils_Souris.ImageOptions.Image = CType(resources.GetObject("bt_Outils_Souris.ImageOptions.Image"), System.Drawing.Image)
        Me.bt_Outils_Souris.ImageOptions.LargeImage = CType(resources.GetObject("bt_Outils_Souris.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_Outils_Souris.Name = "bt_Outils_Souris"
        '
        'bt_transformer_ouverture
        '
        Me.bt_transformer_ouverture.Caption = "Transformer le côté en ouverture"
        Me.bt_transformer_ouverture.Id = 31
        Me.bt_transformer_ouverture.ImageOptions.Image = CType(resources.GetObject("bt_transformer_ouverture.ImageOptions.Image"), System.Drawing.Image)
        Me.bt_transformer_ouverture.ImageOptions.LargeImage = CType(resources.GetObject("bt_transformer_ouverture.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_transformer_ouverture.Name = "bt_transformer_ouverture"
        '
        'bt_ouverture_perimetre
        '
        Me.bt_ouverture_perimetre.Caption = "Fermer le périmètre"
        Me.bt_ouverture_perimetre.Id = 32
        Me.bt_ouverture_perimetre.ImageOptions.Image = CType(resources.GetObject("bt_ouverture_perimetre.ImageOptions.Image"), System.Drawing.Image)
        Me.bt_ouverture_perimetre.ImageOptions.LargeImage = CType(resources.GetObject("bt_ouverture_perimetre.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_ouverture_perimetre.Name = "bt_ouverture_perimetre"
        '
        'bt_insert_point
        '
        Me.bt_insert_point.Caption = "Insérer un nouveau point"
        Me.bt_insert_point.Id = 33
        Me.bt_insert_point.ImageOptions.Image = CType(resources.GetObject("bt_insert_point.ImageOptions.Image"), System.Drawing.Image)
        Me.bt_insert_point.ImageOptions.LargeImage = CType(resources.GetObject("bt_insert_point.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_insert_point.Name = "bt_insert_point"
        '
        'barHeaderEnvoi
        '
        Me.barHeaderEnvoi.Caption = "Quantités sélectionnées"
        Me.barHeaderEnvoi.Id = 34
        Me.barHeaderEnvoi.Name = "barHeaderEnvoi"
        '
        'bt_menu_Envoi_Donnees
        '
        Me.bt_menu_Envoi_Donnees.Caption = "Données sélection"
        Me.bt_menu_Envoi_Donnees.Id = 35
        Me.bt_menu_Envoi_Donnees.ImageOptions.Image = CType(resources.GetObject("bt_menu_Envoi_Donnees.ImageOptions.Image"), System.Drawing.Image)
        Me.bt_menu_Envoi_Donnees.ImageOptions.LargeImage = CType(resources.GetObject("bt_menu_Envoi_Donnees.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_menu_Envoi_Donnees.Name = "bt_menu_Envoi_Donnees"
        '
        'barHeaderQtGlobal
        '
        Me.barHeaderQtGlobal.Caption = "Quantité Globale"
        Me.barHeaderQtGlobal.Id = 36
        Me.barHeaderQtGlobal.Name = "barHeaderQtGlobal"
        '
        'bt_perimetre_copier
        '
        Me.bt_perimetre_copier.Caption = "Copier :"
        Me.bt_perimetre_copier.Id = 37
        Me.bt_perimetre_copier.ImageOptions.Image = Global.BeltaVio.My.Resources.Resources.copylink_16
        Me.bt_perimetre_copier.ImageOptions.LargeImage = CType(resources.GetObject("bt_perimetre_copier.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_perimetre_copier.Name = "bt_perimetre_copier"
        '
        'bt_perimetre_multidoc
        '
        Me.bt_perimetre_multidoc.Caption = "Exporter :"
        Me.bt_perimetre_multidoc.Id = 38
        Me.bt_perimetre_multidoc.ImageOptions.Image = Global.BeltaVio.My.Resources.Resources.M_doc_16_orange
        Me.bt_perimetre_multidoc.Name = "bt_perimetre_multidoc"
        '
        'barHeaderQtDetail
        '
        Me.barHeaderQtDetail.Caption = "Détail des quantités"
        Me.barHeaderQtDetail.Id = 39
        Me.barHeaderQtDetail.Name = "barHeaderQtDetail"
        '
        'bt_perimetre_copier_detail
        '
        Me.bt_perimetre_copier_detail.Caption = "Copier Détail"
        Me.bt_perimetre_copier_detail.Id = 40
        Me.bt_perimetre_copier_detail.ImageOptions.Image = Global.BeltaVio.My.Resources.Resources.copylink_details_16
        Me.bt_perimetre_copier_detail.ImageOptions.LargeImage = CType(resources.GetObject("bt_perimetre_copier_detail.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_perimetre_copier_detail.Name = "bt_perimetre_copier_detail"
        '
        'bt_perimetre_multidoc_detail
        '
        Me.bt_perimetre_multidoc_detail.Caption = "Exporter Détail"
        Me.bt_perimetre_multidoc_detail.Id = 41
        Me.bt_perimetre_multidoc_detail.ImageOptions.Image = Global.BeltaVio.My.Resources.Resources.M_doc_16_rouge
        Me.bt_perimetre_multidoc_detail.Name = "bt_perimetre_multidoc_detail"
        '
        'bt_menu_perimetre_selection
        '
        Me.bt_menu_perimetre_selection.Caption = "Périmètre"
        Me.bt_menu_perimetre_selection.Id = 42
        Me.bt_menu_perimetre_selection.ImageOptions.Image = Global.BeltaVio.My.Resources.Resources.perimetre_16
        Me.bt_menu_perimetre_selection.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barHeaderQtGlobal), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_perimetre_copier), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_perimetre_multidoc), New DevExpress.XtraBars.LinkPersistInfo(Me.barHeaderQtDetail), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_perimetre_copier_detail), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_perimetre_multidoc_detail)})
        Me.bt_menu_perimetre_selection.Name = "bt_menu_perimetre_selection"
        '
        'bt_menu_surface_selection
        '
        Me.bt_menu_surface_selection.Caption = "Surface"
        Me.bt_menu_surface_selection.Id = 43
        Me.bt_menu_surface_selection.ImageOptions.Image = Global.BeltaVio.My.Resources.Resources.surface_16
        Me.bt_menu_surface_selection.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barHeaderQtGlobal), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_surface_copier), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_surface_multidoc), New DevExpress.XtraBars.LinkPersistInfo(Me.barHeaderQtDetail), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_surface_copier_detail), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_surface_multidoc_detail)})
        Me.bt_menu_surface_selection.Name = "bt_menu_surface_selection"
        '
        'bt_surface_copier
        '
        Me.bt_surface_copier.Caption = "Copier :"
        Me.bt_surface_copier.Id = 44
        Me.bt_surface_copier.ImageOptions.Image = Global.BeltaVio.My.Resources.Resources.copylink_16
        Me.bt_surface_copier.ImageOptions.LargeImage = CType(resources.GetObject("bt_surface_copier.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_surface_copier.Name = "bt_surface_copier"
        '
        'bt_surface_multidoc
        '
        Me.bt_surface_multidoc.Caption = "Exporter :"
        Me.bt_surface_multidoc.Id = 45
        Me.bt_surface_multidoc.ImageOptions.Image = Global.BeltaVio.My.Resources.Resources.M_doc_16_orange
        Me.bt_surface_multidoc.Name = "bt_surface_multidoc"
        '
        'bt_surface_copier_detail
        '
        Me.bt_surface_copier_detail.Caption = "Copier Détail"
        Me.bt_surface_copier_detail.Id = 46
        Me.bt_surface_copier_detail.ImageOptions.Image = Global.BeltaVio.My.Resources.Resources.copylink_details_16
        Me.bt_surface_copier_detail.Name = "bt_surface_copier_detail"
        '
        'bt_surface_multidoc_detail
        '
        Me.bt_surface_multidoc_detail.Caption = "Exporter Détail"
        Me.bt_surface_multidoc_detail.Id = 47
        Me.bt_surface_multidoc_detail.ImageOptions.Image = Global.BeltaVio.My.Resources.Resources.M_doc_16_rouge
        Me.bt_surface_multidoc_detail.Name = "bt_surface_multidoc_detail"
        '
        'popup_Hit
        '
        Me.popup_Hit.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bt_add_trace, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_insert_point), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_transformer_ouverture), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_ouverture_perimetre), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_add_deduction), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_Modifier_deductions), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_CouperSelection, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_CopierSelection), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_CollerSelection), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_coller_special), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_SupprSelection), New DevExpress.XtraBars.LinkPersistInfo(Me.barHeaderEnvoi), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_menu_surface_selection), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_menu_perimetre_selection), New DevExpress.XtraBars.LinkPersistInfo(Me.barHead_Deplacement), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_Deplacer_VersCalque), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_Menu_DeplacerMesureVersMesure), New DevExpress.XtraBars.LinkPersistInfo(Me.barHead_Selection), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_SendToFront), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_SendToBack), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_SelectAllFormesDansCalque, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_UnselectAll)})
        Me.popup_Hit.Manager = Me.barManager_Edition
        Me.popup_Hit.Name = "popup_Hit"
        '
        'popup_Mesure_EnCours
        '
        Me.popup_Mesure_EnCours.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bt_Outils_Souris)})
        Me.popup_Mesure_EnCours.Manager = Me.barManager_Edition
        Me.popup_Mesure_EnCours.Name = "popup_Mesure_EnCours"
        '
        'Bar1
        '
        Me.Bar1.BarName = "Custom 2"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.Text = "Custom 2"
        '
        'PanelContainer
        '
        Me.PanelContainer.Controls.Add(Me.gdview_pic)
        Me.PanelContainer.Controls.Add(Me.lbl_control_text)
        Me.PanelContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelContainer.Location = New System.Drawing.Point(284, 0)
        Me.PanelContainer.Name = "PanelContainer"
        Me.PanelContainer.Size = New System.Drawing.Size(423, 768)
        Me.PanelContainer.TabIndex = 18
        '
        'lbl_control_text
        '
        Me.lbl_control_text.Appearance.BackColor = System.Drawing.Color.Salmon
        Me.lbl_control_text.Appearance.BorderColor = System.Drawing.Color.DarkGray
        Me.lbl_control_text.Appearance.Font = New System.Drawing.Font("Verdana", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_control_text.Appearance.ForeColor = System.Drawing.Color.White
        Me.lbl_control_text.Appearance.Options.UseBackColor = True
        Me.lbl_control_text.Appearance.Options.UseBorderColor = True
        Me.lbl_control_text.Appearance.Options.UseFont = True
        Me.lbl_control_text.Appearance.Options.UseForeColor = True
        Me.lbl_control_text.Appearance.Options.UseImage = True
        Me.lbl_control_text.Appearance.Options.UseTextOptions = True
        Me.lbl_control_text.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lbl_control_text.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lbl_control_text.AutoSizeMode = CType(1, DevExpress.XtraEditors.LabelAutoSizeMode)
        Me.lbl_control_text.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.lbl_control_text.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_control_text.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.lbl_control_text.LineLocation = CType(2, DevExpress.XtraEditors.LineLocation)
        Me.lbl_control_text.LineOrientation = CType(1, DevExpress.XtraEditors.LabelLineOrientation)
        Me.lbl_control_text.Location = New System.Drawing.Point(0, 0)
        Me.lbl_control_text.Name = "lbl_control_text"
        Me.lbl_control_text.Size = New System.Drawing.Size(423, 38)
        Me.lbl_control_text.TabIndex = 3
        Me.lbl_control_text.Text = "Echelle non définie"
        '
        'ZoneEsquisse
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelContainer)
        Me.Controls.Add(Me.PopupContainerControlCalques)
        Me.Controls.Add(Me.DockMesures)
        Me.Controls.Add(Me.DockProprietes)
        Me.Controls.Add(Me.hideContainerRight)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "ZoneEsquisse"
        Me.Size = New System.Drawing.Size(1165, 768)
        CType(Me.DockManagerEsquisse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.hideContainerRight.ResumeLayout(False)
        Me.DockPlans.ResumeLayout(False)
        Me.ControlContainer1.ResumeLayout(False)
        CType(Me.GridControl_PlansEsquisse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TileView_Plans, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockMesures.ResumeLayout(False)
        Me.ControlContainer2.ResumeLayout(False)
        CType(Me.BarManagerCalques, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupContainerControlCalques, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PopupContainerControlCalques.ResumeLayout(False)
        Me.PopupContainerControlCalques.PerformLayout()
        CType(Me.GridControl_PopUpCalques, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_PopUpCalques, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_PopupCalque_Visible, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_popup_Suppr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockProprietes.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.PropertyGridMesures, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_CouleurMesure, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_SurfaceGlobaleSelection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_PerimetreGlobalSelection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_Surface, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_Perimetre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_Distance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_CountSelection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_Surface_Sans_Deductions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_Perimetre_Sans_Ouvertures, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_Surface_Deduction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_NbDeductions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_PerimetreOuverture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_NbOuvertures, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_NomMesure, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popup_Vide, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_ContainerCalques, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.barManager_Edition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popup_Hit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popup_Mesure_EnCours, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContainer.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

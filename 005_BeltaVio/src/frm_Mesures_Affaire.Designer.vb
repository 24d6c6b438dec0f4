Partial Class frm_Mesures_Affaire
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TableColumnDefinition1 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableColumnDefinition2 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableColumnDefinition3 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableColumnDefinition4 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableRowDefinition1 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition2 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableSpan1 As DevExpress.XtraEditors.TableLayout.TableSpan = New DevExpress.XtraEditors.TableLayout.TableSpan()
        Dim TableSpan2 As DevExpress.XtraEditors.TableLayout.TableSpan = New DevExpress.XtraEditors.TableLayout.TableSpan()
        Dim TileViewItemElement1 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement2 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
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
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Mesures_Affaire))
        Me.col_Image = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.rep_Apercu = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.col_Nom = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.PanelLeft = New System.Windows.Forms.Panel()
        Me.GridControlPrincipal = New DevExpress.XtraGrid.GridControl()
        Me.TileView_Principal = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.PanelFill = New System.Windows.Forms.Panel()
        Me.PanelMesure = New System.Windows.Forms.Panel()
        Me.PanelContent = New System.Windows.Forms.Panel()
        Me.SplitContent = New DevExpress.XtraEditors.SplitContainerControl()
        Me.PanelAnnexes = New System.Windows.Forms.Panel()
        Me.tree_Annexe = New DevExpress.XtraTreeList.TreeList()
        Me.treecol_Apercu_annexe = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.rep_tree_Apercu = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.treecol_Libelle_annexe = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.treecol_surface_annexe = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.rep_surface_annexe = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.treecol_perimetre_annexe = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.rep_perimetre_annexe = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.treecol_qt_annexe = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.rep_qt_annexe = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.lbl_echelle_annexe = New DevExpress.XtraEditors.LabelControl()
        Me.PanelDetails = New System.Windows.Forms.Panel()
        Me.tree_Details = New DevExpress.XtraTreeList.TreeList()
        Me.treecol_Apercu_detail = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.rep_Apercu_Calques = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.treecol_Libelle_detail = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.treecol_qt_detail = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.rep_qt_detail = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.treecol_Surface_detail = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.rep_surface_detail = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.treecol_Perimetre_detail = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.rep_Perimetre_detail = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.lbl_echelle_detail = New DevExpress.XtraEditors.LabelControl()
        Me.TabControlAffichage = New DevExpress.XtraTab.XtraTabControl()
        Me.TabPageTri = New DevExpress.XtraTab.XtraTabPage()
        Me.TabPageListe = New DevExpress.XtraTab.XtraTabPage()
        Me.tree_Liste = New DevExpress.XtraTreeList.TreeList()
        Me.tree_liste_libelle = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.tree_liste_localisation = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.tree_liste_Qt = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.rep_liste_qt = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.tree_liste_surface = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.rep_liste_surface = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.tree_liste_perimetre = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.rep_liste_perimetre = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RibbonControlGeneral = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bt_fermer = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_Mesures = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_Plans = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_calques = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_localisation = New DevExpress.XtraBars.BarButtonItem()
        Me.txt_info = New DevExpress.XtraBars.BarStaticItem()
        Me.bt_Imprimer = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_developper = New DevExpress.XtraBars.BarButtonItem()
        Me.PopupMenuDeveloper = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bt_niveau1 = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_niveau2 = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_niveau3 = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_export_excel = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_afficher_tout = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_groupe = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_liste = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPagePrincipal = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroupGeneral = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroupAffichage = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroupListe = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rep_Tri = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.RibbonStatusBar1 = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.PanelGeneral = New System.Windows.Forms.Panel()
        Me.ToolTipGeneral = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.rep_Apercu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelLeft.SuspendLayout()
        CType(Me.GridControlPrincipal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TileView_Principal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelFill.SuspendLayout()
        Me.PanelMesure.SuspendLayout()
        Me.PanelContent.SuspendLayout()
        CType(Me.SplitContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContent.SuspendLayout()
        Me.PanelAnnexes.SuspendLayout()
        CType(Me.tree_Annexe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_tree_Apercu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_surface_annexe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_perimetre_annexe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_qt_annexe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelDetails.SuspendLayout()
        CType(Me.tree_Details, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_Apercu_Calques, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_qt_detail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_surface_detail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_Perimetre_detail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabControlAffichage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlAffichage.SuspendLayout()
        Me.TabPageTri.SuspendLayout()
        Me.TabPageListe.SuspendLayout()
        CType(Me.tree_Liste, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_liste_qt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_liste_surface, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_liste_perimetre, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RibbonControlGeneral, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenuDeveloper, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_Tri, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelGeneral.SuspendLayout()
        Me.SuspendLayout()
        'col_Image
        Me.col_Image.Caption = "Image"
        Me.col_Image.ColumnEdit = Me.rep_Apercu
        Me.col_Image.FieldName = "Apercu"
        Me.col_Image.Name = "col_Image"
        Me.col_Image.Visible = True
        Me.col_Image.VisibleIndex = 0
        'rep_Apercu
        Me.rep_Apercu.Name = "rep_Apercu"
        Me.rep_Apercu.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        'col_Nom
        Me.col_Nom.Caption = "Nom"
        Me.col_Nom.FieldName = "Libelle"
        Me.col_Nom.Name = "col_Nom"
        Me.col_Nom.Visible = True
        Me.col_Nom.VisibleIndex = 1
        'PanelLeft
        Me.PanelLeft.Controls.Add(Me.GridControlPrincipal)
        Me.PanelLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelLeft.Location = New System.Drawing.Point(0, 0)
        Me.PanelLeft.Name = "PanelLeft"
        Me.PanelLeft.Size = New System.Drawing.Size(389, 636)
        Me.PanelLeft.TabIndex = 0
        'GridControlPrincipal
        Me.GridControlPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControlPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.GridControlPrincipal.MainView = Me.TileView_Principal
        Me.GridControlPrincipal.Name = "GridControlPrincipal"
        Me.GridControlPrincipal.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.rep_Apercu})
        Me.GridControlPrincipal.Size = New System.Drawing.Size(389, 636)
        Me.GridControlPrincipal.TabIndex = 0
        Me.GridControlPrincipal.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.TileView_Principal})
        'TileView_Principal
        Me.TileView_Principal.Appearance.EmptySpace.BackColor = System.Drawing.SystemColors.Control
        Me.TileView_Principal.Appearance.EmptySpace.Options.UseBackColor = True
        Me.TileView_Principal.Appearance.ItemHovered.BackColor = System.Drawing.Color.Silver
        Me.TileView_Principal.Appearance.ItemHovered.Options.UseBackColor = True
        Me.TileView_Principal.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.TileView_Principal.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.col_Image, Me.col_Nom})
        Me.TileView_Principal.GridControl = Me.GridControlPrincipal
        Me.TileView_Principal.Name = "TileView_Principal"
        Me.TileView_Principal.OptionsFind.AlwaysVisible = True
        Me.TileView_Principal.OptionsTiles.AllowItemHover = True
        Me.TileView_Principal.OptionsTiles.GroupTextPadding = New System.Windows.Forms.Padding(12, 8, 12, 8)
        Me.TileView_Principal.OptionsTiles.IndentBetweenGroups = 0
        Me.TileView_Principal.OptionsTiles.IndentBetweenItems = 0
        Me.TileView_Principal.OptionsTiles.ItemSize = New System.Drawing.Size(396, 68)
        Me.TileView_Principal.OptionsTiles.LayoutMode = DevExpress.XtraGrid.Views.Tile.TileViewLayoutMode.List
        Me.TileView_Principal.OptionsTiles.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TileView_Principal.OptionsTiles.Padding = New System.Windows.Forms.Padding(0)
        Me.TileView_Principal.OptionsTiles.RowCount = 0
        TableColumnDefinition1.Length.Value = 98.0R
        TableColumnDefinition2.Length.Value = 106.0R
        TableColumnDefinition3.Length.Value = 104.0R
        TableColumnDefinition4.Length.Value = 64.0R
        Me.TileView_Principal.TileColumns.Add(TableColumnDefinition1)
        Me.TileView_Principal.TileColumns.Add(TableColumnDefinition2)
        Me.TileView_Principal.TileColumns.Add(TableColumnDefinition3)
        Me.TileView_Principal.TileColumns.Add(TableColumnDefinition4)
        Me.TileView_Principal.TileRows.Add(TableRowDefinition1)
        Me.TileView_Principal.TileRows.Add(TableRowDefinition2)
        TableSpan1.RowSpan = 2
        TableSpan2.ColumnIndex = 1
        TableSpan2.ColumnSpan = 3
        TableSpan2.RowSpan = 2
        Me.TileView_Principal.TileSpans.Add(TableSpan1)
        Me.TileView_Principal.TileSpans.Add(TableSpan2)
        TileViewItemElement1.Column = Me.col_Image
        TileViewItemElement1.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement1.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement1.Text = "col_Image"
        TileViewItemElement1.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement2.Appearance.Normal.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TileViewItemElement2.Appearance.Normal.FontStyleDelta = System.Drawing.FontStyle.Bold
        TileViewItemElement2.Appearance.Normal.Options.UseFont = True
        TileViewItemElement2.Column = Me.col_Nom
        TileViewItemElement2.ColumnIndex = 1
        TileViewItemElement2.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement2.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement2.Text = "col_Nom"
        TileViewItemElement2.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleLeft
        Me.TileView_Principal.TileTemplate.Add(TileViewItemElement1)
        Me.TileView_Principal.TileTemplate.Add(TileViewItemElement2)
        'PanelFill
        Me.PanelFill.Controls.Add(Me.PanelMesure)
        Me.PanelFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelFill.Location = New System.Drawing.Point(0, 0)
        Me.PanelFill.Name = "PanelFill"
        Me.PanelFill.Size = New System.Drawing.Size(916, 634)
        Me.PanelFill.TabIndex = 1
        'PanelMesure
        Me.PanelMesure.Controls.Add(Me.PanelContent)
        Me.PanelMesure.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMesure.Location = New System.Drawing.Point(0, 0)
        Me.PanelMesure.Name = "PanelMesure"
        Me.PanelMesure.Size = New System.Drawing.Size(916, 634)
        Me.PanelMesure.TabIndex = 0
        Me.PanelMesure.Visible = False
        'PanelContent
        Me.PanelContent.Controls.Add(Me.SplitContent)
        Me.PanelContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelContent.Location = New System.Drawing.Point(0, 0)
        Me.PanelContent.Name = "PanelContent"
        Me.PanelContent.Size = New System.Drawing.Size(916, 634)
        Me.PanelContent.TabIndex = 8
        'SplitContent
        Me.SplitContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContent.Horizontal = False
        Me.SplitContent.Location = New System.Drawing.Point(0, 0)
        Me.SplitContent.Name = "SplitContent"
        'SplitContent.Panel1
        Me.SplitContent.Panel1.Controls.Add(Me.PanelAnnexes)
        Me.SplitContent.Panel1.Text = "Panel1"
        'SplitContent.Panel2
        Me.SplitContent.Panel2.Controls.Add(Me.PanelDetails)
        Me.SplitContent.Panel2.Text = "Panel2"
        Me.SplitContent.Size = New System.Drawing.Size(916, 634)
        Me.SplitContent.SplitterPosition = 351
        Me.SplitContent.TabIndex = 8
        'PanelAnnexes
        Me.PanelAnnexes.Controls.Add(Me.tree_Annexe)
        Me.PanelAnnexes.Controls.Add(Me.lbl_echelle_annexe)
        Me.PanelAnnexes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelAnnexes.Location = New System.Drawing.Point(0, 0)
        Me.PanelAnnexes.Name = "PanelAnnexes"
        Me.PanelAnnexes.Size = New System.Drawing.Size(916, 351)
        Me.PanelAnnexes.TabIndex = 6
        'tree_Annexe
        Me.tree_Annexe.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.treecol_Apercu_annexe, Me.treecol_Libelle_annexe, Me.treecol_surface_annexe, Me.treecol_perimetre_annexe, Me.treecol_qt_annexe})
        Me.tree_Annexe.Cursor = System.Windows.Forms.Cursors.Default
        Me.tree_Annexe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tree_Annexe.Location = New System.Drawing.Point(0, 38)
        Me.tree_Annexe.Name = "tree_Annexe"
        Me.tree_Annexe.OptionsBehavior.EditorShowMode = DevExpress.XtraTreeList.TreeListEditorShowMode.MouseDown
        Me.tree_Annexe.OptionsBehavior.PopulateServiceColumns = True
        Me.tree_Annexe.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.tree_Annexe.OptionsSelection.SelectNodesOnRightClick = True
        Me.tree_Annexe.OptionsView.FocusRectStyle = DevExpress.XtraTreeList.DrawFocusRectStyle.None
        Me.tree_Annexe.OptionsView.ShowHorzLines = False
        Me.tree_Annexe.OptionsView.ShowIndicator = False
        Me.tree_Annexe.OptionsView.ShowVertLines = False
        Me.tree_Annexe.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.rep_tree_Apercu, Me.rep_surface_annexe, Me.rep_perimetre_annexe, Me.rep_qt_annexe})
        Me.tree_Annexe.Size = New System.Drawing.Size(916, 313)
        Me.tree_Annexe.TabIndex = 1
        'treecol_Apercu_annexe
        Me.treecol_Apercu_annexe.Caption = " "
        Me.treecol_Apercu_annexe.ColumnEdit = Me.rep_tree_Apercu
        Me.treecol_Apercu_annexe.FieldName = "Apercu"
        Me.treecol_Apercu_annexe.Name = "treecol_Apercu_annexe"
        Me.treecol_Apercu_annexe.OptionsColumn.AllowEdit = False
        Me.treecol_Apercu_annexe.OptionsColumn.AllowFocus = False
        Me.treecol_Apercu_annexe.OptionsColumn.AllowSize = False
        Me.treecol_Apercu_annexe.OptionsColumn.FixedWidth = True
        Me.treecol_Apercu_annexe.Visible = True
        Me.treecol_Apercu_annexe.VisibleIndex = 0
        Me.treecol_Apercu_annexe.Width = 100
        'rep_tree_Apercu
        Me.rep_tree_Apercu.Name = "rep_tree_Apercu"
        Me.rep_tree_Apercu.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        'treecol_Libelle_annexe
        Me.treecol_Libelle_annexe.Caption = " "
        Me.treecol_Libelle_annexe.FieldName = "Libelle"
        Me.treecol_Libelle_annexe.Name = "treecol_Libelle_annexe"
        Me.treecol_Libelle_annexe.OptionsColumn.AllowEdit = False
        Me.treecol_Libelle_annexe.OptionsColumn.AllowFocus = False
        Me.treecol_Libelle_annexe.Visible = True
        Me.treecol_Libelle_annexe.VisibleIndex = 1
        Me.treecol_Libelle_annexe.Width = 516
        'treecol_surface_annexe
        Me.treecol_surface_annexe.AppearanceHeader.Options.UseTextOptions = True
        Me.treecol_surface_annexe.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.treecol_surface_annexe.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.treecol_surface_annexe.Caption = "Surface (m²)"
        Me.treecol_surface_annexe.ColumnEdit = Me.rep_surface_annexe
        Me.treecol_surface_annexe.FieldName = "Surface"
        Me.treecol_surface_annexe.Name = "treecol_surface_annexe"
        Me.treecol_surface_annexe.OptionsColumn.AllowSize = False
        Me.treecol_surface_annexe.OptionsColumn.FixedWidth = True
        Me.treecol_surface_annexe.ShowButtonMode = DevExpress.XtraTreeList.ShowButtonModeEnum.ShowForFocusedRow
        Me.treecol_surface_annexe.Visible = True
        Me.treecol_surface_annexe.VisibleIndex = 3
        Me.treecol_surface_annexe.Width = 100
        'rep_surface_annexe
        Me.rep_surface_annexe.AllowFocused = False
        Me.rep_surface_annexe.AutoHeight = False
        EditorButtonImageOptions1.Image = My.Resources.Resources.copylink_16
        EditorButtonImageOptions2.Image = My.Resources.Resources.M_doc_16_orange
        Me.rep_surface_annexe.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "copier", -1, True, True, True, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "multidoc", -1, True, True, True, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.rep_surface_annexe.Name = "rep_surface_annexe"
        Me.rep_surface_annexe.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        'treecol_perimetre_annexe
        Me.treecol_perimetre_annexe.AppearanceHeader.Options.UseTextOptions = True
        Me.treecol_perimetre_annexe.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.treecol_perimetre_annexe.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.treecol_perimetre_annexe.Caption = "Périmètre (m)"
        Me.treecol_perimetre_annexe.ColumnEdit = Me.rep_perimetre_annexe
        Me.treecol_perimetre_annexe.FieldName = "Perimetre"
        Me.treecol_perimetre_annexe.Name = "treecol_perimetre_annexe"
        Me.treecol_perimetre_annexe.OptionsColumn.AllowSize = False
        Me.treecol_perimetre_annexe.OptionsColumn.FixedWidth = True
        Me.treecol_perimetre_annexe.ShowButtonMode = DevExpress.XtraTreeList.ShowButtonModeEnum.ShowForFocusedRow
        Me.treecol_perimetre_annexe.Visible = True
        Me.treecol_perimetre_annexe.VisibleIndex = 4
        Me.treecol_perimetre_annexe.Width = 100
        'rep_perimetre_annexe
        Me.rep_perimetre_annexe.AutoHeight = False
        EditorButtonImageOptions3.Image = My.Resources.Resources.copylink_16
        EditorButtonImageOptions4.Image = My.Resources.Resources.M_doc_16_orange
        Me.rep_perimetre_annexe.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "copier", -1, True, True, True, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "multidoc", -1, True, True, True, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.rep_perimetre_annexe.Name = "rep_perimetre_annexe"
        Me.rep_perimetre_annexe.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        'treecol_qt_annexe
        Me.treecol_qt_annexe.AppearanceHeader.Options.UseTextOptions = True
        Me.treecol_qt_annexe.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.treecol_qt_annexe.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.treecol_qt_annexe.Caption = "Unités"
        Me.treecol_qt_annexe.ColumnEdit = Me.rep_qt_annexe
        Me.treecol_qt_annexe.FieldName = "Qt"
        Me.treecol_qt_annexe.Name = "treecol_qt_annexe"
        Me.treecol_qt_annexe.OptionsColumn.AllowSize = False
        Me.treecol_qt_annexe.OptionsColumn.FixedWidth = True
        Me.treecol_qt_annexe.ShowButtonMode = DevExpress.XtraTreeList.ShowButtonModeEnum.ShowForFocusedRow
        Me.treecol_qt_annexe.Visible = True
        Me.treecol_qt_annexe.VisibleIndex = 2
        Me.treecol_qt_annexe.Width = 100
        'rep_qt_annexe
        Me.rep_qt_annexe.AutoHeight = False
        EditorButtonImageOptions5.Image = My.Resources.Resources.copylink_16
        EditorButtonImageOptions6.Image = My.Resources.Resources.M_doc_16_orange
        Me.rep_qt_annexe.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "copier", -1, True, True, True, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "multidoc", -1, True, True, True, EditorButtonImageOptions6, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject21, SerializableAppearanceObject22, SerializableAppearanceObject23, SerializableAppearanceObject24, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.rep_qt_annexe.Name = "rep_qt_annexe"
        Me.rep_qt_annexe.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        'lbl_echelle_annexe
        Me.lbl_echelle_annexe.Appearance.BackColor = System.Drawing.Color.Salmon
        Me.lbl_echelle_annexe.Appearance.BorderColor = System.Drawing.Color.DarkGray
        Me.lbl_echelle_annexe.Appearance.Font = New System.Drawing.Font("Verdana", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_echelle_annexe.Appearance.ForeColor = System.Drawing.Color.White
        Me.lbl_echelle_annexe.Appearance.Options.UseBackColor = True
        Me.lbl_echelle_annexe.Appearance.Options.UseBorderColor = True
        Me.lbl_echelle_annexe.Appearance.Options.UseFont = True
        Me.lbl_echelle_annexe.Appearance.Options.UseForeColor = True
        Me.lbl_echelle_annexe.Appearance.Options.UseImage = True
        Me.lbl_echelle_annexe.Appearance.Options.UseTextOptions = True
        Me.lbl_echelle_annexe.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lbl_echelle_annexe.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lbl_echelle_annexe.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lbl_echelle_annexe.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.lbl_echelle_annexe.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_echelle_annexe.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.lbl_echelle_annexe.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.lbl_echelle_annexe.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Horizontal
        Me.lbl_echelle_annexe.Location = New System.Drawing.Point(0, 0)
        Me.lbl_echelle_annexe.Name = "lbl_echelle_annexe"
        Me.lbl_echelle_annexe.Size = New System.Drawing.Size(916, 38)
        Me.lbl_echelle_annexe.TabIndex = 5
        Me.lbl_echelle_annexe.Text = "Echelle non définie"
        Me.lbl_echelle_annexe.Visible = False
        'PanelDetails
        Me.PanelDetails.Controls.Add(Me.tree_Details)
        Me.PanelDetails.Controls.Add(Me.lbl_echelle_detail)
        Me.PanelDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelDetails.Location = New System.Drawing.Point(0, 0)
        Me.PanelDetails.Name = "PanelDetails"
        Me.PanelDetails.Size = New System.Drawing.Size(916, 271)
        Me.PanelDetails.TabIndex = 5
        'tree_Details
        Me.tree_Details.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.treecol_Apercu_detail, Me.treecol_Libelle_detail, Me.treecol_qt_detail, Me.treecol_Surface_detail, Me.treecol_Perimetre_detail})
        Me.tree_Details.Cursor = System.Windows.Forms.Cursors.Default
        Me.tree_Details.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tree_Details.Location = New System.Drawing.Point(0, 38)
        Me.tree_Details.Name = "tree_Details"
        Me.tree_Details.OptionsBehavior.EditorShowMode = DevExpress.XtraTreeList.TreeListEditorShowMode.MouseDown
        Me.tree_Details.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.tree_Details.OptionsSelection.SelectNodesOnRightClick = True
        Me.tree_Details.OptionsView.FocusRectStyle = DevExpress.XtraTreeList.DrawFocusRectStyle.None
        Me.tree_Details.OptionsView.ShowColumns = False
        Me.tree_Details.OptionsView.ShowHorzLines = False
        Me.tree_Details.OptionsView.ShowIndicator = False
        Me.tree_Details.OptionsView.ShowVertLines = False
        Me.tree_Details.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.rep_Apercu_Calques, Me.rep_surface_detail, Me.rep_Perimetre_detail, Me.rep_qt_detail})
        Me.tree_Details.RowHeight = 30
        Me.tree_Details.Size = New System.Drawing.Size(916, 233)
        Me.tree_Details.TabIndex = 0
        'treecol_Apercu_detail
        Me.treecol_Apercu_detail.Caption = " "
        Me.treecol_Apercu_detail.ColumnEdit = Me.rep_Apercu_Calques
        Me.treecol_Apercu_detail.FieldName = "Apercu"
        Me.treecol_Apercu_detail.Name = "treecol_Apercu_detail"
        Me.treecol_Apercu_detail.OptionsColumn.AllowEdit = False
        Me.treecol_Apercu_detail.OptionsColumn.AllowFocus = False
        Me.treecol_Apercu_detail.OptionsColumn.AllowSize = False
        Me.treecol_Apercu_detail.OptionsColumn.FixedWidth = True
        Me.treecol_Apercu_detail.Visible = True
        Me.treecol_Apercu_detail.VisibleIndex = 0
        Me.treecol_Apercu_detail.Width = 100
        'rep_Apercu_Calques
        Me.rep_Apercu_Calques.Name = "rep_Apercu_Calques"
        'treecol_Libelle_detail
        Me.treecol_Libelle_detail.Caption = " "
        Me.treecol_Libelle_detail.FieldName = "Libelle"
        Me.treecol_Libelle_detail.Name = "treecol_Libelle_detail"
        Me.treecol_Libelle_detail.OptionsColumn.AllowEdit = False
        Me.treecol_Libelle_detail.OptionsColumn.AllowFocus = False
        Me.treecol_Libelle_detail.Visible = True
        Me.treecol_Libelle_detail.VisibleIndex = 1
        Me.treecol_Libelle_detail.Width = 516
        'treecol_qt_detail
        Me.treecol_qt_detail.Caption = "Unités"
        Me.treecol_qt_detail.ColumnEdit = Me.rep_qt_detail
        Me.treecol_qt_detail.FieldName = "Qt"
        Me.treecol_qt_detail.Name = "treecol_qt_detail"
        Me.treecol_qt_detail.OptionsColumn.AllowSize = False
        Me.treecol_qt_detail.OptionsColumn.FixedWidth = True
        Me.treecol_qt_detail.ShowButtonMode = DevExpress.XtraTreeList.ShowButtonModeEnum.ShowForFocusedRow
        Me.treecol_qt_detail.Visible = True
        Me.treecol_qt_detail.VisibleIndex = 2
        Me.treecol_qt_detail.Width = 100
        'rep_qt_detail
        Me.rep_qt_detail.AutoHeight = False
        EditorButtonImageOptions7.Image = My.Resources.Resources.copylink_16
        EditorButtonImageOptions8.Image = My.Resources.Resources.M_doc_16_orange
        Me.rep_qt_detail.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "copier", -1, True, True, True, EditorButtonImageOptions7, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject25, SerializableAppearanceObject26, SerializableAppearanceObject27, SerializableAppearanceObject28, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "multidoc", -1, True, True, True, EditorButtonImageOptions8, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject29, SerializableAppearanceObject30, SerializableAppearanceObject31, SerializableAppearanceObject32, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.rep_qt_detail.Name = "rep_qt_detail"
        Me.rep_qt_detail.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        'treecol_Surface_detail
        Me.treecol_Surface_detail.AppearanceHeader.Options.UseTextOptions = True
        Me.treecol_Surface_detail.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.treecol_Surface_detail.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.treecol_Surface_detail.Caption = "Surface"
        Me.treecol_Surface_detail.ColumnEdit = Me.rep_surface_detail
        Me.treecol_Surface_detail.FieldName = "Surface"
        Me.treecol_Surface_detail.Name = "treecol_Surface_detail"
        Me.treecol_Surface_detail.OptionsColumn.AllowSize = False
        Me.treecol_Surface_detail.OptionsColumn.FixedWidth = True
        Me.treecol_Surface_detail.ShowButtonMode = DevExpress.XtraTreeList.ShowButtonModeEnum.ShowForFocusedRow
        Me.treecol_Surface_detail.Visible = True
        Me.treecol_Surface_detail.VisibleIndex = 3
        Me.treecol_Surface_detail.Width = 100
        'rep_surface_detail
        Me.rep_surface_detail.AutoHeight = False
        EditorButtonImageOptions9.Image = My.Resources.Resources.copylink_16
        EditorButtonImageOptions10.Image = My.Resources.Resources.M_doc_16_orange
        Me.rep_surface_detail.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "copier", -1, True, True, True, EditorButtonImageOptions9, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject33, SerializableAppearanceObject34, SerializableAppearanceObject35, SerializableAppearanceObject36, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "multidoc", -1, True, True, True, EditorButtonImageOptions10, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject37, SerializableAppearanceObject38, SerializableAppearanceObject39, SerializableAppearanceObject40, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.rep_surface_detail.Name = "rep_surface_detail"
        Me.rep_surface_detail.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        'treecol_Perimetre_detail
        Me.treecol_Perimetre_detail.AppearanceHeader.Options.UseTextOptions = True
        Me.treecol_Perimetre_detail.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.treecol_Perimetre_detail.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.treecol_Perimetre_detail.Caption = "Perimetre"
        Me.treecol_Perimetre_detail.ColumnEdit = Me.rep_Perimetre_detail
        Me.treecol_Perimetre_detail.FieldName = "Perimetre"
        Me.treecol_Perimetre_detail.Name = "treecol_Perimetre_detail"
        Me.treecol_Perimetre_detail.OptionsColumn.AllowSize = False
        Me.treecol_Perimetre_detail.OptionsColumn.FixedWidth = True
        Me.treecol_Perimetre_detail.ShowButtonMode = DevExpress.XtraTreeList.ShowButtonModeEnum.ShowForFocusedRow
        Me.treecol_Perimetre_detail.Visible = True
        Me.treecol_Perimetre_detail.VisibleIndex = 4
        Me.treecol_Perimetre_detail.Width = 100
        'rep_Perimetre_detail
        Me.rep_Perimetre_detail.AutoHeight = False
        EditorButtonImageOptions11.Image = My.Resources.Resources.copylink_16
        EditorButtonImageOptions12.Image = My.Resources.Resources.M_doc_16_orange
        Me.rep_Perimetre_detail.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "copier", -1, True, True, True, EditorButtonImageOptions11, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject41, SerializableAppearanceObject42, SerializableAppearanceObject43, SerializableAppearanceObject44, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "multidoc", -1, True, True, True, EditorButtonImageOptions12, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject45, SerializableAppearanceObject46, SerializableAppearanceObject47, SerializableAppearanceObject48, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.rep_Perimetre_detail.Name = "rep_Perimetre_detail"
        Me.rep_Perimetre_detail.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        'lbl_echelle_detail
        Me.lbl_echelle_detail.Appearance.BackColor = System.Drawing.Color.Salmon
        Me.lbl_echelle_detail.Appearance.BorderColor = System.Drawing.Color.DarkGray
        Me.lbl_echelle_detail.Appearance.Font = New System.Drawing.Font("Verdana", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_echelle_detail.Appearance.ForeColor = System.Drawing.Color.White
        Me.lbl_echelle_detail.Appearance.Options.UseBackColor = True
        Me.lbl_echelle_detail.Appearance.Options.UseBorderColor = True
        Me.lbl_echelle_detail.Appearance.Options.UseFont = True
        Me.lbl_echelle_detail.Appearance.Options.UseForeColor = True
        Me.lbl_echelle_detail.Appearance.Options.UseImage = True
        Me.lbl_echelle_detail.Appearance.Options.UseTextOptions = True
        Me.lbl_echelle_detail.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lbl_echelle_detail.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lbl_echelle_detail.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lbl_echelle_detail.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.lbl_echelle_detail.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_echelle_detail.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.lbl_echelle_detail.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.lbl_echelle_detail.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Horizontal
        Me.lbl_echelle_detail.Location = New System.Drawing.Point(0, 0)
        Me.lbl_echelle_detail.Name = "lbl_echelle_detail"
        Me.lbl_echelle_detail.Size = New System.Drawing.Size(916, 38)
        Me.lbl_echelle_detail.TabIndex = 4
        Me.lbl_echelle_detail.Text = "Echelle non définie"
        'TabControlAffichage
        Me.TabControlAffichage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlAffichage.Location = New System.Drawing.Point(389, 0)
        Me.TabControlAffichage.Name = "TabControlAffichage"
        Me.TabControlAffichage.SelectedTabPage = Me.TabPageTri
        Me.TabControlAffichage.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[False]
        Me.TabControlAffichage.Size = New System.Drawing.Size(918, 636)
        Me.TabControlAffichage.TabIndex = 6
        Me.TabControlAffichage.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.TabPageTri, Me.TabPageListe})
        'TabPageTri
        Me.TabPageTri.Controls.Add(Me.PanelFill)
        Me.TabPageTri.Name = "TabPageTri"
        Me.TabPageTri.Size = New System.Drawing.Size(916, 634)
        Me.TabPageTri.Text = "Tri"
        'TabPageListe
        Me.TabPageListe.Controls.Add(Me.tree_Liste)
        Me.TabPageListe.Name = "TabPageListe"
        Me.TabPageListe.Size = New System.Drawing.Size(916, 634)
        Me.TabPageListe.Text = "Liste"
        'tree_Liste
        Me.tree_Liste.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.tree_liste_libelle, Me.tree_liste_localisation, Me.tree_liste_Qt, Me.tree_liste_surface, Me.tree_liste_perimetre})
        Me.tree_Liste.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tree_Liste.Location = New System.Drawing.Point(0, 0)
        Me.tree_Liste.Name = "tree_Liste"
        Me.tree_Liste.OptionsBehavior.EditorShowMode = DevExpress.XtraTreeList.TreeListEditorShowMode.MouseDown
        Me.tree_Liste.OptionsBehavior.PopulateServiceColumns = True
        Me.tree_Liste.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.tree_Liste.OptionsView.FocusRectStyle = DevExpress.XtraTreeList.DrawFocusRectStyle.None
        Me.tree_Liste.OptionsView.ShowHorzLines = False
        Me.tree_Liste.OptionsView.ShowIndicator = False
        Me.tree_Liste.OptionsView.ShowVertLines = False
        Me.tree_Liste.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.rep_liste_qt, Me.rep_liste_surface, Me.rep_liste_perimetre})
        Me.tree_Liste.RowHeight = 35
        Me.tree_Liste.ShowButtonMode = DevExpress.XtraTreeList.ShowButtonModeEnum.ShowForFocusedRow
        Me.tree_Liste.Size = New System.Drawing.Size(916, 634)
        Me.tree_Liste.TabIndex = 0
        Me.tree_Liste.TreeLevelWidth = 40
        'tree_liste_libelle
        Me.tree_liste_libelle.AppearanceHeader.Options.UseTextOptions = True
        Me.tree_liste_libelle.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tree_liste_libelle.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.tree_liste_libelle.Caption = "Description"
        Me.tree_liste_libelle.FieldName = "Libelle"
        Me.tree_liste_libelle.Name = "tree_liste_libelle"
        Me.tree_liste_libelle.OptionsColumn.AllowEdit = False
        Me.tree_liste_libelle.OptionsColumn.AllowFocus = False
        Me.tree_liste_libelle.Visible = True
        Me.tree_liste_libelle.VisibleIndex = 0
        Me.tree_liste_libelle.Width = 298
        'tree_liste_localisation
        Me.tree_liste_localisation.AppearanceHeader.Options.UseTextOptions = True
        Me.tree_liste_localisation.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tree_liste_localisation.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.tree_liste_localisation.Caption = "Localisation"
        Me.tree_liste_localisation.FieldName = "Localisation"
        Me.tree_liste_localisation.Name = "tree_liste_localisation"
        Me.tree_liste_localisation.OptionsColumn.AllowEdit = False
        Me.tree_liste_localisation.OptionsColumn.AllowFocus = False
        Me.tree_liste_localisation.Visible = True
        Me.tree_liste_localisation.VisibleIndex = 1
        Me.tree_liste_localisation.Width = 297
        'tree_liste_Qt
        Me.tree_liste_Qt.AppearanceHeader.Options.UseTextOptions = True
        Me.tree_liste_Qt.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tree_liste_Qt.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.tree_liste_Qt.Caption = "Quantité"
        Me.tree_liste_Qt.ColumnEdit = Me.rep_liste_qt
        Me.tree_liste_Qt.FieldName = "Qt"
        Me.tree_liste_Qt.Name = "tree_liste_Qt"
        Me.tree_liste_Qt.OptionsColumn.FixedWidth = True
        Me.tree_liste_Qt.Visible = True
        Me.tree_liste_Qt.VisibleIndex = 2
        Me.tree_liste_Qt.Width = 100
        'rep_liste_qt
        Me.rep_liste_qt.AutoHeight = False
        EditorButtonImageOptions13.Image = My.Resources.Resources.copylink_16
        EditorButtonImageOptions14.Image = My.Resources.Resources.M_doc_16_orange
        Me.rep_liste_qt.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "copier", -1, True, True, True, EditorButtonImageOptions13, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject49, SerializableAppearanceObject50, SerializableAppearanceObject51, SerializableAppearanceObject52, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "multidoc", -1, True, True, True, EditorButtonImageOptions14, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject53, SerializableAppearanceObject54, SerializableAppearanceObject55, SerializableAppearanceObject56, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.rep_liste_qt.Name = "rep_liste_qt"
        Me.rep_liste_qt.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        'tree_liste_surface
        Me.tree_liste_surface.AppearanceHeader.Options.UseTextOptions = True
        Me.tree_liste_surface.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tree_liste_surface.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.tree_liste_surface.Caption = "Surface (m²)"
        Me.tree_liste_surface.ColumnEdit = Me.rep_liste_surface
        Me.tree_liste_surface.FieldName = "Surface"
        Me.tree_liste_surface.Name = "tree_liste_surface"
        Me.tree_liste_surface.OptionsColumn.FixedWidth = True
        Me.tree_liste_surface.Visible = True
        Me.tree_liste_surface.VisibleIndex = 3
        Me.tree_liste_surface.Width = 100
        'rep_liste_surface
        Me.rep_liste_surface.AutoHeight = False
        EditorButtonImageOptions15.Image = My.Resources.Resources.copylink_16
        EditorButtonImageOptions16.Image = My.Resources.Resources.M_doc_16_orange
        Me.rep_liste_surface.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "copier", -1, True, True, True, EditorButtonImageOptions15, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject57, SerializableAppearanceObject58, SerializableAppearanceObject59, SerializableAppearanceObject60, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "multidoc", -1, True, True, True, EditorButtonImageOptions16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject61, SerializableAppearanceObject62, SerializableAppearanceObject63, SerializableAppearanceObject64, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.rep_liste_surface.Name = "rep_liste_surface"
        Me.rep_liste_surface.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        'tree_liste_perimetre
        Me.tree_liste_perimetre.AppearanceHeader.Options.UseTextOptions = True
        Me.tree_liste_perimetre.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tree_liste_perimetre.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.tree_liste_perimetre.Caption = "Périmètre (m)"
        Me.tree_liste_perimetre.ColumnEdit = Me.rep_liste_perimetre
        Me.tree_liste_perimetre.FieldName = "Perimetre"
        Me.tree_liste_perimetre.Name = "tree_liste_perimetre"
        Me.tree_liste_perimetre.OptionsColumn.FixedWidth = True
        Me.tree_liste_perimetre.Visible = True
        Me.tree_liste_perimetre.VisibleIndex = 4
        Me.tree_liste_perimetre.Width = 100
        'rep_liste_perimetre
        Me.rep_liste_perimetre.AutoHeight = False
        EditorButtonImageOptions17.Image = My.Resources.Resources.copylink_16
        EditorButtonImageOptions18.Image = My.Resources.Resources.M_doc_16_orange
        Me.rep_liste_perimetre.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "copier", -1, True, True, True, EditorButtonImageOptions17, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject65, SerializableAppearanceObject66, SerializableAppearanceObject67, SerializableAppearanceObject68, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "multidoc", -1, True, True, True, EditorButtonImageOptions18, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject69, SerializableAppearanceObject70, SerializableAppearanceObject71, SerializableAppearanceObject72, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.rep_liste_perimetre.Name = "rep_liste_perimetre"
        Me.rep_liste_perimetre.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        'RibbonControlGeneral
        Me.RibbonControlGeneral.ExpandCollapseItem.Id = 0
        Me.RibbonControlGeneral.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControlGeneral.ExpandCollapseItem, Me.RibbonControlGeneral.SearchEditItem, Me.bt_fermer, Me.bt_Mesures, Me.bt_Plans, Me.bt_calques, Me.bt_localisation, Me.txt_info, Me.bt_Imprimer, Me.bt_developper, Me.bt_niveau1, Me.bt_niveau2, Me.bt_niveau3, Me.bt_export_excel, Me.bt_afficher_tout, Me.bt_groupe, Me.bt_liste})
        Me.RibbonControlGeneral.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControlGeneral.MaxItemId = 19
        Me.RibbonControlGeneral.Name = "RibbonControlGeneral"
        Me.RibbonControlGeneral.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPagePrincipal})
        Me.RibbonControlGeneral.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.rep_Tri})
        Me.RibbonControlGeneral.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControlGeneral.ShowToolbarCustomizeItem = False
        Me.RibbonControlGeneral.Size = New System.Drawing.Size(1307, 146)
        Me.RibbonControlGeneral.StatusBar = Me.RibbonStatusBar1
        Me.RibbonControlGeneral.Toolbar.ShowCustomizeItem = False
        'bt_fermer
        Me.bt_fermer.Caption = "Fermer"
        Me.bt_fermer.Id = 1
        Me.bt_fermer.ImageOptions.Image = My.Resources.Resources.fermer_32
        Me.bt_fermer.ImageOptions.LargeImage = My.Resources.Resources.fermer_32
        Me.bt_fermer.LargeWidth = 70
        Me.bt_fermer.Name = "bt_fermer"
        ToolTipTitleItem1.ImageOptions.Image = My.Resources.Resources.fermer_32
        ToolTipTitleItem1.Text = "Fermer"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Fermer la fenêtre des quantités."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.bt_fermer.SuperTip = SuperToolTip1
        'bt_Mesures
        Me.bt_Mesures.Caption = "Mesures"
        Me.bt_Mesures.Id = 4
        Me.bt_Mesures.ImageOptions.LargeImage = My.Resources.Resources.distance
        Me.bt_Mesures.LargeWidth = 70
        Me.bt_Mesures.Name = "bt_Mesures"
        ToolTipTitleItem2.ImageOptions.Image = My.Resources.Resources.distance
        ToolTipTitleItem2.Text = "Par mesures"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Grouper l'affichage en fonction des mesures."
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.bt_Mesures.SuperTip = SuperToolTip2
        'bt_Plans
        Me.bt_Plans.Caption = "Plans"
        Me.bt_Plans.Id = 5
        Me.bt_Plans.ImageOptions.LargeImage = My.Resources.Resources.plan_32
        Me.bt_Plans.LargeWidth = 70
        Me.bt_Plans.Name = "bt_Plans"
        ToolTipTitleItem3.ImageOptions.Image = My.Resources.Resources.plan_32
        ToolTipTitleItem3.Text = "Par plans"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Grouper l'affichage en fonction des plans"
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.bt_Plans.SuperTip = SuperToolTip3
        'bt_calques
        Me.bt_calques.Caption = "Calques"
        Me.bt_calques.Id = 6
        Me.bt_calques.ImageOptions.LargeImage = My.Resources.Resources.calque_32
        Me.bt_calques.LargeWidth = 70
        Me.bt_calques.Name = "bt_calques"
        ToolTipTitleItem4.ImageOptions.Image = My.Resources.Resources.calque_32
        ToolTipTitleItem4.Text = "Par calques"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Grouper l'affichage en fonction des calques."
        SuperToolTip4.Items.Add(ToolTipTitleItem4)
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.bt_calques.SuperTip = SuperToolTip4
        'bt_localisation
        Me.bt_localisation.Caption = "Localisation"
        Me.bt_localisation.Id = 7
        Me.bt_localisation.ImageOptions.LargeImage = My.Resources.Resources.emplacement_32
        Me.bt_localisation.LargeWidth = 70
        Me.bt_localisation.Name = "bt_localisation"
        ToolTipTitleItem5.ImageOptions.Image = My.Resources.Resources.description_32
        ToolTipTitleItem5.Text = "Par description"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Grouper l'affichage en fonction des descriptions."
        SuperToolTip5.Items.Add(ToolTipTitleItem5)
        SuperToolTip5.Items.Add(ToolTipItem5)
        Me.bt_localisation.SuperTip = SuperToolTip5
        'txt_info
        Me.txt_info.Caption = "Tri par Mesures"
        Me.txt_info.Id = 8
        Me.txt_info.ImageOptions.Image = CType(resources.GetObject("txt_info.ImageOptions.Image"), System.Drawing.Image)
        Me.txt_info.ItemAppearance.Normal.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_info.ItemAppearance.Normal.Options.UseFont = True
        Me.txt_info.Name = "txt_info"
        Me.txt_info.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        'bt_Imprimer
        Me.bt_Imprimer.Caption = "Imprimer"
        Me.bt_Imprimer.Id = 10
        Me.bt_Imprimer.ImageOptions.LargeImage = My.Resources.Resources.print_32
        Me.bt_Imprimer.LargeWidth = 70
        Me.bt_Imprimer.Name = "bt_Imprimer"
        'bt_developper
        Me.bt_developper.ActAsDropDown = True
        Me.bt_developper.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bt_developper.Caption = "Développer"
        Me.bt_developper.DropDownControl = Me.PopupMenuDeveloper
        Me.bt_developper.Id = 11
        Me.bt_developper.ImageOptions.LargeImage = My.Resources.Resources.noeuds_32
        Me.bt_developper.LargeWidth = 70
        Me.bt_developper.Name = "bt_developper"
        'PopupMenuDeveloper
        Me.PopupMenuDeveloper.ItemLinks.Add(Me.bt_niveau1)
        Me.PopupMenuDeveloper.ItemLinks.Add(Me.bt_niveau2)
        Me.PopupMenuDeveloper.ItemLinks.Add(Me.bt_niveau3)
        Me.PopupMenuDeveloper.Name = "PopupMenuDeveloper"
        Me.PopupMenuDeveloper.Ribbon = Me.RibbonControlGeneral
        'bt_niveau1
        Me.bt_niveau1.Caption = "Niveau 1"
        Me.bt_niveau1.Id = 12
        Me.bt_niveau1.ImageOptions.Image = My.Resources.Resources.Niveaux_1_16
        Me.bt_niveau1.Name = "bt_niveau1"
        'bt_niveau2
        Me.bt_niveau2.Caption = "Niveau 2"
        Me.bt_niveau2.Id = 13
        Me.bt_niveau2.ImageOptions.Image = My.Resources.Resources.Niveaux_2_16
        Me.bt_niveau2.Name = "bt_niveau2"
        'bt_niveau3
        Me.bt_niveau3.Caption = "Niveau 3"
        Me.bt_niveau3.Id = 14
        Me.bt_niveau3.ImageOptions.Image = My.Resources.Resources.Niveaux_3_16
        Me.bt_niveau3.Name = "bt_niveau3"
        'bt_export_excel
        Me.bt_export_excel.Caption = "Exporter"
        Me.bt_export_excel.Id = 15
        Me.bt_export_excel.ImageOptions.LargeImage = My.Resources.Resources.excel_32
        Me.bt_export_excel.LargeWidth = 70
        Me.bt_export_excel.Name = "bt_export_excel"
        'bt_afficher_tout
        Me.bt_afficher_tout.Caption = "Afficher tous"
        Me.bt_afficher_tout.Id = 16
        Me.bt_afficher_tout.ImageOptions.LargeImage = My.Resources.Resources.infini_32
        Me.bt_afficher_tout.LargeWidth = 75
        Me.bt_afficher_tout.Name = "bt_afficher_tout"
        'bt_groupe
        Me.bt_groupe.Caption = "Groupe"
        Me.bt_groupe.Id = 17
        Me.bt_groupe.ImageOptions.LargeImage = My.Resources.Resources.detail_32
        Me.bt_groupe.LargeWidth = 70
        Me.bt_groupe.Name = "bt_groupe"
        'bt_liste
        Me.bt_liste.Caption = "Liste"
        Me.bt_liste.Id = 18
        Me.bt_liste.ImageOptions.LargeImage = My.Resources.Resources.liste_32
        Me.bt_liste.LargeWidth = 70
        Me.bt_liste.Name = "bt_liste"
        'RibbonPagePrincipal
        Me.RibbonPagePrincipal.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroupGeneral, Me.RibbonPageGroupAffichage, Me.RibbonPageGroupListe})
        Me.RibbonPagePrincipal.Name = "RibbonPagePrincipal"
        Me.RibbonPagePrincipal.Text = "Général"
        'RibbonPageGroupGeneral
        Me.RibbonPageGroupGeneral.ItemLinks.Add(Me.bt_fermer)
        Me.RibbonPageGroupGeneral.ItemLinks.Add(Me.bt_Mesures, True)
        Me.RibbonPageGroupGeneral.ItemLinks.Add(Me.bt_Plans)
        Me.RibbonPageGroupGeneral.ItemLinks.Add(Me.bt_calques)
        Me.RibbonPageGroupGeneral.ItemLinks.Add(Me.bt_localisation)
        Me.RibbonPageGroupGeneral.Name = "RibbonPageGroupGeneral"
        Me.RibbonPageGroupGeneral.ShowCaptionButton = False
        Me.RibbonPageGroupGeneral.Text = "Grouper"
        'RibbonPageGroupAffichage
        Me.RibbonPageGroupAffichage.ItemLinks.Add(Me.bt_groupe)
        Me.RibbonPageGroupAffichage.ItemLinks.Add(Me.bt_liste)
        Me.RibbonPageGroupAffichage.Name = "RibbonPageGroupAffichage"
        Me.RibbonPageGroupAffichage.ShowCaptionButton = False
        Me.RibbonPageGroupAffichage.Text = "Affichage"
        'RibbonPageGroupListe
        Me.RibbonPageGroupListe.ItemLinks.Add(Me.bt_afficher_tout)
        Me.RibbonPageGroupListe.ItemLinks.Add(Me.bt_Imprimer, True)
        Me.RibbonPageGroupListe.ItemLinks.Add(Me.bt_export_excel)
        Me.RibbonPageGroupListe.ItemLinks.Add(Me.bt_developper)
        Me.RibbonPageGroupListe.Name = "RibbonPageGroupListe"
        Me.RibbonPageGroupListe.ShowCaptionButton = False
        Me.RibbonPageGroupListe.Text = "Liste"
        'rep_Tri
        Me.rep_Tri.AutoHeight = False
        Me.rep_Tri.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.rep_Tri.Items.AddRange(New Object() {"Mesures", "Plans", "Calques"})
        Me.rep_Tri.Name = "rep_Tri"
        Me.rep_Tri.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        'RibbonStatusBar1
        Me.RibbonStatusBar1.ItemLinks.Add(Me.txt_info)
        Me.RibbonStatusBar1.Location = New System.Drawing.Point(0, 782)
        Me.RibbonStatusBar1.Name = "RibbonStatusBar1"
        Me.RibbonStatusBar1.Ribbon = Me.RibbonControlGeneral
        Me.RibbonStatusBar1.Size = New System.Drawing.Size(1307, 21)
        'RibbonPage2
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "RibbonPage2"
        'PanelGeneral
        Me.PanelGeneral.Controls.Add(Me.TabControlAffichage)
        Me.PanelGeneral.Controls.Add(Me.PanelLeft)
        Me.PanelGeneral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelGeneral.Location = New System.Drawing.Point(0, 146)
        Me.PanelGeneral.Name = "PanelGeneral"
        Me.PanelGeneral.Size = New System.Drawing.Size(1307, 636)
        Me.PanelGeneral.TabIndex = 2
        'frm_Mesures_Affaire
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1307, 803)
        Me.Controls.Add(Me.PanelGeneral)
        Me.Controls.Add(Me.RibbonStatusBar1)
        Me.Controls.Add(Me.RibbonControlGeneral)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frm_Mesures_Affaire"
        Me.Ribbon = Me.RibbonControlGeneral
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.StatusBar = Me.RibbonStatusBar1
        Me.Text = "Mes mesures"
        CType(Me.rep_Apercu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelLeft.ResumeLayout(False)
        CType(Me.GridControlPrincipal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TileView_Principal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelFill.ResumeLayout(False)
        Me.PanelMesure.ResumeLayout(False)
        Me.PanelContent.ResumeLayout(False)
        CType(Me.SplitContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContent.ResumeLayout(False)
        Me.PanelAnnexes.ResumeLayout(False)
        CType(Me.tree_Annexe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_tree_Apercu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_surface_annexe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_perimetre_annexe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_qt_annexe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelDetails.ResumeLayout(False)
        CType(Me.tree_Details, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_Apercu_Calques, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_qt_detail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_surface_detail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_Perimetre_detail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabControlAffichage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlAffichage.ResumeLayout(False)
        Me.TabPageTri.ResumeLayout(False)
        Me.TabPageListe.ResumeLayout(False)
        CType(Me.tree_Liste, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_liste_qt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_liste_surface, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_liste_perimetre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RibbonControlGeneral, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenuDeveloper, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_Tri, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelGeneral.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class

Imports DevExpress.XtraBars
Imports DevExpress.LookAndFeel

Partial Public Class frm_Principal
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Principal))
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim GalleryItemGroup1 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim GalleryItem1 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem2 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem3 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem4 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem5 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip11 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip12 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem12 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip13 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem13 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip14 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem14 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip15 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem15 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip16 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem16 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip17 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem22 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem17 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem23 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip18 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem24 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem18 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip19 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem25 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem19 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip20 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem26 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem20 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip21 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem27 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem21 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip22 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem28 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem22 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem29 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip23 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem30 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem23 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip24 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem31 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem24 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip25 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem32 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem25 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip26 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem33 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem26 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem34 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip27 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem35 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem27 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip28 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem36 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem28 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip29 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem37 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem29 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip30 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem38 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem30 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip31 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem39 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem31 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip32 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem40 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem32 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip33 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem41 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem33 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip34 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem42 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem34 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip35 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem43 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem35 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip36 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem44 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem36 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem45 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip37 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem46 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem37 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem47 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip38 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem48 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem38 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip39 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem49 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem39 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem10 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem50 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip40 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem51 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem40 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem52 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip41 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem53 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem41 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip42 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem54 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem42 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip43 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem55 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem43 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip44 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem56 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem44 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip45 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem57 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem45 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.g_RibbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.menu_Fichier = New DevExpress.XtraBars.Ribbon.BackstageViewControl()
        Me.BackstageViewClientControlAccueil = New DevExpress.XtraBars.Ribbon.BackstageViewClientControl()
        Me.g_Back_Accueil = New BeltaVio.Back_Accueil()
        Me.BackstageViewClientControlOuvrir = New DevExpress.XtraBars.Ribbon.BackstageViewClientControl()
        Me.g_back_Ouvrir = New BeltaVio.Back_Ouvrir()
        Me.back_view_Informations = New DevExpress.XtraBars.Ribbon.BackstageViewClientControl()
        Me.InformationsAffaireEnCours = New BeltaVio.InformationsAffaire()
        Me.BackstageViewTabItemAccueil = New DevExpress.XtraBars.Ribbon.BackstageViewTabItem()
        Me.BackstageViewTabItemOuvrir = New DevExpress.XtraBars.Ribbon.BackstageViewTabItem()
        Me.BackstageViewItemSeparator1 = New DevExpress.XtraBars.Ribbon.BackstageViewItemSeparator()
        Me.back_Tab_Informations = New DevExpress.XtraBars.Ribbon.BackstageViewTabItem()
        Me.back_bt_enregistrer = New DevExpress.XtraBars.Ribbon.BackstageViewButtonItem()
        Me.back_bt_enregistrer_sous = New DevExpress.XtraBars.Ribbon.BackstageViewButtonItem()
        Me.back_bt_fermer = New DevExpress.XtraBars.Ribbon.BackstageViewButtonItem()
        Me.BackstageViewItemSeparator2 = New DevExpress.XtraBars.Ribbon.BackstageViewItemSeparator()
        Me.back_bt_options = New DevExpress.XtraBars.Ribbon.BackstageViewButtonItem()
        Me.back_bt_quitter = New DevExpress.XtraBars.Ribbon.BackstageViewButtonItem()
        Me.bt_quitter = New DevExpress.XtraBars.BarButtonItem()
        Me.g_SRGBI = New DevExpress.XtraBars.SkinRibbonGalleryBarItem()
        Me.bt_aide_en_ligne = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_licence = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_souris = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_surface = New DevExpress.XtraBars.BarButtonItem()
        Me.popup_liste_surfaces = New DevExpress.XtraBars.PopupControlContainer(Me.components)
        Me.GridControl_ListeSurfaces = New DevExpress.XtraGrid.GridControl()
        Me.explorer_list_surf = New DevExpress.XtraGrid.Views.WinExplorer.WinExplorerView()
        Me.col_NomSurface = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_Miniature = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.bt_echelle = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_fermer_affaire = New DevExpress.XtraBars.BarButtonItem()
        Me.PopupMenuFermer = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bt_enregistrer = New DevExpress.XtraBars.BarButtonItem()
        Me.PopupMenuEnregistrer = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bt_save_as = New DevExpress.XtraBars.BarButtonItem()
        Me.rgbi_Disposition = New DevExpress.XtraBars.RibbonGalleryBarItem()
        Me.ImageCollection_DispositionPlans = New DevExpress.Utils.ImageCollection(Me.components)
        Me.bar_txt_version = New DevExpress.XtraBars.BarStaticItem()
        Me.lbl_action = New DevExpress.XtraBars.BarStaticItem()
        Me.lbl_Verr_Maj = New DevExpress.XtraBars.BarStaticItem()
        Me.lbl_Verr_Num = New DevExpress.XtraBars.BarStaticItem()
        Me.bt_fit_editzone_width = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_fit_editzone_height = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_editzone_cadrer = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_editzone_zoom = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_editzone_reduire = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_Ajouter_Plan = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_Perimetre = New DevExpress.XtraBars.BarButtonItem()
        Me.popup_liste_perimetre = New DevExpress.XtraBars.PopupControlContainer(Me.components)
        Me.GridControl_ListePerimetres = New DevExpress.XtraGrid.GridControl()
        Me.explorer_list_peri = New DevExpress.XtraGrid.Views.WinExplorer.WinExplorerView()
        Me.col_NomPerimetre = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_ApercuPerimetre = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.txt_InfoPage = New DevExpress.XtraBars.BarStaticItem()
        Me.txt_enregistrement_en_cours = New DevExpress.XtraBars.BarStaticItem()
        Me.pe_image_wait = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemPictureEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.txt_outils_selectionne = New DevExpress.XtraBars.BarStaticItem()
        Me.pe_img_tool = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemPictureEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.bt_distance = New DevExpress.XtraBars.BarButtonItem()
        Me.popup_liste_distances = New DevExpress.XtraBars.PopupControlContainer(Me.components)
        Me.GridControl_ListeDistances = New DevExpress.XtraGrid.GridControl()
        Me.explorer_list_dist = New DevExpress.XtraGrid.Views.WinExplorer.WinExplorerView()
        Me.col_Nom = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_Apercu = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.bt_Exclure_plan = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_ModifierPlan = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_group_echelle = New DevExpress.XtraBars.BarButtonItem()
        Me.PopupMenuEchelle = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bt_indiquer_echelle = New DevExpress.XtraBars.BarButtonItem()
        Me.barEdit_Precision = New DevExpress.XtraBars.BarEditItem()
        Me.rep_Precision = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.bt_Group_Coller = New DevExpress.XtraBars.BarButtonItem()
        Me.PopupMenuColler = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bt_Coller_Special = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_Couper = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_Copier = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_Supprimer_Selection = New DevExpress.XtraBars.BarButtonItem()
        Me.txt_time_to_live = New DevExpress.XtraBars.BarStaticItem()
        Me.bt_Rotate_Droite = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_Rotate_Gauche = New DevExpress.XtraBars.BarButtonItem()
        Me.BarEditLuminosite = New DevExpress.XtraBars.BarEditItem()
        Me.rep_LuminositeTrackBar = New DevExpress.XtraEditors.Repository.RepositoryItemZoomTrackBar()
        Me.BarEditZoom = New DevExpress.XtraBars.BarEditItem()
        Me.rep_ZoomTrackBar = New DevExpress.XtraEditors.Repository.RepositoryItemZoomTrackBar()
        Me.bt_test = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_multidoc = New DevExpress.XtraBars.BarButtonItem()
        Me.pop_up_multidoc = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.barHeaderSurface = New DevExpress.XtraBars.BarHeaderItem()
        Me.bt_multidoc_surface = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_multidoc_detailSurface = New DevExpress.XtraBars.BarButtonItem()
        Me.barHeaderPerimetre = New DevExpress.XtraBars.BarHeaderItem()
        Me.bt_multidoc_perimetre = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_multidoc_detailPerimetre = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_copier_quantites = New DevExpress.XtraBars.BarButtonItem()
        Me.pop_up_copier = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bt_copy_surface = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_copy_detailSurface = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_copy_perimetre = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_copy_detailPerimetre = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_proprietes_plan = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_nous_contacter = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_open_m12 = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_options = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_UnDO = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_ReDO = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_mesures = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_Compteur = New DevExpress.XtraBars.BarButtonItem()
        Me.popup_liste_Compteurs = New DevExpress.XtraBars.PopupControlContainer(Me.components)
        Me.GridControl_Liste_Compteurs = New DevExpress.XtraGrid.GridControl()
        Me.explorer_list_compteurs = New DevExpress.XtraGrid.Views.WinExplorer.WinExplorerView()
        Me.col_cpt_nom = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_cpt_apercu = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.bt_CopierPlanEnCours = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_arbre_niveau = New DevExpress.XtraBars.BarButtonItem()
        Me.PopupMenuNiveaux = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bt_reduire_calques = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_reduire_mesures = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_reduire_detail = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_niveau_calques = New DevExpress.XtraBars.BarButtonItem()
        Me.PopupMenuCalques = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bt_ajouter_calque = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_afficher_tout_calque = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_masquer_calques = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_refresh = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_show_findpanel_arbre = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_print_arbre = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageCategoryWorkSpace = New DevExpress.XtraBars.Ribbon.RibbonPageCategory()
        Me.RibbonPageEsquisse = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroupAffaire = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroupPressePapier = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroupQuantites = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroupOutilsDessin = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroupArbre = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroupAffichageZoneEdition = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageAffaire = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroupPlans = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroupDisposition = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageOutils = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroupOutils = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroupAide = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroupAutres = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroupTheme = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar1 = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.g_DefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.g_Accueil = New BeltaVio.Accueil()
        Me.PanelContainer = New System.Windows.Forms.Panel()
        Me.ImageCollection_Actions = New DevExpress.Utils.ImageCollection(Me.components)
        Me.PanelProgress = New System.Windows.Forms.Panel()
        Me.ProgressBarGeneral = New DevExpress.XtraEditors.ProgressBarControl()
        Me.lbl_action_progress = New DevExpress.XtraEditors.LabelControl()
        CType(Me.g_RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.menu_Fichier, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.menu_Fichier.SuspendLayout()
        Me.BackstageViewClientControlAccueil.SuspendLayout()
        Me.BackstageViewClientControlOuvrir.SuspendLayout()
        Me.back_view_Informations.SuspendLayout()
        CType(Me.popup_liste_surfaces, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popup_liste_surfaces.SuspendLayout()
        CType(Me.GridControl_ListeSurfaces, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.explorer_list_surf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenuFermer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenuEnregistrer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection_DispositionPlans, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popup_liste_perimetre, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popup_liste_perimetre.SuspendLayout()
        CType(Me.GridControl_ListePerimetres, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.explorer_list_peri, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPictureEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPictureEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popup_liste_distances, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popup_liste_distances.SuspendLayout()
        CType(Me.GridControl_ListeDistances, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.explorer_list_dist, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenuEchelle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_Precision, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenuColler, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_LuminositeTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_ZoomTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pop_up_multidoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pop_up_copier, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popup_liste_Compteurs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popup_liste_Compteurs.SuspendLayout()
        CType(Me.GridControl_Liste_Compteurs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.explorer_list_compteurs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenuNiveaux, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenuCalques, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContainer.SuspendLayout()
        CType(Me.ImageCollection_Actions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelProgress.SuspendLayout()
        CType(Me.ProgressBarGeneral.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'g_RibbonControl
        Me.g_RibbonControl.ApplicationButtonDropDownControl = Me.menu_Fichier
        Me.g_RibbonControl.ApplicationButtonText = "     Fichier    "
        Me.g_RibbonControl.ExpandCollapseItem.Id = 0
        Me.g_RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.g_RibbonControl.ExpandCollapseItem, Me.g_RibbonControl.SearchEditItem, Me.bt_quitter, Me.g_SRGBI, Me.bt_aide_en_ligne, Me.bt_licence, Me.bt_souris, Me.bt_surface, Me.bt_echelle, Me.bt_fermer_affaire, Me.bt_enregistrer, Me.rgbi_Disposition, Me.bt_save_as, Me.bar_txt_version, Me.lbl_action, Me.lbl_Verr_Maj, Me.lbl_Verr_Num, Me.bt_fit_editzone_width, Me.bt_fit_editzone_height, Me.bt_editzone_cadrer, Me.bt_editzone_zoom, Me.bt_editzone_reduire, Me.bt_Ajouter_Plan, Me.bt_Perimetre, Me.txt_InfoPage, Me.txt_enregistrement_en_cours, Me.pe_image_wait, Me.txt_outils_selectionne, Me.pe_img_tool, Me.bt_distance, Me.bt_Exclure_plan, Me.bt_ModifierPlan, Me.bt_group_echelle, Me.bt_indiquer_echelle, Me.bt_Group_Coller, Me.bt_Couper, Me.bt_Copier, Me.bt_Supprimer_Selection, Me.bt_Coller_Special, Me.barEdit_Precision, Me.txt_time_to_live, Me.bt_Rotate_Droite, Me.bt_Rotate_Gauche, Me.BarEditLuminosite, Me.BarEditZoom, Me.bt_test, Me.bt_multidoc, Me.bt_copier_quantites, Me.barHeaderSurface, Me.barHeaderPerimetre, Me.bt_multidoc_detailSurface, Me.bt_multidoc_perimetre, Me.bt_multidoc_surface, Me.bt_multidoc_detailPerimetre, Me.bt_copy_surface, Me.bt_copy_detailSurface, Me.bt_copy_perimetre, Me.bt_copy_detailPerimetre, Me.bt_proprietes_plan, Me.bt_nous_contacter, Me.bt_open_m12, Me.bt_options, Me.bt_UnDO, Me.bt_ReDO, Me.bt_mesures, Me.bt_Compteur, Me.bt_CopierPlanEnCours, Me.bt_arbre_niveau, Me.bt_niveau_calques, Me.bt_reduire_calques, Me.bt_reduire_mesures, Me.bt_reduire_detail, Me.bt_ajouter_calque, Me.bt_afficher_tout_calque, Me.bt_masquer_calques, Me.bt_refresh, Me.bt_show_findpanel_arbre, Me.bt_print_arbre})
        Me.g_RibbonControl.Location = New System.Drawing.Point(0, 0)
        Me.g_RibbonControl.MaxItemId = 90
        Me.g_RibbonControl.Name = "g_RibbonControl"
        Me.g_RibbonControl.PageCategories.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageCategory() {Me.RibbonPageCategoryWorkSpace})
        Me.g_RibbonControl.PageHeaderMinWidth = 80
        Me.g_RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPageOutils})
        Me.g_RibbonControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemPictureEdit1, Me.RepositoryItemPictureEdit2, Me.rep_Precision, Me.rep_ZoomTrackBar, Me.rep_LuminositeTrackBar})
        Me.g_RibbonControl.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2010
        Me.g_RibbonControl.Size = New System.Drawing.Size(1446, 157)
        Me.g_RibbonControl.StatusBar = Me.RibbonStatusBar1
        'menu_Fichier
        Me.menu_Fichier.Appearance.BackColor = System.Drawing.SystemColors.Control
        Me.menu_Fichier.Appearance.Options.UseBackColor = True
        Me.menu_Fichier.Controls.Add(Me.BackstageViewClientControlAccueil)
        Me.menu_Fichier.Controls.Add(Me.BackstageViewClientControlOuvrir)
        Me.menu_Fichier.Controls.Add(Me.back_view_Informations)
        Me.menu_Fichier.Items.Add(Me.BackstageViewTabItemAccueil)
        Me.menu_Fichier.Items.Add(Me.BackstageViewTabItemOuvrir)
        Me.menu_Fichier.Items.Add(Me.BackstageViewItemSeparator1)
        Me.menu_Fichier.Items.Add(Me.back_Tab_Informations)
        Me.menu_Fichier.Items.Add(Me.back_bt_enregistrer)
        Me.menu_Fichier.Items.Add(Me.back_bt_enregistrer_sous)
        Me.menu_Fichier.Items.Add(Me.back_bt_fermer)
        Me.menu_Fichier.Items.Add(Me.BackstageViewItemSeparator2)
        Me.menu_Fichier.Items.Add(Me.back_bt_options)
        Me.menu_Fichier.Items.Add(Me.back_bt_quitter)
        Me.menu_Fichier.Location = New System.Drawing.Point(180, 13)
        Me.menu_Fichier.Name = "menu_Fichier"
        Me.menu_Fichier.OwnerControl = Me.g_RibbonControl
        Me.menu_Fichier.SelectedTab = Me.BackstageViewTabItemAccueil
        Me.menu_Fichier.SelectedTabIndex = 0
        Me.menu_Fichier.Size = New System.Drawing.Size(873, 632)
        Me.menu_Fichier.Style = DevExpress.XtraBars.Ribbon.BackstageViewStyle.Office2013
        Me.menu_Fichier.TabIndex = 2
        'BackstageViewClientControlAccueil
        Me.BackstageViewClientControlAccueil.Controls.Add(Me.g_Back_Accueil)
        Me.BackstageViewClientControlAccueil.Location = New System.Drawing.Point(210, 63)
        Me.BackstageViewClientControlAccueil.Name = "BackstageViewClientControlAccueil"
        Me.BackstageViewClientControlAccueil.Size = New System.Drawing.Size(662, 568)
        Me.BackstageViewClientControlAccueil.TabIndex = 1
        'g_Back_Accueil
        Me.g_Back_Accueil.Dock = System.Windows.Forms.DockStyle.Fill
        Me.g_Back_Accueil.Location = New System.Drawing.Point(0, 0)
        Me.g_Back_Accueil.Name = "g_Back_Accueil"
        Me.g_Back_Accueil.Size = New System.Drawing.Size(662, 568)
        Me.g_Back_Accueil.TabIndex = 0
        'BackstageViewClientControlOuvrir
        Me.BackstageViewClientControlOuvrir.Controls.Add(Me.g_back_Ouvrir)
        Me.BackstageViewClientControlOuvrir.Location = New System.Drawing.Point(210, 62)
        Me.BackstageViewClientControlOuvrir.Name = "BackstageViewClientControlOuvrir"
        Me.BackstageViewClientControlOuvrir.Size = New System.Drawing.Size(663, 570)
        Me.BackstageViewClientControlOuvrir.TabIndex = 2
        'g_back_Ouvrir
        Me.g_back_Ouvrir.Dock = System.Windows.Forms.DockStyle.Fill
        Me.g_back_Ouvrir.Location = New System.Drawing.Point(0, 0)
        Me.g_back_Ouvrir.Name = "g_back_Ouvrir"
        Me.g_back_Ouvrir.Size = New System.Drawing.Size(663, 570)
        Me.g_back_Ouvrir.TabIndex = 0
        'back_view_Informations
        Me.back_view_Informations.Controls.Add(Me.InformationsAffaireEnCours)
        Me.back_view_Informations.Location = New System.Drawing.Point(210, 62)
        Me.back_view_Informations.Name = "back_view_Informations"
        Me.back_view_Informations.Size = New System.Drawing.Size(663, 570)
        Me.back_view_Informations.TabIndex = 3
        'InformationsAffaireEnCours
        Me.InformationsAffaireEnCours.Affaire = Nothing
        Me.InformationsAffaireEnCours.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InformationsAffaireEnCours.Location = New System.Drawing.Point(0, 0)
        Me.InformationsAffaireEnCours.Name = "InformationsAffaireEnCours"
        Me.InformationsAffaireEnCours.Size = New System.Drawing.Size(663, 570)
        Me.InformationsAffaireEnCours.TabIndex = 0
        'BackstageViewTabItemAccueil
        Me.BackstageViewTabItemAccueil.Caption = "Accueil"
        Me.BackstageViewTabItemAccueil.ContentControl = Me.BackstageViewClientControlAccueil
        Me.BackstageViewTabItemAccueil.ImageOptions.ItemNormal.Image = My.Resources.Resources.accueil_16
        Me.BackstageViewTabItemAccueil.Name = "BackstageViewTabItemAccueil"
        Me.BackstageViewTabItemAccueil.Selected = True
        'BackstageViewTabItemOuvrir
        Me.BackstageViewTabItemOuvrir.Caption = "Ouvrir"
        Me.BackstageViewTabItemOuvrir.ContentControl = Me.BackstageViewClientControlOuvrir
        Me.BackstageViewTabItemOuvrir.ImageOptions.ItemNormal.Image = My.Resources.Resources.voir_le_fichier_16
        Me.BackstageViewTabItemOuvrir.Name = "BackstageViewTabItemOuvrir"
        'BackstageViewItemSeparator1
        Me.BackstageViewItemSeparator1.Name = "BackstageViewItemSeparator1"
        'back_Tab_Informations
        Me.back_Tab_Informations.Caption = "        Informations"
        Me.back_Tab_Informations.ContentControl = Me.back_view_Informations
        Me.back_Tab_Informations.Name = "back_Tab_Informations"
        'back_bt_enregistrer
        Me.back_bt_enregistrer.Caption = "        Enregistrer"
        Me.back_bt_enregistrer.Name = "back_bt_enregistrer"
        'back_bt_enregistrer_sous
        Me.back_bt_enregistrer_sous.Caption = "        Enregistrer Sous"
        Me.back_bt_enregistrer_sous.Name = "back_bt_enregistrer_sous"
        'back_bt_fermer
        Me.back_bt_fermer.Caption = "        Fermer l'affaire en cours"
        Me.back_bt_fermer.Enabled = False
        Me.back_bt_fermer.Name = "back_bt_fermer"
        'BackstageViewItemSeparator2
        Me.BackstageViewItemSeparator2.Name = "BackstageViewItemSeparator2"
        'back_bt_options
        Me.back_bt_options.Caption = "Options"
        Me.back_bt_options.Name = "back_bt_options"
        'back_bt_quitter
        Me.back_bt_quitter.Caption = "Quitter"
        Me.back_bt_quitter.Name = "back_bt_quitter"
        'bt_quitter
        Me.bt_quitter.Caption = "Quitter"
        Me.bt_quitter.Id = 1
        Me.bt_quitter.ImageOptions.LargeImage = My.Resources.Resources.deconnexion_32
        Me.bt_quitter.LargeWidth = 70
        Me.bt_quitter.Name = "bt_quitter"
        ToolTipTitleItem1.ImageOptions.Image = My.Resources.Resources.deconnexion_32
        ToolTipTitleItem1.Text = "Quitter"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Quitter l'application Quantiplan."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.bt_quitter.SuperTip = SuperToolTip1
        'g_SRGBI
        Me.g_SRGBI.Caption = "SkinRibbonGalleryBarItem1"
        Me.g_SRGBI.Id = 2
        Me.g_SRGBI.Name = "g_SRGBI"
        'bt_aide_en_ligne
        Me.bt_aide_en_ligne.Caption = "Assistance en ligne"
        Me.bt_aide_en_ligne.Id = 3
        Me.bt_aide_en_ligne.ImageOptions.LargeImage = My.Resources.Resources.casque_à_écouteurs_32
        Me.bt_aide_en_ligne.Name = "bt_aide_en_ligne"
        ToolTipTitleItem2.ImageOptions.Image = My.Resources.Resources.user_headset_48
        ToolTipTitleItem2.Text = "Assistance en ligne"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Cliquez ici pour pour qu'un opérateur de la société Talsavan prenne le contrôle à d" &
    "istance de votre ordinateur."
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.bt_aide_en_ligne.SuperTip = SuperToolTip2
        'bt_licence
        Me.bt_licence.Caption = "Licence TALSAVAN"
        Me.bt_licence.Id = 4
        Me.bt_licence.ImageOptions.LargeImage = CType(resources.GetObject("bt_licence.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_licence.LargeWidth = 70
        Me.bt_licence.Name = "bt_licence"
        ToolTipTitleItem3.ImageOptions.Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        ToolTipTitleItem3.Text = "Outils Licence"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Cliquez ici pour consulter et modifier votre licence Quantiplan."
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.bt_licence.SuperTip = SuperToolTip3
        'bt_souris
        Me.bt_souris.Caption = "Souris"
        Me.bt_souris.Id = 7
        Me.bt_souris.ImageOptions.Image = My.Resources.Resources.mouse_pointer
        Me.bt_souris.ImageOptions.LargeImage = My.Resources.Resources.mouse_pointer
        Me.bt_souris.LargeWidth = 60
        Me.bt_souris.Name = "bt_souris"
        ToolTipTitleItem4.ImageOptions.Image = My.Resources.Resources.mouse_pointer
        ToolTipTitleItem4.Text = "Souris"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Sélectionner l'outils Souris."
        SuperToolTip4.Items.Add(ToolTipTitleItem4)
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.bt_souris.SuperTip = SuperToolTip4
        'bt_surface
        Me.bt_surface.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bt_surface.Caption = "Surface"
        Me.bt_surface.DropDownControl = Me.popup_liste_surfaces
        Me.bt_surface.Id = 8
        Me.bt_surface.ImageOptions.Image = My.Resources.Resources._4
        Me.bt_surface.ImageOptions.LargeImage = My.Resources.Resources._4
        Me.bt_surface.LargeWidth = 60
        Me.bt_surface.Name = "bt_surface"
        ToolTipTitleItem5.ImageOptions.Image = My.Resources.Resources._4
        ToolTipTitleItem5.Text = "Surface "
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Sélectionner l'outils Surface."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Créer une nouvelle Surface pour l'affaire."
        SuperToolTip5.Items.Add(ToolTipTitleItem5)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip5.Items.Add(ToolTipTitleItem6)
        Me.bt_surface.SuperTip = SuperToolTip5
        'popup_liste_surfaces
        Me.popup_liste_surfaces.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.popup_liste_surfaces.Controls.Add(Me.GridControl_ListeSurfaces)
        Me.popup_liste_surfaces.Location = New System.Drawing.Point(477, 170)
        Me.popup_liste_surfaces.Name = "popup_liste_surfaces"
        Me.popup_liste_surfaces.Ribbon = Me.g_RibbonControl
        Me.popup_liste_surfaces.ShowCloseButton = True
        Me.popup_liste_surfaces.ShowSizeGrip = True
        Me.popup_liste_surfaces.Size = New System.Drawing.Size(416, 291)
        Me.popup_liste_surfaces.TabIndex = 11
        Me.popup_liste_surfaces.Visible = False
        'GridControl_ListeSurfaces
        Me.GridControl_ListeSurfaces.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_ListeSurfaces.Location = New System.Drawing.Point(0, 0)
        Me.GridControl_ListeSurfaces.MainView = Me.explorer_list_surf
        Me.GridControl_ListeSurfaces.MenuManager = Me.g_RibbonControl
        Me.GridControl_ListeSurfaces.Name = "GridControl_ListeSurfaces"
        Me.GridControl_ListeSurfaces.Size = New System.Drawing.Size(416, 291)
        Me.GridControl_ListeSurfaces.TabIndex = 0
        Me.GridControl_ListeSurfaces.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.explorer_list_surf})
        'explorer_list_surf
        Me.explorer_list_surf.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.col_NomSurface, Me.col_Miniature})
        Me.explorer_list_surf.ColumnSet.LargeImageColumn = Me.col_Miniature
        Me.explorer_list_surf.ColumnSet.TextColumn = Me.col_NomSurface
        Me.explorer_list_surf.GridControl = Me.GridControl_ListeSurfaces
        Me.explorer_list_surf.Name = "explorer_list_surf"
        Me.explorer_list_surf.OptionsFind.AlwaysVisible = True
        Me.explorer_list_surf.OptionsImageLoad.AsyncLoad = True
        Me.explorer_list_surf.OptionsView.Style = DevExpress.XtraGrid.Views.WinExplorer.WinExplorerViewStyle.Large
        'col_NomSurface
        Me.col_NomSurface.Caption = "Nom"
        Me.col_NomSurface.FieldName = "Nom"
        Me.col_NomSurface.Name = "col_NomSurface"
        Me.col_NomSurface.Visible = True
        Me.col_NomSurface.VisibleIndex = 0
        'col_Miniature
        Me.col_Miniature.Caption = "Miniature"
        Me.col_Miniature.FieldName = "ApercuSurface"
        Me.col_Miniature.Name = "col_Miniature"
        Me.col_Miniature.Visible = True
        Me.col_Miniature.VisibleIndex = 1
        'bt_echelle
        Me.bt_echelle.Caption = "Mesurer l'échelle sur le plan"
        Me.bt_echelle.Id = 9
        Me.bt_echelle.ImageOptions.Image = My.Resources.Resources.vector_line_16
        Me.bt_echelle.ImageOptions.LargeImage = My.Resources.Resources._3
        Me.bt_echelle.Name = "bt_echelle"
        ToolTipTitleItem7.ImageOptions.Image = My.Resources.Resources._3
        ToolTipTitleItem7.Text = "Echelle"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Cliquer pour sélectionner l'échelle."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = " "
        SuperToolTip6.Items.Add(ToolTipTitleItem7)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip6.Items.Add(ToolTipTitleItem8)
        Me.bt_echelle.SuperTip = SuperToolTip6
        'bt_fermer_affaire
        Me.bt_fermer_affaire.Caption = "Fermer"
        Me.bt_fermer_affaire.DropDownControl = Me.PopupMenuFermer
        Me.bt_fermer_affaire.Id = 10
        Me.bt_fermer_affaire.ImageOptions.Image = My.Resources.Resources.fermer_16
        Me.bt_fermer_affaire.ImageOptions.LargeImage = My.Resources.Resources.fermer_32
        Me.bt_fermer_affaire.LargeWidth = 65
        Me.bt_fermer_affaire.Name = "bt_fermer_affaire"
        ToolTipTitleItem9.ImageOptions.Image = My.Resources.Resources.fermer_32
        ToolTipTitleItem9.Text = "Fermer (Ctrl + Q)"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Fermer l'affaire en cours."
        SuperToolTip7.Items.Add(ToolTipTitleItem9)
        SuperToolTip7.Items.Add(ToolTipItem7)
        Me.bt_fermer_affaire.SuperTip = SuperToolTip7
        'PopupMenuFermer
        Me.PopupMenuFermer.Name = "PopupMenuFermer"
        Me.PopupMenuFermer.Ribbon = Me.g_RibbonControl
        'bt_enregistrer
        Me.bt_enregistrer.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bt_enregistrer.Caption = "Enregistrer"
        Me.bt_enregistrer.DropDownControl = Me.PopupMenuEnregistrer
        Me.bt_enregistrer.Id = 11
        Me.bt_enregistrer.ImageOptions.Image = My.Resources.Resources.sauvegarder_16
        Me.bt_enregistrer.ImageOptions.LargeImage = My.Resources.Resources.sauvegarder_32
        Me.bt_enregistrer.LargeWidth = 70
        Me.bt_enregistrer.Name = "bt_enregistrer"
        ToolTipTitleItem10.ImageOptions.Image = My.Resources.Resources.sauvegarder_32
        ToolTipTitleItem10.Text = "Enregister (Ctrl + S)"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Enregistrer les modifications apportées à l'affaire."
        SuperToolTip8.Items.Add(ToolTipTitleItem10)
        SuperToolTip8.Items.Add(ToolTipItem8)
        Me.bt_enregistrer.SuperTip = SuperToolTip8
        'PopupMenuEnregistrer
        Me.PopupMenuEnregistrer.ItemLinks.Add(Me.bt_save_as)
        Me.PopupMenuEnregistrer.Name = "PopupMenuEnregistrer"
        Me.PopupMenuEnregistrer.Ribbon = Me.g_RibbonControl
        'bt_save_as
        Me.bt_save_as.Caption = "Enregistrer sous"
        Me.bt_save_as.Id = 20
        Me.bt_save_as.ImageOptions.Image = My.Resources.Resources.enregistrer_sous_16
        Me.bt_save_as.ImageOptions.LargeImage = CType(resources.GetObject("bt_save_as.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_save_as.Name = "bt_save_as"
        ToolTipTitleItem11.ImageOptions.Image = My.Resources.Resources.save_as_32
        ToolTipTitleItem11.Text = "Enregistrer sous"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Cliquer ici pour enregistrer l'esquisse à l'emplacement indiqué"
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Enregistrer l'esquisse à un nouvel emplacement"
        SuperToolTip9.Items.Add(ToolTipTitleItem11)
        SuperToolTip9.Items.Add(ToolTipItem9)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip9.Items.Add(ToolTipTitleItem12)
        Me.bt_save_as.SuperTip = SuperToolTip9
        'rgbi_Disposition
        Me.rgbi_Disposition.Caption = "Disposition des plans"
        Me.rgbi_Disposition.Gallery.CheckDrawMode = DevExpress.XtraBars.Ribbon.Gallery.CheckDrawMode.Glyph
        Me.rgbi_Disposition.Gallery.ColumnCount = 2
        GalleryItemGroup1.Caption = "Group1"
        GalleryItem1.Caption = "Très Grandes Icônes"
        GalleryItem1.Checked = True
        GalleryItem1.ImageOptions.HoverImageIndex = 0
        GalleryItem1.ImageOptions.ImageIndex = 0
        GalleryItem2.AppearanceCaption.Normal.Options.UseTextOptions = True
        GalleryItem2.AppearanceCaption.Normal.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        GalleryItem2.AppearanceCaption.Normal.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        GalleryItem2.Caption = "Grandes Icônes"
        GalleryItem2.ImageOptions.HoverImageIndex = 2
        GalleryItem2.ImageOptions.ImageIndex = 2
        GalleryItem3.AppearanceCaption.Normal.Options.UseTextOptions = True
        GalleryItem3.AppearanceCaption.Normal.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        GalleryItem3.AppearanceCaption.Normal.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        GalleryItem3.Caption = "Moyennes Icônes"
        GalleryItem3.ImageOptions.HoverImageIndex = 3
        GalleryItem3.ImageOptions.ImageIndex = 3
        GalleryItem4.AppearanceCaption.Normal.Options.UseTextOptions = True
        GalleryItem4.AppearanceCaption.Normal.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        GalleryItem4.AppearanceCaption.Normal.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        GalleryItem4.Caption = "Petites Icônes"
        GalleryItem4.ImageOptions.HoverImageIndex = 4
        GalleryItem4.ImageOptions.ImageIndex = 4
        GalleryItem5.AppearanceCaption.Normal.Options.UseTextOptions = True
        GalleryItem5.AppearanceCaption.Normal.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        GalleryItem5.AppearanceCaption.Normal.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        GalleryItem5.Caption = "Détails"
        GalleryItem5.ImageOptions.HoverImageIndex = 1
        GalleryItem5.ImageOptions.ImageIndex = 1
        GalleryItemGroup1.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {GalleryItem1, GalleryItem2, GalleryItem3, GalleryItem4, GalleryItem5})
        Me.rgbi_Disposition.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup1})
        Me.rgbi_Disposition.Gallery.Images = Me.ImageCollection_DispositionPlans
        Me.rgbi_Disposition.Gallery.ItemCheckMode = DevExpress.XtraBars.Ribbon.Gallery.ItemCheckMode.SingleRadio
        Me.rgbi_Disposition.Gallery.ItemImageLocation = DevExpress.Utils.Locations.Left
        Me.rgbi_Disposition.Gallery.ShowItemText = True
        Me.rgbi_Disposition.Id = 12
        Me.rgbi_Disposition.Name = "rgbi_Disposition"
        Me.rgbi_Disposition.ShowItemShortcut = DevExpress.Utils.DefaultBoolean.[True]
        'ImageCollection_DispositionPlans
        Me.ImageCollection_DispositionPlans.ImageStream = CType(resources.GetObject("ImageCollection_DispositionPlans.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection_DispositionPlans.Images.SetKeyName(0, "picturebox_32x32.png")
        Me.ImageCollection_DispositionPlans.Images.SetKeyName(1, "chartsshowlegend_32x32.png")
        Me.ImageCollection_DispositionPlans.Images.SetKeyName(2, "image_32x32.png")
        Me.ImageCollection_DispositionPlans.Images.SetKeyName(3, "tablelayout_32x32.png")
        Me.ImageCollection_DispositionPlans.Images.SetKeyName(4, "stackedlayout_16x16.png")
        'bar_txt_version
        Me.bar_txt_version.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.bar_txt_version.Id = 21
        Me.bar_txt_version.ImageOptions.Image = My.Resources.Resources.medal
        Me.bar_txt_version.ItemAppearance.Normal.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.bar_txt_version.ItemAppearance.Normal.Options.UseFont = True
        Me.bar_txt_version.Name = "bar_txt_version"
        Me.bar_txt_version.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        'lbl_action
        Me.lbl_action.Caption = "Action"
        Me.lbl_action.Id = 22
        Me.lbl_action.ItemAppearance.Normal.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.lbl_action.ItemAppearance.Normal.Options.UseFont = True
        Me.lbl_action.Name = "lbl_action"
        Me.lbl_action.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        'lbl_Verr_Maj
        Me.lbl_Verr_Maj.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.lbl_Verr_Maj.Caption = "Verr. maj."
        Me.lbl_Verr_Maj.Id = 23
        Me.lbl_Verr_Maj.ImageOptions.Image = My.Resources.Resources.lock_32
        Me.lbl_Verr_Maj.ItemAppearance.Normal.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.lbl_Verr_Maj.ItemAppearance.Normal.Options.UseFont = True
        Me.lbl_Verr_Maj.Name = "lbl_Verr_Maj"
        Me.lbl_Verr_Maj.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        'lbl_Verr_Num
        Me.lbl_Verr_Num.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.lbl_Verr_Num.Caption = "Verr. num."
        Me.lbl_Verr_Num.Id = 24
        Me.lbl_Verr_Num.ImageOptions.Image = My.Resources.Resources.keyboard_key_2_24
        Me.lbl_Verr_Num.ItemAppearance.Normal.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.lbl_Verr_Num.ItemAppearance.Normal.Options.UseFont = True
        Me.lbl_Verr_Num.Name = "lbl_Verr_Num"
        Me.lbl_Verr_Num.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        'bt_fit_editzone_width
        Me.bt_fit_editzone_width.Caption = "Ajustement Largeur"
        Me.bt_fit_editzone_width.Id = 26
        Me.bt_fit_editzone_width.ImageOptions.Image = My.Resources.Resources.document_width_32
        Me.bt_fit_editzone_width.ImageOptions.LargeImage = My.Resources.Resources.document_width_32
        Me.bt_fit_editzone_width.Name = "bt_fit_editzone_width"
        ToolTipTitleItem13.ImageOptions.Image = My.Resources.Resources.document_width_32
        ToolTipTitleItem13.Text = "Ajustement Largeur (F2)"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "Ajuster en largeur le plan en cours dans la fenêtre Edition."
        SuperToolTip10.Items.Add(ToolTipTitleItem13)
        SuperToolTip10.Items.Add(ToolTipItem10)
        Me.bt_fit_editzone_width.SuperTip = SuperToolTip10
        'bt_fit_editzone_height
        Me.bt_fit_editzone_height.Caption = "Ajustement Hauteur"
        Me.bt_fit_editzone_height.Id = 27
        Me.bt_fit_editzone_height.ImageOptions.Image = My.Resources.Resources.document_height_32
        Me.bt_fit_editzone_height.ImageOptions.LargeImage = My.Resources.Resources.document_height_32
        Me.bt_fit_editzone_height.Name = "bt_fit_editzone_height"
        ToolTipTitleItem14.ImageOptions.Image = My.Resources.Resources.document_height_32
        ToolTipTitleItem14.Text = "Ajustement Hauteur (F3)"
        ToolTipItem11.LeftIndent = 6
        ToolTipItem11.Text = "Ajuster en hauteur le plan en cours dans la fenêtre Edition."
        SuperToolTip11.Items.Add(ToolTipTitleItem14)
        SuperToolTip11.Items.Add(ToolTipItem11)
        Me.bt_fit_editzone_height.SuperTip = SuperToolTip11
        'bt_editzone_cadrer
        Me.bt_editzone_cadrer.Caption = "Cadrer"
        Me.bt_editzone_cadrer.Id = 28
        Me.bt_editzone_cadrer.ImageOptions.Image = My.Resources.Resources.document_size_32
        Me.bt_editzone_cadrer.ImageOptions.LargeImage = My.Resources.Resources.document_size_32
        Me.bt_editzone_cadrer.Name = "bt_editzone_cadrer"
        ToolTipTitleItem15.ImageOptions.Image = My.Resources.Resources.document_size_32
        ToolTipTitleItem15.Text = "Cadrer (F1)"
        ToolTipItem12.LeftIndent = 6
        ToolTipItem12.Text = "Recadrer le plan en cours dans la fenêtre Edition."
        SuperToolTip12.Items.Add(ToolTipTitleItem15)
        SuperToolTip12.Items.Add(ToolTipItem12)
        Me.bt_editzone_cadrer.SuperTip = SuperToolTip12
        'bt_editzone_zoom
        Me.bt_editzone_zoom.Caption = "Agrandir"
        Me.bt_editzone_zoom.Id = 29
        Me.bt_editzone_zoom.ImageOptions.Image = My.Resources.Resources.zoom_in_16
        Me.bt_editzone_zoom.ImageOptions.LargeImage = My.Resources.Resources.zoom_in_321
        Me.bt_editzone_zoom.Name = "bt_editzone_zoom"
        ToolTipTitleItem16.ImageOptions.Image = My.Resources.Resources.zoom_in_321
        ToolTipTitleItem16.Text = "Agrandir"
        ToolTipItem13.LeftIndent = 6
        ToolTipItem13.Text = "Zoomer le plan."
        SuperToolTip13.Items.Add(ToolTipTitleItem16)
        SuperToolTip13.Items.Add(ToolTipItem13)
        Me.bt_editzone_zoom.SuperTip = SuperToolTip13
        'bt_editzone_reduire
        Me.bt_editzone_reduire.Caption = "Réduire"
        Me.bt_editzone_reduire.Id = 30
        Me.bt_editzone_reduire.ImageOptions.Image = My.Resources.Resources.zoom_out_16
        Me.bt_editzone_reduire.ImageOptions.LargeImage = My.Resources.Resources.zoom_out_321
        Me.bt_editzone_reduire.Name = "bt_editzone_reduire"
        ToolTipTitleItem17.ImageOptions.Image = My.Resources.Resources.zoom_out_321
        ToolTipTitleItem17.Text = "Réduire"
        ToolTipItem14.LeftIndent = 6
        ToolTipItem14.Text = "Dézoomer le plan."
        SuperToolTip14.Items.Add(ToolTipTitleItem17)
        SuperToolTip14.Items.Add(ToolTipItem14)
        Me.bt_editzone_reduire.SuperTip = SuperToolTip14
        'bt_Ajouter_Plan
        Me.bt_Ajouter_Plan.Caption = "Importer"
        Me.bt_Ajouter_Plan.Id = 31
        Me.bt_Ajouter_Plan.ImageOptions.Image = My.Resources.Resources.element_left_32
        Me.bt_Ajouter_Plan.ImageOptions.LargeImage = My.Resources.Resources.element_left_32
        Me.bt_Ajouter_Plan.LargeWidth = 80
        Me.bt_Ajouter_Plan.Name = "bt_Ajouter_Plan"
        ToolTipTitleItem18.ImageOptions.Image = My.Resources.Resources.element_left_32
        ToolTipTitleItem18.Text = "Importer des plans"
        ToolTipItem15.LeftIndent = 6
        ToolTipItem15.Text = "Cliquez ici pour importer des plans dans l'affaire."
        ToolTipTitleItem19.LeftIndent = 6
        ToolTipTitleItem19.Text = "PDF, DWG, Images."
        SuperToolTip15.Items.Add(ToolTipTitleItem18)
        SuperToolTip15.Items.Add(ToolTipItem15)
        SuperToolTip15.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip15.Items.Add(ToolTipTitleItem19)
        Me.bt_Ajouter_Plan.SuperTip = SuperToolTip15
        'bt_Perimetre
        Me.bt_Perimetre.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bt_Perimetre.Caption = "Perimetre"
        Me.bt_Perimetre.DropDownControl = Me.popup_liste_perimetre
        Me.bt_Perimetre.Id = 32
        Me.bt_Perimetre.ImageOptions.Image = My.Resources.Resources.perimetre_32
        Me.bt_Perimetre.ImageOptions.LargeImage = My.Resources.Resources.perimetre_32
        Me.bt_Perimetre.LargeWidth = 60
        Me.bt_Perimetre.Name = "bt_Perimetre"
        ToolTipTitleItem20.ImageOptions.Image = My.Resources.Resources.perimetre_32
        ToolTipTitleItem20.Text = "Périmètre"
        ToolTipItem16.LeftIndent = 6
        ToolTipItem16.Text = "Sélectionner l'outils Périmètre."
        ToolTipTitleItem21.LeftIndent = 6
        ToolTipTitleItem21.Text = " Créer un nouveau Périmètre pour l'affaire."
        SuperToolTip16.Items.Add(ToolTipTitleItem20)
        SuperToolTip16.Items.Add(ToolTipItem16)
        SuperToolTip16.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip16.Items.Add(ToolTipTitleItem21)
        Me.bt_Perimetre.SuperTip = SuperToolTip16
        'popup_liste_perimetre
        Me.popup_liste_perimetre.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.popup_liste_perimetre.Controls.Add(Me.GridControl_ListePerimetres)
        Me.popup_liste_perimetre.Location = New System.Drawing.Point(112, 246)
        Me.popup_liste_perimetre.Name = "popup_liste_perimetre"
        Me.popup_liste_perimetre.Ribbon = Me.g_RibbonControl
        Me.popup_liste_perimetre.ShowCloseButton = True
        Me.popup_liste_perimetre.ShowSizeGrip = True
        Me.popup_liste_perimetre.Size = New System.Drawing.Size(416, 322)
        Me.popup_liste_perimetre.TabIndex = 11
        Me.popup_liste_perimetre.Visible = False
        'GridControl_ListePerimetres
        Me.GridControl_ListePerimetres.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_ListePerimetres.Location = New System.Drawing.Point(0, 0)
        Me.GridControl_ListePerimetres.MainView = Me.explorer_list_peri
        Me.GridControl_ListePerimetres.MenuManager = Me.g_RibbonControl
        Me.GridControl_ListePerimetres.Name = "GridControl_ListePerimetres"
        Me.GridControl_ListePerimetres.Size = New System.Drawing.Size(416, 322)
        Me.GridControl_ListePerimetres.TabIndex = 0
        Me.GridControl_ListePerimetres.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.explorer_list_peri})
        'explorer_list_peri
        Me.explorer_list_peri.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.col_NomPerimetre, Me.col_ApercuPerimetre})
        Me.explorer_list_peri.ColumnSet.LargeImageColumn = Me.col_ApercuPerimetre
        Me.explorer_list_peri.ColumnSet.TextColumn = Me.col_NomPerimetre
        Me.explorer_list_peri.GridControl = Me.GridControl_ListePerimetres
        Me.explorer_list_peri.Name = "explorer_list_peri"
        Me.explorer_list_peri.OptionsFind.AlwaysVisible = True
        Me.explorer_list_peri.OptionsImageLoad.AsyncLoad = True
        Me.explorer_list_peri.OptionsView.Style = DevExpress.XtraGrid.Views.WinExplorer.WinExplorerViewStyle.Large
        'col_NomPerimetre
        Me.col_NomPerimetre.FieldName = "Nom"
        Me.col_NomPerimetre.Name = "col_NomPerimetre"
        Me.col_NomPerimetre.Visible = True
        Me.col_NomPerimetre.VisibleIndex = 0
        'col_ApercuPerimetre
        Me.col_ApercuPerimetre.FieldName = "ApercuPerimetre"
        Me.col_ApercuPerimetre.Name = "col_ApercuPerimetre"
        Me.col_ApercuPerimetre.Visible = True
        Me.col_ApercuPerimetre.VisibleIndex = 0
        'txt_InfoPage
        Me.txt_InfoPage.Caption = "InfoPage"
        Me.txt_InfoPage.Id = 33
        Me.txt_InfoPage.ImageOptions.Image = CType(resources.GetObject("txt_InfoPage.ImageOptions.Image"), System.Drawing.Image)
        Me.txt_InfoPage.ImageOptions.LargeImage = CType(resources.GetObject("txt_InfoPage.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.txt_InfoPage.ItemAppearance.Normal.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_InfoPage.ItemAppearance.Normal.Options.UseFont = True
        Me.txt_InfoPage.Name = "txt_InfoPage"
        Me.txt_InfoPage.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        Me.txt_InfoPage.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        'txt_enregistrement_en_cours
        Me.txt_enregistrement_en_cours.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.txt_enregistrement_en_cours.Caption = "[ Enregistré ]"
        Me.txt_enregistrement_en_cours.Id = 34
        Me.txt_enregistrement_en_cours.ItemAppearance.Normal.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_enregistrement_en_cours.ItemAppearance.Normal.Options.UseFont = True
        Me.txt_enregistrement_en_cours.Name = "txt_enregistrement_en_cours"
        Me.txt_enregistrement_en_cours.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        'pe_image_wait
        Me.pe_image_wait.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.pe_image_wait.AllowRightClickInMenu = False
        Me.pe_image_wait.CanOpenEdit = False
        Me.pe_image_wait.Edit = Me.RepositoryItemPictureEdit1
        Me.pe_image_wait.EditWidth = 30
        Me.pe_image_wait.Id = 35
        Me.pe_image_wait.Name = "pe_image_wait"
        Me.pe_image_wait.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        'RepositoryItemPictureEdit1
        Me.RepositoryItemPictureEdit1.AllowFocused = False
        Me.RepositoryItemPictureEdit1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.RepositoryItemPictureEdit1.Name = "RepositoryItemPictureEdit1"
        Me.RepositoryItemPictureEdit1.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        'txt_outils_selectionne
        Me.txt_outils_selectionne.Caption = "Outils sélectionné : "
        Me.txt_outils_selectionne.Id = 36
        Me.txt_outils_selectionne.ItemAppearance.Normal.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_outils_selectionne.ItemAppearance.Normal.Options.UseFont = True
        Me.txt_outils_selectionne.Name = "txt_outils_selectionne"
        Me.txt_outils_selectionne.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        'pe_img_tool
        Me.pe_img_tool.AllowRightClickInMenu = False
        Me.pe_img_tool.Edit = Me.RepositoryItemPictureEdit2
        Me.pe_img_tool.EditWidth = 30
        Me.pe_img_tool.Id = 37
        Me.pe_img_tool.Name = "pe_img_tool"
        Me.pe_img_tool.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        'RepositoryItemPictureEdit2
        Me.RepositoryItemPictureEdit2.AllowFocused = False
        Me.RepositoryItemPictureEdit2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.RepositoryItemPictureEdit2.Name = "RepositoryItemPictureEdit2"
        Me.RepositoryItemPictureEdit2.ShowMenu = False
        Me.RepositoryItemPictureEdit2.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        'bt_distance
        Me.bt_distance.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bt_distance.Caption = "Distance"
        Me.bt_distance.DropDownControl = Me.popup_liste_distances
        Me.bt_distance.Id = 38
        Me.bt_distance.ImageOptions.Image = My.Resources.Resources.distance
        Me.bt_distance.ImageOptions.LargeImage = My.Resources.Resources.distance
        Me.bt_distance.LargeWidth = 60
        Me.bt_distance.Name = "bt_distance"
        ToolTipTitleItem22.ImageOptions.Image = My.Resources.Resources.distance
        ToolTipTitleItem22.Text = "Distance"
        ToolTipItem17.LeftIndent = 6
        ToolTipItem17.Text = "Sélectionner l'outils Distance."
        ToolTipTitleItem23.LeftIndent = 6
        ToolTipTitleItem23.Text = "Créer une nouvelle Distance pour l'affaire."
        SuperToolTip17.Items.Add(ToolTipTitleItem22)
        SuperToolTip17.Items.Add(ToolTipItem17)
        SuperToolTip17.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip17.Items.Add(ToolTipTitleItem23)
        Me.bt_distance.SuperTip = SuperToolTip17
        'popup_liste_distances
        Me.popup_liste_distances.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.popup_liste_distances.Controls.Add(Me.GridControl_ListeDistances)
        Me.popup_liste_distances.Location = New System.Drawing.Point(941, 223)
        Me.popup_liste_distances.Name = "popup_liste_distances"
        Me.popup_liste_distances.Ribbon = Me.g_RibbonControl
        Me.popup_liste_distances.ShowCloseButton = True
        Me.popup_liste_distances.ShowSizeGrip = True
        Me.popup_liste_distances.Size = New System.Drawing.Size(416, 291)
        Me.popup_liste_distances.TabIndex = 15
        Me.popup_liste_distances.Visible = False
        'GridControl_ListeDistances
        Me.GridControl_ListeDistances.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_ListeDistances.Location = New System.Drawing.Point(0, 0)
        Me.GridControl_ListeDistances.MainView = Me.explorer_list_dist
        Me.GridControl_ListeDistances.MenuManager = Me.g_RibbonControl
        Me.GridControl_ListeDistances.Name = "GridControl_ListeDistances"
        Me.GridControl_ListeDistances.Size = New System.Drawing.Size(416, 291)
        Me.GridControl_ListeDistances.TabIndex = 0
        Me.GridControl_ListeDistances.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.explorer_list_dist})
        'explorer_list_dist
        Me.explorer_list_dist.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.col_Nom, Me.col_Apercu})
        Me.explorer_list_dist.ColumnSet.DescriptionColumn = Me.col_Nom
        Me.explorer_list_dist.ColumnSet.LargeImageColumn = Me.col_Apercu
        Me.explorer_list_dist.ColumnSet.TextColumn = Me.col_Nom
        Me.explorer_list_dist.GridControl = Me.GridControl_ListeDistances
        Me.explorer_list_dist.Name = "explorer_list_dist"
        Me.explorer_list_dist.OptionsFind.AlwaysVisible = True
        Me.explorer_list_dist.OptionsImageLoad.AsyncLoad = True
        Me.explorer_list_dist.OptionsView.Style = DevExpress.XtraGrid.Views.WinExplorer.WinExplorerViewStyle.Large
        'col_Nom
        Me.col_Nom.FieldName = "Nom"
        Me.col_Nom.Name = "col_Nom"
        Me.col_Nom.Visible = True
        Me.col_Nom.VisibleIndex = 0
        'col_Apercu
        Me.col_Apercu.FieldName = "ApercuDistance"
        Me.col_Apercu.Name = "col_Apercu"
        Me.col_Apercu.Visible = True
        Me.col_Apercu.VisibleIndex = 0
        'bt_Exclure_plan
        Me.bt_Exclure_plan.Caption = "Exclure"
        Me.bt_Exclure_plan.Enabled = False
        Me.bt_Exclure_plan.Id = 39
        Me.bt_Exclure_plan.ImageOptions.LargeImage = My.Resources.Resources.element_delete_32
        Me.bt_Exclure_plan.LargeWidth = 80
        Me.bt_Exclure_plan.Name = "bt_Exclure_plan"
        ToolTipTitleItem24.ImageOptions.Image = My.Resources.Resources.element_delete_32
        ToolTipTitleItem24.Text = "Exclure"
        ToolTipItem18.LeftIndent = 6
        ToolTipItem18.Text = "Cliquez ici pour exclure le plan sélectionné de l'affaire."
        SuperToolTip18.Items.Add(ToolTipTitleItem24)
        SuperToolTip18.Items.Add(ToolTipItem18)
        Me.bt_Exclure_plan.SuperTip = SuperToolTip18
        'bt_ModifierPlan
        Me.bt_ModifierPlan.Caption = "Editer"
        Me.bt_ModifierPlan.Enabled = False
        Me.bt_ModifierPlan.Id = 40
        Me.bt_ModifierPlan.ImageOptions.Image = My.Resources.Resources.editer_32
        Me.bt_ModifierPlan.ImageOptions.LargeImage = My.Resources.Resources.editer_32
        Me.bt_ModifierPlan.LargeWidth = 80
        Me.bt_ModifierPlan.Name = "bt_ModifierPlan"
        ToolTipTitleItem25.ImageOptions.Image = My.Resources.Resources.editer_32
        ToolTipTitleItem25.Text = "Editer"
        ToolTipItem19.LeftIndent = 6
        ToolTipItem19.Text = "Editer le plan pour réaliser les mesures." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        SuperToolTip19.Items.Add(ToolTipTitleItem25)
        SuperToolTip19.Items.Add(ToolTipItem19)
        Me.bt_ModifierPlan.SuperTip = SuperToolTip19
        'bt_group_echelle
        Me.bt_group_echelle.ActAsDropDown = True
        Me.bt_group_echelle.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bt_group_echelle.Caption = "Echelle"
        Me.bt_group_echelle.DropDownControl = Me.PopupMenuEchelle
        Me.bt_group_echelle.Id = 41
        Me.bt_group_echelle.ImageOptions.Image = My.Resources.Resources._3
        Me.bt_group_echelle.ImageOptions.LargeImage = My.Resources.Resources._3
        Me.bt_group_echelle.LargeWidth = 60
        Me.bt_group_echelle.Name = "bt_group_echelle"
        ToolTipTitleItem26.ImageOptions.Image = My.Resources.Resources._3
        ToolTipTitleItem26.Text = "Echelle"
        ToolTipItem20.LeftIndent = 6
        ToolTipItem20.Text = "Renseigner l'échelle du plan en cours."
        SuperToolTip20.Items.Add(ToolTipTitleItem26)
        SuperToolTip20.Items.Add(ToolTipItem20)
        Me.bt_group_echelle.SuperTip = SuperToolTip20
        'PopupMenuEchelle
        Me.PopupMenuEchelle.ItemLinks.Add(Me.bt_echelle)
        Me.PopupMenuEchelle.ItemLinks.Add(Me.bt_indiquer_echelle)
        Me.PopupMenuEchelle.ItemLinks.Add(Me.barEdit_Precision)
        Me.PopupMenuEchelle.Name = "PopupMenuEchelle"
        Me.PopupMenuEchelle.Ribbon = Me.g_RibbonControl
        'bt_indiquer_echelle
        Me.bt_indiquer_echelle.AllowHtmlText = DevExpress.Utils.DefaultBoolean.[False]
        Me.bt_indiquer_echelle.Caption = "Indiquer l'échelle"
        Me.bt_indiquer_echelle.Id = 42
        Me.bt_indiquer_echelle.ImageOptions.Image = CType(resources.GetObject("bt_indiquer_echelle.ImageOptions.Image"), System.Drawing.Image)
        Me.bt_indiquer_echelle.ImageOptions.LargeImage = CType(resources.GetObject("bt_indiquer_echelle.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_indiquer_echelle.Name = "bt_indiquer_echelle"
        'barEdit_Precision
        Me.barEdit_Precision.Caption = "Precision :"
        Me.barEdit_Precision.Edit = Me.rep_Precision
        Me.barEdit_Precision.Id = 48
        Me.barEdit_Precision.ImageOptions.Image = My.Resources.Resources.precision_square1
        Me.barEdit_Precision.Name = "barEdit_Precision"
        'rep_Precision
        Me.rep_Precision.Appearance.Options.UseTextOptions = True
        Me.rep_Precision.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.rep_Precision.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.rep_Precision.AutoHeight = False
        Me.rep_Precision.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.rep_Precision.Items.AddRange(New Object() {"1", "0.1", "0.01", "0.001"})
        Me.rep_Precision.Name = "rep_Precision"
        Me.rep_Precision.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        'bt_Group_Coller
        Me.bt_Group_Coller.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bt_Group_Coller.Caption = "Coller"
        Me.bt_Group_Coller.DropDownControl = Me.PopupMenuColler
        Me.bt_Group_Coller.Enabled = False
        Me.bt_Group_Coller.Id = 43
        Me.bt_Group_Coller.ImageOptions.Image = CType(resources.GetObject("bt_Group_Coller.ImageOptions.Image"), System.Drawing.Image)
        Me.bt_Group_Coller.ImageOptions.LargeImage = CType(resources.GetObject("bt_Group_Coller.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_Group_Coller.LargeWidth = 70
        Me.bt_Group_Coller.Name = "bt_Group_Coller"
        ToolTipTitleItem27.ImageOptions.Image = CType(resources.GetObject("resource.Image1"), System.Drawing.Image)
        ToolTipTitleItem27.Text = "Coller (Ctrl + V)"
        ToolTipItem21.LeftIndent = 6
        ToolTipItem21.Text = "Coller les éléments du presse-papier sur le calque en cours."
        SuperToolTip21.Items.Add(ToolTipTitleItem27)
        SuperToolTip21.Items.Add(ToolTipItem21)
        Me.bt_Group_Coller.SuperTip = SuperToolTip21
        'PopupMenuColler
        Me.PopupMenuColler.ItemLinks.Add(Me.bt_Coller_Special)
        Me.PopupMenuColler.Name = "PopupMenuColler"
        Me.PopupMenuColler.Ribbon = Me.g_RibbonControl
        'bt_Coller_Special
        Me.bt_Coller_Special.Caption = "Coller Vers"
        Me.bt_Coller_Special.Enabled = False
        Me.bt_Coller_Special.Id = 47
        Me.bt_Coller_Special.ImageOptions.Image = My.Resources.Resources.clipboard_paste_no_format_16
        Me.bt_Coller_Special.ImageOptions.LargeImage = CType(resources.GetObject("bt_Coller_Special.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_Coller_Special.Name = "bt_Coller_Special"
        ToolTipTitleItem28.ImageOptions.Image = My.Resources.Resources.clipboard_paste_no_format_16
        ToolTipTitleItem28.Text = "Collage spécial"
        ToolTipItem22.LeftIndent = 6
        ToolTipItem22.Text = "Cliquer pour réaliser un collage spécial."
        ToolTipTitleItem29.LeftIndent = 6
        ToolTipTitleItem29.Text = "(Ctrl + Shift + V)"
        SuperToolTip22.Items.Add(ToolTipTitleItem28)
        SuperToolTip22.Items.Add(ToolTipItem22)
        SuperToolTip22.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip22.Items.Add(ToolTipTitleItem29)
        Me.bt_Coller_Special.SuperTip = SuperToolTip22
        'bt_Couper
        Me.bt_Couper.Caption = "Couper"
        Me.bt_Couper.Enabled = False
        Me.bt_Couper.Id = 44
        Me.bt_Couper.ImageOptions.Image = CType(resources.GetObject("bt_Couper.ImageOptions.Image"), System.Drawing.Image)
        Me.bt_Couper.Name = "bt_Couper"
        ToolTipTitleItem30.ImageOptions.Image = CType(resources.GetObject("resource.Image2"), System.Drawing.Image)
        ToolTipTitleItem30.Text = "Couper (Ctrl + X)"
        ToolTipItem23.LeftIndent = 6
        ToolTipItem23.Text = "Couper la sélection."
        SuperToolTip23.Items.Add(ToolTipTitleItem30)
        SuperToolTip23.Items.Add(ToolTipItem23)
        Me.bt_Couper.SuperTip = SuperToolTip23
        'bt_Copier
        Me.bt_Copier.Caption = "Copier"
        Me.bt_Copier.Enabled = False
        Me.bt_Copier.Id = 45
        Me.bt_Copier.ImageOptions.Image = CType(resources.GetObject("bt_Copier.ImageOptions.Image"), System.Drawing.Image)
        Me.bt_Copier.Name = "bt_Copier"
        ToolTipTitleItem31.ImageOptions.Image = CType(resources.GetObject("resource.Image3"), System.Drawing.Image)
        ToolTipTitleItem31.Text = "Copier (Ctrl + C)"
        ToolTipItem24.LeftIndent = 6
        ToolTipItem24.Text = "Copier la sélection."
        SuperToolTip24.Items.Add(ToolTipTitleItem31)
        SuperToolTip24.Items.Add(ToolTipItem24)
        Me.bt_Copier.SuperTip = SuperToolTip24
        'bt_Supprimer_Selection
        Me.bt_Supprimer_Selection.Caption = "Supprimer"
        Me.bt_Supprimer_Selection.Enabled = False
        Me.bt_Supprimer_Selection.Id = 46
        Me.bt_Supprimer_Selection.ImageOptions.Image = CType(resources.GetObject("bt_Supprimer_Selection.ImageOptions.Image"), System.Drawing.Image)
        Me.bt_Supprimer_Selection.Name = "bt_Supprimer_Selection"
        ToolTipTitleItem32.ImageOptions.Image = CType(resources.GetObject("resource.Image4"), System.Drawing.Image)
        ToolTipTitleItem32.Text = "Supprimer (Suppr)"
        ToolTipItem25.LeftIndent = 6
        ToolTipItem25.Text = "Supprimer la sélection."
        SuperToolTip25.Items.Add(ToolTipTitleItem32)
        SuperToolTip25.Items.Add(ToolTipItem25)
        Me.bt_Supprimer_Selection.SuperTip = SuperToolTip25
        'txt_time_to_live
        Me.txt_time_to_live.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.txt_time_to_live.Caption = "Temps restant : x jours"
        Me.txt_time_to_live.Id = 50
        Me.txt_time_to_live.ImageOptions.Image = CType(resources.GetObject("txt_time_to_live.ImageOptions.Image"), System.Drawing.Image)
        Me.txt_time_to_live.ImageOptions.LargeImage = CType(resources.GetObject("txt_time_to_live.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.txt_time_to_live.ItemAppearance.Normal.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_time_to_live.ItemAppearance.Normal.Options.UseFont = True
        Me.txt_time_to_live.Name = "txt_time_to_live"
        Me.txt_time_to_live.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        ToolTipTitleItem33.ImageOptions.Image = CType(resources.GetObject("resource.Image5"), System.Drawing.Image)
        ToolTipTitleItem33.Text = "Version Bêta"
        ToolTipItem26.LeftIndent = 6
        ToolTipItem26.Text = "Il s'agit d'une version bêta de l'application Quantiplan."
        ToolTipTitleItem34.LeftIndent = 6
        ToolTipTitleItem34.Text = "Pour toutes remarques, contacter le support (Cliquer sur ce texte)."
        SuperToolTip26.Items.Add(ToolTipTitleItem33)
        SuperToolTip26.Items.Add(ToolTipItem26)
        SuperToolTip26.Items.Add(ToolTipTitleItem34)
        Me.txt_time_to_live.SuperTip = SuperToolTip26
        'bt_Rotate_Droite
        Me.bt_Rotate_Droite.Caption = "Tourner à droite"
        Me.bt_Rotate_Droite.Id = 51
        Me.bt_Rotate_Droite.ImageOptions.Image = My.Resources.Resources.tourner_droite_16
        Me.bt_Rotate_Droite.ImageOptions.LargeImage = My.Resources.Resources.tourner_droite_32
        Me.bt_Rotate_Droite.Name = "bt_Rotate_Droite"
        ToolTipTitleItem35.ImageOptions.Image = My.Resources.Resources.tourner_droite_32
        ToolTipTitleItem35.Text = "Rotation droite"
        ToolTipItem27.LeftIndent = 6
        ToolTipItem27.Text = "Tourner l'image à droite de 90 degrés."
        SuperToolTip27.Items.Add(ToolTipTitleItem35)
        SuperToolTip27.Items.Add(ToolTipItem27)
        Me.bt_Rotate_Droite.SuperTip = SuperToolTip27
        'bt_Rotate_Gauche
        Me.bt_Rotate_Gauche.Caption = "Tourner à gauche"
        Me.bt_Rotate_Gauche.Id = 52
        Me.bt_Rotate_Gauche.ImageOptions.Image = My.Resources.Resources.tourner_gauche_16
        Me.bt_Rotate_Gauche.ImageOptions.LargeImage = My.Resources.Resources.tourner_gauche_32
        Me.bt_Rotate_Gauche.Name = "bt_Rotate_Gauche"
        ToolTipTitleItem36.ImageOptions.Image = My.Resources.Resources.tourner_gauche_32
        ToolTipTitleItem36.Text = "Rotation gauche" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        ToolTipItem28.LeftIndent = 6
        ToolTipItem28.Text = "Tourner l'image à gauche de 90 degrés."
        SuperToolTip28.Items.Add(ToolTipTitleItem36)
        SuperToolTip28.Items.Add(ToolTipItem28)
        Me.bt_Rotate_Gauche.SuperTip = SuperToolTip28
        'BarEditLuminosite
        Me.BarEditLuminosite.Caption = "Opacité : "
        Me.BarEditLuminosite.Edit = Me.rep_LuminositeTrackBar
        Me.BarEditLuminosite.EditWidth = 100
        Me.BarEditLuminosite.Id = 53
        Me.BarEditLuminosite.ImageOptions.Image = My.Resources.Resources.icons8_soleil_32
        Me.BarEditLuminosite.Name = "BarEditLuminosite"
        ToolTipTitleItem37.ImageOptions.Image = My.Resources.Resources.icons8_soleil_32
        ToolTipTitleItem37.Text = "Opacité"
        ToolTipItem29.LeftIndent = 6
        ToolTipItem29.Text = "Gérer l'opacité du plan."
        SuperToolTip29.Items.Add(ToolTipTitleItem37)
        SuperToolTip29.Items.Add(ToolTipItem29)
        Me.BarEditLuminosite.SuperTip = SuperToolTip29
        'rep_LuminositeTrackBar
        Me.rep_LuminositeTrackBar.Maximum = 50
        Me.rep_LuminositeTrackBar.Minimum = 1
        Me.rep_LuminositeTrackBar.Name = "rep_LuminositeTrackBar"
        Me.rep_LuminositeTrackBar.ShowValueToolTip = True
        'BarEditZoom
        Me.BarEditZoom.Caption = "Zoom :"
        Me.BarEditZoom.Edit = Me.rep_ZoomTrackBar
        Me.BarEditZoom.EditWidth = 100
        Me.BarEditZoom.Id = 54
        Me.BarEditZoom.ImageOptions.Image = CType(resources.GetObject("BarEditZoom.ImageOptions.Image"), System.Drawing.Image)
        Me.BarEditZoom.ImageOptions.LargeImage = CType(resources.GetObject("BarEditZoom.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarEditZoom.Name = "BarEditZoom"
        ToolTipTitleItem38.ImageOptions.Image = CType(resources.GetObject("resource.Image6"), System.Drawing.Image)
        ToolTipTitleItem38.Text = "Zoom"
        ToolTipItem30.LeftIndent = 6
        ToolTipItem30.Text = "Gérer le zoom du plan."
        SuperToolTip30.Items.Add(ToolTipTitleItem38)
        SuperToolTip30.Items.Add(ToolTipItem30)
        Me.BarEditZoom.SuperTip = SuperToolTip30
        'rep_ZoomTrackBar
        Me.rep_ZoomTrackBar.Maximum = 200
        Me.rep_ZoomTrackBar.Minimum = 1
        Me.rep_ZoomTrackBar.Name = "rep_ZoomTrackBar"
        Me.rep_ZoomTrackBar.ShowValueToolTip = True
        'bt_test
        Me.bt_test.Caption = "Bouton Test DEBUG"
        Me.bt_test.Id = 55
        Me.bt_test.ImageOptions.Image = CType(resources.GetObject("bt_test.ImageOptions.Image"), System.Drawing.Image)
        Me.bt_test.ImageOptions.LargeImage = CType(resources.GetObject("bt_test.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_test.LargeWidth = 90
        Me.bt_test.Name = "bt_test"
        Me.bt_test.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        'bt_multidoc
        Me.bt_multidoc.ActAsDropDown = True
        Me.bt_multidoc.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bt_multidoc.Caption = "Exporter"
        Me.bt_multidoc.DropDownControl = Me.pop_up_multidoc
        Me.bt_multidoc.Id = 56
        Me.bt_multidoc.ImageOptions.Image = My.Resources.Resources.M_doc_32_orange
        Me.bt_multidoc.ImageOptions.LargeImage = My.Resources.Resources.M_doc_32_orange
        Me.bt_multidoc.LargeWidth = 60
        Me.bt_multidoc.Name = "bt_multidoc"
        ToolTipTitleItem39.ImageOptions.Image = My.Resources.Resources.M_doc_32_orange
        ToolTipTitleItem39.Text = "Exporter les quantités"
        ToolTipItem31.LeftIndent = 6
        ToolTipItem31.Text = "Exporter les données de la sélection vers l'article sélectionné dans l'affaire Mu" &
    "ltidoc en cours."
        SuperToolTip31.Items.Add(ToolTipTitleItem39)
        SuperToolTip31.Items.Add(ToolTipItem31)
        Me.bt_multidoc.SuperTip = SuperToolTip31
        'pop_up_multidoc
        Me.pop_up_multidoc.ItemLinks.Add(Me.barHeaderSurface)
        Me.pop_up_multidoc.ItemLinks.Add(Me.bt_multidoc_surface)
        Me.pop_up_multidoc.ItemLinks.Add(Me.bt_multidoc_detailSurface)
        Me.pop_up_multidoc.ItemLinks.Add(Me.barHeaderPerimetre)
        Me.pop_up_multidoc.ItemLinks.Add(Me.bt_multidoc_perimetre)
        Me.pop_up_multidoc.ItemLinks.Add(Me.bt_multidoc_detailPerimetre)
        Me.pop_up_multidoc.Name = "pop_up_multidoc"
        Me.pop_up_multidoc.Ribbon = Me.g_RibbonControl
        'barHeaderSurface
        Me.barHeaderSurface.Caption = "Surface"
        Me.barHeaderSurface.Id = 59
        Me.barHeaderSurface.Name = "barHeaderSurface"
        'bt_multidoc_surface
        Me.bt_multidoc_surface.Caption = "Surface :"
        Me.bt_multidoc_surface.Id = 63
        Me.bt_multidoc_surface.ImageOptions.Image = My.Resources.Resources.M_doc_16_orange
        Me.bt_multidoc_surface.Name = "bt_multidoc_surface"
        'bt_multidoc_detailSurface
        Me.bt_multidoc_detailSurface.Caption = "Détail Surface"
        Me.bt_multidoc_detailSurface.Id = 61
        Me.bt_multidoc_detailSurface.ImageOptions.Image = My.Resources.Resources.M_doc_16_rouge
        Me.bt_multidoc_detailSurface.Name = "bt_multidoc_detailSurface"
        'barHeaderPerimetre
        Me.barHeaderPerimetre.Caption = "Perimetre"
        Me.barHeaderPerimetre.Id = 60
        Me.barHeaderPerimetre.Name = "barHeaderPerimetre"
        'bt_multidoc_perimetre
        Me.bt_multidoc_perimetre.Caption = "Périmètre : "
        Me.bt_multidoc_perimetre.Id = 62
        Me.bt_multidoc_perimetre.ImageOptions.Image = My.Resources.Resources.M_doc_16_orange
        Me.bt_multidoc_perimetre.Name = "bt_multidoc_perimetre"
        'bt_multidoc_detailPerimetre
        Me.bt_multidoc_detailPerimetre.Caption = "Détail Périmètre"
        Me.bt_multidoc_detailPerimetre.Id = 64
        Me.bt_multidoc_detailPerimetre.ImageOptions.Image = My.Resources.Resources.M_doc_16_rouge
        Me.bt_multidoc_detailPerimetre.Name = "bt_multidoc_detailPerimetre"
        'bt_copier_quantites
        Me.bt_copier_quantites.ActAsDropDown = True
        Me.bt_copier_quantites.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bt_copier_quantites.Caption = "Copier"
        Me.bt_copier_quantites.DropDownControl = Me.pop_up_copier
        Me.bt_copier_quantites.Id = 57
        Me.bt_copier_quantites.ImageOptions.Image = My.Resources.Resources.copylink_32
        Me.bt_copier_quantites.ImageOptions.LargeImage = My.Resources.Resources.copylink_32
        Me.bt_copier_quantites.LargeWidth = 60
        Me.bt_copier_quantites.Name = "bt_copier_quantites"
        ToolTipTitleItem40.ImageOptions.Image = My.Resources.Resources.copylink_32
        ToolTipTitleItem40.Text = "Copier les quantités"
        ToolTipItem32.LeftIndent = 6
        ToolTipItem32.Text = "Copier les quantités de la sélection vers le presse-papier."
        SuperToolTip32.Items.Add(ToolTipTitleItem40)
        SuperToolTip32.Items.Add(ToolTipItem32)
        Me.bt_copier_quantites.SuperTip = SuperToolTip32
        'pop_up_copier
        Me.pop_up_copier.ItemLinks.Add(Me.barHeaderSurface)
        Me.pop_up_copier.ItemLinks.Add(Me.bt_copy_surface)
        Me.pop_up_copier.ItemLinks.Add(Me.bt_copy_detailSurface)
        Me.pop_up_copier.ItemLinks.Add(Me.barHeaderPerimetre)
        Me.pop_up_copier.ItemLinks.Add(Me.bt_copy_perimetre)
        Me.pop_up_copier.ItemLinks.Add(Me.bt_copy_detailPerimetre)
        Me.pop_up_copier.Name = "pop_up_copier"
        Me.pop_up_copier.Ribbon = Me.g_RibbonControl
        'bt_copy_surface
        Me.bt_copy_surface.Caption = "Surface :"
        Me.bt_copy_surface.Id = 65
        Me.bt_copy_surface.ImageOptions.Image = My.Resources.Resources.copylink_16
        Me.bt_copy_surface.Name = "bt_copy_surface"
        'bt_copy_detailSurface
        Me.bt_copy_detailSurface.Caption = "Détail Surface"
        Me.bt_copy_detailSurface.Id = 66
        Me.bt_copy_detailSurface.ImageOptions.Image = My.Resources.Resources.copylink_details_16
        Me.bt_copy_detailSurface.Name = "bt_copy_detailSurface"
        'bt_copy_perimetre
        Me.bt_copy_perimetre.Caption = "Périmètre :"
        Me.bt_copy_perimetre.Id = 67
        Me.bt_copy_perimetre.ImageOptions.Image = My.Resources.Resources.copylink_16
        Me.bt_copy_perimetre.Name = "bt_copy_perimetre"
        'bt_copy_detailPerimetre
        Me.bt_copy_detailPerimetre.Caption = "Détail Périmètre"
        Me.bt_copy_detailPerimetre.Id = 68
        Me.bt_copy_detailPerimetre.ImageOptions.Image = My.Resources.Resources.copylink_details_16
        Me.bt_copy_detailPerimetre.Name = "bt_copy_detailPerimetre"
        'bt_proprietes_plan
        Me.bt_proprietes_plan.Caption = "Propriétés"
        Me.bt_proprietes_plan.Enabled = False
        Me.bt_proprietes_plan.Id = 69
        Me.bt_proprietes_plan.ImageOptions.LargeImage = My.Resources.Resources.proprietes_32
        Me.bt_proprietes_plan.Name = "bt_proprietes_plan"
        'bt_nous_contacter
        Me.bt_nous_contacter.Caption = "Nous contacter"
        Me.bt_nous_contacter.Id = 70
        Me.bt_nous_contacter.ImageOptions.LargeImage = My.Resources.Resources.contacter_32
        Me.bt_nous_contacter.Name = "bt_nous_contacter"
        ToolTipTitleItem41.ImageOptions.Image = My.Resources.Resources.contacter_32
        ToolTipTitleItem41.Text = "Nous contacter"
        ToolTipItem33.LeftIndent = 6
        ToolTipItem33.Text = "Cliquer pour nous envoyer un rapport d'incidence ou une amélioration à apporter à" &
    " Quantiplan."
        SuperToolTip33.Items.Add(ToolTipTitleItem41)
        SuperToolTip33.Items.Add(ToolTipItem33)
        Me.bt_nous_contacter.SuperTip = SuperToolTip33
        'bt_open_m12
        Me.bt_open_m12.Caption = "Multidoc"
        Me.bt_open_m12.Id = 71
        Me.bt_open_m12.ImageOptions.LargeImage = My.Resources.Resources.M12_32
        Me.bt_open_m12.LargeWidth = 70
        Me.bt_open_m12.Name = "bt_open_m12"
        ToolTipTitleItem42.ImageOptions.Image = My.Resources.Resources.M12_32
        ToolTipTitleItem42.Text = "Multidoc"
        ToolTipItem34.LeftIndent = 6
        ToolTipItem34.Text = "Cliquer pour lancer Multidoc."
        SuperToolTip34.Items.Add(ToolTipTitleItem42)
        SuperToolTip34.Items.Add(ToolTipItem34)
        Me.bt_open_m12.SuperTip = SuperToolTip34
        'bt_options
        Me.bt_options.Caption = "Options"
        Me.bt_options.Id = 72
        Me.bt_options.ImageOptions.LargeImage = My.Resources.Resources.options_32
        Me.bt_options.LargeWidth = 70
        Me.bt_options.Name = "bt_options"
        ToolTipTitleItem43.ImageOptions.Image = My.Resources.Resources.options_32
        ToolTipTitleItem43.Text = "Options"
        ToolTipItem35.LeftIndent = 6
        ToolTipItem35.Text = "Modifier les options de Quantiplan."
        SuperToolTip35.Items.Add(ToolTipTitleItem43)
        SuperToolTip35.Items.Add(ToolTipItem35)
        Me.bt_options.SuperTip = SuperToolTip35
        'bt_UnDO
        Me.bt_UnDO.Caption = "Annuler"
        Me.bt_UnDO.Id = 73
        Me.bt_UnDO.ImageOptions.Image = My.Resources.Resources.undo_16
        Me.bt_UnDO.Name = "bt_UnDO"
        ToolTipTitleItem44.ImageOptions.Image = My.Resources.Resources.undo_32
        ToolTipTitleItem44.Text = "Annuler (Ctrl + Z)"
        ToolTipItem36.LeftIndent = 6
        ToolTipItem36.Text = "Annuler la dernière modification apportée."
        ToolTipTitleItem45.LeftIndent = 6
        ToolTipTitleItem45.Text = " "
        SuperToolTip36.Items.Add(ToolTipTitleItem44)
        SuperToolTip36.Items.Add(ToolTipItem36)
        SuperToolTip36.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip36.Items.Add(ToolTipTitleItem45)
        Me.bt_UnDO.SuperTip = SuperToolTip36
        'bt_ReDO
        Me.bt_ReDO.Caption = "Rétablir"
        Me.bt_ReDO.Id = 74
        Me.bt_ReDO.ImageOptions.Image = My.Resources.Resources.redo_16
        Me.bt_ReDO.Name = "bt_ReDO"
        ToolTipTitleItem46.ImageOptions.Image = My.Resources.Resources.redo_32
        ToolTipTitleItem46.Text = "Rétablir (Ctrl + Y)"
        ToolTipItem37.LeftIndent = 6
        ToolTipItem37.Text = "Rétablir les modifications apportées."
        ToolTipTitleItem47.LeftIndent = 6
        ToolTipTitleItem47.Text = " "
        SuperToolTip37.Items.Add(ToolTipTitleItem46)
        SuperToolTip37.Items.Add(ToolTipItem37)
        SuperToolTip37.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip37.Items.Add(ToolTipTitleItem47)
        Me.bt_ReDO.SuperTip = SuperToolTip37
        'bt_mesures
        Me.bt_mesures.Caption = "Quantités"
        Me.bt_mesures.Id = 75
        Me.bt_mesures.ImageOptions.Image = My.Resources.Resources.arbre_32
        Me.bt_mesures.ImageOptions.LargeImage = My.Resources.Resources.arbre_32
        Me.bt_mesures.LargeWidth = 60
        Me.bt_mesures.Name = "bt_mesures"
        ToolTipTitleItem48.ImageOptions.Image = My.Resources.Resources.arbre_32
        ToolTipTitleItem48.Text = "Quantités"
        ToolTipItem38.LeftIndent = 6
        ToolTipItem38.Text = "Générer un aperçu global des quantités de l'affaire."
        SuperToolTip38.Items.Add(ToolTipTitleItem48)
        SuperToolTip38.Items.Add(ToolTipItem38)
        Me.bt_mesures.SuperTip = SuperToolTip38
        'bt_Compteur
        Me.bt_Compteur.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bt_Compteur.Caption = "Compteur"
        Me.bt_Compteur.DropDownControl = Me.popup_liste_Compteurs
        Me.bt_Compteur.Id = 76
        Me.bt_Compteur.ImageOptions.Image = My.Resources.Resources.tampon_16
        Me.bt_Compteur.ImageOptions.LargeImage = My.Resources.Resources.tampon_32
        Me.bt_Compteur.LargeWidth = 60
        Me.bt_Compteur.Name = "bt_Compteur"
        ToolTipTitleItem49.ImageOptions.Image = My.Resources.Resources.tampon_32
        ToolTipTitleItem49.Text = "Compteur"
        ToolTipItem39.LeftIndent = 6
        ToolTipItem39.Text = "Sélectionner l'outils Compteur."
        ToolTipTitleItem50.LeftIndent = 6
        ToolTipTitleItem50.Text = "Créer un nouveau Compteur pour l'affaire."
        SuperToolTip39.Items.Add(ToolTipTitleItem49)
        SuperToolTip39.Items.Add(ToolTipItem39)
        SuperToolTip39.Items.Add(ToolTipSeparatorItem10)
        SuperToolTip39.Items.Add(ToolTipTitleItem50)
        Me.bt_Compteur.SuperTip = SuperToolTip39
        'popup_liste_Compteurs
        Me.popup_liste_Compteurs.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.popup_liste_Compteurs.Controls.Add(Me.GridControl_Liste_Compteurs)
        Me.popup_liste_Compteurs.Location = New System.Drawing.Point(1066, 25)
        Me.popup_liste_Compteurs.Name = "popup_liste_Compteurs"
        Me.popup_liste_Compteurs.Ribbon = Me.g_RibbonControl
        Me.popup_liste_Compteurs.ShowCloseButton = True
        Me.popup_liste_Compteurs.ShowSizeGrip = True
        Me.popup_liste_Compteurs.Size = New System.Drawing.Size(416, 290)
        Me.popup_liste_Compteurs.TabIndex = 15
        Me.popup_liste_Compteurs.Visible = False
        'GridControl_Liste_Compteurs
        Me.GridControl_Liste_Compteurs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_Liste_Compteurs.Location = New System.Drawing.Point(0, 0)
        Me.GridControl_Liste_Compteurs.MainView = Me.explorer_list_compteurs
        Me.GridControl_Liste_Compteurs.MenuManager = Me.g_RibbonControl
        Me.GridControl_Liste_Compteurs.Name = "GridControl_Liste_Compteurs"
        Me.GridControl_Liste_Compteurs.Size = New System.Drawing.Size(416, 290)
        Me.GridControl_Liste_Compteurs.TabIndex = 0
        Me.GridControl_Liste_Compteurs.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.explorer_list_compteurs})
        'explorer_list_compteurs
        Me.explorer_list_compteurs.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.col_cpt_nom, Me.col_cpt_apercu})
        Me.explorer_list_compteurs.ColumnSet.DescriptionColumn = Me.col_cpt_nom
        Me.explorer_list_compteurs.ColumnSet.LargeImageColumn = Me.col_cpt_apercu
        Me.explorer_list_compteurs.ColumnSet.TextColumn = Me.col_cpt_nom
        Me.explorer_list_compteurs.GridControl = Me.GridControl_Liste_Compteurs
        Me.explorer_list_compteurs.Name = "explorer_list_compteurs"
        Me.explorer_list_compteurs.OptionsFind.AlwaysVisible = True
        Me.explorer_list_compteurs.OptionsView.Style = DevExpress.XtraGrid.Views.WinExplorer.WinExplorerViewStyle.Large
        'col_cpt_nom
        Me.col_cpt_nom.Caption = "GridColumn1"
        Me.col_cpt_nom.FieldName = "Nom"
        Me.col_cpt_nom.Name = "col_cpt_nom"
        Me.col_cpt_nom.Visible = True
        Me.col_cpt_nom.VisibleIndex = 0
        'col_cpt_apercu
        Me.col_cpt_apercu.Caption = "GridColumn2"
        Me.col_cpt_apercu.FieldName = "ApercuCompteur"
        Me.col_cpt_apercu.Name = "col_cpt_apercu"
        Me.col_cpt_apercu.Visible = True
        Me.col_cpt_apercu.VisibleIndex = 0
        'bt_CopierPlanEnCours
        Me.bt_CopierPlanEnCours.Caption = "Copier"
        Me.bt_CopierPlanEnCours.Id = 77
        Me.bt_CopierPlanEnCours.ImageOptions.LargeImage = My.Resources.Resources.copier_plan_32
        Me.bt_CopierPlanEnCours.LargeWidth = 60
        Me.bt_CopierPlanEnCours.Name = "bt_CopierPlanEnCours"
        ToolTipTitleItem51.ImageOptions.Image = My.Resources.Resources.copier_plan_32
        ToolTipTitleItem51.Text = "Copier"
        ToolTipItem40.LeftIndent = 6
        ToolTipItem40.Text = "Copier le plan en cours dans le presse-papier."
        ToolTipTitleItem52.LeftIndent = 6
        ToolTipTitleItem52.Text = "Les calques visibles ainsi que leurs relevés seront présents sur la copie. "
        SuperToolTip40.Items.Add(ToolTipTitleItem51)
        SuperToolTip40.Items.Add(ToolTipItem40)
        SuperToolTip40.Items.Add(ToolTipTitleItem52)
        Me.bt_CopierPlanEnCours.SuperTip = SuperToolTip40
        'bt_arbre_niveau
        Me.bt_arbre_niveau.ActAsDropDown = True
        Me.bt_arbre_niveau.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bt_arbre_niveau.Caption = "Développer"
        Me.bt_arbre_niveau.DropDownControl = Me.PopupMenuNiveaux
        Me.bt_arbre_niveau.Id = 78
        Me.bt_arbre_niveau.ImageOptions.Image = My.Resources.Resources.noeuds_16
        Me.bt_arbre_niveau.ImageOptions.LargeImage = My.Resources.Resources.noeuds_32
        Me.bt_arbre_niveau.LargeWidth = 65
        Me.bt_arbre_niveau.Name = "bt_arbre_niveau"
        ToolTipTitleItem53.ImageOptions.Image = My.Resources.Resources.noeuds_32
        ToolTipTitleItem53.Text = "Développer"
        ToolTipItem41.LeftIndent = 6
        ToolTipItem41.Text = "Développer l'arbre récapitulatif selon le niveau spéficié."
        SuperToolTip41.Items.Add(ToolTipTitleItem53)
        SuperToolTip41.Items.Add(ToolTipItem41)
        Me.bt_arbre_niveau.SuperTip = SuperToolTip41
        'PopupMenuNiveaux
        Me.PopupMenuNiveaux.ItemLinks.Add(Me.bt_reduire_calques)
        Me.PopupMenuNiveaux.ItemLinks.Add(Me.bt_reduire_mesures)
        Me.PopupMenuNiveaux.ItemLinks.Add(Me.bt_reduire_detail)
        Me.PopupMenuNiveaux.Name = "PopupMenuNiveaux"
        Me.PopupMenuNiveaux.Ribbon = Me.g_RibbonControl
        'bt_reduire_calques
        Me.bt_reduire_calques.Caption = "Calques"
        Me.bt_reduire_calques.Id = 81
        Me.bt_reduire_calques.ImageOptions.Image = My.Resources.Resources.Niveaux_1_16
        Me.bt_reduire_calques.Name = "bt_reduire_calques"
        'bt_reduire_mesures
        Me.bt_reduire_mesures.Caption = "Mesures"
        Me.bt_reduire_mesures.Id = 82
        Me.bt_reduire_mesures.ImageOptions.Image = My.Resources.Resources.Niveaux_2_16
        Me.bt_reduire_mesures.Name = "bt_reduire_mesures"
        'bt_reduire_detail
        Me.bt_reduire_detail.Caption = "Détail"
        Me.bt_reduire_detail.Id = 83
        Me.bt_reduire_detail.ImageOptions.Image = My.Resources.Resources.Niveaux_3_16
        Me.bt_reduire_detail.Name = "bt_reduire_detail"
        'bt_niveau_calques
        Me.bt_niveau_calques.ActAsDropDown = True
        Me.bt_niveau_calques.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bt_niveau_calques.Caption = "Calques"
        Me.bt_niveau_calques.DropDownControl = Me.PopupMenuCalques
        Me.bt_niveau_calques.Id = 79
        Me.bt_niveau_calques.ImageOptions.Image = My.Resources.Resources.calque_16
        Me.bt_niveau_calques.ImageOptions.LargeImage = My.Resources.Resources.calque_32
        Me.bt_niveau_calques.LargeWidth = 65
        Me.bt_niveau_calques.Name = "bt_niveau_calques"
        ToolTipTitleItem54.ImageOptions.Image = My.Resources.Resources.calque_32
        ToolTipTitleItem54.Text = "Calques"
        ToolTipItem42.LeftIndent = 6
        ToolTipItem42.Text = "Réaliser des actions sur les calques."
        SuperToolTip42.Items.Add(ToolTipTitleItem54)
        SuperToolTip42.Items.Add(ToolTipItem42)
        Me.bt_niveau_calques.SuperTip = SuperToolTip42
        'PopupMenuCalques
        Me.PopupMenuCalques.ItemLinks.Add(Me.bt_ajouter_calque)
        Me.PopupMenuCalques.ItemLinks.Add(Me.bt_afficher_tout_calque)
        Me.PopupMenuCalques.ItemLinks.Add(Me.bt_masquer_calques)
        Me.PopupMenuCalques.Name = "PopupMenuCalques"
        Me.PopupMenuCalques.Ribbon = Me.g_RibbonControl
        'bt_ajouter_calque
        Me.bt_ajouter_calque.Caption = "Ajouter un calque"
        Me.bt_ajouter_calque.Id = 84
        Me.bt_ajouter_calque.ImageOptions.Image = CType(resources.GetObject("bt_ajouter_calque.ImageOptions.Image"), System.Drawing.Image)
        Me.bt_ajouter_calque.ImageOptions.LargeImage = CType(resources.GetObject("bt_ajouter_calque.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_ajouter_calque.Name = "bt_ajouter_calque"
        'bt_afficher_tout_calque
        Me.bt_afficher_tout_calque.Caption = "Afficher tous les calques"
        Me.bt_afficher_tout_calque.Id = 85
        Me.bt_afficher_tout_calque.ImageOptions.Image = CType(resources.GetObject("bt_afficher_tout_calque.ImageOptions.Image"), System.Drawing.Image)
        Me.bt_afficher_tout_calque.ImageOptions.LargeImage = CType(resources.GetObject("bt_afficher_tout_calque.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_afficher_tout_calque.Name = "bt_afficher_tout_calque"
        'bt_masquer_calques
        Me.bt_masquer_calques.Caption = "Afficher seulement le calque actif"
        Me.bt_masquer_calques.Id = 86
        Me.bt_masquer_calques.ImageOptions.Image = CType(resources.GetObject("bt_masquer_calques.ImageOptions.Image"), System.Drawing.Image)
        Me.bt_masquer_calques.ImageOptions.LargeImage = CType(resources.GetObject("bt_masquer_calques.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_masquer_calques.Name = "bt_masquer_calques"
        'bt_refresh
        Me.bt_refresh.Caption = "Rafraichir"
        Me.bt_refresh.Id = 87
        Me.bt_refresh.ImageOptions.Image = My.Resources.Resources.refresh_16
        Me.bt_refresh.Name = "bt_refresh"
        ToolTipTitleItem55.ImageOptions.Image = My.Resources.Resources.refresh_32
        ToolTipTitleItem55.Text = "Rafraîchir"
        ToolTipItem43.LeftIndent = 6
        ToolTipItem43.Text = "Rafraîchir l'abre récapitulatif."
        SuperToolTip43.Items.Add(ToolTipTitleItem55)
        SuperToolTip43.Items.Add(ToolTipItem43)
        Me.bt_refresh.SuperTip = SuperToolTip43
        'bt_show_findpanel_arbre
        Me.bt_show_findpanel_arbre.Caption = "Rechercher"
        Me.bt_show_findpanel_arbre.Id = 88
        Me.bt_show_findpanel_arbre.ImageOptions.Image = My.Resources.Resources.recherche_16
        Me.bt_show_findpanel_arbre.Name = "bt_show_findpanel_arbre"
        ToolTipTitleItem56.ImageOptions.Image = My.Resources.Resources.recherche_32
        ToolTipTitleItem56.Text = "Rechercher"
        ToolTipItem44.LeftIndent = 6
        ToolTipItem44.Text = "Afficher / Masquer la barre de recherche de l'arbre récapitulatif."
        SuperToolTip44.Items.Add(ToolTipTitleItem56)
        SuperToolTip44.Items.Add(ToolTipItem44)
        Me.bt_show_findpanel_arbre.SuperTip = SuperToolTip44
        'bt_print_arbre
        Me.bt_print_arbre.Caption = "Imprimer"
        Me.bt_print_arbre.Id = 89
        Me.bt_print_arbre.ImageOptions.Image = My.Resources.Resources.print_16
        Me.bt_print_arbre.Name = "bt_print_arbre"
        ToolTipTitleItem57.ImageOptions.Image = My.Resources.Resources.print_32
        ToolTipTitleItem57.Text = "Imprimer"
        ToolTipItem45.LeftIndent = 6
        ToolTipItem45.Text = "Imprimer l'arbre récapitulatif."
        SuperToolTip45.Items.Add(ToolTipTitleItem57)
        SuperToolTip45.Items.Add(ToolTipItem45)
        Me.bt_print_arbre.SuperTip = SuperToolTip45
        'RibbonPageCategoryWorkSpace
        Me.RibbonPageCategoryWorkSpace.Name = "RibbonPageCategoryWorkSpace"
        Me.RibbonPageCategoryWorkSpace.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPageEsquisse, Me.RibbonPageAffaire})
        Me.RibbonPageCategoryWorkSpace.Text = "Espace de travail"
        'RibbonPageEsquisse
        Me.RibbonPageEsquisse.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroupAffaire, Me.RibbonPageGroupPressePapier, Me.RibbonPageGroupQuantites, Me.RibbonPageGroupOutilsDessin, Me.RibbonPageGroupArbre, Me.RibbonPageGroupAffichageZoneEdition})
        Me.RibbonPageEsquisse.Name = "RibbonPageEsquisse"
        Me.RibbonPageEsquisse.Text = "Edition"
        'RibbonPageGroupAffaire
        Me.RibbonPageGroupAffaire.ItemLinks.Add(Me.bt_fermer_affaire)
        Me.RibbonPageGroupAffaire.ItemLinks.Add(Me.bt_enregistrer)
        Me.RibbonPageGroupAffaire.ItemLinks.Add(Me.bt_mesures)
        Me.RibbonPageGroupAffaire.ItemLinks.Add(Me.bt_UnDO, True)
        Me.RibbonPageGroupAffaire.ItemLinks.Add(Me.bt_ReDO)
        Me.RibbonPageGroupAffaire.Name = "RibbonPageGroupAffaire"
        Me.RibbonPageGroupAffaire.ShowCaptionButton = False
        Me.RibbonPageGroupAffaire.Text = "Affaire"
        'RibbonPageGroupPressePapier
        Me.RibbonPageGroupPressePapier.ItemLinks.Add(Me.bt_Group_Coller)
        Me.RibbonPageGroupPressePapier.ItemLinks.Add(Me.bt_Couper)
        Me.RibbonPageGroupPressePapier.ItemLinks.Add(Me.bt_Copier)
        Me.RibbonPageGroupPressePapier.ItemLinks.Add(Me.bt_Supprimer_Selection)
        Me.RibbonPageGroupPressePapier.Name = "RibbonPageGroupPressePapier"
        Me.RibbonPageGroupPressePapier.ShowCaptionButton = False
        Me.RibbonPageGroupPressePapier.Text = "Presse-papiers"
        'RibbonPageGroupQuantites
        Me.RibbonPageGroupQuantites.ItemLinks.Add(Me.bt_multidoc)
        Me.RibbonPageGroupQuantites.ItemLinks.Add(Me.bt_copier_quantites)
        Me.RibbonPageGroupQuantites.Name = "RibbonPageGroupQuantites"
        Me.RibbonPageGroupQuantites.ShowCaptionButton = False
        Me.RibbonPageGroupQuantites.Text = "Quantités"
        'RibbonPageGroupOutilsDessin
        Me.RibbonPageGroupOutilsDessin.Enabled = False
        Me.RibbonPageGroupOutilsDessin.ItemLinks.Add(Me.bt_souris)
        Me.RibbonPageGroupOutilsDessin.ItemLinks.Add(Me.bt_group_echelle)
        Me.RibbonPageGroupOutilsDessin.ItemLinks.Add(Me.bt_niveau_calques)
        Me.RibbonPageGroupOutilsDessin.ItemLinks.Add(Me.bt_surface, True)
        Me.RibbonPageGroupOutilsDessin.ItemLinks.Add(Me.bt_Perimetre)
        Me.RibbonPageGroupOutilsDessin.ItemLinks.Add(Me.bt_distance)
        Me.RibbonPageGroupOutilsDessin.ItemLinks.Add(Me.bt_Compteur)
        Me.RibbonPageGroupOutilsDessin.Name = "RibbonPageGroupOutilsDessin"
        Me.RibbonPageGroupOutilsDessin.ShowCaptionButton = False
        Me.RibbonPageGroupOutilsDessin.Text = "Outils"
        'RibbonPageGroupArbre
        Me.RibbonPageGroupArbre.ItemLinks.Add(Me.bt_arbre_niveau)
        Me.RibbonPageGroupArbre.ItemLinks.Add(Me.bt_refresh)
        Me.RibbonPageGroupArbre.ItemLinks.Add(Me.bt_show_findpanel_arbre)
        Me.RibbonPageGroupArbre.ItemLinks.Add(Me.bt_print_arbre)
        Me.RibbonPageGroupArbre.Name = "RibbonPageGroupArbre"
        Me.RibbonPageGroupArbre.ShowCaptionButton = False
        Me.RibbonPageGroupArbre.Text = "Arbre"
        'RibbonPageGroupAffichageZoneEdition
        Me.RibbonPageGroupAffichageZoneEdition.Enabled = False
        Me.RibbonPageGroupAffichageZoneEdition.ItemLinks.Add(Me.bt_CopierPlanEnCours)
        Me.RibbonPageGroupAffichageZoneEdition.ItemLinks.Add(Me.BarEditLuminosite, True)
        Me.RibbonPageGroupAffichageZoneEdition.ItemLinks.Add(Me.BarEditZoom)
        Me.RibbonPageGroupAffichageZoneEdition.ItemLinks.Add(Me.bt_editzone_cadrer, True)
        Me.RibbonPageGroupAffichageZoneEdition.ItemLinks.Add(Me.bt_fit_editzone_width)
        Me.RibbonPageGroupAffichageZoneEdition.ItemLinks.Add(Me.bt_fit_editzone_height)
        Me.RibbonPageGroupAffichageZoneEdition.ItemLinks.Add(Me.bt_editzone_zoom)
        Me.RibbonPageGroupAffichageZoneEdition.ItemLinks.Add(Me.bt_editzone_reduire)
        Me.RibbonPageGroupAffichageZoneEdition.ItemLinks.Add(Me.bt_Rotate_Droite)
        Me.RibbonPageGroupAffichageZoneEdition.ItemLinks.Add(Me.bt_Rotate_Gauche)
        Me.RibbonPageGroupAffichageZoneEdition.Name = "RibbonPageGroupAffichageZoneEdition"
        Me.RibbonPageGroupAffichageZoneEdition.ShowCaptionButton = False
        Me.RibbonPageGroupAffichageZoneEdition.Text = "Plan"
        'RibbonPageAffaire
        Me.RibbonPageAffaire.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroupPlans, Me.RibbonPageGroupDisposition})
        Me.RibbonPageAffaire.Name = "RibbonPageAffaire"
        Me.RibbonPageAffaire.Text = "Plans"
        'RibbonPageGroupPlans
        Me.RibbonPageGroupPlans.ItemLinks.Add(Me.bt_Ajouter_Plan)
        Me.RibbonPageGroupPlans.ItemLinks.Add(Me.bt_Exclure_plan)
        Me.RibbonPageGroupPlans.ItemLinks.Add(Me.bt_ModifierPlan)
        Me.RibbonPageGroupPlans.ItemLinks.Add(Me.bt_proprietes_plan)
        Me.RibbonPageGroupPlans.Name = "RibbonPageGroupPlans"
        Me.RibbonPageGroupPlans.ShowCaptionButton = False
        Me.RibbonPageGroupPlans.Text = "Plans"
        'RibbonPageGroupDisposition
        Me.RibbonPageGroupDisposition.ItemLinks.Add(Me.rgbi_Disposition)
        Me.RibbonPageGroupDisposition.Name = "RibbonPageGroupDisposition"
        Me.RibbonPageGroupDisposition.ShowCaptionButton = False
        Me.RibbonPageGroupDisposition.Text = "Disposition"
        'RibbonPageOutils
        Me.RibbonPageOutils.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroupOutils, Me.RibbonPageGroupAide, Me.RibbonPageGroupAutres, Me.RibbonPageGroupTheme})
        Me.RibbonPageOutils.Name = "RibbonPageOutils"
        Me.RibbonPageOutils.Text = "Outils"
        'RibbonPageGroupOutils
        Me.RibbonPageGroupOutils.ItemLinks.Add(Me.bt_quitter)
        Me.RibbonPageGroupOutils.ItemLinks.Add(Me.bt_options)
        Me.RibbonPageGroupOutils.Name = "RibbonPageGroupOutils"
        Me.RibbonPageGroupOutils.ShowCaptionButton = False
        Me.RibbonPageGroupOutils.Text = "Outils"
        'RibbonPageGroupAide
        Me.RibbonPageGroupAide.ItemLinks.Add(Me.bt_aide_en_ligne)
        Me.RibbonPageGroupAide.ItemLinks.Add(Me.bt_nous_contacter)
        Me.RibbonPageGroupAide.Name = "RibbonPageGroupAide"
        Me.RibbonPageGroupAide.ShowCaptionButton = False
        Me.RibbonPageGroupAide.Text = "Aide"
        'RibbonPageGroupAutres
        Me.RibbonPageGroupAutres.ItemLinks.Add(Me.bt_licence)
        Me.RibbonPageGroupAutres.ItemLinks.Add(Me.bt_open_m12)
        Me.RibbonPageGroupAutres.ItemLinks.Add(Me.bt_test)
        Me.RibbonPageGroupAutres.Name = "RibbonPageGroupAutres"
        Me.RibbonPageGroupAutres.ShowCaptionButton = False
        Me.RibbonPageGroupAutres.Text = "Autres"
        'RibbonPageGroupTheme
        Me.RibbonPageGroupTheme.ItemLinks.Add(Me.g_SRGBI)
        Me.RibbonPageGroupTheme.Name = "RibbonPageGroupTheme"
        Me.RibbonPageGroupTheme.ShowCaptionButton = False
        Me.RibbonPageGroupTheme.Text = "Thème"
        'RibbonStatusBar1
        Me.RibbonStatusBar1.ItemLinks.Add(Me.txt_enregistrement_en_cours, True)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.pe_image_wait)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.lbl_Verr_Maj)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.lbl_Verr_Num, True)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.txt_time_to_live, True)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.bar_txt_version)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.txt_InfoPage, True)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.txt_outils_selectionne, True)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.pe_img_tool)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.lbl_action, True)
        Me.RibbonStatusBar1.Location = New System.Drawing.Point(0, 908)
        Me.RibbonStatusBar1.Name = "RibbonStatusBar1"
        Me.RibbonStatusBar1.Ribbon = Me.g_RibbonControl
        Me.RibbonStatusBar1.Size = New System.Drawing.Size(1446, 22)
        'RibbonPage2
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "RibbonPage2"
        'g_DefaultLookAndFeel
        Me.g_DefaultLookAndFeel.LookAndFeel.SkinName = "Office 2019 Colorful"
        'g_Accueil
        Me.g_Accueil.Dock = System.Windows.Forms.DockStyle.Fill
        Me.g_Accueil.Location = New System.Drawing.Point(0, 0)
        Me.g_Accueil.MinimumSize = New System.Drawing.Size(500, 500)
        Me.g_Accueil.Name = "g_Accueil"
        Me.g_Accueil.Size = New System.Drawing.Size(1446, 726)
        Me.g_Accueil.TabIndex = 4
        'PanelContainer
        Me.PanelContainer.Controls.Add(Me.menu_Fichier)
        Me.PanelContainer.Controls.Add(Me.popup_liste_Compteurs)
        Me.PanelContainer.Controls.Add(Me.popup_liste_distances)
        Me.PanelContainer.Controls.Add(Me.popup_liste_perimetre)
        Me.PanelContainer.Controls.Add(Me.popup_liste_surfaces)
        Me.PanelContainer.Controls.Add(Me.g_Accueil)
        Me.PanelContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelContainer.Location = New System.Drawing.Point(0, 157)
        Me.PanelContainer.Name = "PanelContainer"
        Me.PanelContainer.Size = New System.Drawing.Size(1446, 726)
        Me.PanelContainer.TabIndex = 8
        'ImageCollection_Actions
        Me.ImageCollection_Actions.ImageStream = CType(resources.GetObject("ImageCollection_Actions.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection_Actions.Images.SetKeyName(0, "ouverture")
        Me.ImageCollection_Actions.InsertImage(My.Resources.Resources.desktop_32, "esquisse", GetType(My.Resources.Resources), 1, "desktop_32")
        Me.ImageCollection_Actions.Images.SetKeyName(1, "esquisse")
        'PanelProgress
        Me.PanelProgress.Controls.Add(Me.ProgressBarGeneral)
        Me.PanelProgress.Controls.Add(Me.lbl_action_progress)
        Me.PanelProgress.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelProgress.Location = New System.Drawing.Point(0, 883)
        Me.PanelProgress.Name = "PanelProgress"
        Me.PanelProgress.Size = New System.Drawing.Size(1446, 25)
        Me.PanelProgress.TabIndex = 12
        Me.PanelProgress.Visible = False
        'ProgressBarGeneral
        Me.ProgressBarGeneral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProgressBarGeneral.Location = New System.Drawing.Point(253, 0)
        Me.ProgressBarGeneral.MenuManager = Me.g_RibbonControl
        Me.ProgressBarGeneral.Name = "ProgressBarGeneral"
        Me.ProgressBarGeneral.Properties.ShowTitle = True
        Me.ProgressBarGeneral.Size = New System.Drawing.Size(1193, 25)
        Me.ProgressBarGeneral.TabIndex = 0
        'lbl_action_progress
        Me.lbl_action_progress.Appearance.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_action_progress.Appearance.Options.UseFont = True
        Me.lbl_action_progress.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lbl_action_progress.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl_action_progress.Location = New System.Drawing.Point(0, 0)
        Me.lbl_action_progress.Name = "lbl_action_progress"
        Me.lbl_action_progress.Padding = New System.Windows.Forms.Padding(15, 0, 0, 0)
        Me.lbl_action_progress.Size = New System.Drawing.Size(253, 25)
        Me.lbl_action_progress.TabIndex = 1
        Me.lbl_action_progress.Visible = False
        'frm_Principal
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1446, 930)
        Me.Controls.Add(Me.PanelContainer)
        Me.Controls.Add(Me.PanelProgress)
        Me.Controls.Add(Me.RibbonStatusBar1)
        Me.Controls.Add(Me.g_RibbonControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(500, 500)
        Me.Name = "frm_Principal"
        Me.Ribbon = Me.g_RibbonControl
        Me.StatusBar = Me.RibbonStatusBar1
        Me.Text = "Quantiplan"
        CType(Me.g_RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.menu_Fichier, System.ComponentModel.ISupportInitialize).EndInit()
        Me.menu_Fichier.ResumeLayout(False)
        Me.BackstageViewClientControlAccueil.ResumeLayout(False)
        Me.BackstageViewClientControlOuvrir.ResumeLayout(False)
        Me.back_view_Informations.ResumeLayout(False)
        CType(Me.popup_liste_surfaces, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popup_liste_surfaces.ResumeLayout(False)
        CType(Me.GridControl_ListeSurfaces, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.explorer_list_surf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenuFermer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenuEnregistrer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection_DispositionPlans, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popup_liste_perimetre, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popup_liste_perimetre.ResumeLayout(False)
        CType(Me.GridControl_ListePerimetres, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.explorer_list_peri, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemPictureEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemPictureEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popup_liste_distances, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popup_liste_distances.ResumeLayout(False)
        CType(Me.GridControl_ListeDistances, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.explorer_list_dist, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenuEchelle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_Precision, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenuColler, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_LuminositeTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_ZoomTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pop_up_multidoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pop_up_copier, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popup_liste_Compteurs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popup_liste_Compteurs.ResumeLayout(False)
        CType(Me.GridControl_Liste_Compteurs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.explorer_list_compteurs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenuNiveaux, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenuCalques, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContainer.ResumeLayout(False)
        CType(Me.ImageCollection_Actions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelProgress.ResumeLayout(False)
        CType(Me.ProgressBarGeneral.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

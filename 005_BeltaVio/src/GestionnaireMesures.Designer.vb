<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GestionnaireMesures
    Inherits System.Windows.Forms.UserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GestionnaireMesures))
        Me.tree_Donnees = New DevExpress.XtraTreeList.TreeList()
        Me.col_Nom = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.col_Visible = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.rep_Visible = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.col_Perimetre = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.rep_ExportPerimetre = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.col_Surface = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.rep_ExportSurface = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.col_Apercu = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.rep_Img = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.col_Cpt = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.rep_Export_Unites = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.col_Loc = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.rep_Localisations = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.img_Tree = New DevExpress.Utils.ImageCollection(Me.components)
        Me.BarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.bt_Niveau_Calque = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_Niveau_Mesures = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_Niveau_Zone = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_copier = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_copier_detail = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_multidoc = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_detail_multidoc = New DevExpress.XtraBars.BarButtonItem()
        Me.barHeaderDetail = New DevExpress.XtraBars.BarHeaderItem()
        Me.barHeaderGlobal = New DevExpress.XtraBars.BarHeaderItem()
        Me.bt_add_calque = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_afficher_tous_calques = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_masquer_tous_calques = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_remonter_calque_actif = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_descendre_calque_actif = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_suppr_calque_actif = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_proprietes_calque_actif = New DevExpress.XtraBars.BarButtonItem()
        Me.BarHeaderItemCalqueActif = New DevExpress.XtraBars.BarHeaderItem()
        Me.BarHeaderItemPlanEnCours = New DevExpress.XtraBars.BarHeaderItem()
        Me.popup_Quantites = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.popup_Plan = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.popup_Calque = New DevExpress.XtraBars.PopupMenu(Me.components)
        CType(Me.tree_Donnees, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_Visible, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_ExportPerimetre, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_ExportSurface, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_Img, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_Export_Unites, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_Localisations, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_Tree, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popup_Quantites, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popup_Plan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popup_Calque, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tree_Donnees
        '
        Me.tree_Donnees.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.col_Nom, Me.col_Visible, Me.col_Perimetre, Me.col_Surface, Me.col_Apercu, Me.col_Cpt, Me.col_Loc})
        Me.tree_Donnees.Cursor = System.Windows.Forms.Cursors.Default
        Me.tree_Donnees.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tree_Donnees.Location = New System.Drawing.Point(0, 0)
        Me.tree_Donnees.Name = "tree_Donnees"
        Me.tree_Donnees.OptionsBehavior.AllowExpandAnimation = DevExpress.Utils.DefaultBoolean.[False]
        Me.tree_Donnees.OptionsBehavior.EditorShowMode = DevExpress.XtraTreeList.TreeListEditorShowMode.MouseDown
        Me.tree_Donnees.OptionsBehavior.PopulateServiceColumns = True
        Me.tree_Donnees.OptionsMenu.EnableFooterMenu = False
        Me.tree_Donnees.OptionsNavigation.AutoFocusNewNode = True
        Me.tree_Donnees.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.tree_Donnees.OptionsSelection.SelectNodesOnRightClick = True
        Me.tree_Donnees.OptionsView.FocusRectStyle = DevExpress.XtraTreeList.DrawFocusRectStyle.None
        Me.tree_Donnees.OptionsView.ShowFilterPanelMode = DevExpress.XtraTreeList.ShowFilterPanelMode.Never
        Me.tree_Donnees.OptionsView.ShowHorzLines = False
        Me.tree_Donnees.OptionsView.ShowIndicator = False
        Me.tree_Donnees.OptionsView.ShowTreeLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.tree_Donnees.OptionsView.ShowVertLines = False
        Me.tree_Donnees.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.rep_ExportSurface, Me.rep_Img, Me.rep_ExportPerimetre, Me.rep_Visible, Me.rep_Export_Unites, Me.rep_Localisations})
        Me.tree_Donnees.ShowButtonMode = DevExpress.XtraTreeList.ShowButtonModeEnum.ShowForFocusedRow
        Me.tree_Donnees.Size = New System.Drawing.Size(641, 469)
        Me.tree_Donnees.TabIndex = 0
        Me.tree_Donnees.ViewStyle = DevExpress.XtraTreeList.TreeListViewStyle.TreeView
        '
        'col_Nom
        '
        Me.col_Nom.AppearanceHeader.Options.UseTextOptions = True
        Me.col_Nom.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.col_Nom.Caption = " Description"
        Me.col_Nom.FieldName = "Nom"
        Me.col_Nom.Name = "col_Nom"
        Me.col_Nom.OptionsColumn.AllowSize = False
        Me.col_Nom.OptionsColumn.AllowSort = False
        Me.col_Nom.Visible = True
        Me.col_Nom.VisibleIndex = 1
        Me.col_Nom.Width = 376
        '
        'col_Visible
        '
        Me.col_Visible.AppearanceHeader.Options.UseTextOptions = True
        Me.col_Visible.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.col_Visible.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.col_Visible.Caption = " "
        Me.col_Visible.ColumnEdit = Me.rep_Visible
        Me.col_Visible.FieldName = "Visible"
        Me.col_Visible.Name = "col_Visible"
        Me.col_Visible.OptionsColumn.AllowSize = False
        Me.col_Visible.OptionsColumn.AllowSort = False
        Me.col_Visible.OptionsColumn.FixedWidth = True
        Me.col_Visible.OptionsFilter.AllowFilter = False
        Me.col_Visible.Visible = True
        Me.col_Visible.VisibleIndex = 6
        Me.col_Visible.Width = 30
        '
        'rep_Visible
        '
        Me.rep_Visible.AutoHeight = False
        Me.rep_Visible.CheckBoxOptions.Style = DevExpress.XtraEditors.Controls.CheckBoxStyle.Custom
        Me.rep_Visible.ImageOptions.ImageChecked = My.Resources.Visible_12
        Me.rep_Visible.ImageOptions.ImageUnchecked = My.Resources.Invisible_12
        Me.rep_Visible.Name = "rep_Visible"
        '
        'col_Perimetre
        '
        Me.col_Perimetre.AppearanceHeader.Options.UseTextOptions = True
        Me.col_Perimetre.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.col_Perimetre.Caption = "Perimetre (m)"
        Me.col_Perimetre.ColumnEdit = Me.rep_ExportPerimetre
        Me.col_Perimetre.FieldName = "Perimetre"
        Me.col_Perimetre.Name = "col_Perimetre"
        Me.col_Perimetre.OptionsColumn.AllowSize = False
        Me.col_Perimetre.OptionsColumn.FixedWidth = True
        Me.col_Perimetre.ShowButtonMode = DevExpress.XtraTreeList.ShowButtonModeEnum.ShowForFocusedRow
        Me.col_Perimetre.Visible = True
        Me.col_Perimetre.VisibleIndex = 5
        Me.col_Perimetre.Width = 85
        '
        'rep_ExportPerimetre
        '
        Me.rep_ExportPerimetre.AutoHeight = False
        EditorButtonImageOptions1.Image = My.Resources.copylink_16
        EditorButtonImageOptions2.Image = My.Resources.M_doc_16_orange
        Me.rep_ExportPerimetre.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "copy", -1, True, True, True, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "Copier", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "multidoc", -1, True, True, True, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "Exporter la quantité vers Multidoc.", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.rep_ExportPerimetre.Name = "rep_ExportPerimetre"
        Me.rep_ExportPerimetre.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'col_Surface
        '
        Me.col_Surface.AppearanceHeader.Options.UseTextOptions = True
        Me.col_Surface.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.col_Surface.Caption = "Surface (m²)"
        Me.col_Surface.ColumnEdit = Me.rep_ExportSurface
        Me.col_Surface.FieldName = "Surface"
        Me.col_Surface.Name = "col_Surface"
        Me.col_Surface.OptionsColumn.AllowSize = False
        Me.col_Surface.OptionsColumn.FixedWidth = True
        Me.col_Surface.ShowButtonMode = DevExpress.XtraTreeList.ShowButtonModeEnum.ShowForFocusedRow
        Me.col_Surface.Visible = True
        Me.col_Surface.VisibleIndex = 4
        Me.col_Surface.Width = 85
        '
        'rep_ExportSurface
        '
        Me.rep_ExportSurface.AutoHeight = False
        EditorButtonImageOptions3.Image = My.Resources.copylink_16
        EditorButtonImageOptions4.Image = My.Resources.M_doc_16_orange
        Me.rep_ExportSurface.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "copy", -1, True, True, True, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "Copier", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "multidoc", -1, True, True, True, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "Exporter la quantité vers Multidoc.", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.rep_ExportSurface.Name = "rep_ExportSurface"
        Me.rep_ExportSurface.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'col_Apercu
        '
        Me.col_Apercu.AppearanceCell.Options.UseTextOptions = True
        Me.col_Apercu.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.col_Apercu.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.col_Apercu.Caption = " "
        Me.col_Apercu.ColumnEdit = Me.rep_Img
        Me.col_Apercu.FieldName = "Apercu"
        Me.col_Apercu.MinWidth = 16
        Me.col_Apercu.Name = "col_Apercu"
        Me.col_Apercu.OptionsColumn.AllowEdit = False
        Me.col_Apercu.OptionsColumn.AllowFocus = False
        Me.col_Apercu.OptionsColumn.AllowSize = False
        Me.col_Apercu.OptionsColumn.AllowSort = False
        Me.col_Apercu.OptionsColumn.FixedWidth = True
        Me.col_Apercu.Visible = True
        Me.col_Apercu.VisibleIndex = 0
        Me.col_Apercu.Width = 30
        '
        'rep_Img
        '
        Me.rep_Img.Name = "rep_Img"
        Me.rep_Img.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'col_Cpt
        '
        Me.col_Cpt.AppearanceHeader.Options.UseTextOptions = True
        Me.col_Cpt.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.col_Cpt.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.col_Cpt.Caption = "Unités"
        Me.col_Cpt.ColumnEdit = Me.rep_Export_Unites
        Me.col_Cpt.FieldName = "Cpt"
        Me.col_Cpt.Name = "col_Cpt"
        Me.col_Cpt.OptionsColumn.AllowSize = False
        Me.col_Cpt.OptionsColumn.FixedWidth = True
        Me.col_Cpt.ShowButtonMode = DevExpress.XtraTreeList.ShowButtonModeEnum.ShowForFocusedRow
        Me.col_Cpt.Visible = True
        Me.col_Cpt.VisibleIndex = 3
        Me.col_Cpt.Width = 60
        '
        'rep_Export_Unites
        '
        Me.rep_Export_Unites.AutoHeight = False
        EditorButtonImageOptions5.Image = My.Resources.copylink_16
        EditorButtonImageOptions6.Image = My.Resources.M_doc_16_orange
        Me.rep_Export_Unites.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "copier", -1, True, True, True, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "multidoc", -1, True, True, True, EditorButtonImageOptions6, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject21, SerializableAppearanceObject22, SerializableAppearanceObject23, SerializableAppearanceObject24, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.rep_Export_Unites.Name = "rep_Export_Unites"
        Me.rep_Export_Unites.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'col_Loc
        '
        Me.col_Loc.AppearanceHeader.Options.UseTextOptions = True
        Me.col_Loc.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.col_Loc.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.col_Loc.Caption = "Localisation"
        Me.col_Loc.ColumnEdit = Me.rep_Localisations
        Me.col_Loc.FieldName = "Localisation"
        Me.col_Loc.Name = "col_Loc"
        Me.col_Loc.ShowButtonMode = DevExpress.XtraTreeList.ShowButtonModeEnum.ShowForFocusedCell
        Me.col_Loc.Visible = True
        Me.col_Loc.VisibleIndex = 2
        Me.col_Loc.Width = 341
        '
        'rep_Localisations
        '
        Me.rep_Localisations.AutoHeight = False
        Me.rep_Localisations.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.rep_Localisations.Name = "rep_Localisations"
        '
        'img_Tree
        '
        Me.img_Tree.ImageSize = New System.Drawing.Size(32, 32)
        Me.img_Tree.ImageStream = CType(resources.GetObject("img_Tree.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.img_Tree.Images.SetKeyName(0, "calques_32.png")
        '
        'BarManager
        '
        Me.BarManager.DockControls.Add(Me.barDockControlTop)
        Me.BarManager.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager.DockControls.Add(Me.barDockControlRight)
        Me.BarManager.Form = Me
        Me.BarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bt_Niveau_Calque, Me.bt_Niveau_Mesures, Me.bt_Niveau_Zone, Me.bt_copier, Me.bt_copier_detail, Me.bt_multidoc, Me.bt_detail_multidoc, Me.barHeaderDetail, Me.barHeaderGlobal, Me.bt_add_calque, Me.bt_afficher_tous_calques, Me.bt_masquer_tous_calques, Me.bt_remonter_calque_actif, Me.bt_descendre_calque_actif, Me.bt_suppr_calque_actif, Me.bt_proprietes_calque_actif, Me.BarHeaderItemCalqueActif, Me.BarHeaderItemPlanEnCours})
        Me.BarManager.MaxItemId = 26
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager
        Me.barDockControlTop.Size = New System.Drawing.Size(641, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 469)
        Me.barDockControlBottom.Manager = Me.BarManager
        Me.barDockControlBottom.Size = New System.Drawing.Size(641, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 469)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(641, 0)
        Me.barDockControlRight.Manager = Me.BarManager
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 469)
        '
        'bt_Niveau_Calque
        '
        Me.bt_Niveau_Calque.Caption = "Calques"
        Me.bt_Niveau_Calque.Id = 2
        Me.bt_Niveau_Calque.ImageOptions.Image = My.Resources.Niveaux_1_16
        Me.bt_Niveau_Calque.Name = "bt_Niveau_Calque"
        '
        'bt_Niveau_Mesures
        '
        Me.bt_Niveau_Mesures.Caption = "Mesures"
        Me.bt_Niveau_Mesures.Id = 3
        Me.bt_Niveau_Mesures.ImageOptions.Image = My.Resources.Niveaux_2_16
        Me.bt_Niveau_Mesures.Name = "bt_Niveau_Mesures"
        '
        'bt_Niveau_Zone
        '
        Me.bt_Niveau_Zone.Caption = "Zones"
        Me.bt_Niveau_Zone.Id = 4
        Me.bt_Niveau_Zone.ImageOptions.Image = My.Resources.Niveaux_3_16
        Me.bt_Niveau_Zone.Name = "bt_Niveau_Zone"
        '
        'bt_copier
        '
        Me.bt_copier.Caption = "Copier :"
        Me.bt_copier.Id = 6
        Me.bt_copier.ImageOptions.Image = My.Resources.copylink_16
        Me.bt_copier.ImageOptions.LargeImage = CType(resources.GetObject("bt_copier.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_copier.Name = "bt_copier"
        '
        'bt_copier_detail
        '
        Me.bt_copier_detail.Caption = "Copier Détail"
        Me.bt_copier_detail.Id = 7
        Me.bt_copier_detail.ImageOptions.Image = My.Resources.copylink_details_16
        Me.bt_copier_detail.Name = "bt_copier_detail"
        '
        'bt_multidoc
        '
        Me.bt_multidoc.Caption = "Envoi :"
        Me.bt_multidoc.Id = 8
        Me.bt_multidoc.ImageOptions.Image = My.Resources.M_doc_16_orange
        Me.bt_multidoc.ImageOptions.LargeImage = CType(resources.GetObject("bt_multidoc.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_multidoc.Name = "bt_multidoc"
        '
        'bt_detail_multidoc
        '
        Me.bt_detail_multidoc.Caption = "Exporter Détail"
        Me.bt_detail_multidoc.Id = 9
        Me.bt_detail_multidoc.ImageOptions.Image = My.Resources.M_doc_16_rouge
        Me.bt_detail_multidoc.ImageOptions.LargeImage = CType(resources.GetObject("bt_detail_multidoc.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_detail_multidoc.Name = "bt_detail_multidoc"
        '
        'barHeaderDetail
        '
        Me.barHeaderDetail.Caption = "Détail des quantité"
        Me.barHeaderDetail.Id = 10
        Me.barHeaderDetail.Name = "barHeaderDetail"
        '
        'barHeaderGlobal
        '
        Me.barHeaderGlobal.Caption = "Quantité globale"
        Me.barHeaderGlobal.Id = 15
        Me.barHeaderGlobal.Name = "barHeaderGlobal"
        '
        'bt_add_calque
        '
        Me.bt_add_calque.Caption = "Ajouter un calque"
        Me.bt_add_calque.Id = 17
        Me.bt_add_calque.ImageOptions.Image = CType(resources.GetObject("bt_add_calque.ImageOptions.Image"), System.Drawing.Image)
        Me.bt_add_calque.ImageOptions.LargeImage = CType(resources.GetObject("bt_add_calque.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_add_calque.Name = "bt_add_calque"
        '
        'bt_afficher_tous_calques
        '
        Me.bt_afficher_tous_calques.Caption = "Afficher tous les calques"
        Me.bt_afficher_tous_calques.Id = 18
        Me.bt_afficher_tous_calques.ImageOptions.Image = My.Resources.Visible_16
        Me.bt_afficher_tous_calques.Name = "bt_afficher_tous_calques"
        '
        'bt_masquer_tous_calques
        '
        Me.bt_masquer_tous_calques.Caption = "Afficher seulement le calque actif"
        Me.bt_masquer_tous_calques.Id = 19
        Me.bt_masquer_tous_calques.ImageOptions.Image = My.Resources.Invisible_16
        Me.bt_masquer_tous_calques.Name = "bt_masquer_tous_calques"
        '
        'bt_remonter_calque_actif
        '
        Me.bt_remonter_calque_actif.Caption = "Remonter"
        Me.bt_remonter_calque_actif.Id = 20
        Me.bt_remonter_calque_actif.ImageOptions.Image = CType(resources.GetObject("bt_remonter_calque_actif.ImageOptions.Image"), System.Drawing.Image)
        Me.bt_remonter_calque_actif.ImageOptions.LargeImage = CType(resources.GetObject("bt_remonter_calque_actif.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_remonter_calque_actif.Name = "bt_remonter_calque_actif"
        '
        'bt_descendre_calque_actif
        '
        Me.bt_descendre_calque_actif.Caption = "Descendre"
        Me.bt_descendre_calque_actif.Id = 21
        Me.bt_descendre_calque_actif.ImageOptions.Image = CType(resources.GetObject("bt_descendre_calque_actif.ImageOptions.Image"), System.Drawing.Image)
        Me.bt_descendre_calque_actif.ImageOptions.LargeImage = CType(resources.GetObject("bt_descendre_calque_actif.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_descendre_calque_actif.Name = "bt_descendre_calque_actif"
        '
        'bt_suppr_calque_actif
        '
        Me.bt_suppr_calque_actif.Caption = "Supprimer"
        Me.bt_suppr_calque_actif.Id = 22
        Me.bt_suppr_calque_actif.ImageOptions.Image = CType(resources.GetObject("bt_suppr_calque_actif.ImageOptions.Image"), System.Drawing.Image)
        Me.bt_suppr_calque_actif.ImageOptions.LargeImage = CType(resources.GetObject("bt_suppr_calque_actif.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_suppr_calque_actif.Name = "bt_suppr_calque_actif"
        '
        'bt_proprietes_calque_actif
        '
        Me.bt_proprietes_calque_actif.Caption = "Modifier les propriétés"
        Me.bt_proprietes_calque_actif.Id = 23
        Me.bt_proprietes_calque_actif.ImageOptions.Image = My.Resources.proprietes_16
        Me.bt_proprietes_calque_actif.Name = "bt_proprietes_calque_actif"
        '
        'BarHeaderItemCalqueActif
        '
        Me.BarHeaderItemCalqueActif.Caption = "Calque Actif"
        Me.BarHeaderItemCalqueActif.Id = 24
        Me.BarHeaderItemCalqueActif.Name = "BarHeaderItemCalqueActif"
        '
        'BarHeaderItemPlanEnCours
        '
        Me.BarHeaderItemPlanEnCours.Caption = "Plan en cours"
        Me.BarHeaderItemPlanEnCours.Id = 25
        Me.BarHeaderItemPlanEnCours.Name = "BarHeaderItemPlanEnCours"
        '
        'popup_Quantites
        '
        Me.popup_Quantites.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barHeaderGlobal), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_copier), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_multidoc), New DevExpress.XtraBars.LinkPersistInfo(Me.barHeaderDetail), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_copier_detail), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_detail_multidoc)})
        Me.popup_Quantites.Manager = Me.BarManager
        Me.popup_Quantites.Name = "popup_Quantites"
        '
        'popup_Plan
        '
        Me.popup_Plan.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bt_add_calque), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_afficher_tous_calques), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_masquer_tous_calques)})
        Me.popup_Plan.Manager = Me.BarManager
        Me.popup_Plan.Name = "popup_Plan"
        '
        'popup_Calque
        '
        Me.popup_Calque.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bt_proprietes_calque_actif), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_remonter_calque_actif), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_descendre_calque_actif), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_suppr_calque_actif)})
        Me.popup_Calque.Manager = Me.BarManager
        Me.popup_Calque.Name = "popup_Calque"
        '
        'GestionnaireMesures
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tree_Donnees)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "GestionnaireMesures"
        Me.Size = New System.Drawing.Size(641, 469)
        CType(Me.tree_Donnees, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_Visible, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_ExportPerimetre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_ExportSurface, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_Img, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_Export_Unites, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_Localisations, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_Tree, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popup_Quantites, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popup_Plan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popup_Calque, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tree_Donnees As DevExpress.XtraTreeList.TreeList
    Friend WithEvents col_Nom As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents col_Perimetre As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents col_Surface As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents rep_ExportSurface As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents col_Apercu As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents rep_Img As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
    Friend WithEvents img_Tree As DevExpress.Utils.ImageCollection
    Friend WithEvents rep_ExportPerimetre As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents BarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents bt_Niveau_Calque As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_Niveau_Mesures As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_Niveau_Zone As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents col_Visible As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents rep_Visible As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents popup_Quantites As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bt_copier As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_copier_detail As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents popup_Perimetre As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bt_multidoc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_detail_multidoc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barHeaderDetail As DevExpress.XtraBars.BarHeaderItem
    Friend WithEvents barHeaderGlobal As DevExpress.XtraBars.BarHeaderItem
    Friend WithEvents bt_add_calque As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_afficher_tous_calques As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_masquer_tous_calques As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_remonter_calque_actif As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_descendre_calque_actif As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_suppr_calque_actif As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarHeaderItemCalqueActif As DevExpress.XtraBars.BarHeaderItem
    Friend WithEvents bt_proprietes_calque_actif As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarHeaderItemPlanEnCours As DevExpress.XtraBars.BarHeaderItem
    Friend WithEvents popup_Plan As DevExpress.XtraBars.PopupMenu
    Friend WithEvents popup_Calque As DevExpress.XtraBars.PopupMenu
    Friend WithEvents col_Cpt As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents rep_Export_Unites As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents col_Loc As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents rep_Localisations As DevExpress.XtraEditors.Repository.RepositoryItemComboBox

End Class

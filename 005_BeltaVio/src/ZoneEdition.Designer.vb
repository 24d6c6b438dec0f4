<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ZoneEdition
    Inherits System.Windows.Forms.UserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ZoneEdition))
        Me.PanelContainer_WorkSpace = New System.Windows.Forms.Panel()
        Me.ZoneEsquisseAffaire = New BeltaVio.ZoneEsquisse()
        Me.PanelContainer_Plans = New System.Windows.Forms.Panel()
        Me.GridControl_Plans = New DevExpress.XtraGrid.GridControl()
        Me.explorer_Plans = New DevExpress.XtraGrid.Views.WinExplorer.WinExplorerView()
        Me.col_Nom = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_ImgPlan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TabEditControl = New DevExpress.XtraTab.XtraTabControl()
        Me.TabPageAffaire = New DevExpress.XtraTab.XtraTabPage()
        Me.TabPagePlans = New DevExpress.XtraTab.XtraTabPage()
        Me.TabPageDonnees = New DevExpress.XtraTab.XtraTabPage()
        Me.popmenu_Plans = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bt_ModifierPlan = New DevExpress.XtraBars.BarButtonItem()
        Me.bt_SupprPlan = New DevExpress.XtraBars.BarButtonItem()
        Me.barManager_ZoneEdition = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.bt_modifier_proprietes_plan = New DevExpress.XtraBars.BarButtonItem()
        Me.PanelContainer_WorkSpace.SuspendLayout()
        Me.PanelContainer_Plans.SuspendLayout()
        CType(Me.GridControl_Plans, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.explorer_Plans, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabEditControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabEditControl.SuspendLayout()
        Me.TabPageAffaire.SuspendLayout()
        Me.TabPagePlans.SuspendLayout()
        CType(Me.popmenu_Plans, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.barManager_ZoneEdition, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelContainer_WorkSpace
        '
        Me.PanelContainer_WorkSpace.Controls.Add(Me.ZoneEsquisseAffaire)
        Me.PanelContainer_WorkSpace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelContainer_WorkSpace.Location = New System.Drawing.Point(0, 0)
        Me.PanelContainer_WorkSpace.Name = "PanelContainer_WorkSpace"
        Me.PanelContainer_WorkSpace.Size = New System.Drawing.Size(1062, 619)
        Me.PanelContainer_WorkSpace.TabIndex = 11
        '
        'ZoneEsquisseAffaire
        '
        Me.ZoneEsquisseAffaire.DeductionEnCours = Nothing
        Me.ZoneEsquisseAffaire.DistanceEnCours = Nothing
        Me.ZoneEsquisseAffaire.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ZoneEsquisseAffaire.Affaire = Nothing
        Me.ZoneEsquisseAffaire.FormesCopiees = Nothing
        Me.ZoneEsquisseAffaire.Location = New System.Drawing.Point(0, 0)
        Me.ZoneEsquisseAffaire.Name = "ZoneEsquisseAffaire"
        Me.ZoneEsquisseAffaire.NouveauPointDeductionEnCours = Nothing
        Me.ZoneEsquisseAffaire.NouveauPointPolygoneEnCours = Nothing
        Me.ZoneEsquisseAffaire.PlanEnCours = Nothing
        Me.ZoneEsquisseAffaire.PointMenuPop = New System.Drawing.Point(0, 0)
        Me.ZoneEsquisseAffaire.PointsDeductionEnCours = Nothing
        Me.ZoneEsquisseAffaire.PointSelectionne = Nothing
        Me.ZoneEsquisseAffaire.PointsPolygoneEnCours = Nothing
        Me.ZoneEsquisseAffaire.PointsPriseEchelle = Nothing
        Me.ZoneEsquisseAffaire.PolygoneDeduitEnCours = Nothing
        Me.ZoneEsquisseAffaire.PolygoneEnCours = Nothing
        Me.ZoneEsquisseAffaire.PriseEchelle = Nothing
        Me.ZoneEsquisseAffaire.SegmentEnCours = Nothing
        Me.ZoneEsquisseAffaire.Size = New System.Drawing.Size(1062, 619)
        Me.ZoneEsquisseAffaire.SurfaceEnCours = Nothing
        Me.ZoneEsquisseAffaire.TabIndex = 0
        '
        'PanelContainer_Plans
        '
        Me.PanelContainer_Plans.Controls.Add(Me.GridControl_Plans)
        Me.PanelContainer_Plans.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelContainer_Plans.Location = New System.Drawing.Point(0, 0)
        Me.PanelContainer_Plans.Name = "PanelContainer_Plans"
        Me.PanelContainer_Plans.Size = New System.Drawing.Size(1062, 619)
        Me.PanelContainer_Plans.TabIndex = 11
        '
        'GridControl_Plans
        '
        Me.GridControl_Plans.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_Plans.Location = New System.Drawing.Point(0, 0)
        Me.GridControl_Plans.MainView = Me.explorer_Plans
        Me.GridControl_Plans.Name = "GridControl_Plans"
        Me.GridControl_Plans.Size = New System.Drawing.Size(1062, 619)
        Me.GridControl_Plans.TabIndex = 0
        Me.GridControl_Plans.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.explorer_Plans})
        '
        'explorer_Plans
        '
        Me.explorer_Plans.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.explorer_Plans.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.col_Nom, Me.col_ImgPlan})
        Me.explorer_Plans.ColumnSet.ExtraLargeImageColumn = Me.col_ImgPlan
        Me.explorer_Plans.ColumnSet.LargeImageColumn = Me.col_ImgPlan
        Me.explorer_Plans.ColumnSet.LargeImageIndexColumn = Me.col_ImgPlan
        Me.explorer_Plans.ColumnSet.MediumImageColumn = Me.col_ImgPlan
        Me.explorer_Plans.ColumnSet.MediumImageIndexColumn = Me.col_ImgPlan
        Me.explorer_Plans.ColumnSet.SmallImageColumn = Me.col_ImgPlan
        Me.explorer_Plans.ColumnSet.SmallImageIndexColumn = Me.col_ImgPlan
        Me.explorer_Plans.ColumnSet.TextColumn = Me.col_Nom
        Me.explorer_Plans.ContextButtonOptions.BottomPanelColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.explorer_Plans.ContextButtonOptions.TopPanelColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.explorer_Plans.GridControl = Me.GridControl_Plans
        Me.explorer_Plans.Name = "explorer_Plans"
        Me.explorer_Plans.OptionsBehavior.Editable = False
        Me.explorer_Plans.OptionsImageLoad.AnimationType = DevExpress.Utils.ImageContentAnimationType.None
        Me.explorer_Plans.OptionsImageLoad.AsyncLoad = True
        Me.explorer_Plans.OptionsView.Style = DevExpress.XtraGrid.Views.WinExplorer.WinExplorerViewStyle.ExtraLarge
        Me.explorer_Plans.ViewCaption = "Liste des plans"
        '
        'col_Nom
        '
        Me.col_Nom.AppearanceCell.Options.UseTextOptions = True
        Me.col_Nom.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.col_Nom.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.col_Nom.AppearanceHeader.Options.UseTextOptions = True
        Me.col_Nom.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.col_Nom.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.col_Nom.Caption = "Nom"
        Me.col_Nom.FieldName = "Nom"
        Me.col_Nom.ImageOptions.Alignment = System.Drawing.StringAlignment.Center
        Me.col_Nom.Name = "col_Nom"
        Me.col_Nom.Visible = True
        Me.col_Nom.VisibleIndex = 0
        '
        'col_ImgPlan
        '
        Me.col_ImgPlan.Caption = "Plan"
        Me.col_ImgPlan.FieldName = "ThumbPlan"
        Me.col_ImgPlan.Name = "col_ImgPlan"
        Me.col_ImgPlan.Visible = True
        Me.col_ImgPlan.VisibleIndex = 1
        '
        'TabEditControl
        '
        Me.TabEditControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabEditControl.Location = New System.Drawing.Point(0, 0)
        Me.TabEditControl.Name = "TabEditControl"
        Me.TabEditControl.SelectedTabPage = Me.TabPageAffaire
        Me.TabEditControl.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[False]
        Me.TabEditControl.Size = New System.Drawing.Size(1064, 621)
        Me.TabEditControl.TabIndex = 2
        Me.TabEditControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.TabPageAffaire, Me.TabPagePlans, Me.TabPageDonnees})
        '
        'TabPageAffaire
        '
        Me.TabPageAffaire.Controls.Add(Me.PanelContainer_WorkSpace)
        Me.TabPageAffaire.Name = "TabPageAffaire"
        Me.TabPageAffaire.Size = New System.Drawing.Size(1062, 619)
        Me.TabPageAffaire.Text = "Affaire"
        '
        'TabPagePlans
        '
        Me.TabPagePlans.Controls.Add(Me.PanelContainer_Plans)
        Me.TabPagePlans.Name = "TabPagePlans"
        Me.TabPagePlans.Size = New System.Drawing.Size(1062, 619)
        Me.TabPagePlans.Text = "Plans"
        '
        'TabPageDonnees
        '
        Me.TabPageDonnees.Name = "TabPageDonnees"
        Me.TabPageDonnees.Size = New System.Drawing.Size(1062, 619)
        Me.TabPageDonnees.Text = "Donnees"
        '
        'popmenu_Plans
        '
        Me.popmenu_Plans.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bt_ModifierPlan), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_modifier_proprietes_plan), New DevExpress.XtraBars.LinkPersistInfo(Me.bt_SupprPlan)})
        Me.popmenu_Plans.Manager = Me.barManager_ZoneEdition
        Me.popmenu_Plans.Name = "popmenu_Plans"
        '
        'bt_ModifierPlan
        '
        Me.bt_ModifierPlan.Caption = "Editer"
        Me.bt_ModifierPlan.Id = 1
        Me.bt_ModifierPlan.ImageOptions.Image = My.Resources.editer_16
        Me.bt_ModifierPlan.Name = "bt_ModifierPlan"
        '
        'bt_SupprPlan
        '
        Me.bt_SupprPlan.Caption = "Exclure"
        Me.bt_SupprPlan.Id = 0
        Me.bt_SupprPlan.ImageOptions.Image = My.Resources.element_delete_16
        Me.bt_SupprPlan.ImageOptions.LargeImage = CType(resources.GetObject("bt_SupprPlan.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bt_SupprPlan.Name = "bt_SupprPlan"
        '
        'barManager_ZoneEdition
        '
        Me.barManager_ZoneEdition.DockControls.Add(Me.barDockControlTop)
        Me.barManager_ZoneEdition.DockControls.Add(Me.barDockControlBottom)
        Me.barManager_ZoneEdition.DockControls.Add(Me.barDockControlLeft)
        Me.barManager_ZoneEdition.DockControls.Add(Me.barDockControlRight)
        Me.barManager_ZoneEdition.Form = Me
        Me.barManager_ZoneEdition.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bt_SupprPlan, Me.bt_ModifierPlan, Me.bt_modifier_proprietes_plan})
        Me.barManager_ZoneEdition.MaxItemId = 3
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.barManager_ZoneEdition
        Me.barDockControlTop.Size = New System.Drawing.Size(1064, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 621)
        Me.barDockControlBottom.Manager = Me.barManager_ZoneEdition
        Me.barDockControlBottom.Size = New System.Drawing.Size(1064, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.barManager_ZoneEdition
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 621)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1064, 0)
        Me.barDockControlRight.Manager = Me.barManager_ZoneEdition
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 621)
        '
        'bt_modifier_proprietes_plan
        '
        Me.bt_modifier_proprietes_plan.Caption = "Modifier les propriétés"
        Me.bt_modifier_proprietes_plan.Id = 2
        Me.bt_modifier_proprietes_plan.ImageOptions.Image = My.Resources.proprietes_16
        Me.bt_modifier_proprietes_plan.Name = "bt_modifier_proprietes_plan"
        '
        'ZoneEdition
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabEditControl)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "ZoneEdition"
        Me.Size = New System.Drawing.Size(1064, 621)
        Me.PanelContainer_WorkSpace.ResumeLayout(False)
        Me.PanelContainer_Plans.ResumeLayout(False)
        CType(Me.GridControl_Plans, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.explorer_Plans, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabEditControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabEditControl.ResumeLayout(False)
        Me.TabPageAffaire.ResumeLayout(False)
        Me.TabPagePlans.ResumeLayout(False)
        CType(Me.popmenu_Plans, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.barManager_ZoneEdition, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PanelContainer_WorkSpace As Panel
    Friend WithEvents PanelContainer_Plans As Panel
    Friend WithEvents GridControl_Plans As DevExpress.XtraGrid.GridControl
    Friend WithEvents explorer_Plans As DevExpress.XtraGrid.Views.WinExplorer.WinExplorerView
    Friend WithEvents col_Nom As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_ImgPlan As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TabEditControl As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents TabPageAffaire As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TabPagePlans As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TabPageDonnees As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ZoneEsquisseAffaire As ZoneEsquisse
    Friend WithEvents popmenu_Plans As DevExpress.XtraBars.PopupMenu
    Friend WithEvents barManager_ZoneEdition As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents bt_SupprPlan As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_ModifierPlan As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_modifier_proprietes_plan As DevExpress.XtraBars.BarButtonItem
End Class

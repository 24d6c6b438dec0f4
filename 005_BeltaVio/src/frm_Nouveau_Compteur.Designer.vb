<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_Nouveau_Compteur
    Inherits DevExpress.XtraEditors.XtraForm

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Nouveau_Compteur))
        Dim WindowsUIButtonImageOptions3 As DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions = New DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim WindowsUIButtonImageOptions4 As DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions = New DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.TabControlNouvelleMesure = New DevExpress.XtraTab.XtraTabControl()
        Me.TabPageProprietes = New DevExpress.XtraTab.XtraTabPage()
        Me.PanelContainer = New System.Windows.Forms.Panel()
        Me.ZoomTrackBarControlScaleSurface = New DevExpress.XtraEditors.ZoomTrackBarControl()
        Me.lbl_Motif = New System.Windows.Forms.Label()
        Me.glu_Motifs = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.col_Apercu = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_Nom = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.rep_Apercu = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.pe_bloquer = New DevExpress.XtraEditors.PictureEdit()
        Me.PanelApercu = New System.Windows.Forms.Panel()
        Me.ColorPickEdit_Mesure = New DevExpress.XtraEditors.ColorPickEdit()
        Me.lbl_couleur = New System.Windows.Forms.Label()
        Me.txt_nom = New DevExpress.XtraEditors.TextEdit()
        Me.lbl_name = New System.Windows.Forms.Label()
        Me.lbl_Title = New DevExpress.XtraEditors.LabelControl()
        Me.TabPageInformations = New DevExpress.XtraTab.XtraTabPage()
        Me.PanelContainerInfos = New System.Windows.Forms.Panel()
        Me.MemoEditInfos = New DevExpress.XtraEditors.MemoEdit()
        Me.lbl_Informations = New DevExpress.XtraEditors.LabelControl()
        Me.ui_buttons = New DevExpress.XtraBars.Docking2010.WindowsUIButtonPanel()
        CType(Me.TabControlNouvelleMesure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlNouvelleMesure.SuspendLayout()
        Me.TabPageProprietes.SuspendLayout()
        Me.PanelContainer.SuspendLayout()
        CType(Me.ZoomTrackBarControlScaleSurface, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZoomTrackBarControlScaleSurface.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glu_Motifs.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep_Apercu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pe_bloquer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColorPickEdit_Mesure.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_nom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageInformations.SuspendLayout()
        Me.PanelContainerInfos.SuspendLayout()
        CType(Me.MemoEditInfos.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControlNouvelleMesure
        '
        Me.TabControlNouvelleMesure.Location = New System.Drawing.Point(29, 12)
        Me.TabControlNouvelleMesure.Name = "TabControlNouvelleMesure"
        Me.TabControlNouvelleMesure.SelectedTabPage = Me.TabPageProprietes
        Me.TabControlNouvelleMesure.Size = New System.Drawing.Size(412, 500)
        Me.TabControlNouvelleMesure.TabIndex = 2
        Me.TabControlNouvelleMesure.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.TabPageProprietes, Me.TabPageInformations})
        '
        'TabPageProprietes
        '
        Me.TabPageProprietes.Controls.Add(Me.PanelContainer)
        Me.TabPageProprietes.Name = "TabPageProprietes"
        Me.TabPageProprietes.Size = New System.Drawing.Size(410, 475)
        Me.TabPageProprietes.Text = "Propriétés"
        '
        'PanelContainer
        '
        Me.PanelContainer.BackColor = System.Drawing.Color.White
        Me.PanelContainer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelContainer.Controls.Add(Me.ZoomTrackBarControlScaleSurface)
        Me.PanelContainer.Controls.Add(Me.lbl_Motif)
        Me.PanelContainer.Controls.Add(Me.glu_Motifs)
        Me.PanelContainer.Controls.Add(Me.pe_bloquer)
        Me.PanelContainer.Controls.Add(Me.PanelApercu)
        Me.PanelContainer.Controls.Add(Me.ColorPickEdit_Mesure)
        Me.PanelContainer.Controls.Add(Me.lbl_couleur)
        Me.PanelContainer.Controls.Add(Me.txt_nom)
        Me.PanelContainer.Controls.Add(Me.lbl_name)
        Me.PanelContainer.Controls.Add(Me.lbl_Title)
        Me.PanelContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelContainer.Location = New System.Drawing.Point(0, 0)
        Me.PanelContainer.Name = "PanelContainer"
        Me.PanelContainer.Size = New System.Drawing.Size(410, 475)
        Me.PanelContainer.TabIndex = 0
        '
        'ZoomTrackBarControlScaleSurface
        '
        Me.ZoomTrackBarControlScaleSurface.EditValue = 10
        Me.ZoomTrackBarControlScaleSurface.Location = New System.Drawing.Point(116, 419)
        Me.ZoomTrackBarControlScaleSurface.Name = "ZoomTrackBarControlScaleSurface"
        Me.ZoomTrackBarControlScaleSurface.Properties.Maximum = 60
        Me.ZoomTrackBarControlScaleSurface.Properties.Minimum = 1
        Me.ZoomTrackBarControlScaleSurface.Properties.ShowValueToolTip = True
        Me.ZoomTrackBarControlScaleSurface.Size = New System.Drawing.Size(150, 16)
        Me.ZoomTrackBarControlScaleSurface.TabIndex = 13
        Me.ZoomTrackBarControlScaleSurface.Value = 10
        Me.ZoomTrackBarControlScaleSurface.Visible = False
        '
        'lbl_Motif
        '
        Me.lbl_Motif.AutoSize = True
        Me.lbl_Motif.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.lbl_Motif.Location = New System.Drawing.Point(14, 198)
        Me.lbl_Motif.Name = "lbl_Motif"
        Me.lbl_Motif.Size = New System.Drawing.Size(50, 14)
        Me.lbl_Motif.TabIndex = 12
        Me.lbl_Motif.Text = "Motif : "
        Me.lbl_Motif.Visible = False
        '
        'glu_Motifs
        '
        Me.glu_Motifs.Location = New System.Drawing.Point(116, 192)
        Me.glu_Motifs.Name = "glu_Motifs"
        Me.glu_Motifs.Properties.Appearance.Options.UseTextOptions = True
        Me.glu_Motifs.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.glu_Motifs.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.glu_Motifs.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glu_Motifs.Properties.NullText = "Vide"
        Me.glu_Motifs.Properties.PopupView = Me.GridLookUpEdit1View
        Me.glu_Motifs.Properties.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.rep_Apercu})
        Me.glu_Motifs.Size = New System.Drawing.Size(233, 20)
        Me.glu_Motifs.TabIndex = 11
        Me.glu_Motifs.Visible = False
        '
        'GridLookUpEdit1View
        '
        Me.GridLookUpEdit1View.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.col_Apercu, Me.col_Nom})
        Me.GridLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridLookUpEdit1View.Name = "GridLookUpEdit1View"
        Me.GridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridLookUpEdit1View.OptionsView.ShowColumnHeaders = False
        Me.GridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        Me.GridLookUpEdit1View.OptionsView.ShowIndicator = False
        '
        'col_Apercu
        '
        Me.col_Apercu.Caption = "Apercu"
        Me.col_Apercu.FieldName = "Apercu"
        Me.col_Apercu.Name = "col_Apercu"
        Me.col_Apercu.Visible = True
        Me.col_Apercu.VisibleIndex = 0
        Me.col_Apercu.Width = 156
        '
        'col_Nom
        '
        Me.col_Nom.Caption = "Nom"
        Me.col_Nom.FieldName = "Nom"
        Me.col_Nom.Name = "col_Nom"
        Me.col_Nom.Visible = True
        Me.col_Nom.VisibleIndex = 1
        Me.col_Nom.Width = 1050
        '
        'rep_Apercu
        '
        Me.rep_Apercu.Name = "rep_Apercu"
        '
        'pe_bloquer
        '
        Me.pe_bloquer.EditValue = resources.GetObject("pe_bloquer.EditValue")
        Me.pe_bloquer.Location = New System.Drawing.Point(355, 76)
        Me.pe_bloquer.Name = "pe_bloquer"
        Me.pe_bloquer.Properties.AllowFocused = False
        Me.pe_bloquer.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pe_bloquer.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pe_bloquer.Properties.ShowMenu = False
        Me.pe_bloquer.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.pe_bloquer.Size = New System.Drawing.Size(24, 26)
        Me.pe_bloquer.TabIndex = 10
        Me.pe_bloquer.ToolTip = "Le nom indiqué est déjà utilisé par une mesure"
        Me.pe_bloquer.Visible = False
        '
        'PanelApercu
        '
        Me.PanelApercu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelApercu.Location = New System.Drawing.Point(116, 247)
        Me.PanelApercu.Name = "PanelApercu"
        Me.PanelApercu.Size = New System.Drawing.Size(150, 134)
        Me.PanelApercu.TabIndex = 9
        '
        'ColorPickEdit_Mesure
        '
        Me.ColorPickEdit_Mesure.EditValue = System.Drawing.Color.Empty
        Me.ColorPickEdit_Mesure.Location = New System.Drawing.Point(116, 129)
        Me.ColorPickEdit_Mesure.Name = "ColorPickEdit_Mesure"
        Me.ColorPickEdit_Mesure.Properties.AutomaticColor = System.Drawing.Color.Black
        Me.ColorPickEdit_Mesure.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ColorPickEdit_Mesure.Properties.ColorAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColorPickEdit_Mesure.Properties.ShowSystemColors = False
        Me.ColorPickEdit_Mesure.Properties.ShowWebColors = False
        Me.ColorPickEdit_Mesure.Size = New System.Drawing.Size(233, 20)
        Me.ColorPickEdit_Mesure.TabIndex = 6
        '
        'lbl_couleur
        '
        Me.lbl_couleur.AutoSize = True
        Me.lbl_couleur.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.lbl_couleur.Location = New System.Drawing.Point(14, 132)
        Me.lbl_couleur.Name = "lbl_couleur"
        Me.lbl_couleur.Size = New System.Drawing.Size(69, 14)
        Me.lbl_couleur.TabIndex = 5
        Me.lbl_couleur.Text = "Couleur : "
        '
        'txt_nom
        '
        Me.txt_nom.Location = New System.Drawing.Point(116, 79)
        Me.txt_nom.Name = "txt_nom"
        Me.txt_nom.Properties.Appearance.BorderColor = System.Drawing.Color.Silver
        Me.txt_nom.Properties.Appearance.Options.UseBorderColor = True
        Me.txt_nom.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txt_nom.Size = New System.Drawing.Size(233, 20)
        Me.txt_nom.TabIndex = 4
        '
        'lbl_name
        '
        Me.lbl_name.AutoSize = True
        Me.lbl_name.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.lbl_name.Location = New System.Drawing.Point(14, 81)
        Me.lbl_name.Name = "lbl_name"
        Me.lbl_name.Size = New System.Drawing.Size(44, 14)
        Me.lbl_name.TabIndex = 3
        Me.lbl_name.Text = "Nom :"
        '
        'lbl_Title
        '
        Me.lbl_Title.Appearance.Font = New System.Drawing.Font("Verdana", 12.0!)
        Me.lbl_Title.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbl_Title.Appearance.Options.UseFont = True
        Me.lbl_Title.Appearance.Options.UseForeColor = True
        Me.lbl_Title.Appearance.Options.UseTextOptions = True
        Me.lbl_Title.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lbl_Title.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lbl_Title.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lbl_Title.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.lbl_Title.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_Title.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.lbl_Title.ImageOptions.Alignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Title.ImageOptions.Image = My.Resources.Resources.tape_measure_32
        Me.lbl_Title.IndentBetweenImageAndText = 10
        Me.lbl_Title.LineColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl_Title.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.lbl_Title.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Horizontal
        Me.lbl_Title.LineVisible = True
        Me.lbl_Title.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Title.Name = "lbl_Title"
        Me.lbl_Title.Size = New System.Drawing.Size(408, 64)
        Me.lbl_Title.TabIndex = 2
        Me.lbl_Title.Text = "Propriétés"
        '
        'TabPageInformations
        '
        Me.TabPageInformations.Controls.Add(Me.PanelContainerInfos)
        Me.TabPageInformations.Name = "TabPageInformations"
        Me.TabPageInformations.Size = New System.Drawing.Size(410, 475)
        Me.TabPageInformations.Text = "Informations"
        '
        'PanelContainerInfos
        '
        Me.PanelContainerInfos.BackColor = System.Drawing.Color.White
        Me.PanelContainerInfos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelContainerInfos.Controls.Add(Me.MemoEditInfos)
        Me.PanelContainerInfos.Controls.Add(Me.lbl_Informations)
        Me.PanelContainerInfos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelContainerInfos.Location = New System.Drawing.Point(0, 0)
        Me.PanelContainerInfos.Name = "PanelContainerInfos"
        Me.PanelContainerInfos.Size = New System.Drawing.Size(410, 475)
        Me.PanelContainerInfos.TabIndex = 1
        '
        'MemoEditInfos
        '
        Me.MemoEditInfos.Location = New System.Drawing.Point(42, 82)
        Me.MemoEditInfos.Name = "MemoEditInfos"
        Me.MemoEditInfos.Size = New System.Drawing.Size(334, 337)
        Me.MemoEditInfos.TabIndex = 3
        '
        'lbl_Informations
        '
        Me.lbl_Informations.Appearance.Font = New System.Drawing.Font("Verdana", 12.0!)
        Me.lbl_Informations.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbl_Informations.Appearance.Options.UseFont = True
        Me.lbl_Informations.Appearance.Options.UseForeColor = True
        Me.lbl_Informations.Appearance.Options.UseTextOptions = True
        Me.lbl_Informations.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lbl_Informations.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lbl_Informations.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lbl_Informations.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.lbl_Informations.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_Informations.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.lbl_Informations.ImageOptions.Alignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Informations.ImageOptions.Image = My.Resources.Resources.info_24
        Me.lbl_Informations.IndentBetweenImageAndText = 10
        Me.lbl_Informations.LineColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl_Informations.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.lbl_Informations.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Horizontal
        Me.lbl_Informations.LineVisible = True
        Me.lbl_Informations.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Informations.Name = "lbl_Informations"
        Me.lbl_Informations.Size = New System.Drawing.Size(408, 64)
        Me.lbl_Informations.TabIndex = 2
        Me.lbl_Informations.Text = "Informations"
        '
        'ui_buttons
        '
        WindowsUIButtonImageOptions3.Image = CType(resources.GetObject("WindowsUIButtonImageOptions3.Image"), System.Drawing.Image)
        ToolTipTitleItem3.ImageOptions.Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        ToolTipTitleItem3.Text = "Valider"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Valider la création de la nouvelle mesure."
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        WindowsUIButtonImageOptions4.Image = CType(resources.GetObject("WindowsUIButtonImageOptions4.Image"), System.Drawing.Image)
        ToolTipTitleItem4.ImageOptions.Image = CType(resources.GetObject("resource.Image1"), System.Drawing.Image)
        ToolTipTitleItem4.Text = "Annuler"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Annuler la création de la mesure."
        SuperToolTip4.Items.Add(ToolTipTitleItem4)
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.ui_buttons.Buttons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraBars.Docking2010.WindowsUIButton("", True, WindowsUIButtonImageOptions3, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, False, SuperToolTip3, True, False, True, "valider", -1, False), New DevExpress.XtraBars.Docking2010.WindowsUISeparator(), New DevExpress.XtraBars.Docking2010.WindowsUIButton("", True, WindowsUIButtonImageOptions4, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, SuperToolTip4, True, False, True, "annuler", -1, False)})
        Me.ui_buttons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ui_buttons.ForeColor = System.Drawing.Color.Gray
        Me.ui_buttons.Location = New System.Drawing.Point(0, 527)
        Me.ui_buttons.Name = "ui_buttons"
        Me.ui_buttons.Size = New System.Drawing.Size(465, 68)
        Me.ui_buttons.TabIndex = 3
        Me.ui_buttons.Text = "WindowsUIButtonPanel1"
        '
        'frm_Nouveau_Compteur
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(465, 595)
        Me.Controls.Add(Me.ui_buttons)
        Me.Controls.Add(Me.TabControlNouvelleMesure)
        Me.KeyPreview = True
        Me.Name = "frm_Nouveau_Compteur"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frm_Nouveau_Compteur"
        CType(Me.TabControlNouvelleMesure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlNouvelleMesure.ResumeLayout(False)
        Me.TabPageProprietes.ResumeLayout(False)
        Me.PanelContainer.ResumeLayout(False)
        Me.PanelContainer.PerformLayout()
        CType(Me.ZoomTrackBarControlScaleSurface.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZoomTrackBarControlScaleSurface, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glu_Motifs.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep_Apercu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pe_bloquer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColorPickEdit_Mesure.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_nom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageInformations.ResumeLayout(False)
        Me.PanelContainerInfos.ResumeLayout(False)
        CType(Me.MemoEditInfos.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControlNouvelleMesure As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents TabPageProprietes As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PanelContainer As Panel
    Friend WithEvents ZoomTrackBarControlScaleSurface As DevExpress.XtraEditors.ZoomTrackBarControl
    Friend WithEvents lbl_Motif As Label
    Friend WithEvents glu_Motifs As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents col_Apercu As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_Nom As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents rep_Apercu As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
    Friend WithEvents pe_bloquer As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PanelApercu As Panel
    Friend WithEvents ColorPickEdit_Mesure As DevExpress.XtraEditors.ColorPickEdit
    Friend WithEvents lbl_couleur As Label
    Friend WithEvents txt_nom As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lbl_name As Label
    Friend WithEvents lbl_Title As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TabPageInformations As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PanelContainerInfos As Panel
    Friend WithEvents MemoEditInfos As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents lbl_Informations As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ui_buttons As DevExpress.XtraBars.Docking2010.WindowsUIButtonPanel
End Class

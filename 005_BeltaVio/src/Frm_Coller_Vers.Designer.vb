<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Coller_Vers
    Inherits DevExpress.XtraEditors.XtraForm

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Coller_Vers))
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim WindowsUIButtonImageOptions1 As DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions = New DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim WindowsUIButtonImageOptions2 As DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions = New DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.Panel = New System.Windows.Forms.Panel()
        Me.txt_mesure = New DevExpress.XtraEditors.TextEdit()
        Me.SeparatorControl1 = New DevExpress.XtraEditors.SeparatorControl()
        Me.lbl_mesure_copiee = New System.Windows.Forms.Label()
        Me.lbl_traces = New System.Windows.Forms.Label()
        Me.txt_nb_formes = New DevExpress.XtraEditors.TextEdit()
        Me.bt_add_mesure = New DevExpress.XtraEditors.SimpleButton()
        Me.selection_Mesure = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.col_Nom_Mesure = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_color = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemColorEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemColorEdit()
        Me.lbl_mesure = New System.Windows.Forms.Label()
        Me.bt_add_calque = New DevExpress.XtraEditors.SimpleButton()
        Me.selection_Calques = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.col_Nom = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.lbl_calque = New System.Windows.Forms.Label()
        Me.buttons = New DevExpress.XtraBars.Docking2010.WindowsUIButtonPanel()
        Me.lbl_Title = New DevExpress.XtraEditors.LabelControl()
        Me.Panel.SuspendLayout()
        CType(Me.txt_mesure.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SeparatorControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_nb_formes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.selection_Mesure.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemColorEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.selection_Calques.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel
        '
        Me.Panel.BackColor = System.Drawing.Color.White
        Me.Panel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel.Controls.Add(Me.txt_mesure)
        Me.Panel.Controls.Add(Me.SeparatorControl1)
        Me.Panel.Controls.Add(Me.lbl_mesure_copiee)
        Me.Panel.Controls.Add(Me.lbl_traces)
        Me.Panel.Controls.Add(Me.txt_nb_formes)
        Me.Panel.Controls.Add(Me.bt_add_mesure)
        Me.Panel.Controls.Add(Me.selection_Mesure)
        Me.Panel.Controls.Add(Me.lbl_mesure)
        Me.Panel.Controls.Add(Me.bt_add_calque)
        Me.Panel.Controls.Add(Me.selection_Calques)
        Me.Panel.Controls.Add(Me.lbl_calque)
        Me.Panel.Controls.Add(Me.buttons)
        Me.Panel.Controls.Add(Me.lbl_Title)
        Me.Panel.Location = New System.Drawing.Point(34, 30)
        Me.Panel.Name = "Panel"
        Me.Panel.Size = New System.Drawing.Size(568, 355)
        Me.Panel.TabIndex = 0
        '
        'txt_mesure
        '
        Me.txt_mesure.Enabled = False
        Me.txt_mesure.Location = New System.Drawing.Point(242, 117)
        Me.txt_mesure.Name = "txt_mesure"
        Me.txt_mesure.Properties.ReadOnly = True
        Me.txt_mesure.Properties.UseReadOnlyAppearance = False
        Me.txt_mesure.Size = New System.Drawing.Size(307, 20)
        Me.txt_mesure.TabIndex = 17
        '
        'SeparatorControl1
        '
        Me.SeparatorControl1.Location = New System.Drawing.Point(81, 152)
        Me.SeparatorControl1.Name = "SeparatorControl1"
        Me.SeparatorControl1.Size = New System.Drawing.Size(419, 23)
        Me.SeparatorControl1.TabIndex = 16
        '
        'lbl_mesure_copiee
        '
        Me.lbl_mesure_copiee.AutoSize = True
        Me.lbl_mesure_copiee.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.lbl_mesure_copiee.Location = New System.Drawing.Point(16, 119)
        Me.lbl_mesure_copiee.Name = "lbl_mesure_copiee"
        Me.lbl_mesure_copiee.Size = New System.Drawing.Size(208, 14)
        Me.lbl_mesure_copiee.TabIndex = 15
        Me.lbl_mesure_copiee.Text = "Mesure dans le presse-papier : "
        '
        'lbl_traces
        '
        Me.lbl_traces.AutoSize = True
        Me.lbl_traces.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.lbl_traces.Location = New System.Drawing.Point(15, 73)
        Me.lbl_traces.Name = "lbl_traces"
        Me.lbl_traces.Size = New System.Drawing.Size(60, 14)
        Me.lbl_traces.TabIndex = 14
        Me.lbl_traces.Text = "Tracés : "
        '
        'txt_nb_formes
        '
        Me.txt_nb_formes.Enabled = False
        Me.txt_nb_formes.Location = New System.Drawing.Point(81, 71)
        Me.txt_nb_formes.Name = "txt_nb_formes"
        Me.txt_nb_formes.Properties.AllowFocused = False
        Me.txt_nb_formes.Properties.Appearance.Options.UseTextOptions = True
        Me.txt_nb_formes.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txt_nb_formes.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.txt_nb_formes.Properties.ReadOnly = True
        Me.txt_nb_formes.Properties.UseReadOnlyAppearance = False
        Me.txt_nb_formes.Size = New System.Drawing.Size(27, 20)
        Me.txt_nb_formes.TabIndex = 13
        '
        'bt_add_mesure
        '
        Me.bt_add_mesure.ImageOptions.Image = CType(resources.GetObject("bt_add_mesure.ImageOptions.Image"), System.Drawing.Image)
        Me.bt_add_mesure.Location = New System.Drawing.Point(526, 243)
        Me.bt_add_mesure.Name = "bt_add_mesure"
        Me.bt_add_mesure.Size = New System.Drawing.Size(22, 20)
        ToolTipTitleItem3.ImageOptions.Image = My.Resources.Resources.graph_square_16
        ToolTipTitleItem3.Text = "Nouvelle Mesure"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Créer une nouvelle mesure." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = " "
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem4)
        Me.bt_add_mesure.SuperTip = SuperToolTip3
        Me.bt_add_mesure.TabIndex = 11
        '
        'selection_Mesure
        '
        Me.selection_Mesure.Location = New System.Drawing.Point(213, 243)
        Me.selection_Mesure.Name = "selection_Mesure"
        Me.selection_Mesure.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.selection_Mesure.Properties.DisplayMember = "Nom"
        Me.selection_Mesure.Properties.PopupView = Me.GridView1
        Me.selection_Mesure.Properties.ValueMember = "Nom"
        Me.selection_Mesure.Size = New System.Drawing.Size(307, 20)
        Me.selection_Mesure.TabIndex = 10
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.col_Nom_Mesure, Me.col_color})
        Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'col_Nom_Mesure
        '
        Me.col_Nom_Mesure.Caption = "Nom"
        Me.col_Nom_Mesure.FieldName = "Nom"
        Me.col_Nom_Mesure.Name = "col_Nom_Mesure"
        Me.col_Nom_Mesure.Visible = True
        Me.col_Nom_Mesure.VisibleIndex = 1
        Me.col_Nom_Mesure.Width = 1033
        '
        'col_color
        '
        Me.col_color.ColumnEdit = Me.RepositoryItemColorEdit1
        Me.col_color.FieldName = "Color_Contour"
        Me.col_color.Name = "col_color"
        Me.col_color.OptionsColumn.AllowEdit = False
        Me.col_color.OptionsColumn.ShowCaption = False
        Me.col_color.Visible = True
        Me.col_color.VisibleIndex = 0
        Me.col_color.Width = 173
        '
        'RepositoryItemColorEdit1
        '
        Me.RepositoryItemColorEdit1.AutoHeight = False
        Me.RepositoryItemColorEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemColorEdit1.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.RepositoryItemColorEdit1.ColorAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.RepositoryItemColorEdit1.Name = "RepositoryItemColorEdit1"
        '
        'lbl_mesure
        '
        Me.lbl_mesure.AutoSize = True
        Me.lbl_mesure.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.lbl_mesure.Location = New System.Drawing.Point(15, 245)
        Me.lbl_mesure.Name = "lbl_mesure"
        Me.lbl_mesure.Size = New System.Drawing.Size(170, 14)
        Me.lbl_mesure.TabIndex = 9
        Me.lbl_mesure.Text = "Coller vers cette mesure :"
        '
        'bt_add_calque
        '
        Me.bt_add_calque.ImageOptions.Image = CType(resources.GetObject("bt_add_calque.ImageOptions.Image"), System.Drawing.Image)
        Me.bt_add_calque.Location = New System.Drawing.Point(527, 195)
        Me.bt_add_calque.Name = "bt_add_calque"
        Me.bt_add_calque.Size = New System.Drawing.Size(22, 20)
        ToolTipTitleItem5.ImageOptions.Image = My.Resources.Resources.checkbox_unchecked_24
        ToolTipTitleItem5.Text = "Nouveau calque"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Créer un nouveau calque."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = " "
        SuperToolTip4.Items.Add(ToolTipTitleItem5)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem6)
        Me.bt_add_calque.SuperTip = SuperToolTip4
        Me.bt_add_calque.TabIndex = 8
        '
        'selection_Calques
        '
        Me.selection_Calques.EditValue = ""
        Me.selection_Calques.Location = New System.Drawing.Point(214, 195)
        Me.selection_Calques.Name = "selection_Calques"
        Me.selection_Calques.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.selection_Calques.Properties.DisplayMember = "Nom"
        Me.selection_Calques.Properties.PopupView = Me.GridLookUpEdit1View
        Me.selection_Calques.Properties.ValueMember = "Nom"
        Me.selection_Calques.Size = New System.Drawing.Size(307, 20)
        Me.selection_Calques.TabIndex = 7
        '
        'GridLookUpEdit1View
        '
        Me.GridLookUpEdit1View.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.col_Nom})
        Me.GridLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridLookUpEdit1View.Name = "GridLookUpEdit1View"
        Me.GridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        '
        'col_Nom
        '
        Me.col_Nom.Caption = "Nom"
        Me.col_Nom.FieldName = "Nom"
        Me.col_Nom.Name = "col_Nom"
        Me.col_Nom.Visible = True
        Me.col_Nom.VisibleIndex = 0
        '
        'lbl_calque
        '
        Me.lbl_calque.AutoSize = True
        Me.lbl_calque.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.lbl_calque.Location = New System.Drawing.Point(16, 197)
        Me.lbl_calque.Name = "lbl_calque"
        Me.lbl_calque.Size = New System.Drawing.Size(146, 14)
        Me.lbl_calque.TabIndex = 6
        Me.lbl_calque.Text = "Coller vers ce calque :"
        '
        'buttons
        '
        WindowsUIButtonImageOptions1.Image = CType(resources.GetObject("WindowsUIButtonImageOptions1.Image"), System.Drawing.Image)
        ToolTipTitleItem9.ImageOptions.Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        ToolTipTitleItem9.Text = "Coller"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Valider le collage."
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem9)
        WindowsUIButtonImageOptions2.Image = CType(resources.GetObject("WindowsUIButtonImageOptions2.Image"), System.Drawing.Image)
        ToolTipTitleItem7.ImageOptions.Image = CType(resources.GetObject("resource.Image1"), System.Drawing.Image)
        ToolTipTitleItem7.Text = "Annuler"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Annuler le collage."
        SuperToolTip6.Items.Add(ToolTipTitleItem7)
        SuperToolTip6.Items.Add(ToolTipItem5)
        Me.buttons.Buttons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraBars.Docking2010.WindowsUIButton("Valider", False, WindowsUIButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, SuperToolTip5, True, False, True, Nothing, -1, False), New DevExpress.XtraBars.Docking2010.WindowsUIButton("Annuler", False, WindowsUIButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, SuperToolTip6, True, False, True, Nothing, -1, False)})
        Me.buttons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.buttons.Location = New System.Drawing.Point(0, 293)
        Me.buttons.Name = "buttons"
        Me.buttons.Size = New System.Drawing.Size(566, 60)
        Me.buttons.TabIndex = 4
        Me.buttons.Text = "s"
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
        Me.lbl_Title.ImageOptions.Image = My.Resources.Resources.gearwheels_32
        Me.lbl_Title.IndentBetweenImageAndText = 10
        Me.lbl_Title.LineColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl_Title.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.lbl_Title.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Horizontal
        Me.lbl_Title.LineVisible = True
        Me.lbl_Title.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Title.Name = "lbl_Title"
        Me.lbl_Title.Size = New System.Drawing.Size(566, 57)
        Me.lbl_Title.TabIndex = 3
        Me.lbl_Title.Text = "Options de collage"
        '
        'frm_Coller_Vers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(631, 416)
        Me.Controls.Add(Me.Panel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Coller_Vers"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Collage Spécial"
        Me.Panel.ResumeLayout(False)
        Me.Panel.PerformLayout()
        CType(Me.txt_mesure.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SeparatorControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_nb_formes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.selection_Mesure.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemColorEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.selection_Calques.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel As System.Windows.Forms.Panel
    Friend WithEvents lbl_Title As DevExpress.XtraEditors.LabelControl
    Friend WithEvents buttons As DevExpress.XtraBars.Docking2010.WindowsUIButtonPanel
    Friend WithEvents lbl_calque As Label
    Friend WithEvents selection_Calques As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents col_Nom As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents bt_add_calque As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lbl_mesure As Label
    Friend WithEvents selection_Mesure As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bt_add_mesure As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents col_Nom_Mesure As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_color As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemColorEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
    Friend WithEvents lbl_traces As Label
    Friend WithEvents txt_nb_formes As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lbl_mesure_copiee As Label
    Friend WithEvents SeparatorControl1 As DevExpress.XtraEditors.SeparatorControl
    Friend WithEvents txt_mesure As DevExpress.XtraEditors.TextEdit
End Class

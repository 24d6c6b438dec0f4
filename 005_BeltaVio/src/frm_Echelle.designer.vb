<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Echelle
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
        Dim WindowsUIButtonImageOptions1 As DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions = New DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Echelle))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim WindowsUIButtonImageOptions2 As DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions = New DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.txt_size_echelle = New DevExpress.XtraEditors.TextEdit()
        Me.buttons = New DevExpress.XtraBars.Docking2010.WindowsUIButtonPanel()
        Me.lbl_taille_reelle = New System.Windows.Forms.Label()
        Me.txt_info_distance = New DevExpress.XtraEditors.TextEdit()
        Me.lbl_pixels = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.combo_unit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_valeur_ref = New DevExpress.XtraEditors.TextEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.txt_size_echelle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_info_distance.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.combo_unit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_valeur_ref.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txt_size_echelle
        '
        Me.txt_size_echelle.Location = New System.Drawing.Point(164, 93)
        Me.txt_size_echelle.Name = "txt_size_echelle"
        Me.txt_size_echelle.Properties.Appearance.Options.UseTextOptions = True
        Me.txt_size_echelle.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txt_size_echelle.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.txt_size_echelle.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txt_size_echelle.Size = New System.Drawing.Size(92, 20)
        Me.txt_size_echelle.TabIndex = 1
        '
        'buttons
        '
        WindowsUIButtonImageOptions1.Image = CType(resources.GetObject("WindowsUIButtonImageOptions1.Image"), System.Drawing.Image)
        ToolTipTitleItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        ToolTipTitleItem1.Text = "Valider"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Valider l'échelle indiquée."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        WindowsUIButtonImageOptions2.Image = CType(resources.GetObject("WindowsUIButtonImageOptions2.Image"), System.Drawing.Image)
        ToolTipTitleItem2.ImageOptions.Image = CType(resources.GetObject("resource.Image1"), System.Drawing.Image)
        ToolTipTitleItem2.Text = "Annuler"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Annuler l'échelle indiquée."
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.buttons.Buttons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraBars.Docking2010.WindowsUIButton("valider", False, WindowsUIButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, SuperToolTip1, True, False, True, Nothing, -1, False), New DevExpress.XtraBars.Docking2010.WindowsUIButton("annuler", False, WindowsUIButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, SuperToolTip2, True, False, True, Nothing, -1, False)})
        Me.buttons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.buttons.Location = New System.Drawing.Point(0, 207)
        Me.buttons.Name = "buttons"
        Me.buttons.Size = New System.Drawing.Size(381, 57)
        Me.buttons.TabIndex = 2
        '
        'lbl_taille_reelle
        '
        Me.lbl_taille_reelle.AutoSize = True
        Me.lbl_taille_reelle.Location = New System.Drawing.Point(22, 52)
        Me.lbl_taille_reelle.Name = "lbl_taille_reelle"
        Me.lbl_taille_reelle.Size = New System.Drawing.Size(136, 13)
        Me.lbl_taille_reelle.TabIndex = 3
        Me.lbl_taille_reelle.Text = "Distance linéaire sur plan : "
        '
        'txt_info_distance
        '
        Me.txt_info_distance.Enabled = False
        Me.txt_info_distance.Location = New System.Drawing.Point(164, 49)
        Me.txt_info_distance.Name = "txt_info_distance"
        Me.txt_info_distance.Properties.Appearance.Options.UseTextOptions = True
        Me.txt_info_distance.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txt_info_distance.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.txt_info_distance.Size = New System.Drawing.Size(165, 20)
        Me.txt_info_distance.TabIndex = 4
        '
        'lbl_pixels
        '
        Me.lbl_pixels.AutoSize = True
        Me.lbl_pixels.Location = New System.Drawing.Point(335, 52)
        Me.lbl_pixels.Name = "lbl_pixels"
        Me.lbl_pixels.Size = New System.Drawing.Size(34, 13)
        Me.lbl_pixels.TabIndex = 5
        Me.lbl_pixels.Text = "pixels"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Distance réelle : "
        '
        'combo_unit
        '
        Me.combo_unit.EditValue = "mm"
        Me.combo_unit.Location = New System.Drawing.Point(262, 93)
        Me.combo_unit.Name = "combo_unit"
        Me.combo_unit.Properties.Appearance.Options.UseTextOptions = True
        Me.combo_unit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.combo_unit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.combo_unit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.combo_unit.Properties.Items.AddRange(New Object() {"mm", "m"})
        Me.combo_unit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.combo_unit.Size = New System.Drawing.Size(67, 20)
        Me.combo_unit.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(59, 165)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "10 pixels ="
        '
        'txt_valeur_ref
        '
        Me.txt_valeur_ref.Enabled = False
        Me.txt_valeur_ref.Location = New System.Drawing.Point(134, 162)
        Me.txt_valeur_ref.Name = "txt_valeur_ref"
        Me.txt_valeur_ref.Properties.Appearance.Options.UseTextOptions = True
        Me.txt_valeur_ref.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txt_valeur_ref.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.txt_valeur_ref.Size = New System.Drawing.Size(113, 20)
        Me.txt_valeur_ref.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(253, 165)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "m"
        '
        'frm_Echelle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(381, 264)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt_valeur_ref)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.combo_unit)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbl_pixels)
        Me.Controls.Add(Me.txt_info_distance)
        Me.Controls.Add(Me.lbl_taille_reelle)
        Me.Controls.Add(Me.buttons)
        Me.Controls.Add(Me.txt_size_echelle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frm_Echelle"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Echelle"
        CType(Me.txt_size_echelle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_info_distance.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.combo_unit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_valeur_ref.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txt_size_echelle As DevExpress.XtraEditors.TextEdit
    Friend WithEvents buttons As DevExpress.XtraBars.Docking2010.WindowsUIButtonPanel
    Friend WithEvents lbl_taille_reelle As Label
    Friend WithEvents txt_info_distance As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lbl_pixels As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents combo_unit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Label2 As Label
    Friend WithEvents txt_valeur_ref As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label3 As Label
End Class

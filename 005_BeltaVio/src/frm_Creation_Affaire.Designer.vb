<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Creation_Affaire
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Creation_Affaire))
        Dim WindowsUIButtonImageOptions1 As DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions = New DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim WindowsUIButtonImageOptions2 As DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions = New DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.GroupControl_Info = New DevExpress.XtraEditors.GroupControl()
        Me.edit_Infos = New DevExpress.XtraEditors.MemoEdit()
        Me.txt_nom = New DevExpress.XtraEditors.TextEdit()
        Me.pe_bloquer = New DevExpress.XtraEditors.PictureEdit()
        Me.lbl_descp = New System.Windows.Forms.Label()
        Me.lbl_nom = New System.Windows.Forms.Label()
        Me.buttons = New DevExpress.XtraBars.Docking2010.WindowsUIButtonPanel()
        CType(Me.GroupControl_Info, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl_Info.SuspendLayout()
        CType(Me.edit_Infos.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_nom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pe_bloquer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl_Info
        '
        Me.GroupControl_Info.Controls.Add(Me.edit_Infos)
        Me.GroupControl_Info.Controls.Add(Me.txt_nom)
        Me.GroupControl_Info.Controls.Add(Me.pe_bloquer)
        Me.GroupControl_Info.Controls.Add(Me.lbl_descp)
        Me.GroupControl_Info.Controls.Add(Me.lbl_nom)
        Me.GroupControl_Info.Controls.Add(Me.buttons)
        Me.GroupControl_Info.Location = New System.Drawing.Point(29, 12)
        Me.GroupControl_Info.Name = "GroupControl_Info"
        Me.GroupControl_Info.Size = New System.Drawing.Size(464, 393)
        Me.GroupControl_Info.TabIndex = 0
        Me.GroupControl_Info.Text = "Création"
        '
        'edit_Infos
        '
        Me.edit_Infos.Location = New System.Drawing.Point(18, 146)
        Me.edit_Infos.Name = "edit_Infos"
        Me.edit_Infos.Size = New System.Drawing.Size(427, 143)
        Me.edit_Infos.TabIndex = 14
        '
        'txt_nom
        '
        Me.txt_nom.EditValue = "Nouvelle Affaire"
        Me.txt_nom.Location = New System.Drawing.Point(69, 48)
        Me.txt_nom.Name = "txt_nom"
        Me.txt_nom.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_nom.Properties.Appearance.Options.UseFont = True
        Me.txt_nom.Size = New System.Drawing.Size(336, 20)
        Me.txt_nom.TabIndex = 12
        '
        'pe_bloquer
        '
        Me.pe_bloquer.EditValue = Global.BeltaVio.My.Resources.Resources.Icône_Bloquer__16x16_
        Me.pe_bloquer.Location = New System.Drawing.Point(421, 45)
        Me.pe_bloquer.Name = "pe_bloquer"
        Me.pe_bloquer.Properties.AllowFocused = False
        Me.pe_bloquer.Properties.Appearance.BackColor = System.Drawing.SystemColors.Control
        Me.pe_bloquer.Properties.Appearance.Options.UseBackColor = True
        Me.pe_bloquer.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pe_bloquer.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pe_bloquer.Properties.ShowMenu = False
        Me.pe_bloquer.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.pe_bloquer.Size = New System.Drawing.Size(24, 26)
        Me.pe_bloquer.TabIndex = 11
        Me.pe_bloquer.ToolTip = "Le nom indiqué n'est pas valide."
        Me.pe_bloquer.Visible = False
        '
        'lbl_descp
        '
        Me.lbl_descp.AutoSize = True
        Me.lbl_descp.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_descp.Location = New System.Drawing.Point(15, 111)
        Me.lbl_descp.Name = "lbl_descp"
        Me.lbl_descp.Size = New System.Drawing.Size(80, 13)
        Me.lbl_descp.TabIndex = 2
        Me.lbl_descp.Text = "Description :"
        '
        'lbl_nom
        '
        Me.lbl_nom.AutoSize = True
        Me.lbl_nom.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_nom.Location = New System.Drawing.Point(15, 51)
        Me.lbl_nom.Name = "lbl_nom"
        Me.lbl_nom.Size = New System.Drawing.Size(42, 13)
        Me.lbl_nom.TabIndex = 1
        Me.lbl_nom.Text = "Nom :"
        '
        'buttons
        '
        WindowsUIButtonImageOptions1.Image = CType(resources.GetObject("WindowsUIButtonImageOptions1.Image"), System.Drawing.Image)
        ToolTipTitleItem3.ImageOptions.Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        ToolTipTitleItem3.Text = "Valider"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Cliquer pour valider les propriétés de la nouvelle affaire."
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        WindowsUIButtonImageOptions2.Image = CType(resources.GetObject("WindowsUIButtonImageOptions2.Image"), System.Drawing.Image)
        ToolTipTitleItem4.ImageOptions.Image = CType(resources.GetObject("resource.Image1"), System.Drawing.Image)
        ToolTipTitleItem4.Text = "Annuler"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Cliquer pour annuler."
        SuperToolTip4.Items.Add(ToolTipTitleItem4)
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.buttons.Buttons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraBars.Docking2010.WindowsUIButton("Valider", False, WindowsUIButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, SuperToolTip3, True, False, True, Nothing, -1, False), New DevExpress.XtraBars.Docking2010.WindowsUIButton("Annuler", False, WindowsUIButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, SuperToolTip4, True, False, True, Nothing, -1, False)})
        Me.buttons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.buttons.Location = New System.Drawing.Point(2, 318)
        Me.buttons.Name = "buttons"
        Me.buttons.Size = New System.Drawing.Size(460, 73)
        Me.buttons.TabIndex = 0
        Me.buttons.Text = "WindowsUIButtonPanel1"
        '
        'frm_Creation_Affaire
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(526, 436)
        Me.Controls.Add(Me.GroupControl_Info)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frm_Creation_Affaire"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Propriétés de l'affaire"
        CType(Me.GroupControl_Info, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl_Info.ResumeLayout(False)
        Me.GroupControl_Info.PerformLayout()
        CType(Me.edit_Infos.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_nom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pe_bloquer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupControl_Info As DevExpress.XtraEditors.GroupControl
    Friend WithEvents buttons As DevExpress.XtraBars.Docking2010.WindowsUIButtonPanel
    Friend WithEvents lbl_descp As Label
    Friend WithEvents lbl_nom As Label
    Friend WithEvents txt_nom As DevExpress.XtraEditors.TextEdit
    Friend WithEvents pe_bloquer As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents edit_Infos As DevExpress.XtraEditors.MemoEdit
End Class

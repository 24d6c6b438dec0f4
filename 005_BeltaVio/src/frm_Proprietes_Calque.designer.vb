<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Proprietes_Calque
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Proprietes_Calque))
        Dim WindowsUIButtonImageOptions2 As DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions = New DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions()
        Me.buttons = New DevExpress.XtraBars.Docking2010.WindowsUIButtonPanel()
        Me.group_Properties = New DevExpress.XtraEditors.GroupControl()
        Me.pe_bloquer = New DevExpress.XtraEditors.PictureEdit()
        Me.txt_nom = New DevExpress.XtraEditors.TextEdit()
        Me.lbl_nom = New System.Windows.Forms.Label()
        CType(Me.group_Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.group_Properties.SuspendLayout()
        CType(Me.pe_bloquer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_nom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'buttons
        '
        WindowsUIButtonImageOptions1.Image = CType(resources.GetObject("WindowsUIButtonImageOptions1.Image"), System.Drawing.Image)
        WindowsUIButtonImageOptions2.Image = CType(resources.GetObject("WindowsUIButtonImageOptions2.Image"), System.Drawing.Image)
        Me.buttons.Buttons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraBars.Docking2010.WindowsUIButton("Valider", False, WindowsUIButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, Nothing, -1, False), New DevExpress.XtraBars.Docking2010.WindowsUIButton("Annuler", False, WindowsUIButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, Nothing, -1, False)})
        Me.buttons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.buttons.Location = New System.Drawing.Point(0, 160)
        Me.buttons.Name = "buttons"
        Me.buttons.Size = New System.Drawing.Size(443, 61)
        Me.buttons.TabIndex = 0
        Me.buttons.Text = "WindowsUIButtonPanel1"
        '
        'group_Properties
        '
        Me.group_Properties.Controls.Add(Me.pe_bloquer)
        Me.group_Properties.Controls.Add(Me.txt_nom)
        Me.group_Properties.Controls.Add(Me.lbl_nom)
        Me.group_Properties.Location = New System.Drawing.Point(32, 12)
        Me.group_Properties.Name = "group_Properties"
        Me.group_Properties.Size = New System.Drawing.Size(386, 132)
        Me.group_Properties.TabIndex = 1
        '
        'pe_bloquer
        '
        Me.pe_bloquer.EditValue = CType(resources.GetObject("pe_bloquer.EditValue"), Object)
        Me.pe_bloquer.Location = New System.Drawing.Point(350, 33)
        Me.pe_bloquer.Name = "pe_bloquer"
        Me.pe_bloquer.Properties.AllowFocused = False
        Me.pe_bloquer.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pe_bloquer.Properties.Appearance.Options.UseBackColor = True
        Me.pe_bloquer.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pe_bloquer.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pe_bloquer.Properties.ShowMenu = False
        Me.pe_bloquer.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.pe_bloquer.Size = New System.Drawing.Size(24, 26)
        Me.pe_bloquer.TabIndex = 11
        Me.pe_bloquer.ToolTip = "Le nom indiqué est déjà utilisé par une mesure"
        Me.pe_bloquer.Visible = False
        '
        'txt_nom
        '
        Me.txt_nom.Location = New System.Drawing.Point(77, 37)
        Me.txt_nom.Name = "txt_nom"
        Me.txt_nom.Size = New System.Drawing.Size(263, 20)
        Me.txt_nom.TabIndex = 1
        '
        'lbl_nom
        '
        Me.lbl_nom.AutoSize = True
        Me.lbl_nom.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_nom.Location = New System.Drawing.Point(17, 40)
        Me.lbl_nom.Name = "lbl_nom"
        Me.lbl_nom.Size = New System.Drawing.Size(42, 13)
        Me.lbl_nom.TabIndex = 0
        Me.lbl_nom.Text = "Nom :"
        '
        'frm_Proprietes_Calque
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(443, 221)
        Me.Controls.Add(Me.group_Properties)
        Me.Controls.Add(Me.buttons)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frm_Proprietes_Calque"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Propriétés du calque"
        CType(Me.group_Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.group_Properties.ResumeLayout(False)
        Me.group_Properties.PerformLayout()
        CType(Me.pe_bloquer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_nom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents buttons As DevExpress.XtraBars.Docking2010.WindowsUIButtonPanel
    Friend WithEvents group_Properties As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lbl_nom As System.Windows.Forms.Label
    Friend WithEvents txt_nom As DevExpress.XtraEditors.TextEdit
    Friend WithEvents pe_bloquer As DevExpress.XtraEditors.PictureEdit
End Class

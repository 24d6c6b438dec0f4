<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_Supprimer_Plan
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Supprimer_Plan))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.lbl_content = New DevExpress.XtraEditors.LabelControl()
        Me.lbl_titre = New DevExpress.XtraEditors.LabelControl()
        Me.PanelBot = New System.Windows.Forms.Panel()
        Me.bt_annuler = New DevExpress.XtraEditors.SimpleButton()
        Me.bt_Save = New DevExpress.XtraEditors.SimpleButton()
        Me.pic_Poubelle = New DevExpress.XtraEditors.PictureEdit()
        Me.PanelBot.SuspendLayout()
        CType(Me.pic_Poubelle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_content
        '
        Me.lbl_content.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_content.Appearance.Options.UseFont = True
        Me.lbl_content.Appearance.Options.UseImage = True
        Me.lbl_content.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lbl_content.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_content.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.lbl_content.Location = New System.Drawing.Point(107, 37)
        Me.lbl_content.Name = "lbl_content"
        Me.lbl_content.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.lbl_content.Size = New System.Drawing.Size(401, 56)
        Me.lbl_content.TabIndex = 23
        Me.lbl_content.Text = "Le plan et tous ses tracés seront supprimés définitivement."
        '
        'lbl_titre
        '
        Me.lbl_titre.Appearance.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_titre.Appearance.Options.UseFont = True
        Me.lbl_titre.Appearance.Options.UseImage = True
        Me.lbl_titre.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lbl_titre.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_titre.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.lbl_titre.LineVisible = True
        Me.lbl_titre.Location = New System.Drawing.Point(107, 0)
        Me.lbl_titre.Name = "lbl_titre"
        Me.lbl_titre.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.lbl_titre.Size = New System.Drawing.Size(401, 37)
        Me.lbl_titre.TabIndex = 21
        Me.lbl_titre.Text = "Supprimer le plan ?"
        '
        'PanelBot
        '
        Me.PanelBot.Controls.Add(Me.bt_annuler)
        Me.PanelBot.Controls.Add(Me.bt_Save)
        Me.PanelBot.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelBot.Location = New System.Drawing.Point(0, 93)
        Me.PanelBot.Name = "PanelBot"
        Me.PanelBot.Size = New System.Drawing.Size(508, 47)
        Me.PanelBot.TabIndex = 22
        '
        'bt_annuler
        '
        Me.bt_annuler.ImageOptions.Image = CType(resources.GetObject("bt_annuler.ImageOptions.Image"), System.Drawing.Image)
        Me.bt_annuler.Location = New System.Drawing.Point(271, 7)
        Me.bt_annuler.Name = "bt_annuler"
        Me.bt_annuler.Size = New System.Drawing.Size(81, 29)
        Me.bt_annuler.TabIndex = 1
        Me.bt_annuler.Text = "Annuler"
        '
        'bt_Save
        '
        Me.bt_Save.ImageOptions.Image = My.Resources.Resources.supprimer_plan_16
        Me.bt_Save.Location = New System.Drawing.Point(143, 7)
        Me.bt_Save.Name = "bt_Save"
        Me.bt_Save.Size = New System.Drawing.Size(81, 29)
        ToolTipTitleItem1.ImageOptions.Image = My.Resources.Resources.supprimer_plan_24
        ToolTipTitleItem1.Text = "Supprimer"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Supprimer le plan ainsi que tous les tracés qu'il contient."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Cette action est irréversible"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.bt_Save.SuperTip = SuperToolTip1
        Me.bt_Save.TabIndex = 0
        Me.bt_Save.Text = "Supprimer"
        '
        'pic_Poubelle
        '
        Me.pic_Poubelle.Dock = System.Windows.Forms.DockStyle.Left
        Me.pic_Poubelle.EditValue = My.Resources.Resources.supprimer_plan_48
        Me.pic_Poubelle.Location = New System.Drawing.Point(0, 0)
        Me.pic_Poubelle.Name = "pic_Poubelle"
        Me.pic_Poubelle.Properties.AllowFocused = False
        Me.pic_Poubelle.Properties.Appearance.BackColor = System.Drawing.SystemColors.Control
        Me.pic_Poubelle.Properties.Appearance.Options.UseBackColor = True
        Me.pic_Poubelle.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic_Poubelle.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic_Poubelle.Properties.ShowMenu = False
        Me.pic_Poubelle.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.pic_Poubelle.Size = New System.Drawing.Size(107, 93)
        Me.pic_Poubelle.TabIndex = 20
        '
        'frm_Supprimer_Plan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(508, 140)
        Me.Controls.Add(Me.lbl_content)
        Me.Controls.Add(Me.lbl_titre)
        Me.Controls.Add(Me.pic_Poubelle)
        Me.Controls.Add(Me.PanelBot)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frm_Supprimer_Plan"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Supprimer"
        Me.PanelBot.ResumeLayout(False)
        CType(Me.pic_Poubelle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents lbl_content As DevExpress.XtraEditors.LabelControl
    Private WithEvents lbl_titre As DevExpress.XtraEditors.LabelControl
    Friend WithEvents pic_Poubelle As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PanelBot As Panel
    Friend WithEvents bt_annuler As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bt_Save As DevExpress.XtraEditors.SimpleButton
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Enregistrer_Affaire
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
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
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
        Me.lbl_content.LineLocation = DevExpress.XtraEditors.LineLocation.Left
        Me.lbl_content.Location = New System.Drawing.Point(107, 37)
        Me.lbl_content.Name = "lbl_content"
        Me.lbl_content.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.lbl_content.Size = New System.Drawing.Size(386, 65)
        Me.lbl_content.TabIndex = 19
        Me.lbl_content.Text = "Toutes les modifications apportées seront enregistrées."
        '
        'lbl_titre
        '
        Me.lbl_titre.Appearance.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_titre.Appearance.Options.UseFont = True
        Me.lbl_titre.Appearance.Options.UseImage = True
        Me.lbl_titre.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lbl_titre.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_titre.LineLocation = DevExpress.XtraEditors.LineLocation.Left
        Me.lbl_titre.LineVisible = True
        Me.lbl_titre.Location = New System.Drawing.Point(107, 0)
        Me.lbl_titre.Name = "lbl_titre"
        Me.lbl_titre.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.lbl_titre.Size = New System.Drawing.Size(386, 37)
        Me.lbl_titre.TabIndex = 17
        Me.lbl_titre.Text = "Enregistrer l'affaire avant fermeture ?"
        '
        'PanelBot
        '
        Me.PanelBot.Controls.Add(Me.bt_annuler)
        Me.PanelBot.Controls.Add(Me.bt_Save)
        Me.PanelBot.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelBot.Location = New System.Drawing.Point(0, 102)
        Me.PanelBot.Name = "PanelBot"
        Me.PanelBot.Size = New System.Drawing.Size(493, 47)
        Me.PanelBot.TabIndex = 18
        '
        'bt_annuler
        '
        Me.bt_annuler.ImageOptions.Image = My.Resources.Resources.annuler_sauvegarde_24
        Me.bt_annuler.Location = New System.Drawing.Point(287, 3)
        Me.bt_annuler.Name = "bt_annuler"
        Me.bt_annuler.Size = New System.Drawing.Size(81, 29)
        ToolTipTitleItem2.ImageOptions.Image = My.Resources.Resources.annuler_sauvegarde_32
        ToolTipTitleItem2.Text = "Ne pas enregistrer"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Ne pas tenir compte des modifications depuis le dernier enregistrement de l'affai" &
    "re."
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.bt_annuler.SuperTip = SuperToolTip2
        Me.bt_annuler.TabIndex = 1
        Me.bt_annuler.Text = "Non"
        '
        'bt_Save
        '
        Me.bt_Save.ImageOptions.Image = My.Resources.Resources.valider_enregistrement_24
        Me.bt_Save.Location = New System.Drawing.Point(154, 3)
        Me.bt_Save.Name = "bt_Save"
        Me.bt_Save.Size = New System.Drawing.Size(81, 29)
        ToolTipTitleItem1.ImageOptions.Image = My.Resources.Resources.valider_enregistrement_32
        ToolTipTitleItem1.Text = "Enregistrer"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Toutes les modifications apportées depuis la dernière sauvegarde seront enregistr" &
    "ées."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.bt_Save.SuperTip = SuperToolTip1
        Me.bt_Save.TabIndex = 0
        Me.bt_Save.Text = "Oui"
        '
        'pic_Poubelle
        '
        Me.pic_Poubelle.Dock = System.Windows.Forms.DockStyle.Left
        Me.pic_Poubelle.EditValue = My.Resources.Resources.tout_sauvegarder_64
        Me.pic_Poubelle.Location = New System.Drawing.Point(0, 0)
        Me.pic_Poubelle.Name = "pic_Poubelle"
        Me.pic_Poubelle.Properties.AllowFocused = False
        Me.pic_Poubelle.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pic_Poubelle.Properties.Appearance.Options.UseBackColor = True
        Me.pic_Poubelle.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic_Poubelle.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic_Poubelle.Properties.ShowMenu = False
        Me.pic_Poubelle.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.pic_Poubelle.Size = New System.Drawing.Size(107, 102)
        Me.pic_Poubelle.TabIndex = 16
        '
        'frm_Enregistrer_Affaire
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(493, 149)
        Me.Controls.Add(Me.lbl_content)
        Me.Controls.Add(Me.lbl_titre)
        Me.Controls.Add(Me.pic_Poubelle)
        Me.Controls.Add(Me.PanelBot)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frm_Enregistrer_Affaire"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Enregistrer"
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

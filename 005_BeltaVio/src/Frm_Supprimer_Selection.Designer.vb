<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_Supprimer_Selection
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Supprimer_Selection))
        Me.lbl_titre = New DevExpress.XtraEditors.LabelControl()
        Me.PanelBot = New System.Windows.Forms.Panel()
        Me.check_AfficherMessage = New DevExpress.XtraEditors.CheckEdit()
        Me.lbl_content = New DevExpress.XtraEditors.LabelControl()
        Me.pic_Poubelle = New DevExpress.XtraEditors.PictureEdit()
        Me.bt_annuler = New DevExpress.XtraEditors.SimpleButton()
        Me.bt_Supprimer = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelBot.SuspendLayout()
        CType(Me.check_AfficherMessage.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Poubelle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.lbl_titre.Size = New System.Drawing.Size(386, 49)
        Me.lbl_titre.TabIndex = 13
        Me.lbl_titre.Text = "Supprimer la sélection en cours ?"
        '
        'PanelBot
        '
        Me.PanelBot.Controls.Add(Me.bt_annuler)
        Me.PanelBot.Controls.Add(Me.bt_Supprimer)
        Me.PanelBot.Controls.Add(Me.check_AfficherMessage)
        Me.PanelBot.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelBot.Location = New System.Drawing.Point(0, 117)
        Me.PanelBot.Name = "PanelBot"
        Me.PanelBot.Size = New System.Drawing.Size(493, 52)
        Me.PanelBot.TabIndex = 14
        '
        'check_AfficherMessage
        '
        Me.check_AfficherMessage.Location = New System.Drawing.Point(3, 27)
        Me.check_AfficherMessage.Name = "check_AfficherMessage"
        Me.check_AfficherMessage.Properties.Caption = "Ne plus afficher cette boîte de dialogue"
        Me.check_AfficherMessage.Size = New System.Drawing.Size(222, 19)
        Me.check_AfficherMessage.TabIndex = 2
        '
        'lbl_content
        '
        Me.lbl_content.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_content.Appearance.Options.UseFont = True
        Me.lbl_content.Appearance.Options.UseImage = True
        Me.lbl_content.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lbl_content.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_content.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.lbl_content.Location = New System.Drawing.Point(107, 49)
        Me.lbl_content.Name = "lbl_content"
        Me.lbl_content.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.lbl_content.Size = New System.Drawing.Size(386, 68)
        Me.lbl_content.TabIndex = 15
        Me.lbl_content.Text = "Les tracés seront supprimés de façon définitive."
        '
        'pic_Poubelle
        '
        Me.pic_Poubelle.Dock = System.Windows.Forms.DockStyle.Left
        Me.pic_Poubelle.EditValue = My.Resources.Resources.suppression_64
        Me.pic_Poubelle.Location = New System.Drawing.Point(0, 0)
        Me.pic_Poubelle.Name = "pic_Poubelle"
        Me.pic_Poubelle.Properties.AllowFocused = False
        Me.pic_Poubelle.Properties.Appearance.BackColor = System.Drawing.SystemColors.Control
        Me.pic_Poubelle.Properties.Appearance.Options.UseBackColor = True
        Me.pic_Poubelle.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic_Poubelle.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic_Poubelle.Properties.ShowMenu = False
        Me.pic_Poubelle.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.pic_Poubelle.Size = New System.Drawing.Size(107, 117)
        Me.pic_Poubelle.TabIndex = 1
        '
        'bt_annuler
        '
        Me.bt_annuler.ImageOptions.Image = CType(resources.GetObject("bt_annuler.ImageOptions.Image"), System.Drawing.Image)
        Me.bt_annuler.Location = New System.Drawing.Point(388, 6)
        Me.bt_annuler.Name = "bt_annuler"
        Me.bt_annuler.Size = New System.Drawing.Size(93, 29)
        Me.bt_annuler.TabIndex = 1
        Me.bt_annuler.Text = "Annuler"
        '
        'bt_Supprimer
        '
        Me.bt_Supprimer.ImageOptions.Image = My.Resources.Resources.suppression_16
        Me.bt_Supprimer.Location = New System.Drawing.Point(274, 6)
        Me.bt_Supprimer.Name = "bt_Supprimer"
        Me.bt_Supprimer.Size = New System.Drawing.Size(93, 29)
        Me.bt_Supprimer.TabIndex = 0
        Me.bt_Supprimer.Text = "Supprimer"
        '
        'frm_Supprimer_Selection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(493, 169)
        Me.Controls.Add(Me.lbl_content)
        Me.Controls.Add(Me.lbl_titre)
        Me.Controls.Add(Me.pic_Poubelle)
        Me.Controls.Add(Me.PanelBot)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frm_Supprimer_Selection"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Suppression"
        Me.PanelBot.ResumeLayout(False)
        CType(Me.check_AfficherMessage.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Poubelle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pic_Poubelle As DevExpress.XtraEditors.PictureEdit
    Private WithEvents lbl_titre As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelBot As Panel
    Private WithEvents lbl_content As DevExpress.XtraEditors.LabelControl
    Friend WithEvents bt_Supprimer As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bt_annuler As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents check_AfficherMessage As DevExpress.XtraEditors.CheckEdit
End Class

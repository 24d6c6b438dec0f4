<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Quitter_BeltaVio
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Quitter_BeltaVio))
        Me.lbl_content = New DevExpress.XtraEditors.LabelControl()
        Me.lbl_titre = New DevExpress.XtraEditors.LabelControl()
        Me.pic_Poubelle = New DevExpress.XtraEditors.PictureEdit()
        Me.PanelBot = New System.Windows.Forms.Panel()
        Me.bt_annuler = New DevExpress.XtraEditors.SimpleButton()
        Me.bt_Quitter = New DevExpress.XtraEditors.SimpleButton()
        Me.check_AfficherMessage = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.pic_Poubelle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelBot.SuspendLayout()
        CType(Me.check_AfficherMessage.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lbl_content.Location = New System.Drawing.Point(107, 43)
        Me.lbl_content.Name = "lbl_content"
        Me.lbl_content.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.lbl_content.Size = New System.Drawing.Size(386, 54)
        Me.lbl_content.TabIndex = 19
        Me.lbl_content.Text = "L'application va se fermer."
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
        Me.lbl_titre.Size = New System.Drawing.Size(386, 43)
        Me.lbl_titre.TabIndex = 17
        Me.lbl_titre.Text = "Quitter Quantiplan ?"
        '
        'pic_Poubelle
        '
        Me.pic_Poubelle.Dock = System.Windows.Forms.DockStyle.Left
        Me.pic_Poubelle.EditValue = My.Resources.Resources.deconnexion_48
        Me.pic_Poubelle.Location = New System.Drawing.Point(0, 0)
        Me.pic_Poubelle.Name = "pic_Poubelle"
        Me.pic_Poubelle.Properties.AllowFocused = False
        Me.pic_Poubelle.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pic_Poubelle.Properties.Appearance.Options.UseBackColor = True
        Me.pic_Poubelle.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic_Poubelle.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic_Poubelle.Properties.ShowMenu = False
        Me.pic_Poubelle.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.pic_Poubelle.Size = New System.Drawing.Size(107, 97)
        Me.pic_Poubelle.TabIndex = 16
        '
        'PanelBot
        '
        Me.PanelBot.Controls.Add(Me.bt_annuler)
        Me.PanelBot.Controls.Add(Me.bt_Quitter)
        Me.PanelBot.Controls.Add(Me.check_AfficherMessage)
        Me.PanelBot.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelBot.Location = New System.Drawing.Point(0, 97)
        Me.PanelBot.Name = "PanelBot"
        Me.PanelBot.Size = New System.Drawing.Size(493, 52)
        Me.PanelBot.TabIndex = 18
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
        'bt_Quitter
        '
        Me.bt_Quitter.ImageOptions.Image = My.Resources.Resources.door_exit_24
        Me.bt_Quitter.Location = New System.Drawing.Point(274, 6)
        Me.bt_Quitter.Name = "bt_Quitter"
        Me.bt_Quitter.Size = New System.Drawing.Size(93, 29)
        Me.bt_Quitter.TabIndex = 0
        Me.bt_Quitter.Text = "Quitter"
        '
        'check_AfficherMessage
        '
        Me.check_AfficherMessage.Location = New System.Drawing.Point(3, 27)
        Me.check_AfficherMessage.Name = "check_AfficherMessage"
        Me.check_AfficherMessage.Properties.Caption = "Ne plus afficher cette boîte de dialogue"
        Me.check_AfficherMessage.Size = New System.Drawing.Size(222, 18)
        Me.check_AfficherMessage.TabIndex = 2
        '
        'frm_Quitter_BeltaVio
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
        Me.Name = "frm_Quitter_BeltaVio"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Quitter"
        CType(Me.pic_Poubelle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelBot.ResumeLayout(False)
        CType(Me.check_AfficherMessage.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents lbl_content As DevExpress.XtraEditors.LabelControl
    Private WithEvents lbl_titre As DevExpress.XtraEditors.LabelControl
    Friend WithEvents pic_Poubelle As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PanelBot As Panel
    Friend WithEvents bt_annuler As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bt_Quitter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents check_AfficherMessage As DevExpress.XtraEditors.CheckEdit
End Class

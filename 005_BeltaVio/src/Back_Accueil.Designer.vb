<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Back_Accueil
    Inherits System.Windows.Forms.UserControl

    'UserControl1 remplace la méthode Dispose pour nettoyer la liste des composants.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Back_Accueil))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.PanelTop = New System.Windows.Forms.Panel()
        Me.PanelAbout = New System.Windows.Forms.Panel()
        Me.AppDescriptionLabel = New DevExpress.XtraEditors.LabelControl()
        Me.AppCopyrightLabel = New DevExpress.XtraEditors.LabelControl()
        Me.AppVersionLabel = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelSupport = New System.Windows.Forms.Panel()
        Me.bt_licence = New DevExpress.XtraEditors.SimpleButton()
        Me.bt_contact = New DevExpress.XtraEditors.SimpleButton()
        Me.bt_assistance = New DevExpress.XtraEditors.SimpleButton()
        Me.lbl_titre_affaires_recentes = New DevExpress.XtraEditors.LabelControl()
        Me.PanelHisto = New System.Windows.Forms.Panel()
        Me.m_Histo = New BeltaVio.HistoriqueVersion()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelTop.SuspendLayout()
        Me.PanelAbout.SuspendLayout()
        Me.PanelSupport.SuspendLayout()
        Me.PanelHisto.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelTop
        '
        Me.PanelTop.Controls.Add(Me.PanelAbout)
        Me.PanelTop.Controls.Add(Me.PanelSupport)
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTop.Location = New System.Drawing.Point(0, 0)
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(862, 342)
        Me.PanelTop.TabIndex = 1
        '
        'PanelAbout
        '
        Me.PanelAbout.Controls.Add(Me.AppDescriptionLabel)
        Me.PanelAbout.Controls.Add(Me.AppCopyrightLabel)
        Me.PanelAbout.Controls.Add(Me.AppVersionLabel)
        Me.PanelAbout.Controls.Add(Me.LabelControl1)
        Me.PanelAbout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelAbout.Location = New System.Drawing.Point(441, 0)
        Me.PanelAbout.Name = "PanelAbout"
        Me.PanelAbout.Size = New System.Drawing.Size(421, 342)
        Me.PanelAbout.TabIndex = 1
        '
        'AppDescriptionLabel
        '
        Me.AppDescriptionLabel.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AppDescriptionLabel.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.AppDescriptionLabel.Appearance.Options.UseFont = True
        Me.AppDescriptionLabel.Appearance.Options.UseForeColor = True
        Me.AppDescriptionLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.AppDescriptionLabel.Location = New System.Drawing.Point(0, 126)
        Me.AppDescriptionLabel.Name = "AppDescriptionLabel"
        Me.AppDescriptionLabel.Padding = New System.Windows.Forms.Padding(10, 5, 5, 5)
        Me.AppDescriptionLabel.Size = New System.Drawing.Size(169, 26)
        Me.AppDescriptionLabel.TabIndex = 17
        Me.AppDescriptionLabel.Text = "Logiciel de métré sur plans"
        '
        'AppCopyrightLabel
        '
        Me.AppCopyrightLabel.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AppCopyrightLabel.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.AppCopyrightLabel.Appearance.Image = CType(resources.GetObject("AppCopyrightLabel.Appearance.Image"), System.Drawing.Image)
        Me.AppCopyrightLabel.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AppCopyrightLabel.Appearance.Options.UseFont = True
        Me.AppCopyrightLabel.Appearance.Options.UseForeColor = True
        Me.AppCopyrightLabel.Appearance.Options.UseImage = True
        Me.AppCopyrightLabel.Appearance.Options.UseImageAlign = True
        Me.AppCopyrightLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.AppCopyrightLabel.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.AppCopyrightLabel.Location = New System.Drawing.Point(0, 88)
        Me.AppCopyrightLabel.Name = "AppCopyrightLabel"
        Me.AppCopyrightLabel.Padding = New System.Windows.Forms.Padding(10, 5, 5, 5)
        Me.AppCopyrightLabel.Size = New System.Drawing.Size(181, 38)
        Me.AppCopyrightLabel.TabIndex = 16
        Me.AppCopyrightLabel.Text = "Copyright TALSAVAN 2019"
        '
        'AppVersionLabel
        '
        Me.AppVersionLabel.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AppVersionLabel.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.AppVersionLabel.Appearance.Options.UseFont = True
        Me.AppVersionLabel.Appearance.Options.UseForeColor = True
        Me.AppVersionLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.AppVersionLabel.Location = New System.Drawing.Point(0, 62)
        Me.AppVersionLabel.Name = "AppVersionLabel"
        Me.AppVersionLabel.Padding = New System.Windows.Forms.Padding(10, 5, 5, 5)
        Me.AppVersionLabel.Size = New System.Drawing.Size(71, 26)
        Me.AppVersionLabel.TabIndex = 15
        Me.AppVersionLabel.Text = "Version : "
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseImage = True
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelControl1.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.LabelControl1.ImageOptions.Alignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelControl1.ImageOptions.Image = My.Resources.Resources.info_24
        Me.LabelControl1.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.LabelControl1.LineVisible = True
        Me.LabelControl1.Location = New System.Drawing.Point(0, 0)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.LabelControl1.Size = New System.Drawing.Size(421, 62)
        Me.LabelControl1.TabIndex = 14
        Me.LabelControl1.Text = "A propos de Quantiplan"
        '
        'PanelSupport
        '
        Me.PanelSupport.Controls.Add(Me.bt_licence)
        Me.PanelSupport.Controls.Add(Me.bt_contact)
        Me.PanelSupport.Controls.Add(Me.bt_assistance)
        Me.PanelSupport.Controls.Add(Me.lbl_titre_affaires_recentes)
        Me.PanelSupport.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelSupport.Location = New System.Drawing.Point(0, 0)
        Me.PanelSupport.Name = "PanelSupport"
        Me.PanelSupport.Size = New System.Drawing.Size(441, 342)
        Me.PanelSupport.TabIndex = 0
        '
        'bt_licence
        '
        Me.bt_licence.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.bt_licence.Appearance.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_licence.Appearance.Options.UseBackColor = True
        Me.bt_licence.Appearance.Options.UseFont = True
        Me.bt_licence.Appearance.Options.UseTextOptions = True
        Me.bt_licence.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.bt_licence.AppearanceHovered.BackColor = System.Drawing.Color.Silver
        Me.bt_licence.AppearanceHovered.Options.UseBackColor = True
        Me.bt_licence.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.bt_licence.ImageOptions.Image = My.Resources.Resources.L12_32
        Me.bt_licence.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.bt_licence.ImageOptions.ImageToTextIndent = 10
        Me.bt_licence.Location = New System.Drawing.Point(42, 247)
        Me.bt_licence.Name = "bt_licence"
        Me.bt_licence.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.bt_licence.Size = New System.Drawing.Size(362, 49)
        ToolTipTitleItem1.ImageOptions.Image = My.Resources.Resources.L12_32
        ToolTipTitleItem1.Text = "Licence Talsavan"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Gestion de ma clé de protection du logiciel Quantiplan"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.bt_licence.SuperTip = SuperToolTip1
        Me.bt_licence.TabIndex = 16
        Me.bt_licence.Text = "Licence Talsavan"
        '
        'bt_contact
        '
        Me.bt_contact.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.bt_contact.Appearance.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_contact.Appearance.Options.UseBackColor = True
        Me.bt_contact.Appearance.Options.UseFont = True
        Me.bt_contact.Appearance.Options.UseTextOptions = True
        Me.bt_contact.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.bt_contact.AppearanceHovered.BackColor = System.Drawing.Color.Silver
        Me.bt_contact.AppearanceHovered.Options.UseBackColor = True
        Me.bt_contact.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.bt_contact.ImageOptions.Image = My.Resources.Resources.contacter_32
        Me.bt_contact.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.bt_contact.ImageOptions.ImageToTextIndent = 10
        Me.bt_contact.Location = New System.Drawing.Point(42, 161)
        Me.bt_contact.Name = "bt_contact"
        Me.bt_contact.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.bt_contact.Size = New System.Drawing.Size(362, 49)
        ToolTipTitleItem2.ImageOptions.Image = My.Resources.Resources.contacter_24
        ToolTipTitleItem2.Text = "Nous contacter"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Faites-nous savoir si vous avez besoin d'aide, ou indiquez-nous comment nous pouv" &
    "ons améliorer Quantiplan"
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.bt_contact.SuperTip = SuperToolTip2
        Me.bt_contact.TabIndex = 15
        Me.bt_contact.Text = "Nous contacter"
        '
        'bt_assistance
        '
        Me.bt_assistance.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.bt_assistance.Appearance.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_assistance.Appearance.Options.UseBackColor = True
        Me.bt_assistance.Appearance.Options.UseFont = True
        Me.bt_assistance.Appearance.Options.UseTextOptions = True
        Me.bt_assistance.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.bt_assistance.AppearanceHovered.BackColor = System.Drawing.Color.Silver
        Me.bt_assistance.AppearanceHovered.Options.UseBackColor = True
        Me.bt_assistance.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.bt_assistance.ImageOptions.Image = My.Resources.Resources.casque_à_écouteurs_32
        Me.bt_assistance.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.bt_assistance.ImageOptions.ImageToTextIndent = 10
        Me.bt_assistance.Location = New System.Drawing.Point(42, 81)
        Me.bt_assistance.Name = "bt_assistance"
        Me.bt_assistance.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.bt_assistance.Size = New System.Drawing.Size(362, 49)
        ToolTipTitleItem3.ImageOptions.Image = My.Resources.Resources.casque_à_écouteurs_24
        ToolTipTitleItem3.Text = "Assistance en ligne"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Permettre à un technicien de prendre la main sur votre ordinateur."
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.bt_assistance.SuperTip = SuperToolTip3
        Me.bt_assistance.TabIndex = 14
        Me.bt_assistance.Text = "Assistance en ligne"
        '
        'lbl_titre_affaires_recentes
        '
        Me.lbl_titre_affaires_recentes.Appearance.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_titre_affaires_recentes.Appearance.Options.UseFont = True
        Me.lbl_titre_affaires_recentes.Appearance.Options.UseImage = True
        Me.lbl_titre_affaires_recentes.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lbl_titre_affaires_recentes.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_titre_affaires_recentes.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.lbl_titre_affaires_recentes.ImageOptions.Alignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_titre_affaires_recentes.ImageOptions.Image = My.Resources.Resources.support_24
        Me.lbl_titre_affaires_recentes.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.lbl_titre_affaires_recentes.LineVisible = True
        Me.lbl_titre_affaires_recentes.Location = New System.Drawing.Point(0, 0)
        Me.lbl_titre_affaires_recentes.Name = "lbl_titre_affaires_recentes"
        Me.lbl_titre_affaires_recentes.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.lbl_titre_affaires_recentes.Size = New System.Drawing.Size(441, 62)
        Me.lbl_titre_affaires_recentes.TabIndex = 13
        Me.lbl_titre_affaires_recentes.Text = "Support"
        '
        'PanelHisto
        '
        Me.PanelHisto.Controls.Add(Me.m_Histo)
        Me.PanelHisto.Controls.Add(Me.LabelControl2)
        Me.PanelHisto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelHisto.Location = New System.Drawing.Point(0, 342)
        Me.PanelHisto.Name = "PanelHisto"
        Me.PanelHisto.Size = New System.Drawing.Size(862, 429)
        Me.PanelHisto.TabIndex = 2
        '
        'm_Histo
        '
        Me.m_Histo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.m_Histo.Location = New System.Drawing.Point(0, 76)
        Me.m_Histo.MonHistorique = Nothing
        Me.m_Histo.Name = "m_Histo"
        Me.m_Histo.Size = New System.Drawing.Size(862, 353)
        Me.m_Histo.TabIndex = 15
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseImage = True
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelControl2.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.LabelControl2.ImageOptions.Alignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelControl2.ImageOptions.Image = My.Resources.Resources.historique_24
        Me.LabelControl2.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.LabelControl2.LineVisible = True
        Me.LabelControl2.Location = New System.Drawing.Point(0, 0)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.LabelControl2.Size = New System.Drawing.Size(862, 76)
        Me.LabelControl2.TabIndex = 14
        Me.LabelControl2.Text = "Historique des versions"
        '
        'Back_Accueil
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelHisto)
        Me.Controls.Add(Me.PanelTop)
        Me.Name = "Back_Accueil"
        Me.Size = New System.Drawing.Size(862, 771)
        Me.PanelTop.ResumeLayout(False)
        Me.PanelAbout.ResumeLayout(False)
        Me.PanelAbout.PerformLayout()
        Me.PanelSupport.ResumeLayout(False)
        Me.PanelHisto.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PanelTop As Panel
    Friend WithEvents PanelAbout As Panel
    Friend WithEvents PanelSupport As Panel
    Friend WithEvents bt_assistance As DevExpress.XtraEditors.SimpleButton
    Private WithEvents lbl_titre_affaires_recentes As DevExpress.XtraEditors.LabelControl
    Friend WithEvents bt_contact As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bt_licence As DevExpress.XtraEditors.SimpleButton
    Private WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Private WithEvents AppDescriptionLabel As DevExpress.XtraEditors.LabelControl
    Private WithEvents AppCopyrightLabel As DevExpress.XtraEditors.LabelControl
    Private WithEvents AppVersionLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelHisto As Panel
    Private WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents m_Histo As HistoriqueVersion
End Class

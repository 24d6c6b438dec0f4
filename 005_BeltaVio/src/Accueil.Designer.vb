<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Accueil
    Inherits System.Windows.Forms.UserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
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
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.PanelTop = New System.Windows.Forms.Panel()
        Me.bt_creer_esquisse = New DevExpress.XtraEditors.SimpleButton()
        Me.bt_ouvrir_esquisse = New DevExpress.XtraEditors.SimpleButton()
        Me.lbl_titre_affaires_recentes = New DevExpress.XtraEditors.LabelControl()
        Me.Panel_AffairesRecentes = New System.Windows.Forms.Panel()
        Me.Panel_Affaire = New System.Windows.Forms.Panel()
        Me.Panel_InfoWorkSpace = New System.Windows.Forms.Panel()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.g_AffairesRecentes = New BeltaVio.AffairesRecentes()
        Me.PanelTop.SuspendLayout()
        Me.Panel_AffairesRecentes.SuspendLayout()
        Me.Panel_Affaire.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelTop
        '
        Me.PanelTop.Controls.Add(Me.LabelControl1)
        Me.PanelTop.Controls.Add(Me.bt_creer_esquisse)
        Me.PanelTop.Controls.Add(Me.bt_ouvrir_esquisse)
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelTop.Location = New System.Drawing.Point(0, 0)
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(1024, 292)
        Me.PanelTop.TabIndex = 11
        '
        'bt_creer_esquisse
        '
        Me.bt_creer_esquisse.AllowFocus = False
        Me.bt_creer_esquisse.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_creer_esquisse.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.bt_creer_esquisse.Appearance.Options.UseFont = True
        Me.bt_creer_esquisse.Appearance.Options.UseForeColor = True
        Me.bt_creer_esquisse.AppearanceHovered.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.bt_creer_esquisse.AppearanceHovered.Options.UseBackColor = True
        Me.bt_creer_esquisse.AppearancePressed.BackColor = System.Drawing.Color.Gray
        Me.bt_creer_esquisse.AppearancePressed.Options.UseBackColor = True
        Me.bt_creer_esquisse.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.bt_creer_esquisse.ImageOptions.Image = My.Resources.Resources.fichier_48
        Me.bt_creer_esquisse.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.bt_creer_esquisse.ImageOptions.ImageToTextIndent = 20
        Me.bt_creer_esquisse.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.bt_creer_esquisse.Location = New System.Drawing.Point(297, 102)
        Me.bt_creer_esquisse.Name = "bt_creer_esquisse"
        Me.bt_creer_esquisse.Size = New System.Drawing.Size(197, 142)
        ToolTipTitleItem1.ImageOptions.Image = My.Resources.Resources.fichier_48
        ToolTipTitleItem1.Text = "Nouveau"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Créer une nouvelle affaire."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.bt_creer_esquisse.SuperTip = SuperToolTip1
        Me.bt_creer_esquisse.TabIndex = 1
        Me.bt_creer_esquisse.Text = "Nouveau"
        Me.bt_creer_esquisse.ToolTip = "Créer une nouvelle esquisse"
        Me.bt_creer_esquisse.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.bt_creer_esquisse.ToolTipTitle = "Créer"
        '
        'bt_ouvrir_esquisse
        '
        Me.bt_ouvrir_esquisse.AllowFocus = False
        Me.bt_ouvrir_esquisse.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_ouvrir_esquisse.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.bt_ouvrir_esquisse.Appearance.Options.UseFont = True
        Me.bt_ouvrir_esquisse.Appearance.Options.UseForeColor = True
        Me.bt_ouvrir_esquisse.AppearanceHovered.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.bt_ouvrir_esquisse.AppearanceHovered.Options.UseBackColor = True
        Me.bt_ouvrir_esquisse.AppearancePressed.BackColor = System.Drawing.Color.Gray
        Me.bt_ouvrir_esquisse.AppearancePressed.Options.UseBackColor = True
        Me.bt_ouvrir_esquisse.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.bt_ouvrir_esquisse.ImageOptions.Image = My.Resources.Resources.voir_le_fichier_48__2_
        Me.bt_ouvrir_esquisse.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.bt_ouvrir_esquisse.ImageOptions.ImageToTextIndent = 20
        Me.bt_ouvrir_esquisse.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.bt_ouvrir_esquisse.Location = New System.Drawing.Point(53, 102)
        Me.bt_ouvrir_esquisse.Name = "bt_ouvrir_esquisse"
        Me.bt_ouvrir_esquisse.Size = New System.Drawing.Size(197, 142)
        ToolTipTitleItem2.ImageOptions.Image = My.Resources.Resources.voir_le_fichier_48__2_
        ToolTipTitleItem2.Text = "Ouvrir"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Indiquer l'emplacement de l'affaire que vous souhaitez ouvrir."
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.bt_ouvrir_esquisse.SuperTip = SuperToolTip2
        Me.bt_ouvrir_esquisse.TabIndex = 0
        Me.bt_ouvrir_esquisse.Text = "Ouvrir"
        Me.bt_ouvrir_esquisse.ToolTip = "Ouvrir une esquisse"
        Me.bt_ouvrir_esquisse.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.bt_ouvrir_esquisse.ToolTipTitle = "Ouvrir"
        '
        'lbl_titre_affaires_recentes
        '
        Me.lbl_titre_affaires_recentes.Appearance.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_titre_affaires_recentes.Appearance.Options.UseFont = True
        Me.lbl_titre_affaires_recentes.Appearance.Options.UseImage = True
        Me.lbl_titre_affaires_recentes.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lbl_titre_affaires_recentes.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_titre_affaires_recentes.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.lbl_titre_affaires_recentes.LineVisible = True
        Me.lbl_titre_affaires_recentes.Location = New System.Drawing.Point(0, 0)
        Me.lbl_titre_affaires_recentes.Name = "lbl_titre_affaires_recentes"
        Me.lbl_titre_affaires_recentes.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.lbl_titre_affaires_recentes.Size = New System.Drawing.Size(781, 55)
        Me.lbl_titre_affaires_recentes.TabIndex = 12
        Me.lbl_titre_affaires_recentes.Text = "Récent"
        '
        'Panel_AffairesRecentes
        '
        Me.Panel_AffairesRecentes.Controls.Add(Me.g_AffairesRecentes)
        Me.Panel_AffairesRecentes.Controls.Add(Me.lbl_titre_affaires_recentes)
        Me.Panel_AffairesRecentes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_AffairesRecentes.Location = New System.Drawing.Point(0, 292)
        Me.Panel_AffairesRecentes.Name = "Panel_AffairesRecentes"
        Me.Panel_AffairesRecentes.Size = New System.Drawing.Size(781, 365)
        Me.Panel_AffairesRecentes.TabIndex = 13
        '
        'Panel_Affaire
        '
        Me.Panel_Affaire.Controls.Add(Me.PanelTop)
        Me.Panel_Affaire.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Affaire.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Affaire.Name = "Panel_Affaire"
        Me.Panel_Affaire.Size = New System.Drawing.Size(1024, 292)
        Me.Panel_Affaire.TabIndex = 14
        '
        'Panel_InfoWorkSpace
        '
        Me.Panel_InfoWorkSpace.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel_InfoWorkSpace.Location = New System.Drawing.Point(781, 292)
        Me.Panel_InfoWorkSpace.Name = "Panel_InfoWorkSpace"
        Me.Panel_InfoWorkSpace.Size = New System.Drawing.Size(243, 365)
        Me.Panel_InfoWorkSpace.TabIndex = 14
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseImage = True
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelControl1.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.LabelControl1.LineVisible = True
        Me.LabelControl1.Location = New System.Drawing.Point(0, 0)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.LabelControl1.Size = New System.Drawing.Size(1024, 80)
        Me.LabelControl1.TabIndex = 13
        Me.LabelControl1.Text = "Affaire"
        '
        'g_AffairesRecentes
        '
        Me.g_AffairesRecentes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.g_AffairesRecentes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.g_AffairesRecentes.Location = New System.Drawing.Point(0, 55)
        Me.g_AffairesRecentes.Name = "g_AffairesRecentes"
        Me.g_AffairesRecentes.Size = New System.Drawing.Size(781, 310)
        Me.g_AffairesRecentes.TabIndex = 13
        '
        'Accueil
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel_AffairesRecentes)
        Me.Controls.Add(Me.Panel_InfoWorkSpace)
        Me.Controls.Add(Me.Panel_Affaire)
        Me.MinimumSize = New System.Drawing.Size(500, 500)
        Me.Name = "Accueil"
        Me.Size = New System.Drawing.Size(1024, 657)
        Me.PanelTop.ResumeLayout(False)
        Me.Panel_AffairesRecentes.ResumeLayout(False)
        Me.Panel_Affaire.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelTop As Panel
    Friend WithEvents bt_ouvrir_esquisse As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bt_creer_esquisse As DevExpress.XtraEditors.SimpleButton
    Private WithEvents lbl_titre_affaires_recentes As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Panel_AffairesRecentes As Panel
    Friend WithEvents Panel_Affaire As Panel
    Friend WithEvents g_AffairesRecentes As AffairesRecentes
    Friend WithEvents Panel_InfoWorkSpace As Panel
    Private WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Back_Ouvrir
    Inherits System.Windows.Forms.UserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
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
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.lbl_titre_affaires_recentes = New DevExpress.XtraEditors.LabelControl()
        Me.PanelTop = New System.Windows.Forms.Panel()
        Me.bt_creer_esquisse = New DevExpress.XtraEditors.SimpleButton()
        Me.bt_ouvrir_esquisse = New DevExpress.XtraEditors.SimpleButton()
        Me.AffairesRecentes1 = New BeltaVio.AffairesRecentes()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_titre_affaires_recentes
        '
        Me.lbl_titre_affaires_recentes.Appearance.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_titre_affaires_recentes.Appearance.Options.UseFont = True
        Me.lbl_titre_affaires_recentes.Appearance.Options.UseImage = True
        Me.lbl_titre_affaires_recentes.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lbl_titre_affaires_recentes.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_titre_affaires_recentes.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.lbl_titre_affaires_recentes.LineVisible = True
        Me.lbl_titre_affaires_recentes.Location = New System.Drawing.Point(0, 299)
        Me.lbl_titre_affaires_recentes.Name = "lbl_titre_affaires_recentes"
        Me.lbl_titre_affaires_recentes.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.lbl_titre_affaires_recentes.Size = New System.Drawing.Size(849, 55)
        Me.lbl_titre_affaires_recentes.TabIndex = 13
        Me.lbl_titre_affaires_recentes.Text = "Récent"
        '
        'PanelTop
        '
        Me.PanelTop.Controls.Add(Me.bt_creer_esquisse)
        Me.PanelTop.Controls.Add(Me.bt_ouvrir_esquisse)
        Me.PanelTop.Controls.Add(Me.LabelControl1)
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTop.Location = New System.Drawing.Point(0, 0)
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(849, 299)
        Me.PanelTop.TabIndex = 15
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
        Me.bt_creer_esquisse.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.bt_creer_esquisse.ImageOptions.ImageToTextIndent = 20
        Me.bt_creer_esquisse.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.bt_creer_esquisse.Location = New System.Drawing.Point(299, 110)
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
        Me.bt_creer_esquisse.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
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
        Me.bt_ouvrir_esquisse.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.bt_ouvrir_esquisse.ImageOptions.ImageToTextIndent = 20
        Me.bt_ouvrir_esquisse.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.bt_ouvrir_esquisse.Location = New System.Drawing.Point(63, 110)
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
        Me.bt_ouvrir_esquisse.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.bt_ouvrir_esquisse.ToolTipTitle = "Ouvrir"
        '
        'AffairesRecentes1
        '
        Me.AffairesRecentes1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AffairesRecentes1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AffairesRecentes1.Location = New System.Drawing.Point(0, 354)
        Me.AffairesRecentes1.Name = "AffairesRecentes1"
        Me.AffairesRecentes1.Size = New System.Drawing.Size(849, 367)
        Me.AffairesRecentes1.TabIndex = 16
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseImage = True
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelControl1.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.LabelControl1.LineVisible = True
        Me.LabelControl1.Location = New System.Drawing.Point(0, 0)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.LabelControl1.Size = New System.Drawing.Size(849, 80)
        Me.LabelControl1.TabIndex = 14
        Me.LabelControl1.Text = "Affaire"
        '
        'Back_Ouvrir
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.AffairesRecentes1)
        Me.Controls.Add(Me.lbl_titre_affaires_recentes)
        Me.Controls.Add(Me.PanelTop)
        Me.Name = "Back_Ouvrir"
        Me.Size = New System.Drawing.Size(849, 721)
        Me.PanelTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents lbl_titre_affaires_recentes As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelTop As Panel
    Friend WithEvents bt_creer_esquisse As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bt_ouvrir_esquisse As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents AffairesRecentes1 As AffairesRecentes
    Private WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
End Class

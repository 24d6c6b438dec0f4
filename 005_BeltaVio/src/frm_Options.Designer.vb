Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ButtonPanel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Options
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
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim WindowsUIButtonImageOptions1 As DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions = New DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Options))
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim WindowsUIButtonImageOptions2 As DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions = New DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.back_Control = New DevExpress.XtraBars.Ribbon.BackstageViewControl()
        Me.view_General = New DevExpress.XtraBars.Ribbon.BackstageViewClientControl()
        Me.PanelGene = New System.Windows.Forms.Panel()
        Me.chk_Msg_Suppression = New DevExpress.XtraEditors.CheckEdit()
        Me.chk_Msg_Fermeture = New DevExpress.XtraEditors.CheckEdit()
        Me.lbl_Preferences = New DevExpress.XtraEditors.LabelControl()
        Me.view_societe = New DevExpress.XtraBars.Ribbon.BackstageViewClientControl()
        Me.PanelSoc = New System.Windows.Forms.Panel()
        Me.txt_web = New DevExpress.XtraEditors.TextEdit()
        Me.lbl_web = New System.Windows.Forms.Label()
        Me.txt_mail = New DevExpress.XtraEditors.TextEdit()
        Me.lbl_mail = New System.Windows.Forms.Label()
        Me.txt_fax = New DevExpress.XtraEditors.TextEdit()
        Me.lbl_fax = New System.Windows.Forms.Label()
        Me.txt_telephone = New DevExpress.XtraEditors.TextEdit()
        Me.lbl_telephone = New System.Windows.Forms.Label()
        Me.txt_ville = New DevExpress.XtraEditors.TextEdit()
        Me.lbl_ville = New System.Windows.Forms.Label()
        Me.txt_cp = New DevExpress.XtraEditors.TextEdit()
        Me.lbl_cp = New System.Windows.Forms.Label()
        Me.pe_Logo = New DevExpress.XtraEditors.PictureEdit()
        Me.lbl_logo = New System.Windows.Forms.Label()
        Me.txt_rue = New DevExpress.XtraEditors.MemoEdit()
        Me.lbl_rue = New System.Windows.Forms.Label()
        Me.txt_titre = New DevExpress.XtraEditors.TextEdit()
        Me.lbl_titre = New System.Windows.Forms.Label()
        Me.txt_societe = New DevExpress.XtraEditors.TextEdit()
        Me.lbl_societe = New System.Windows.Forms.Label()
        Me.lbl_titre_affaires_recentes = New DevExpress.XtraEditors.LabelControl()
        Me.BackstageViewClientControl1 = New DevExpress.XtraBars.Ribbon.BackstageViewClientControl()
        Me.PanelRep = New System.Windows.Forms.Panel()
        Me.bt_path_plans = New DevExpress.XtraEditors.SimpleButton()
        Me.txt_plans_import = New DevExpress.XtraEditors.MemoEdit()
        Me.lbl_rep_plans = New System.Windows.Forms.Label()
        Me.bt_path_affaire = New DevExpress.XtraEditors.SimpleButton()
        Me.txt_rep = New DevExpress.XtraEditors.MemoEdit()
        Me.lbl_dossier_affaires = New System.Windows.Forms.Label()
        Me.lbl_reps = New DevExpress.XtraEditors.LabelControl()
        Me.BackstageViewClientControl2 = New DevExpress.XtraBars.Ribbon.BackstageViewClientControl()
        Me.PanelExport = New System.Windows.Forms.Panel()
        Me.check_CopierVersExcel = New DevExpress.XtraEditors.CheckEdit()
        Me.lbl_export = New DevExpress.XtraEditors.LabelControl()
        Me.tab_General = New DevExpress.XtraBars.Ribbon.BackstageViewTabItem()
        Me.tab_Societe = New DevExpress.XtraBars.Ribbon.BackstageViewTabItem()
        Me.tab_Repertoire = New DevExpress.XtraBars.Ribbon.BackstageViewTabItem()
        Me.tab_Export = New DevExpress.XtraBars.Ribbon.BackstageViewTabItem()
        Me.buttons = New DevExpress.XtraBars.Docking2010.WindowsUIButtonPanel()
        Me.chk_RectangleSelection = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.back_Control, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.back_Control.SuspendLayout()
        Me.view_General.SuspendLayout()
        Me.PanelGene.SuspendLayout()
        CType(Me.chk_Msg_Suppression.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk_Msg_Fermeture.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.view_societe.SuspendLayout()
        Me.PanelSoc.SuspendLayout()
        CType(Me.txt_web.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_mail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_fax.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_telephone.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_ville.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_cp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pe_Logo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_rue.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_titre.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_societe.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BackstageViewClientControl1.SuspendLayout()
        Me.PanelRep.SuspendLayout()
        CType(Me.txt_plans_import.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_rep.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BackstageViewClientControl2.SuspendLayout()
        Me.PanelExport.SuspendLayout()
        CType(Me.check_CopierVersExcel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk_RectangleSelection.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'back_Control
        '
        Me.back_Control.Controls.Add(Me.view_General)
        Me.back_Control.Controls.Add(Me.view_societe)
        Me.back_Control.Controls.Add(Me.BackstageViewClientControl1)
        Me.back_Control.Controls.Add(Me.BackstageViewClientControl2)
        Me.back_Control.Dock = System.Windows.Forms.DockStyle.Fill
        Me.back_Control.Items.AddRange(New DevExpress.XtraBars.Ribbon.BackstageViewItemBase() {Me.tab_General, Me.tab_Societe, Me.tab_Repertoire, Me.tab_Export})
        Me.back_Control.Location = New System.Drawing.Point(0, 0)
        Me.back_Control.Name = "back_Control"
        Me.back_Control.SelectedTab = Me.tab_General
        Me.back_Control.SelectedTabIndex = 0
        Me.back_Control.Size = New System.Drawing.Size(888, 542)
        Me.back_Control.TabIndex = 0
        Me.back_Control.Text = "BackstageViewControl1"
        Me.back_Control.Visible = False
        '
        'view_General
        '
        Me.view_General.Controls.Add(Me.PanelGene)
        Me.view_General.Location = New System.Drawing.Point(144, 0)
        Me.view_General.Name = "view_General"
        Me.view_General.Size = New System.Drawing.Size(744, 542)
        Me.view_General.TabIndex = 1
        '
        'PanelGene
        '
        Me.PanelGene.Controls.Add(Me.chk_RectangleSelection)
        Me.PanelGene.Controls.Add(Me.chk_Msg_Suppression)
        Me.PanelGene.Controls.Add(Me.chk_Msg_Fermeture)
        Me.PanelGene.Controls.Add(Me.lbl_Preferences)
        Me.PanelGene.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelGene.Location = New System.Drawing.Point(0, 0)
        Me.PanelGene.Name = "PanelGene"
        Me.PanelGene.Size = New System.Drawing.Size(744, 542)
        Me.PanelGene.TabIndex = 0
        '
        'chk_Msg_Suppression
        '
        Me.chk_Msg_Suppression.Location = New System.Drawing.Point(56, 100)
        Me.chk_Msg_Suppression.Name = "chk_Msg_Suppression"
        Me.chk_Msg_Suppression.Properties.Caption = "Confirmer la suppression de la sélection"
        Me.chk_Msg_Suppression.Size = New System.Drawing.Size(250, 19)
        Me.chk_Msg_Suppression.TabIndex = 15
        '
        'chk_Msg_Fermeture
        '
        Me.chk_Msg_Fermeture.Location = New System.Drawing.Point(56, 59)
        Me.chk_Msg_Fermeture.Name = "chk_Msg_Fermeture"
        Me.chk_Msg_Fermeture.Properties.Caption = "Confirmer la fermeture de Quantiplan"
        Me.chk_Msg_Fermeture.Size = New System.Drawing.Size(250, 19)
        Me.chk_Msg_Fermeture.TabIndex = 14
        '
        'lbl_Preferences
        '
        Me.lbl_Preferences.Appearance.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Preferences.Appearance.Options.UseFont = True
        Me.lbl_Preferences.Appearance.Options.UseImage = True
        Me.lbl_Preferences.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lbl_Preferences.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_Preferences.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.lbl_Preferences.LineVisible = True
        Me.lbl_Preferences.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Preferences.Name = "lbl_Preferences"
        Me.lbl_Preferences.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.lbl_Preferences.Size = New System.Drawing.Size(744, 43)
        Me.lbl_Preferences.TabIndex = 13
        Me.lbl_Preferences.Text = "Préférences utilisateur"
        '
        'view_societe
        '
        Me.view_societe.Controls.Add(Me.PanelSoc)
        Me.view_societe.Location = New System.Drawing.Point(144, 0)
        Me.view_societe.Name = "view_societe"
        Me.view_societe.Size = New System.Drawing.Size(744, 542)
        Me.view_societe.TabIndex = 2
        '
        'PanelSoc
        '
        Me.PanelSoc.Controls.Add(Me.txt_web)
        Me.PanelSoc.Controls.Add(Me.lbl_web)
        Me.PanelSoc.Controls.Add(Me.txt_mail)
        Me.PanelSoc.Controls.Add(Me.lbl_mail)
        Me.PanelSoc.Controls.Add(Me.txt_fax)
        Me.PanelSoc.Controls.Add(Me.lbl_fax)
        Me.PanelSoc.Controls.Add(Me.txt_telephone)
        Me.PanelSoc.Controls.Add(Me.lbl_telephone)
        Me.PanelSoc.Controls.Add(Me.txt_ville)
        Me.PanelSoc.Controls.Add(Me.lbl_ville)
        Me.PanelSoc.Controls.Add(Me.txt_cp)
        Me.PanelSoc.Controls.Add(Me.lbl_cp)
        Me.PanelSoc.Controls.Add(Me.pe_Logo)
        Me.PanelSoc.Controls.Add(Me.lbl_logo)
        Me.PanelSoc.Controls.Add(Me.txt_rue)
        Me.PanelSoc.Controls.Add(Me.lbl_rue)
        Me.PanelSoc.Controls.Add(Me.txt_titre)
        Me.PanelSoc.Controls.Add(Me.lbl_titre)
        Me.PanelSoc.Controls.Add(Me.txt_societe)
        Me.PanelSoc.Controls.Add(Me.lbl_societe)
        Me.PanelSoc.Controls.Add(Me.lbl_titre_affaires_recentes)
        Me.PanelSoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelSoc.Location = New System.Drawing.Point(0, 0)
        Me.PanelSoc.Name = "PanelSoc"
        Me.PanelSoc.Size = New System.Drawing.Size(744, 542)
        Me.PanelSoc.TabIndex = 0
        '
        'txt_web
        '
        Me.txt_web.Location = New System.Drawing.Point(104, 405)
        Me.txt_web.Name = "txt_web"
        Me.txt_web.Size = New System.Drawing.Size(370, 20)
        Me.txt_web.TabIndex = 33
        '
        'lbl_web
        '
        Me.lbl_web.AutoSize = True
        Me.lbl_web.Location = New System.Drawing.Point(34, 408)
        Me.lbl_web.Name = "lbl_web"
        Me.lbl_web.Size = New System.Drawing.Size(56, 13)
        Me.lbl_web.TabIndex = 32
        Me.lbl_web.Text = "Page Web"
        '
        'txt_mail
        '
        Me.txt_mail.Location = New System.Drawing.Point(104, 362)
        Me.txt_mail.Name = "txt_mail"
        Me.txt_mail.Size = New System.Drawing.Size(370, 20)
        Me.txt_mail.TabIndex = 31
        '
        'lbl_mail
        '
        Me.lbl_mail.AutoSize = True
        Me.lbl_mail.Location = New System.Drawing.Point(34, 365)
        Me.lbl_mail.Name = "lbl_mail"
        Me.lbl_mail.Size = New System.Drawing.Size(25, 13)
        Me.lbl_mail.TabIndex = 30
        Me.lbl_mail.Text = "Mail"
        '
        'txt_fax
        '
        Me.txt_fax.Location = New System.Drawing.Point(104, 319)
        Me.txt_fax.Name = "txt_fax"
        Me.txt_fax.Size = New System.Drawing.Size(96, 20)
        Me.txt_fax.TabIndex = 29
        '
        'lbl_fax
        '
        Me.lbl_fax.AutoSize = True
        Me.lbl_fax.Location = New System.Drawing.Point(33, 322)
        Me.lbl_fax.Name = "lbl_fax"
        Me.lbl_fax.Size = New System.Drawing.Size(25, 13)
        Me.lbl_fax.TabIndex = 28
        Me.lbl_fax.Text = "Fax"
        '
        'txt_telephone
        '
        Me.txt_telephone.Location = New System.Drawing.Point(104, 280)
        Me.txt_telephone.Name = "txt_telephone"
        Me.txt_telephone.Size = New System.Drawing.Size(96, 20)
        Me.txt_telephone.TabIndex = 27
        '
        'lbl_telephone
        '
        Me.lbl_telephone.AutoSize = True
        Me.lbl_telephone.Location = New System.Drawing.Point(33, 283)
        Me.lbl_telephone.Name = "lbl_telephone"
        Me.lbl_telephone.Size = New System.Drawing.Size(57, 13)
        Me.lbl_telephone.TabIndex = 26
        Me.lbl_telephone.Text = "Téléphone"
        '
        'txt_ville
        '
        Me.txt_ville.Location = New System.Drawing.Point(251, 238)
        Me.txt_ville.Name = "txt_ville"
        Me.txt_ville.Size = New System.Drawing.Size(223, 20)
        Me.txt_ville.TabIndex = 25
        '
        'lbl_ville
        '
        Me.lbl_ville.AutoSize = True
        Me.lbl_ville.Location = New System.Drawing.Point(220, 241)
        Me.lbl_ville.Name = "lbl_ville"
        Me.lbl_ville.Size = New System.Drawing.Size(25, 13)
        Me.lbl_ville.TabIndex = 24
        Me.lbl_ville.Text = "Ville"
        '
        'txt_cp
        '
        Me.txt_cp.Location = New System.Drawing.Point(104, 238)
        Me.txt_cp.Name = "txt_cp"
        Me.txt_cp.Size = New System.Drawing.Size(96, 20)
        Me.txt_cp.TabIndex = 23
        '
        'lbl_cp
        '
        Me.lbl_cp.AutoSize = True
        Me.lbl_cp.Location = New System.Drawing.Point(33, 241)
        Me.lbl_cp.Name = "lbl_cp"
        Me.lbl_cp.Size = New System.Drawing.Size(64, 13)
        Me.lbl_cp.TabIndex = 22
        Me.lbl_cp.Text = "Code postal"
        '
        'pe_Logo
        '
        Me.pe_Logo.Location = New System.Drawing.Point(548, 116)
        Me.pe_Logo.Name = "pe_Logo"
        Me.pe_Logo.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pe_Logo.Size = New System.Drawing.Size(171, 100)
        Me.pe_Logo.TabIndex = 21
        '
        'lbl_logo
        '
        Me.lbl_logo.AutoSize = True
        Me.lbl_logo.Location = New System.Drawing.Point(512, 117)
        Me.lbl_logo.Name = "lbl_logo"
        Me.lbl_logo.Size = New System.Drawing.Size(30, 13)
        Me.lbl_logo.TabIndex = 20
        Me.lbl_logo.Text = "Logo"
        '
        'txt_rue
        '
        Me.txt_rue.Location = New System.Drawing.Point(104, 115)
        Me.txt_rue.Name = "txt_rue"
        Me.txt_rue.Size = New System.Drawing.Size(370, 101)
        Me.txt_rue.TabIndex = 19
        '
        'lbl_rue
        '
        Me.lbl_rue.AutoSize = True
        Me.lbl_rue.Location = New System.Drawing.Point(33, 117)
        Me.lbl_rue.Name = "lbl_rue"
        Me.lbl_rue.Size = New System.Drawing.Size(26, 13)
        Me.lbl_rue.TabIndex = 18
        Me.lbl_rue.Text = "Rue"
        '
        'txt_titre
        '
        Me.txt_titre.Location = New System.Drawing.Point(547, 70)
        Me.txt_titre.Name = "txt_titre"
        Me.txt_titre.Size = New System.Drawing.Size(172, 20)
        Me.txt_titre.TabIndex = 17
        '
        'lbl_titre
        '
        Me.lbl_titre.AutoSize = True
        Me.lbl_titre.Location = New System.Drawing.Point(512, 73)
        Me.lbl_titre.Name = "lbl_titre"
        Me.lbl_titre.Size = New System.Drawing.Size(29, 13)
        Me.lbl_titre.TabIndex = 16
        Me.lbl_titre.Text = "Titre"
        '
        'txt_societe
        '
        Me.txt_societe.Location = New System.Drawing.Point(104, 70)
        Me.txt_societe.Name = "txt_societe"
        Me.txt_societe.Size = New System.Drawing.Size(370, 20)
        Me.txt_societe.TabIndex = 15
        '
        'lbl_societe
        '
        Me.lbl_societe.AutoSize = True
        Me.lbl_societe.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_societe.Location = New System.Drawing.Point(33, 71)
        Me.lbl_societe.Name = "lbl_societe"
        Me.lbl_societe.Size = New System.Drawing.Size(56, 16)
        Me.lbl_societe.TabIndex = 14
        Me.lbl_societe.Text = "Société"
        '
        'lbl_titre_affaires_recentes
        '
        Me.lbl_titre_affaires_recentes.Appearance.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_titre_affaires_recentes.Appearance.Options.UseFont = True
        Me.lbl_titre_affaires_recentes.Appearance.Options.UseImage = True
        Me.lbl_titre_affaires_recentes.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lbl_titre_affaires_recentes.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_titre_affaires_recentes.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.lbl_titre_affaires_recentes.LineVisible = True
        Me.lbl_titre_affaires_recentes.Location = New System.Drawing.Point(0, 0)
        Me.lbl_titre_affaires_recentes.Name = "lbl_titre_affaires_recentes"
        Me.lbl_titre_affaires_recentes.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.lbl_titre_affaires_recentes.Size = New System.Drawing.Size(744, 39)
        Me.lbl_titre_affaires_recentes.TabIndex = 13
        Me.lbl_titre_affaires_recentes.Text = "Mes informations de société"
        '
        'BackstageViewClientControl1
        '
        Me.BackstageViewClientControl1.Controls.Add(Me.PanelRep)
        Me.BackstageViewClientControl1.Location = New System.Drawing.Point(144, 0)
        Me.BackstageViewClientControl1.Name = "BackstageViewClientControl1"
        Me.BackstageViewClientControl1.Size = New System.Drawing.Size(744, 542)
        Me.BackstageViewClientControl1.TabIndex = 3
        '
        'PanelRep
        '
        Me.PanelRep.BackColor = System.Drawing.Color.Transparent
        Me.PanelRep.Controls.Add(Me.bt_path_plans)
        Me.PanelRep.Controls.Add(Me.txt_plans_import)
        Me.PanelRep.Controls.Add(Me.lbl_rep_plans)
        Me.PanelRep.Controls.Add(Me.bt_path_affaire)
        Me.PanelRep.Controls.Add(Me.txt_rep)
        Me.PanelRep.Controls.Add(Me.lbl_dossier_affaires)
        Me.PanelRep.Controls.Add(Me.lbl_reps)
        Me.PanelRep.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelRep.Location = New System.Drawing.Point(0, 0)
        Me.PanelRep.Name = "PanelRep"
        Me.PanelRep.Size = New System.Drawing.Size(744, 542)
        Me.PanelRep.TabIndex = 0
        '
        'bt_path_plans
        '
        Me.bt_path_plans.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.bt_path_plans.ImageOptions.Image = My.Resources.Resources.ouvrir_24
        Me.bt_path_plans.Location = New System.Drawing.Point(653, 175)
        Me.bt_path_plans.Name = "bt_path_plans"
        Me.bt_path_plans.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.False
        Me.bt_path_plans.Size = New System.Drawing.Size(31, 30)
        ToolTipTitleItem1.ImageOptions.Image = My.Resources.Resources.ouvrir_32
        ToolTipTitleItem1.Text = "Sélectionner"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Sélectionner un emplacement."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.bt_path_plans.SuperTip = SuperToolTip1
        Me.bt_path_plans.TabIndex = 21
        '
        'txt_plans_import
        '
        Me.txt_plans_import.EditValue = "C:\Tests"
        Me.txt_plans_import.Location = New System.Drawing.Point(201, 168)
        Me.txt_plans_import.Name = "txt_plans_import"
        Me.txt_plans_import.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_plans_import.Properties.Appearance.ForeColor = System.Drawing.Color.SteelBlue
        Me.txt_plans_import.Properties.Appearance.Options.UseFont = True
        Me.txt_plans_import.Properties.Appearance.Options.UseForeColor = True
        Me.txt_plans_import.Properties.ReadOnly = True
        Me.txt_plans_import.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_plans_import.Properties.UseReadOnlyAppearance = False
        Me.txt_plans_import.Size = New System.Drawing.Size(446, 45)
        Me.txt_plans_import.TabIndex = 20
        '
        'lbl_rep_plans
        '
        Me.lbl_rep_plans.AutoSize = True
        Me.lbl_rep_plans.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_rep_plans.ForeColor = System.Drawing.Color.SteelBlue
        Me.lbl_rep_plans.Location = New System.Drawing.Point(32, 169)
        Me.lbl_rep_plans.Name = "lbl_rep_plans"
        Me.lbl_rep_plans.Size = New System.Drawing.Size(130, 13)
        Me.lbl_rep_plans.TabIndex = 19
        Me.lbl_rep_plans.Text = "Dossier des plans :"
        '
        'bt_path_affaire
        '
        Me.bt_path_affaire.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.bt_path_affaire.ImageOptions.Image = My.Resources.Resources.ouvrir_24
        Me.bt_path_affaire.Location = New System.Drawing.Point(653, 85)
        Me.bt_path_affaire.Name = "bt_path_affaire"
        Me.bt_path_affaire.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.False
        Me.bt_path_affaire.Size = New System.Drawing.Size(31, 30)
        ToolTipTitleItem2.ImageOptions.Image = My.Resources.Resources.ouvrir_32
        ToolTipTitleItem2.Text = "Sélectionner"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Sélectionner un emplacement."
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.bt_path_affaire.SuperTip = SuperToolTip2
        Me.bt_path_affaire.TabIndex = 18
        '
        'txt_rep
        '
        Me.txt_rep.EditValue = "C:\Tests"
        Me.txt_rep.Location = New System.Drawing.Point(201, 78)
        Me.txt_rep.Name = "txt_rep"
        Me.txt_rep.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_rep.Properties.Appearance.ForeColor = System.Drawing.Color.SteelBlue
        Me.txt_rep.Properties.Appearance.Options.UseFont = True
        Me.txt_rep.Properties.Appearance.Options.UseForeColor = True
        Me.txt_rep.Properties.ReadOnly = True
        Me.txt_rep.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_rep.Properties.UseReadOnlyAppearance = False
        Me.txt_rep.Size = New System.Drawing.Size(446, 45)
        Me.txt_rep.TabIndex = 17
        '
        'lbl_dossier_affaires
        '
        Me.lbl_dossier_affaires.AutoSize = True
        Me.lbl_dossier_affaires.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_dossier_affaires.ForeColor = System.Drawing.Color.SteelBlue
        Me.lbl_dossier_affaires.Location = New System.Drawing.Point(32, 80)
        Me.lbl_dossier_affaires.Name = "lbl_dossier_affaires"
        Me.lbl_dossier_affaires.Size = New System.Drawing.Size(146, 13)
        Me.lbl_dossier_affaires.TabIndex = 15
        Me.lbl_dossier_affaires.Text = "Dossier des affaires :"
        '
        'lbl_reps
        '
        Me.lbl_reps.Appearance.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_reps.Appearance.Options.UseFont = True
        Me.lbl_reps.Appearance.Options.UseImage = True
        Me.lbl_reps.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lbl_reps.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_reps.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.lbl_reps.LineVisible = True
        Me.lbl_reps.Location = New System.Drawing.Point(0, 0)
        Me.lbl_reps.Name = "lbl_reps"
        Me.lbl_reps.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.lbl_reps.Size = New System.Drawing.Size(744, 39)
        Me.lbl_reps.TabIndex = 14
        Me.lbl_reps.Text = "Configuration des dossiers"
        '
        'BackstageViewClientControl2
        '
        Me.BackstageViewClientControl2.Controls.Add(Me.PanelExport)
        Me.BackstageViewClientControl2.Location = New System.Drawing.Point(144, 0)
        Me.BackstageViewClientControl2.Name = "BackstageViewClientControl2"
        Me.BackstageViewClientControl2.Size = New System.Drawing.Size(744, 542)
        Me.BackstageViewClientControl2.TabIndex = 4
        '
        'PanelExport
        '
        Me.PanelExport.Controls.Add(Me.check_CopierVersExcel)
        Me.PanelExport.Controls.Add(Me.lbl_export)
        Me.PanelExport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelExport.Location = New System.Drawing.Point(0, 0)
        Me.PanelExport.Name = "PanelExport"
        Me.PanelExport.Size = New System.Drawing.Size(744, 542)
        Me.PanelExport.TabIndex = 0
        '
        'check_CopierVersExcel
        '
        Me.check_CopierVersExcel.Location = New System.Drawing.Point(44, 61)
        Me.check_CopierVersExcel.Name = "check_CopierVersExcel"
        Me.check_CopierVersExcel.Properties.Caption = "Optimiser la copie des quantités pour Excel (rajouter un ""="" devant la quantité)."
        Me.check_CopierVersExcel.Size = New System.Drawing.Size(472, 19)
        Me.check_CopierVersExcel.TabIndex = 16
        '
        'lbl_export
        '
        Me.lbl_export.Appearance.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_export.Appearance.Options.UseFont = True
        Me.lbl_export.Appearance.Options.UseImage = True
        Me.lbl_export.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lbl_export.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_export.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.lbl_export.LineVisible = True
        Me.lbl_export.Location = New System.Drawing.Point(0, 0)
        Me.lbl_export.Name = "lbl_export"
        Me.lbl_export.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.lbl_export.Size = New System.Drawing.Size(744, 39)
        Me.lbl_export.TabIndex = 15
        Me.lbl_export.Text = "Copie des quantités"
        '
        'tab_General
        '
        Me.tab_General.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab_General.Appearance.Options.UseFont = True
        Me.tab_General.AppearanceSelected.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab_General.AppearanceSelected.Options.UseFont = True
        Me.tab_General.Caption = "Général"
        Me.tab_General.ContentControl = Me.view_General
        Me.tab_General.Name = "tab_General"
        Me.tab_General.Selected = True
        '
        'tab_Societe
        '
        Me.tab_Societe.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab_Societe.Appearance.Options.UseFont = True
        Me.tab_Societe.AppearanceSelected.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab_Societe.AppearanceSelected.Options.UseFont = True
        Me.tab_Societe.Caption = "Société"
        Me.tab_Societe.ContentControl = Me.view_societe
        Me.tab_Societe.Name = "tab_Societe"
        '
        'tab_Repertoire
        '
        Me.tab_Repertoire.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab_Repertoire.Appearance.Options.UseFont = True
        Me.tab_Repertoire.AppearanceSelected.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab_Repertoire.AppearanceSelected.Options.UseFont = True
        Me.tab_Repertoire.Caption = "Répertoires"
        Me.tab_Repertoire.ContentControl = Me.BackstageViewClientControl1
        Me.tab_Repertoire.Name = "tab_Repertoire"
        '
        'tab_Export
        '
        Me.tab_Export.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab_Export.Appearance.Options.UseFont = True
        Me.tab_Export.Caption = "Export"
        Me.tab_Export.ContentControl = Me.BackstageViewClientControl2
        Me.tab_Export.Name = "tab_Export"
        '
        'buttons
        '
        WindowsUIButtonImageOptions1.Image = CType(resources.GetObject("WindowsUIButtonImageOptions1.Image"), System.Drawing.Image)
        ToolTipTitleItem3.ImageOptions.Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        ToolTipTitleItem3.Text = "Valider"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Valider les modifications apportées aux options."
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        WindowsUIButtonImageOptions2.Image = CType(resources.GetObject("WindowsUIButtonImageOptions2.Image"), System.Drawing.Image)
        ToolTipTitleItem4.ImageOptions.Image = CType(resources.GetObject("resource.Image1"), System.Drawing.Image)
        ToolTipTitleItem4.Text = "Annuler"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Annuler les modifications apportées aux options."
        SuperToolTip4.Items.Add(ToolTipTitleItem4)
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.buttons.Buttons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraBars.Docking2010.WindowsUIButton("Valider", True, WindowsUIButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, SuperToolTip3, True, False, True, Nothing, -1, False), New DevExpress.XtraBars.Docking2010.WindowsUISeparator(), New DevExpress.XtraBars.Docking2010.WindowsUIButton("Annuler", True, WindowsUIButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, SuperToolTip4, True, False, True, Nothing, -1, False)})
        Me.buttons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.buttons.Location = New System.Drawing.Point(0, 542)
        Me.buttons.Name = "buttons"
        Me.buttons.Size = New System.Drawing.Size(888, 76)
        Me.buttons.TabIndex = 16
        Me.buttons.Text = "Boutons"
        '
        'chk_RectangleSelection
        '
        Me.chk_RectangleSelection.Location = New System.Drawing.Point(56, 144)
        Me.chk_RectangleSelection.Name = "chk_RectangleSelection"
        Me.chk_RectangleSelection.Properties.Caption = "Afficher le rectangle de sélection lorsqu'un tracé est sélectionné"
        Me.chk_RectangleSelection.Size = New System.Drawing.Size(346, 19)
        Me.chk_RectangleSelection.TabIndex = 16
        '
        'frm_Options
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(888, 618)
        Me.Controls.Add(Me.back_Control)
        Me.Controls.Add(Me.buttons)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frm_Options"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options de Quantiplan"
        CType(Me.back_Control, System.ComponentModel.ISupportInitialize).EndInit()
        Me.back_Control.ResumeLayout(False)
        Me.view_General.ResumeLayout(False)
        Me.PanelGene.ResumeLayout(False)
        CType(Me.chk_Msg_Suppression.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk_Msg_Fermeture.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.view_societe.ResumeLayout(False)
        Me.PanelSoc.ResumeLayout(False)
        Me.PanelSoc.PerformLayout()
        CType(Me.txt_web.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_mail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_fax.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_telephone.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_ville.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_cp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pe_Logo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_rue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_titre.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_societe.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BackstageViewClientControl1.ResumeLayout(False)
        Me.PanelRep.ResumeLayout(False)
        Me.PanelRep.PerformLayout()
        CType(Me.txt_plans_import.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_rep.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BackstageViewClientControl2.ResumeLayout(False)
        Me.PanelExport.ResumeLayout(False)
        CType(Me.check_CopierVersExcel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk_RectangleSelection.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents back_Control As DevExpress.XtraBars.Ribbon.BackstageViewControl
    Friend WithEvents view_General As DevExpress.XtraBars.Ribbon.BackstageViewClientControl
    Friend WithEvents tab_General As DevExpress.XtraBars.Ribbon.BackstageViewTabItem
    Friend WithEvents view_societe As DevExpress.XtraBars.Ribbon.BackstageViewClientControl
    Friend WithEvents tab_Societe As DevExpress.XtraBars.Ribbon.BackstageViewTabItem
    Friend WithEvents PanelSoc As System.Windows.Forms.Panel
    Private WithEvents lbl_titre_affaires_recentes As LabelControl
    Friend WithEvents PanelGene As Panel
    Private WithEvents lbl_Preferences As LabelControl
    Friend WithEvents chk_Msg_Fermeture As CheckEdit
    Friend WithEvents chk_Msg_Suppression As CheckEdit
    Friend WithEvents buttons As DevExpress.XtraBars.Docking2010.WindowsUIButtonPanel
    Friend WithEvents txt_societe As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lbl_societe As Label
    Friend WithEvents lbl_titre As Label
    Friend WithEvents txt_titre As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txt_rue As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents lbl_rue As Label
    Friend WithEvents lbl_logo As Label
    Friend WithEvents pe_Logo As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents txt_cp As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lbl_cp As Label
    Friend WithEvents txt_ville As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lbl_ville As Label
    Friend WithEvents txt_telephone As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lbl_telephone As Label
    Friend WithEvents txt_fax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lbl_fax As Label
    Friend WithEvents txt_mail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lbl_mail As Label
    Friend WithEvents txt_web As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lbl_web As Label
    Friend WithEvents BackstageViewClientControl1 As DevExpress.XtraBars.Ribbon.BackstageViewClientControl
    Friend WithEvents tab_Repertoire As DevExpress.XtraBars.Ribbon.BackstageViewTabItem
    Friend WithEvents PanelRep As System.Windows.Forms.Panel
    Private WithEvents lbl_reps As LabelControl
    Friend WithEvents lbl_dossier_affaires As Label
    Friend WithEvents txt_rep As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents bt_path_affaire As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lbl_rep_plans As Label
    Friend WithEvents bt_path_plans As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txt_plans_import As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents BackstageViewClientControl2 As DevExpress.XtraBars.Ribbon.BackstageViewClientControl
    Friend WithEvents tab_Export As DevExpress.XtraBars.Ribbon.BackstageViewTabItem
    Friend WithEvents PanelExport As System.Windows.Forms.Panel
    Private WithEvents lbl_export As LabelControl
    Friend WithEvents check_CopierVersExcel As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chk_RectangleSelection As DevExpress.XtraEditors.CheckEdit
End Class

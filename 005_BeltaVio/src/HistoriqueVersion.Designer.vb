<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HistoriqueVersion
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HistoriqueVersion))
        Me.bt_next = New DevExpress.XtraEditors.SimpleButton()
        Me.bt_prev = New DevExpress.XtraEditors.SimpleButton()
        Me.GridControl_Histo = New DevExpress.XtraGrid.GridControl()
        Me.view_Histo = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.col_Type = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_Titre = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_Libelle = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ImageCollectionEvolutions = New DevExpress.Utils.ImageCollection(Me.components)
        Me.PanelMarginLeft = New System.Windows.Forms.Panel()
        Me.PanelMarginRight = New System.Windows.Forms.Panel()
        Me.lbl_titre = New DevExpress.XtraEditors.LabelControl()
        Me.PanelMarginBottom = New System.Windows.Forms.Panel()
        CType(Me.GridControl_Histo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.view_Histo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionEvolutions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'bt_next
        '
        Me.bt_next.AppearanceHovered.BackColor = System.Drawing.Color.Silver
        Me.bt_next.AppearanceHovered.Options.UseBackColor = True
        Me.bt_next.AppearancePressed.BackColor = System.Drawing.Color.Gray
        Me.bt_next.AppearancePressed.Options.UseBackColor = True
        Me.bt_next.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.bt_next.Dock = System.Windows.Forms.DockStyle.Right
        Me.bt_next.ImageOptions.Image = My.Resources.Resources.droite_48
        Me.bt_next.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.RightCenter
        Me.bt_next.Location = New System.Drawing.Point(630, 0)
        Me.bt_next.Name = "bt_next"
        Me.bt_next.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.bt_next.Size = New System.Drawing.Size(76, 432)
        Me.bt_next.TabIndex = 4
        '
        'bt_prev
        '
        Me.bt_prev.AppearanceHovered.BackColor = System.Drawing.Color.Silver
        Me.bt_prev.AppearanceHovered.Options.UseBackColor = True
        Me.bt_prev.AppearancePressed.BackColor = System.Drawing.Color.Gray
        Me.bt_prev.AppearancePressed.Options.UseBackColor = True
        Me.bt_prev.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.bt_prev.Dock = System.Windows.Forms.DockStyle.Left
        Me.bt_prev.ImageOptions.Image = My.Resources.Resources.gauche_48
        Me.bt_prev.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.bt_prev.Location = New System.Drawing.Point(27, 0)
        Me.bt_prev.Name = "bt_prev"
        Me.bt_prev.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.bt_prev.Size = New System.Drawing.Size(76, 432)
        Me.bt_prev.TabIndex = 3
        '
        'GridControl_Histo
        '
        Me.GridControl_Histo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_Histo.Location = New System.Drawing.Point(103, 66)
        Me.GridControl_Histo.MainView = Me.view_Histo
        Me.GridControl_Histo.Name = "GridControl_Histo"
        Me.GridControl_Histo.Size = New System.Drawing.Size(527, 366)
        Me.GridControl_Histo.TabIndex = 5
        Me.GridControl_Histo.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.view_Histo})
        '
        'view_Histo
        '
        Me.view_Histo.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.col_Type, Me.col_Titre, Me.col_Libelle})
        Me.view_Histo.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.view_Histo.GridControl = Me.GridControl_Histo
        Me.view_Histo.Name = "view_Histo"
        Me.view_Histo.OptionsBehavior.ReadOnly = True
        Me.view_Histo.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.view_Histo.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.view_Histo.OptionsView.ShowColumnHeaders = False
        Me.view_Histo.OptionsView.ShowGroupExpandCollapseButtons = False
        Me.view_Histo.OptionsView.ShowGroupPanel = False
        Me.view_Histo.OptionsView.ShowHorizontalLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.view_Histo.OptionsView.ShowIndicator = False
        Me.view_Histo.OptionsView.ShowPreviewRowLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.view_Histo.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.view_Histo.RowHeight = 20
        '
        'col_Type
        '
        Me.col_Type.Caption = "col_Type"
        Me.col_Type.FieldName = "Type"
        Me.col_Type.Name = "col_Type"
        Me.col_Type.OptionsColumn.AllowFocus = False
        Me.col_Type.Visible = True
        Me.col_Type.VisibleIndex = 0
        Me.col_Type.Width = 115
        '
        'col_Titre
        '
        Me.col_Titre.Caption = "GridColumn2"
        Me.col_Titre.FieldName = "Titre"
        Me.col_Titre.Name = "col_Titre"
        Me.col_Titre.OptionsColumn.AllowFocus = False
        Me.col_Titre.Visible = True
        Me.col_Titre.VisibleIndex = 1
        Me.col_Titre.Width = 210
        '
        'col_Libelle
        '
        Me.col_Libelle.Caption = "GridColumn3"
        Me.col_Libelle.FieldName = "Libelle"
        Me.col_Libelle.Name = "col_Libelle"
        Me.col_Libelle.OptionsColumn.AllowFocus = False
        Me.col_Libelle.Visible = True
        Me.col_Libelle.VisibleIndex = 2
        Me.col_Libelle.Width = 831
        '
        'ImageCollectionEvolutions
        '
        Me.ImageCollectionEvolutions.ImageStream = CType(resources.GetObject("ImageCollectionEvolutions.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionEvolutions.Images.SetKeyName(0, "ajout_16.png")
        Me.ImageCollectionEvolutions.Images.SetKeyName(1, "correctif_16.png")
        '
        'PanelMarginLeft
        '
        Me.PanelMarginLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelMarginLeft.Location = New System.Drawing.Point(0, 0)
        Me.PanelMarginLeft.Name = "PanelMarginLeft"
        Me.PanelMarginLeft.Size = New System.Drawing.Size(27, 432)
        Me.PanelMarginLeft.TabIndex = 17
        '
        'PanelMarginRight
        '
        Me.PanelMarginRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelMarginRight.Location = New System.Drawing.Point(706, 0)
        Me.PanelMarginRight.Name = "PanelMarginRight"
        Me.PanelMarginRight.Size = New System.Drawing.Size(27, 432)
        Me.PanelMarginRight.TabIndex = 18
        '
        'lbl_titre
        '
        Me.lbl_titre.Appearance.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_titre.Appearance.Options.UseFont = True
        Me.lbl_titre.Appearance.Options.UseImage = True
        Me.lbl_titre.Appearance.Options.UseTextOptions = True
        Me.lbl_titre.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lbl_titre.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lbl_titre.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.lbl_titre.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_titre.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.lbl_titre.ImageOptions.Alignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_titre.ImageOptions.Image = My.Resources.Resources.version_24
        Me.lbl_titre.IndentBetweenImageAndText = 10
        Me.lbl_titre.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.lbl_titre.Location = New System.Drawing.Point(103, 0)
        Me.lbl_titre.Name = "lbl_titre"
        Me.lbl_titre.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.lbl_titre.Size = New System.Drawing.Size(527, 66)
        Me.lbl_titre.TabIndex = 19
        Me.lbl_titre.Text = "Historique des versions"
        '
        'PanelMarginBottom
        '
        Me.PanelMarginBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelMarginBottom.Location = New System.Drawing.Point(0, 432)
        Me.PanelMarginBottom.Name = "PanelMarginBottom"
        Me.PanelMarginBottom.Size = New System.Drawing.Size(733, 21)
        Me.PanelMarginBottom.TabIndex = 20
        '
        'HistoriqueVersion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GridControl_Histo)
        Me.Controls.Add(Me.lbl_titre)
        Me.Controls.Add(Me.bt_next)
        Me.Controls.Add(Me.bt_prev)
        Me.Controls.Add(Me.PanelMarginLeft)
        Me.Controls.Add(Me.PanelMarginRight)
        Me.Controls.Add(Me.PanelMarginBottom)
        Me.Name = "HistoriqueVersion"
        Me.Size = New System.Drawing.Size(733, 453)
        CType(Me.GridControl_Histo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.view_Histo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionEvolutions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents bt_next As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bt_prev As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridControl_Histo As DevExpress.XtraGrid.GridControl
    Friend WithEvents view_Histo As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents col_Type As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_Titre As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_Libelle As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PanelMarginLeft As Panel
    Friend WithEvents PanelMarginRight As Panel
    Private WithEvents lbl_titre As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelMarginBottom As Panel
    Friend WithEvents ImageCollectionEvolutions As DevExpress.Utils.ImageCollection
End Class

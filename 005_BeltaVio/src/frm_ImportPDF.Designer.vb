<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_ImportPDF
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
        Me.components = New System.ComponentModel.Container()
        Dim TableRowDefinition1 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition2 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileViewItemElement1 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement2 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim WindowsUIButtonImageOptions1 As DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions = New DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim WindowsUIButtonImageOptions2 As DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions = New DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_ImportPDF))
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim WindowsUIButtonImageOptions3 As DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions = New DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.col_Thumb = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.rep_Img = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.col_Titre = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.col_Import = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.GridControl_PDF = New DevExpress.XtraGrid.GridControl()
        Me.explorer_PDF = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.buttons = New DevExpress.XtraBars.Docking2010.WindowsUIButtonPanel()
        Me.bar_Status = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.txt_info = New DevExpress.XtraBars.BarStaticItem()
        Me.txt_nb_pages = New DevExpress.XtraBars.BarStaticItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.progressBar = New DevExpress.XtraEditors.ProgressBarControl()
        CType(Me.rep_Img, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl_PDF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.explorer_PDF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bar_Status, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.progressBar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'col_Thumb
        '
        Me.col_Thumb.Caption = "Miniature"
        Me.col_Thumb.ColumnEdit = Me.rep_Img
        Me.col_Thumb.FieldName = "Thumb"
        Me.col_Thumb.Name = "col_Thumb"
        Me.col_Thumb.Visible = True
        Me.col_Thumb.VisibleIndex = 1
        '
        'rep_Img
        '
        Me.rep_Img.Name = "rep_Img"
        Me.rep_Img.ShowMenu = False
        Me.rep_Img.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'col_Titre
        '
        Me.col_Titre.Caption = "Titre"
        Me.col_Titre.FieldName = "NumeroPage"
        Me.col_Titre.Name = "col_Titre"
        Me.col_Titre.Visible = True
        Me.col_Titre.VisibleIndex = 0
        '
        'col_Import
        '
        Me.col_Import.Caption = "Importer"
        Me.col_Import.FieldName = "Importer"
        Me.col_Import.Name = "col_Import"
        Me.col_Import.Visible = True
        Me.col_Import.VisibleIndex = 2
        '
        'GridControl_PDF
        '
        Me.GridControl_PDF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_PDF.Location = New System.Drawing.Point(0, 0)
        Me.GridControl_PDF.MainView = Me.explorer_PDF
        Me.GridControl_PDF.Name = "GridControl_PDF"
        Me.GridControl_PDF.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.rep_Img})
        Me.GridControl_PDF.Size = New System.Drawing.Size(1129, 562)
        Me.GridControl_PDF.TabIndex = 0
        Me.GridControl_PDF.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.explorer_PDF})
        '
        'explorer_PDF
        '
        Me.explorer_PDF.Appearance.EmptySpace.BackColor = System.Drawing.Color.White
        Me.explorer_PDF.Appearance.EmptySpace.Options.UseBackColor = True
        Me.explorer_PDF.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.explorer_PDF.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.col_Titre, Me.col_Thumb, Me.col_Import})
        Me.explorer_PDF.ColumnSet.CheckedColumn = Me.col_Import
        Me.explorer_PDF.GridControl = Me.GridControl_PDF
        Me.explorer_PDF.Name = "explorer_PDF"
        Me.explorer_PDF.OptionsTiles.IndentBetweenGroups = 100
        Me.explorer_PDF.OptionsTiles.IndentBetweenItems = 30
        Me.explorer_PDF.OptionsTiles.ItemPadding = New System.Windows.Forms.Padding(0)
        Me.explorer_PDF.OptionsTiles.ItemSize = New System.Drawing.Size(260, 200)
        Me.explorer_PDF.OptionsTiles.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.explorer_PDF.OptionsTiles.Padding = New System.Windows.Forms.Padding(4)
        Me.explorer_PDF.OptionsTiles.RowCount = 0
        TableRowDefinition1.Length.Value = 95.0R
        TableRowDefinition2.Length.Value = 25.0R
        Me.explorer_PDF.TileRows.Add(TableRowDefinition1)
        Me.explorer_PDF.TileRows.Add(TableRowDefinition2)
        TileViewItemElement1.Column = Me.col_Thumb
        TileViewItemElement1.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement1.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement1.Text = "col_Thumb"
        TileViewItemElement1.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement2.Column = Me.col_Titre
        TileViewItemElement2.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement2.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement2.RowIndex = 1
        TileViewItemElement2.Text = "col_Titre"
        TileViewItemElement2.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        Me.explorer_PDF.TileTemplate.Add(TileViewItemElement1)
        Me.explorer_PDF.TileTemplate.Add(TileViewItemElement2)
        '
        'buttons
        '
        Me.buttons.BackColor = System.Drawing.Color.Gainsboro
        WindowsUIButtonImageOptions1.Image = My.Resources.Resources.elements_selection_32
        ToolTipTitleItem1.ImageOptions.Image = My.Resources.Resources.elements_selection_32
        ToolTipTitleItem1.Text = "Tout sélectionné"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Cliquer pour sélectionner toutes les pages. "
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = " "
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        WindowsUIButtonImageOptions2.Image = CType(resources.GetObject("WindowsUIButtonImageOptions2.Image"), System.Drawing.Image)
        ToolTipTitleItem3.ImageOptions.Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        ToolTipTitleItem3.Text = "Valider"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Valider l'import des pages sélectionnées."
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        WindowsUIButtonImageOptions3.Image = CType(resources.GetObject("WindowsUIButtonImageOptions3.Image"), System.Drawing.Image)
        ToolTipTitleItem4.ImageOptions.Image = CType(resources.GetObject("resource.Image1"), System.Drawing.Image)
        ToolTipTitleItem4.Text = "Annuler"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Annuler l'import des pages."
        SuperToolTip3.Items.Add(ToolTipTitleItem4)
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.buttons.Buttons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraBars.Docking2010.WindowsUIButton("", True, WindowsUIButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, SuperToolTip1, True, False, True, "selectall", -1, False), New DevExpress.XtraBars.Docking2010.WindowsUISeparator(), New DevExpress.XtraBars.Docking2010.WindowsUIButton("", True, WindowsUIButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, SuperToolTip2, True, False, True, "valider", -1, False), New DevExpress.XtraBars.Docking2010.WindowsUIButton("", True, WindowsUIButtonImageOptions3, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, SuperToolTip3, True, False, True, "annuler", -1, False)})
        Me.buttons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.buttons.Location = New System.Drawing.Point(0, 593)
        Me.buttons.Name = "buttons"
        Me.buttons.Size = New System.Drawing.Size(1129, 80)
        Me.buttons.TabIndex = 1
        '
        'bar_Status
        '
        Me.bar_Status.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar3})
        Me.bar_Status.DockControls.Add(Me.barDockControlTop)
        Me.bar_Status.DockControls.Add(Me.barDockControlBottom)
        Me.bar_Status.DockControls.Add(Me.barDockControlLeft)
        Me.bar_Status.DockControls.Add(Me.barDockControlRight)
        Me.bar_Status.Form = Me
        Me.bar_Status.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.txt_info, Me.txt_nb_pages})
        Me.bar_Status.MaxItemId = 7
        Me.bar_Status.StatusBar = Me.Bar3
        '
        'Bar3
        '
        Me.Bar3.BarName = "Status bar"
        Me.Bar3.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.txt_info), New DevExpress.XtraBars.LinkPersistInfo(Me.txt_nb_pages)})
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "Status bar"
        '
        'txt_info
        '
        Me.txt_info.Border = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.txt_info.Caption = "BarStaticItem1"
        Me.txt_info.Id = 4
        Me.txt_info.ImageOptions.Image = My.Resources.Resources.logo_pdf_16
        Me.txt_info.ItemAppearance.Normal.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_info.ItemAppearance.Normal.Options.UseFont = True
        Me.txt_info.Name = "txt_info"
        Me.txt_info.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'txt_nb_pages
        '
        Me.txt_nb_pages.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.txt_nb_pages.Caption = "Page(s)  : ?"
        Me.txt_nb_pages.Id = 6
        Me.txt_nb_pages.ImageOptions.Image = CType(resources.GetObject("txt_nb_pages.ImageOptions.Image"), System.Drawing.Image)
        Me.txt_nb_pages.ImageOptions.LargeImage = CType(resources.GetObject("txt_nb_pages.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.txt_nb_pages.ItemAppearance.Normal.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_nb_pages.ItemAppearance.Normal.Options.UseFont = True
        Me.txt_nb_pages.Name = "txt_nb_pages"
        Me.txt_nb_pages.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.bar_Status
        Me.barDockControlTop.Size = New System.Drawing.Size(1129, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 673)
        Me.barDockControlBottom.Manager = Me.bar_Status
        Me.barDockControlBottom.Size = New System.Drawing.Size(1129, 27)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.bar_Status
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 673)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1129, 0)
        Me.barDockControlRight.Manager = Me.bar_Status
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 673)
        '
        'progressBar
        '
        Me.progressBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.progressBar.Location = New System.Drawing.Point(0, 562)
        Me.progressBar.MenuManager = Me.bar_Status
        Me.progressBar.Name = "progressBar"
        Me.progressBar.Properties.ShowTitle = True
        Me.progressBar.Size = New System.Drawing.Size(1129, 31)
        Me.progressBar.TabIndex = 6
        Me.progressBar.Visible = False
        '
        'frm_ImportPDF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1129, 700)
        Me.Controls.Add(Me.GridControl_PDF)
        Me.Controls.Add(Me.progressBar)
        Me.Controls.Add(Me.buttons)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frm_ImportPDF"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Import d'un fichier PDF"
        CType(Me.rep_Img, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl_PDF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.explorer_PDF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bar_Status, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.progressBar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GridControl_PDF As DevExpress.XtraGrid.GridControl
    Friend WithEvents buttons As DevExpress.XtraBars.Docking2010.WindowsUIButtonPanel
    Friend WithEvents bar_Status As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents txt_info As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents txt_nb_pages As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents progressBar As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents explorer_PDF As DevExpress.XtraGrid.Views.Tile.TileView
    Friend WithEvents col_Titre As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents col_Thumb As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents col_Import As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents rep_Img As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
End Class

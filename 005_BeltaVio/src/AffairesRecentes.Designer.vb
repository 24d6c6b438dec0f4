<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AffairesRecentes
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
        Dim ContextButton1 As DevExpress.Utils.ContextButton = New DevExpress.Utils.ContextButton()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AffairesRecentes))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim CheckContextButton1 As DevExpress.Utils.CheckContextButton = New DevExpress.Utils.CheckContextButton()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ContextButton2 As DevExpress.Utils.ContextButton = New DevExpress.Utils.ContextButton()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim TableColumnDefinition1 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableColumnDefinition2 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableRowDefinition1 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition2 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableSpan1 As DevExpress.XtraEditors.TableLayout.TableSpan = New DevExpress.XtraEditors.TableLayout.TableSpan()
        Dim TileViewItemElement1 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement2 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement3 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Me.col_Nom = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.col_Path = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.col_Epingle = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.GridControl_AffairesRecentes = New DevExpress.XtraGrid.GridControl()
        Me.Tile_AffairesRecentes = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.PanelPadding = New System.Windows.Forms.Panel()
        Me.PanelPadiRight = New System.Windows.Forms.Panel()
        CType(Me.GridControl_AffairesRecentes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tile_AffairesRecentes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'col_Nom
        '
        Me.col_Nom.AppearanceCell.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.col_Nom.AppearanceCell.Options.UseFont = True
        Me.col_Nom.FieldName = "Nom"
        Me.col_Nom.Name = "col_Nom"
        Me.col_Nom.Visible = True
        Me.col_Nom.VisibleIndex = 0
        '
        'col_Path
        '
        Me.col_Path.AppearanceCell.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.col_Path.AppearanceCell.Options.UseFont = True
        Me.col_Path.FieldName = "Path"
        Me.col_Path.Name = "col_Path"
        Me.col_Path.Visible = True
        Me.col_Path.VisibleIndex = 1
        '
        'col_Epingle
        '
        Me.col_Epingle.FieldName = "Epingle"
        Me.col_Epingle.Name = "col_Epingle"
        Me.col_Epingle.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.col_Epingle.SortMode = DevExpress.XtraGrid.ColumnSortMode.Custom
        Me.col_Epingle.Visible = True
        Me.col_Epingle.VisibleIndex = 2
        '
        'GridControl_AffairesRecentes
        '
        Me.GridControl_AffairesRecentes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_AffairesRecentes.Location = New System.Drawing.Point(46, 0)
        Me.GridControl_AffairesRecentes.MainView = Me.Tile_AffairesRecentes
        Me.GridControl_AffairesRecentes.Name = "GridControl_AffairesRecentes"
        Me.GridControl_AffairesRecentes.Size = New System.Drawing.Size(586, 429)
        Me.GridControl_AffairesRecentes.TabIndex = 0
        Me.GridControl_AffairesRecentes.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.Tile_AffairesRecentes})
        '
        'Tile_AffairesRecentes
        '
        Me.Tile_AffairesRecentes.Appearance.ItemHovered.BackColor = System.Drawing.Color.LightGray
        Me.Tile_AffairesRecentes.Appearance.ItemHovered.Options.UseBackColor = True
        Me.Tile_AffairesRecentes.Appearance.ItemNormal.BackColor = System.Drawing.SystemColors.Control
        Me.Tile_AffairesRecentes.Appearance.ItemNormal.Options.UseBackColor = True
        Me.Tile_AffairesRecentes.Appearance.ItemPressed.BackColor = System.Drawing.Color.DarkGray
        Me.Tile_AffairesRecentes.Appearance.ItemPressed.Options.UseBackColor = True
        Me.Tile_AffairesRecentes.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.col_Nom, Me.col_Path, Me.col_Epingle})
        Me.Tile_AffairesRecentes.ColumnSet.CheckedColumn = Me.col_Epingle
        Me.Tile_AffairesRecentes.ContextButtonOptions.ItemCursor = System.Windows.Forms.Cursors.Hand
        ContextButton1.AlignmentOptions.Panel = DevExpress.Utils.ContextItemPanel.Bottom
        ContextButton1.AlignmentOptions.Position = DevExpress.Utils.ContextItemPosition.Far
        ContextButton1.Id = New System.Guid("b0546486-d5c7-45a1-85cd-cec8294599e9")
        ContextButton1.ImageOptionsCollection.ItemHovered.Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        ContextButton1.ImageOptionsCollection.ItemNormal.Image = CType(resources.GetObject("resource.Image1"), System.Drawing.Image)
        ContextButton1.ImageOptionsCollection.ItemPressed.Image = CType(resources.GetObject("resource.Image2"), System.Drawing.Image)
        ContextButton1.Name = "bt_remove"
        ContextButton1.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        ToolTipTitleItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image3"), System.Drawing.Image)
        ToolTipTitleItem1.Text = "Supprimer"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Cliquer pour supprimer de la liste des affaires récentes."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        ContextButton1.SuperTip = SuperToolTip1
        CheckContextButton1.AlignmentOptions.Panel = DevExpress.Utils.ContextItemPanel.Bottom
        CheckContextButton1.AlignmentOptions.Position = DevExpress.Utils.ContextItemPosition.Far
        CheckContextButton1.Caption = Nothing
        CheckContextButton1.Checked = True
        CheckContextButton1.Id = New System.Guid("3bce50cd-7759-4bac-87f8-e14c978af11a")
        CheckContextButton1.ImageOptionsCollection.ItemChecked.Image = My.Resources.safety_pin_24
        CheckContextButton1.ImageOptionsCollection.ItemNormal.Image = My.Resources.safety_pin_open_24
        CheckContextButton1.Name = "bt_epingler"
        CheckContextButton1.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        ToolTipTitleItem2.ImageOptions.Image = My.Resources.safety_pin_24
        ToolTipTitleItem2.Text = "Epingler / Désépingler"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Cliquer pour épingler ou désépingler l'affaire."
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        CheckContextButton1.SuperTip = SuperToolTip2
        ContextButton2.AlignmentOptions.Panel = DevExpress.Utils.ContextItemPanel.Bottom
        ContextButton2.AlignmentOptions.Position = DevExpress.Utils.ContextItemPosition.Far
        ContextButton2.Id = New System.Guid("dd49aec5-4263-4784-94ae-2f55fdb9e7c8")
        ContextButton2.ImageOptionsCollection.ItemNormal.Image = My.Resources.folder_document_24
        ContextButton2.Name = "bt_ouvrir_explorer"
        ContextButton2.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        ToolTipTitleItem3.ImageOptions.Image = My.Resources.folder_document_24
        ToolTipTitleItem3.Text = "Ouvrir"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Cliquer pour ouvrir l'emplacement de l'affaire."
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        ContextButton2.SuperTip = SuperToolTip3
        Me.Tile_AffairesRecentes.ContextButtons.Add(ContextButton1)
        Me.Tile_AffairesRecentes.ContextButtons.Add(CheckContextButton1)
        Me.Tile_AffairesRecentes.ContextButtons.Add(ContextButton2)
        Me.Tile_AffairesRecentes.GridControl = Me.GridControl_AffairesRecentes
        Me.Tile_AffairesRecentes.Name = "Tile_AffairesRecentes"
        Me.Tile_AffairesRecentes.OptionsTiles.AllowItemHover = True
        Me.Tile_AffairesRecentes.OptionsTiles.GroupTextPadding = New System.Windows.Forms.Padding(3, 8, 12, 8)
        Me.Tile_AffairesRecentes.OptionsTiles.IndentBetweenGroups = 10
        Me.Tile_AffairesRecentes.OptionsTiles.IndentBetweenItems = 0
        Me.Tile_AffairesRecentes.OptionsTiles.ItemPadding = New System.Windows.Forms.Padding(17)
        Me.Tile_AffairesRecentes.OptionsTiles.ItemSize = New System.Drawing.Size(494, 88)
        Me.Tile_AffairesRecentes.OptionsTiles.LayoutMode = DevExpress.XtraGrid.Views.Tile.TileViewLayoutMode.Kanban
        Me.Tile_AffairesRecentes.OptionsTiles.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.Tile_AffairesRecentes.OptionsTiles.Padding = New System.Windows.Forms.Padding(0)
        Me.Tile_AffairesRecentes.OptionsTiles.RowCount = 0
        Me.Tile_AffairesRecentes.OptionsView.BackgroundColorMode = DevExpress.XtraGrid.Views.Tile.BackgroundColorMode.Color
        Me.Tile_AffairesRecentes.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.col_Epingle, DevExpress.Data.ColumnSortOrder.Ascending)})
        TableColumnDefinition1.Length.Value = 34.0R
        TableColumnDefinition2.Length.Value = 426.0R
        Me.Tile_AffairesRecentes.TileColumns.Add(TableColumnDefinition1)
        Me.Tile_AffairesRecentes.TileColumns.Add(TableColumnDefinition2)
        TableRowDefinition1.Length.Value = 29.0R
        TableRowDefinition1.PaddingBottom = 10
        TableRowDefinition2.Length.Value = 25.0R
        Me.Tile_AffairesRecentes.TileRows.Add(TableRowDefinition1)
        Me.Tile_AffairesRecentes.TileRows.Add(TableRowDefinition2)
        TableSpan1.RowSpan = 2
        Me.Tile_AffairesRecentes.TileSpans.Add(TableSpan1)
        TileViewItemElement1.Appearance.Normal.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TileViewItemElement1.Appearance.Normal.ForeColor = System.Drawing.Color.Black
        TileViewItemElement1.Appearance.Normal.Options.UseFont = True
        TileViewItemElement1.Appearance.Normal.Options.UseForeColor = True
        TileViewItemElement1.Column = Me.col_Nom
        TileViewItemElement1.ColumnIndex = 1
        TileViewItemElement1.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement1.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement1.Text = "col_Nom"
        TileViewItemElement1.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleLeft
        TileViewItemElement2.Appearance.Normal.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TileViewItemElement2.Appearance.Normal.ForeColor = System.Drawing.Color.SteelBlue
        TileViewItemElement2.Appearance.Normal.Options.UseFont = True
        TileViewItemElement2.Appearance.Normal.Options.UseForeColor = True
        TileViewItemElement2.Column = Me.col_Path
        TileViewItemElement2.ColumnIndex = 1
        TileViewItemElement2.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement2.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement2.RowIndex = 1
        TileViewItemElement2.Text = "col_Path"
        TileViewItemElement2.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleLeft
        TileViewItemElement3.ImageOptions.Image = My.Resources.Q_48
        TileViewItemElement3.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement3.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement3.RowIndex = 1
        TileViewItemElement3.Text = ""
        TileViewItemElement3.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        Me.Tile_AffairesRecentes.TileTemplate.Add(TileViewItemElement1)
        Me.Tile_AffairesRecentes.TileTemplate.Add(TileViewItemElement2)
        Me.Tile_AffairesRecentes.TileTemplate.Add(TileViewItemElement3)
        '
        'PanelPadding
        '
        Me.PanelPadding.BackColor = System.Drawing.Color.Transparent
        Me.PanelPadding.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelPadding.Location = New System.Drawing.Point(0, 0)
        Me.PanelPadding.Name = "PanelPadding"
        Me.PanelPadding.Size = New System.Drawing.Size(46, 429)
        Me.PanelPadding.TabIndex = 1
        '
        'PanelPadiRight
        '
        Me.PanelPadiRight.BackColor = System.Drawing.Color.Transparent
        Me.PanelPadiRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelPadiRight.Location = New System.Drawing.Point(632, 0)
        Me.PanelPadiRight.Name = "PanelPadiRight"
        Me.PanelPadiRight.Size = New System.Drawing.Size(59, 429)
        Me.PanelPadiRight.TabIndex = 2
        '
        'AffairesRecentes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GridControl_AffairesRecentes)
        Me.Controls.Add(Me.PanelPadding)
        Me.Controls.Add(Me.PanelPadiRight)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Name = "AffairesRecentes"
        Me.Size = New System.Drawing.Size(691, 429)
        CType(Me.GridControl_AffairesRecentes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tile_AffairesRecentes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GridControl_AffairesRecentes As DevExpress.XtraGrid.GridControl
    Friend WithEvents Tile_AffairesRecentes As DevExpress.XtraGrid.Views.Tile.TileView
    Friend WithEvents col_Nom As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents col_Path As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents col_Epingle As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents PanelPadding As Panel
    Friend WithEvents PanelPadiRight As Panel
End Class

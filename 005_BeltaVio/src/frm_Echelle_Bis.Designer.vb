<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Echelle_Bis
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
        Me.GroupControlInfoEchelle = New DevExpress.XtraEditors.GroupControl()
        Me.lbl_1 = New System.Windows.Forms.Label()
        Me.txt_echelle = New DevExpress.XtraEditors.TextEdit()
        Me.lbl_longueur = New System.Windows.Forms.Label()
        Me.txt_long_px = New DevExpress.XtraEditors.TextEdit()
        Me.txt_long_reel = New DevExpress.XtraEditors.TextEdit()
        Me.txt_large_reel = New DevExpress.XtraEditors.TextEdit()
        Me.txt_large_px = New DevExpress.XtraEditors.TextEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.GroupControlInfoEchelle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControlInfoEchelle.SuspendLayout()
        CType(Me.txt_echelle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_long_px.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_long_reel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_large_reel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_large_px.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControlInfoEchelle
        '
        Me.GroupControlInfoEchelle.Controls.Add(Me.txt_echelle)
        Me.GroupControlInfoEchelle.Controls.Add(Me.lbl_1)
        Me.GroupControlInfoEchelle.Location = New System.Drawing.Point(46, 26)
        Me.GroupControlInfoEchelle.Name = "GroupControlInfoEchelle"
        Me.GroupControlInfoEchelle.Size = New System.Drawing.Size(221, 64)
        Me.GroupControlInfoEchelle.TabIndex = 0
        '
        'lbl_1
        '
        Me.lbl_1.AutoSize = True
        Me.lbl_1.Location = New System.Drawing.Point(36, 30)
        Me.lbl_1.Name = "lbl_1"
        Me.lbl_1.Size = New System.Drawing.Size(20, 13)
        Me.lbl_1.TabIndex = 1
        Me.lbl_1.Text = "1 :"
        '
        'txt_echelle
        '
        Me.txt_echelle.Location = New System.Drawing.Point(76, 27)
        Me.txt_echelle.Name = "txt_echelle"
        Me.txt_echelle.Properties.Appearance.Options.UseTextOptions = True
        Me.txt_echelle.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txt_echelle.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.txt_echelle.Size = New System.Drawing.Size(100, 20)
        Me.txt_echelle.TabIndex = 1
        '
        'lbl_longueur
        '
        Me.lbl_longueur.AutoSize = True
        Me.lbl_longueur.Location = New System.Drawing.Point(54, 122)
        Me.lbl_longueur.Name = "lbl_longueur"
        Me.lbl_longueur.Size = New System.Drawing.Size(97, 13)
        Me.lbl_longueur.TabIndex = 2
        Me.lbl_longueur.Text = "Longueur du plan :"
        '
        'txt_long_px
        '
        Me.txt_long_px.Enabled = False
        Me.txt_long_px.Location = New System.Drawing.Point(57, 151)
        Me.txt_long_px.Name = "txt_long_px"
        Me.txt_long_px.Properties.Appearance.Options.UseTextOptions = True
        Me.txt_long_px.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txt_long_px.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.txt_long_px.Size = New System.Drawing.Size(82, 20)
        Me.txt_long_px.TabIndex = 2
        '
        'txt_long_reel
        '
        Me.txt_long_reel.Enabled = False
        Me.txt_long_reel.Location = New System.Drawing.Point(186, 151)
        Me.txt_long_reel.Name = "txt_long_reel"
        Me.txt_long_reel.Properties.Appearance.Options.UseTextOptions = True
        Me.txt_long_reel.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txt_long_reel.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.txt_long_reel.Size = New System.Drawing.Size(81, 20)
        Me.txt_long_reel.TabIndex = 3
        '
        'txt_large_reel
        '
        Me.txt_large_reel.Enabled = False
        Me.txt_large_reel.Location = New System.Drawing.Point(186, 222)
        Me.txt_large_reel.Name = "txt_large_reel"
        Me.txt_large_reel.Properties.Appearance.Options.UseTextOptions = True
        Me.txt_large_reel.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txt_large_reel.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.txt_large_reel.Size = New System.Drawing.Size(81, 20)
        Me.txt_large_reel.TabIndex = 6
        '
        'txt_large_px
        '
        Me.txt_large_px.Enabled = False
        Me.txt_large_px.Location = New System.Drawing.Point(57, 222)
        Me.txt_large_px.Name = "txt_large_px"
        Me.txt_large_px.Properties.Appearance.Options.UseTextOptions = True
        Me.txt_large_px.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txt_large_px.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.txt_large_px.Size = New System.Drawing.Size(82, 20)
        Me.txt_large_px.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(54, 193)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Largeur du plan :"
        '
        'frm_Echelle_Bis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(326, 280)
        Me.Controls.Add(Me.txt_large_reel)
        Me.Controls.Add(Me.txt_large_px)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_long_reel)
        Me.Controls.Add(Me.txt_long_px)
        Me.Controls.Add(Me.lbl_longueur)
        Me.Controls.Add(Me.GroupControlInfoEchelle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frm_Echelle_Bis"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Indiquer l'échelle"
        CType(Me.GroupControlInfoEchelle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControlInfoEchelle.ResumeLayout(False)
        Me.GroupControlInfoEchelle.PerformLayout()
        CType(Me.txt_echelle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_long_px.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_long_reel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_large_reel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_large_px.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupControlInfoEchelle As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txt_echelle As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lbl_1 As System.Windows.Forms.Label
    Friend WithEvents lbl_longueur As System.Windows.Forms.Label
    Friend WithEvents txt_long_px As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txt_long_reel As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txt_large_reel As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txt_large_px As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Splash
    Inherits DevExpress.XtraSplashScreen.SplashScreen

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
        Me.g_MarqueeBar = New DevExpress.XtraEditors.MarqueeProgressBarControl()
        CType(Me.g_MarqueeBar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'g_MarqueeBar
        '
        Me.g_MarqueeBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.g_MarqueeBar.EditValue = 0
        Me.g_MarqueeBar.Location = New System.Drawing.Point(0, 194)
        Me.g_MarqueeBar.Name = "g_MarqueeBar"
        Me.g_MarqueeBar.Properties.Appearance.BackColor = System.Drawing.Color.Gray
        Me.g_MarqueeBar.Properties.Appearance.ForeColor = System.Drawing.SystemColors.ActiveBorder
        Me.g_MarqueeBar.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.g_MarqueeBar.Properties.EndColor = System.Drawing.Color.DarkOliveGreen
        Me.g_MarqueeBar.Properties.LookAndFeel.SkinMaskColor2 = System.Drawing.Color.Black
        Me.g_MarqueeBar.Properties.LookAndFeel.SkinName = "Seven Classic"
        Me.g_MarqueeBar.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.g_MarqueeBar.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.g_MarqueeBar.Properties.MarqueeAnimationSpeed = 35
        Me.g_MarqueeBar.Properties.ProgressViewStyle = DevExpress.XtraEditors.Controls.ProgressViewStyle.Solid
        Me.g_MarqueeBar.Properties.StartColor = System.Drawing.Color.Olive
        Me.g_MarqueeBar.Size = New System.Drawing.Size(199, 5)
        Me.g_MarqueeBar.TabIndex = 0
        Me.g_MarqueeBar.UseWaitCursor = True
        '
        'frm_Splash
        '
        Me.AllowControlsInImageMode = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(199, 199)
        Me.Controls.Add(Me.g_MarqueeBar)
        Me.Name = "frm_Splash"
        Me.ShowMode = DevExpress.XtraSplashScreen.ShowMode.Image
        Me.SplashImageOptions.Image = My.Resources.Resources.quantiplan_notice
        Me.UseWaitCursor = True
        CType(Me.g_MarqueeBar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents g_MarqueeBar As DevExpress.XtraEditors.MarqueeProgressBarControl
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class InformationsAffaire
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
        Me.lbl_titre_informations = New DevExpress.XtraEditors.LabelControl()
        Me.tbl_Informations = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl_Nom = New System.Windows.Forms.Label()
        Me.txt_Nom = New System.Windows.Forms.Label()
        Me.lbl_Description = New System.Windows.Forms.Label()
        Me.txt_Description = New System.Windows.Forms.Label()
        Me.lbl_Emplacement = New System.Windows.Forms.Label()
        Me.txt_Emplacement = New System.Windows.Forms.Label()
        Me.lbl_Date = New System.Windows.Forms.Label()
        Me.txt_Date = New System.Windows.Forms.Label()
        Me.lbl_Version = New System.Windows.Forms.Label()
        Me.txt_Version = New System.Windows.Forms.Label()
        Me.lbl_Auteur = New System.Windows.Forms.Label()
        Me.txt_Auteur = New System.Windows.Forms.Label()
        Me.lbl_LastWorker = New System.Windows.Forms.Label()
        Me.txt_LastWorker = New System.Windows.Forms.Label()
        Me.lbl_Plans = New System.Windows.Forms.Label()
        Me.txt_Plans = New System.Windows.Forms.Label()
        Me.lbl_Mesures = New System.Windows.Forms.Label()
        Me.txt_Mesures = New System.Windows.Forms.Label()
        Me.tbl_Informations.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_titre_informations
        '
        Me.lbl_titre_informations.Appearance.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_titre_informations.Appearance.Options.UseFont = True
        Me.lbl_titre_informations.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lbl_titre_informations.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_titre_informations.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.lbl_titre_informations.LineVisible = True
        Me.lbl_titre_informations.Location = New System.Drawing.Point(0, 0)
        Me.lbl_titre_informations.Name = "lbl_titre_informations"
        Me.lbl_titre_informations.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.lbl_titre_informations.Size = New System.Drawing.Size(663, 55)
        Me.lbl_titre_informations.TabIndex = 0
        Me.lbl_titre_informations.Text = "Informations sur l'affaire"
        '
        'tbl_Informations
        '
        Me.tbl_Informations.ColumnCount = 2
        Me.tbl_Informations.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 220.0!))
        Me.tbl_Informations.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbl_Informations.Controls.Add(Me.lbl_Nom, 0, 0)
        Me.tbl_Informations.Controls.Add(Me.txt_Nom, 1, 0)
        Me.tbl_Informations.Controls.Add(Me.lbl_Description, 0, 1)
        Me.tbl_Informations.Controls.Add(Me.txt_Description, 1, 1)
        Me.tbl_Informations.Controls.Add(Me.lbl_Emplacement, 0, 2)
        Me.tbl_Informations.Controls.Add(Me.txt_Emplacement, 1, 2)
        Me.tbl_Informations.Controls.Add(Me.lbl_Date, 0, 3)
        Me.tbl_Informations.Controls.Add(Me.txt_Date, 1, 3)
        Me.tbl_Informations.Controls.Add(Me.lbl_Version, 0, 4)
        Me.tbl_Informations.Controls.Add(Me.txt_Version, 1, 4)
        Me.tbl_Informations.Controls.Add(Me.lbl_Auteur, 0, 5)
        Me.tbl_Informations.Controls.Add(Me.txt_Auteur, 1, 5)
        Me.tbl_Informations.Controls.Add(Me.lbl_LastWorker, 0, 6)
        Me.tbl_Informations.Controls.Add(Me.txt_LastWorker, 1, 6)
        Me.tbl_Informations.Controls.Add(Me.lbl_Plans, 0, 7)
        Me.tbl_Informations.Controls.Add(Me.txt_Plans, 1, 7)
        Me.tbl_Informations.Controls.Add(Me.lbl_Mesures, 0, 8)
        Me.tbl_Informations.Controls.Add(Me.txt_Mesures, 1, 8)
        Me.tbl_Informations.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbl_Informations.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbl_Informations.Location = New System.Drawing.Point(0, 55)
        Me.tbl_Informations.Name = "tbl_Informations"
        Me.tbl_Informations.Padding = New System.Windows.Forms.Padding(20, 10, 20, 10)
        Me.tbl_Informations.RowCount = 10
        Me.tbl_Informations.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tbl_Informations.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tbl_Informations.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tbl_Informations.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tbl_Informations.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tbl_Informations.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tbl_Informations.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tbl_Informations.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tbl_Informations.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tbl_Informations.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbl_Informations.Size = New System.Drawing.Size(663, 515)
        Me.tbl_Informations.TabIndex = 1
        '
        'lbl_Nom
        '
        Me.lbl_Nom.AutoSize = True
        Me.lbl_Nom.ForeColor = System.Drawing.Color.Gray
        Me.lbl_Nom.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.lbl_Nom.Name = "lbl_Nom"
        Me.lbl_Nom.TabIndex = 0
        Me.lbl_Nom.Text = "Nom :"
        '
        'txt_Nom
        '
        Me.txt_Nom.AutoSize = True
        Me.txt_Nom.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.txt_Nom.Name = "txt_Nom"
        Me.txt_Nom.TabIndex = 1
        Me.txt_Nom.Text = ""
        '
        'lbl_Description
        '
        Me.lbl_Description.AutoSize = True
        Me.lbl_Description.ForeColor = System.Drawing.Color.Gray
        Me.lbl_Description.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.lbl_Description.Name = "lbl_Description"
        Me.lbl_Description.TabIndex = 2
        Me.lbl_Description.Text = "Description :"
        '
        'txt_Description
        '
        Me.txt_Description.AutoSize = True
        Me.txt_Description.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.txt_Description.Name = "txt_Description"
        Me.txt_Description.TabIndex = 3
        Me.txt_Description.Text = ""
        '
        'lbl_Emplacement
        '
        Me.lbl_Emplacement.AutoSize = True
        Me.lbl_Emplacement.ForeColor = System.Drawing.Color.Gray
        Me.lbl_Emplacement.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.lbl_Emplacement.Name = "lbl_Emplacement"
        Me.lbl_Emplacement.TabIndex = 4
        Me.lbl_Emplacement.Text = "Emplacement :"
        '
        'txt_Emplacement
        '
        Me.txt_Emplacement.AutoSize = True
        Me.txt_Emplacement.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.txt_Emplacement.Name = "txt_Emplacement"
        Me.txt_Emplacement.TabIndex = 5
        Me.txt_Emplacement.Text = ""
        '
        'lbl_Date
        '
        Me.lbl_Date.AutoSize = True
        Me.lbl_Date.ForeColor = System.Drawing.Color.Gray
        Me.lbl_Date.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.lbl_Date.Name = "lbl_Date"
        Me.lbl_Date.TabIndex = 6
        Me.lbl_Date.Text = "Date :"
        '
        'txt_Date
        '
        Me.txt_Date.AutoSize = True
        Me.txt_Date.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.txt_Date.Name = "txt_Date"
        Me.txt_Date.TabIndex = 7
        Me.txt_Date.Text = ""
        '
        'lbl_Version
        '
        Me.lbl_Version.AutoSize = True
        Me.lbl_Version.ForeColor = System.Drawing.Color.Gray
        Me.lbl_Version.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.lbl_Version.Name = "lbl_Version"
        Me.lbl_Version.TabIndex = 8
        Me.lbl_Version.Text = "Version :"
        '
        'txt_Version
        '
        Me.txt_Version.AutoSize = True
        Me.txt_Version.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.txt_Version.Name = "txt_Version"
        Me.txt_Version.TabIndex = 9
        Me.txt_Version.Text = ""
        '
        'lbl_Auteur
        '
        Me.lbl_Auteur.AutoSize = True
        Me.lbl_Auteur.ForeColor = System.Drawing.Color.Gray
        Me.lbl_Auteur.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.lbl_Auteur.Name = "lbl_Auteur"
        Me.lbl_Auteur.TabIndex = 10
        Me.lbl_Auteur.Text = "Auteur :"
        '
        'txt_Auteur
        '
        Me.txt_Auteur.AutoSize = True
        Me.txt_Auteur.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.txt_Auteur.Name = "txt_Auteur"
        Me.txt_Auteur.TabIndex = 11
        Me.txt_Auteur.Text = ""
        '
        'lbl_LastWorker
        '
        Me.lbl_LastWorker.AutoSize = True
        Me.lbl_LastWorker.ForeColor = System.Drawing.Color.Gray
        Me.lbl_LastWorker.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.lbl_LastWorker.Name = "lbl_LastWorker"
        Me.lbl_LastWorker.TabIndex = 12
        Me.lbl_LastWorker.Text = "Dernier enregistrement par :"
        '
        'txt_LastWorker
        '
        Me.txt_LastWorker.AutoSize = True
        Me.txt_LastWorker.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.txt_LastWorker.Name = "txt_LastWorker"
        Me.txt_LastWorker.TabIndex = 13
        Me.txt_LastWorker.Text = ""
        '
        'lbl_Plans
        '
        Me.lbl_Plans.AutoSize = True
        Me.lbl_Plans.ForeColor = System.Drawing.Color.Gray
        Me.lbl_Plans.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.lbl_Plans.Name = "lbl_Plans"
        Me.lbl_Plans.TabIndex = 14
        Me.lbl_Plans.Text = "Plans :"
        '
        'txt_Plans
        '
        Me.txt_Plans.AutoSize = True
        Me.txt_Plans.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.txt_Plans.Name = "txt_Plans"
        Me.txt_Plans.TabIndex = 15
        Me.txt_Plans.Text = ""
        '
        'lbl_Mesures
        '
        Me.lbl_Mesures.AutoSize = True
        Me.lbl_Mesures.ForeColor = System.Drawing.Color.Gray
        Me.lbl_Mesures.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.lbl_Mesures.Name = "lbl_Mesures"
        Me.lbl_Mesures.TabIndex = 16
        Me.lbl_Mesures.Text = "Mesures :"
        '
        'txt_Mesures
        '
        Me.txt_Mesures.AutoSize = True
        Me.txt_Mesures.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.txt_Mesures.Name = "txt_Mesures"
        Me.txt_Mesures.TabIndex = 17
        Me.txt_Mesures.Text = ""
        '
        'InformationsAffaire
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbl_Informations)
        Me.Controls.Add(Me.lbl_titre_informations)
        Me.Name = "InformationsAffaire"
        Me.Size = New System.Drawing.Size(663, 570)
        Me.tbl_Informations.ResumeLayout(False)
        Me.tbl_Informations.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lbl_titre_informations As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tbl_Informations As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbl_Nom As System.Windows.Forms.Label
    Friend WithEvents txt_Nom As System.Windows.Forms.Label
    Friend WithEvents lbl_Description As System.Windows.Forms.Label
    Friend WithEvents txt_Description As System.Windows.Forms.Label
    Friend WithEvents lbl_Emplacement As System.Windows.Forms.Label
    Friend WithEvents txt_Emplacement As System.Windows.Forms.Label
    Friend WithEvents lbl_Date As System.Windows.Forms.Label
    Friend WithEvents txt_Date As System.Windows.Forms.Label
    Friend WithEvents lbl_Version As System.Windows.Forms.Label
    Friend WithEvents txt_Version As System.Windows.Forms.Label
    Friend WithEvents lbl_Auteur As System.Windows.Forms.Label
    Friend WithEvents txt_Auteur As System.Windows.Forms.Label
    Friend WithEvents lbl_LastWorker As System.Windows.Forms.Label
    Friend WithEvents txt_LastWorker As System.Windows.Forms.Label
    Friend WithEvents lbl_Plans As System.Windows.Forms.Label
    Friend WithEvents txt_Plans As System.Windows.Forms.Label
    Friend WithEvents lbl_Mesures As System.Windows.Forms.Label
    Friend WithEvents txt_Mesures As System.Windows.Forms.Label
End Class

Imports DevExpress.XtraEditors

Public Class frm_Echelle_Bis
    Inherits DevExpress.XtraEditors.XtraForm

    Public Property DocumentWidth As Integer
    Public Property DocumentHeight As Integer
    ''' <summary>Résolution du plan en points par pouce : un pixel mesure 25.4 / Resolution mm sur le papier</summary>
    Public Property Resolution As Single
    Public Property Echelle As cls_Echelle

    Sub New(width As Integer, height As Integer)

        Try
            ' Cet appel est requis par le concepteur.
            InitializeComponent()

            ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
            DocumentWidth = width
            ' The width goes into the length field; a width of 1200 shows as "1200 px".
            txt_long_px.Text = DocumentWidth & " px"

            DocumentHeight = height
            ' The height goes into the width field.
            txt_large_px.Text = DocumentHeight & " px"

        Catch ex As Exception

        End Try
    End Sub

    Private Sub txt_echelle_TextChanged(sender As Object, e As EventArgs) Handles txt_echelle.TextChanged
        Try
            ' At 1:N a pixel is N x 25.4 / dpi mm on site.
            Echelle = New cls_Echelle(CSng(txt_echelle.Text) * 25.4 / Resolution)
            txt_long_reel.Text = Math.Round(Echelle.ConvertToMetres(DocumentWidth), 2) & " m"
            txt_large_reel.Text = Math.Round(Echelle.ConvertToMetres(DocumentHeight), 2) & " m"
        Catch ex As Exception
            Echelle = Nothing
            txt_long_reel.Text = String.Empty
            txt_large_reel.Text = String.Empty
        End Try
    End Sub

    Private Sub frm_Echelle_Bis_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            ' Setting DialogResult closes the dialog.
            Select Case e.KeyData
                Case 13 'Enter
                    If txt_echelle.Text = String.Empty OrElse txt_echelle.Text = 0 Then
                        XtraMessageBox.Show("Veuillez indiquer la valeur de l'échelle", "Valeur échelle nulle",
                                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        Me.DialogResult = DialogResult.OK
                    End If
                Case 27 'Escape
                    Me.DialogResult = DialogResult.Cancel
            End Select
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Echelle_Bis", "KeyDown", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

End Class

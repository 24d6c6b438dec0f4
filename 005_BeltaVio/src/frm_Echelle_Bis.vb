Public Class frm_Echelle_Bis
    Inherits DevExpress.XtraEditors.XtraForm

    Public Property DocumentWidth As Integer
    Public Property DocumentHeight As Integer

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


End Class

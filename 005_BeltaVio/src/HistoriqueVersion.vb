''' <summary>
''' Shows a version history read from HistoriqueQP.xml in the startup folder, one update at a time,
''' in a grid with a title label and previous/next buttons. Loading creates the shared
''' MonHistorique, then refreshes the title and buttons and binds the grid to the current update's
''' source. The navigation handlers move that object's cursor before rebinding and refreshing. Every
''' step swallows exceptions, so without the file MonHistorique stays Nothing and the grid stays
''' unbound.
''' </summary>
Public Class HistoriqueVersion

    Public Property MonHistorique As cls_Historique


    Public Sub New()

        ' Cet appel est requis par le concepteur.
        Try
            InitializeComponent()


            Dim myImageRepositoryItem As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox = TryCast(GridControl_Histo.RepositoryItems.Add("ImageComboBoxEdit"), DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox)

            myImageRepositoryItem.SmallImages = ImageCollectionEvolutions


            ' Each item maps a Type value to a caption and an image index, so a row whose Type is
            ' 1 shows the second image of ImageCollectionEvolutions as "Correctif".
            myImageRepositoryItem.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Nouveau", 0, 0))
            myImageRepositoryItem.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Correctif", 1, 1))

            myImageRepositoryItem.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center

            col_Type.ColumnEdit = myImageRepositoryItem
            col_Type.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowOnlyInEditor
            GridControl_Histo.RepositoryItems.Add(myImageRepositoryItem)

            ' Ajout de toute initialisation après l'appel InitializeComponent().

        Catch ex As Exception

        End Try

    End Sub

    Private Sub HistoriqueVersion_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try


            If IO.File.Exists(Application.StartupPath & "\HistoriqueQP.xml") Then
                MonHistorique = New cls_Historique(Application.StartupPath & "\HistoriqueQP.xml")
            End If

            AffichageMajs()

            GridControl_Histo.DataSource = MonHistorique.GetSource()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub bt_prev_Click(sender As Object, e As EventArgs) Handles bt_prev.Click

        ShowPrev()

    End Sub

    Private Sub bt_next_Click(sender As Object, e As EventArgs) Handles bt_next.Click

        ShowNext()

    End Sub

    Public Sub AffichageMajs()

        Try

            ' The day and month are not zero-padded, so day 5 of month 3 shows as "5-3".
            lbl_titre.Text = "Version " & MonHistorique.MajEnCours.Version & " ( " & CStr(MonHistorique.MajEnCours.DateMAJ.Day) & "-" & CStr(MonHistorique.MajEnCours.DateMAJ.Month) & "-" & CStr(MonHistorique.MajEnCours.DateMAJ.Year) & " )"

            bt_prev.Enabled = MonHistorique.CanPrev

            bt_next.Enabled = MonHistorique.CanNext


        Catch ex As Exception

        End Try

    End Sub

    Public Sub ShowNext()
        Try
            ' The cursor moves first, so the rebind and the CanPrev/CanNext refresh reflect the
            ' new position.
            MonHistorique.GoToNext()
            GridControl_Histo.DataSource = MonHistorique.GetSource()
            AffichageMajs()
        Catch ex As Exception

        End Try
    End Sub

    Public Sub ShowPrev()

        Try
            MonHistorique.GoToPrev()
            GridControl_Histo.DataSource = MonHistorique.GetSource()
            AffichageMajs()
        Catch ex As Exception

        End Try

    End Sub

End Class

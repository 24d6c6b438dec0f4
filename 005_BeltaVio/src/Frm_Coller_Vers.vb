''' <summary>
''' Asks where to paste the shapes copied in the sketch zone: a target layer of the plan and, when
''' the copied content is measure-exportable, a target measure of the same kind as the first copied
''' shape's parent measure. Load fills both lookups, the add buttons create a layer or a measure and
''' select it, and Valider or Enter store NomCalque and NomMesure and set DialogResult. NomMesure is
''' left empty when no measure is pasted, and the caller reads both properties after ShowDialog
''' returns OK.
''' </summary>
Public Class frm_Coller_Vers
    Public Property Plan As cls_Plan
    Public Property ZoneMere As ZoneEsquisse
    Public ReadOnly Property CollageMesure As Boolean
        Get
            ' Recomputed on every read, so Load and validation agree only while the copied shapes
            ' stay unchanged during the dialog.
            Return ZoneMere.FormesCopiees.IsMesureExportable
        End Get
    End Property

    Public ReadOnly Property SourceMesures As IEnumerable(Of cls_Mesure)
        Get
            Try
                ' Matches the exact runtime type of the first copied shape's parent measure, so a
                ' subclass falls to Case Else; an empty Contenu or a Nothing parent throws and
                ' yields Nothing.
                Select Case ZoneMere.FormesCopiees.Contenu(0).MesureParent.GetType
                    Case GetType(cls_Surface)
                        Return ZoneMere.Affaire.Surfaces
                    Case GetType(cls_Perimetre)
                        Return ZoneMere.Affaire.Perimetres
                    Case GetType(cls_Distance)
                        Return ZoneMere.Affaire.Distances
                    Case Else
                        Return Nothing
                End Select
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property
    Public Property NomCalque As String
    Public Property NomMesure As String

    Public Sub New(ByVal p As cls_Plan, ByVal z As ZoneEsquisse)
        'This call is required by the designer
        Try
            InitializeComponent()
            Me.Plan = p
            Me.ZoneMere = z
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Coller_Vers", "Constructeur", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    Private Sub frm_Coller_Vers_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try

            'Chargement liste des calques

            Me.selection_Calques.Properties.DataSource = Plan.Calques
            ' The lookup's value is the layer name, and NomCalque later reads it back as a string.
            Me.selection_Calques.EditValue = Plan.ActiveCalque.Nom

            ' The count is implicitly converted to text.
            Me.txt_nb_formes.Text = ZoneMere.FormesCopiees.Contenu.Count

            If CollageMesure Then
                Me.selection_Mesure.Properties.DataSource = Me.SourceMesures
                ' Only the first copied shape's measure is used to preselect, both here and for
                ' the kind of measure offered.
                Me.selection_Mesure.EditValue = ZoneMere.FormesCopiees.Contenu(0).MesureParent.Nom
                Me.txt_mesure.Text = ZoneMere.FormesCopiees.Contenu(0).MesureParent.Nom
                Me.selection_Mesure.Visible = True
                Me.lbl_mesure.Visible = True
                Me.bt_add_mesure.Visible = True
            Else
                ' With several or non-exportable measures, the measure picker and its add button
                ' are hidden and only a label is shown.
                Me.lbl_mesure_copiee.Text = "Mesures dans le presse-papier : "
                Me.txt_mesure.Text = "Multiples"
                Me.selection_Mesure.Visible = False
                Me.lbl_mesure.Visible = False
                Me.bt_add_mesure.Visible = False
            End If

        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "frm_Coller_Vers", "Load", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    Private Sub bt_add_calque_Click(sender As Object, e As EventArgs) Handles bt_add_calque.Click
        Try
            ' The new layer is read back as the last item of Plan.Calques, and the grid view is
            ' refreshed first so the lookup lists it; any error is silently ignored.
            Plan.NouveauCalque()
            Me.GridLookUpEdit1View.RefreshData()
            Me.selection_Calques.EditValue = Plan.Calques.Last.Nom
        Catch ex As Exception

        End Try
    End Sub

    Private Sub buttons_ButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.ButtonEventArgs) Handles buttons.ButtonClick
        Try
            ' Dispatch is on the caption text, so renaming a caption changes behaviour; Close runs
            ' for any button, leaving DialogResult unchanged for other captions.
            Select Case e.Button.Properties.Caption
                Case "Valider"
                    ' EditValue is implicitly converted to String, so an empty selection gives
                    ' Nothing.
                    Me.NomCalque = Me.selection_Calques.EditValue
                    If CollageMesure Then
                        Me.NomMesure = Me.selection_Mesure.EditValue
                    Else
                        Me.NomMesure = ""
                    End If
                    Me.DialogResult = DialogResult.OK
                Case "Annuler"
                    Me.DialogResult = DialogResult.Cancel
            End Select
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frm_Coller_Vers_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' KeyData includes modifiers, so Shift+Enter does not match; for Enter, setting
            ' DialogResult closes the dialog when it is shown modally.
            Select Case e.KeyData
                Case Keys.Escape
                    Me.DialogResult = DialogResult.Cancel
                    Me.Close()
                Case Keys.Enter
                    Me.NomCalque = Me.selection_Calques.EditValue
                    If CollageMesure Then
                        Me.NomMesure = Me.selection_Mesure.EditValue
                    Else
                        Me.NomMesure = ""
                    End If
                    Me.DialogResult = DialogResult.OK
            End Select
        Catch ex As Exception

        End Try
    End Sub

    Private Sub bt_add_mesure_Click(sender As Object, e As EventArgs) Handles bt_add_mesure.Click
        Try
            ' Same exact-type dispatch as SourceMesures; cancelling the creation dialog exits
            ' before the lookup is touched.
            Select Case ZoneMere.FormesCopiees.Contenu(0).MesureParent.GetType
                Case GetType(cls_Surface)
                    Using frm As New frm_Nouvelle_Mesure(frm_Nouvelle_Mesure.EnumModeCreation.Surface, Nothing)
                        If frm.ShowDialog = DialogResult.OK Then
                            Me.ZoneMere.AjoutMesure(frm.Surface)
                        Else
                            Exit Sub
                        End If
                    End Using

                Case GetType(cls_Perimetre)
                    Using frm As New frm_Nouvelle_Mesure(frm_Nouvelle_Mesure.EnumModeCreation.Perimetre, Nothing)
                        If frm.ShowDialog = DialogResult.OK Then
                            Me.ZoneMere.AjoutMesure(frm.Perimetre)
                        Else
                            Exit Sub
                        End If
                    End Using

                Case GetType(cls_Distance)
                    Using frm As New frm_Nouvelle_Mesure(frm_Nouvelle_Mesure.EnumModeCreation.Distance, Nothing)
                        If frm.ShowDialog = DialogResult.OK Then
                            Me.ZoneMere.AjoutMesure(frm.Distance)
                        Else
                            Exit Sub
                        End If
                    End Using

            End Select
            ' The data source is reassigned so the lookup lists the newly added measure.
            Me.selection_Mesure.Properties.DataSource = Me.SourceMesures
            ' This runs only after a measure was added, so the new last measure is selected.
            ' A Nothing source throws, and the error is swallowed.
            Me.selection_Mesure.EditValue = Me.SourceMesures.Last.Nom

        Catch ex As Exception

        End Try
    End Sub
End Class

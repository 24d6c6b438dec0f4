Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ButtonPanel
Imports DevExpress.XtraEditors.Controls
Imports BeltaVio.Fonctions
Imports System.Windows.Forms

Public Class frm_Proprietes_Plan

    Public Property Plan As cls_Plan 'Plan dont on modifie le nom.
    Public Property Affaire As cls_Sauvegarde

    Public Sub New(donnees As cls_Sauvegarde, p As cls_Plan)
        Try
            InitializeComponent()

            Me.Plan = p
            Me.Affaire = donnees

        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Proprietes_Plan", "Constructeur", MessageBoxIcon.Hand, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Plan and Affaire must be non-null; otherwise the error is reported and the fields stay
    ''' blank.
    ''' </summary>
    Private Sub frm_Proprietes_Plan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            'Nom du plan.
            Me.txt_nom.Text = Plan.Nom

            Me.group_Properties.Text = Affaire.NomAffaire

        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Proprietes_Plan", "Load", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    Private Sub txt_nom_Enter(sender As Object, e As EventArgs) Handles txt_nom.Enter
        Try
            Dim temp As TextEdit = CType(sender, TextEdit)

            ' Deferred with BeginInvoke so the select-all runs after focus handling finishes,
            ' rather than being replaced by the caret a mouse click places.
            BeginInvoke(DirectCast(Sub()
                                       temp.SelectionStart = 0
                                       temp.SelectionLength = temp.Text.Length
                                   End Sub, MethodInvoker))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub buttons_ButtonClick(sender As Object, e As ButtonEventArgs) Handles buttons.ButtonClick
        Try
            ' Buttons are matched by caption, so renaming "Valider" or "Annuler" in the designer
            ' silently stops them.
            Select Case DirectCast(e.Button, IBaseButton).Properties.Caption
                Case "Annuler"
                    Me.DialogResult = DialogResult.Cancel
                    Me.Close()
                Case "Valider"
                    Valider()
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reaches the form before txt_nom because KeyPreview is True. Only the bare keys match;
    ''' Shift+Enter etc. do nothing.
    ''' </summary>
    Private Sub frm_Proprietes_Calque_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            Select Case e.KeyData
                Case Keys.Escape
                    Me.DialogResult = DialogResult.Cancel
                    Me.Close()
                Case Keys.Enter
                    Valider()
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Enter calls this even while Valider is disabled, so the empty/taken check must be repeated
    ''' here. An unchanged name is accepted before Affaire.Contains is consulted.
    ''' </summary>
    Sub Valider()
        Try

            'Attention : Un membre possede déjà ce nom ! 
            If txt_nom.Text = Plan.Nom Then
                'Pas de changement de nom.
                Plan.Nom = txt_nom.Text
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
                Exit Sub
            Else
                'Verifie si le nom est déjà pris.
                If Affaire.Contains(txt_nom.Text) Or txt_nom.Text = String.Empty Then
                    'Le nom est déjà pris, affiche les indications.
                    pe_bloquer.Visible = True
                    ' Buttons(0) is "Valider" by its order in AddRange.
                    buttons.Buttons(0).Properties.Enabled = False
                Else
                    'Le nom n'est pas pris, on valide les changements.
                    Plan.Nom = txt_nom.Text
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Proprietes_Plan", "Valider", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    Private Sub txt_nom_TextChanged(sender As Object, e As EventArgs) Handles txt_nom.TextChanged
        Try

            ' Must stay in step with the tests in Valider.
            If txt_nom.Text = Plan.Nom Then
                'Si c'est le même nom que le plan actuel.
                pe_bloquer.Visible = False
                buttons.Buttons(0).Properties.Enabled = True
                Exit Sub
            Else
                'Nom différent, verifie si déjà utilisé.
                If Affaire.Contains(txt_nom.Text) Or txt_nom.Text = String.Empty Then
                    'Nom déjà utilisé ou vide.

                    'Le nom est déjà pris, affiche les indications.
                    pe_bloquer.Visible = True
                    buttons.Buttons(0).Properties.Enabled = False
                Else
                    'Le nom n'est pas pris, on affiche le bouton de validation.
                    pe_bloquer.Visible = False
                    buttons.Buttons(0).Properties.Enabled = True
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

End Class

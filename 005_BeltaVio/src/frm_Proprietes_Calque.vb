' Dialog for renaming a layer (cls_Calque) inside a plan (cls_Plan). The constructor stores both
' objects and titles the group with the plan name, and Load copies the layer's name into the text
' box. TextChanged and Valider apply the same rule. An unchanged name is accepted, while an empty
' name or one the plan already contains shows pe_bloquer and disables the first button. Any other
' name is written onto the layer object itself and the dialog closes with OK. Cancel and Escape
' close with Cancel and leave the layer untouched.
Imports DevExpress.XtraBars.Docking2010
Public Class frm_Proprietes_Calque

    Private _Plan As cls_Plan
    Public Property Plan() As cls_Plan
        Get
            Return Me._Plan
        End Get
        Set(ByVal value As cls_Plan)
            Me._Plan = value
        End Set
    End Property

    Private _InfoCalque As cls_Calque
    Public Property InfoCalque() As cls_Calque
        Get
            Return Me._InfoCalque
        End Get
        Set(ByVal value As cls_Calque)
            Me._InfoCalque = value
        End Set
    End Property

    ''' <summary>
    ''' Plan must not be Nothing, since its Nom titles the group; any failure is reported rather
    ''' than thrown.
    ''' </summary>
    Public Sub New(ByVal p As cls_Plan, ByVal c As cls_Calque)

        Try
            Me.InitializeComponent()

            Me.Plan = p
            Me.InfoCalque = c

            Me.group_Properties.Text = Plan.Nom

        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "frm_Proprietes_Calque", "Constructeur", MessageBoxIcon.Hand, Nothing)
        End Try

    End Sub

    Private Sub frm_Proprietes_Calque_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.txt_nom.Text = Me.InfoCalque.Nom
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "frm_Proprietes_Calque", "Load", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    Private Sub buttons_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.ButtonEventArgs) Handles buttons.ButtonClick
        Try
            ' Dispatch is on the caption text, so changing a button's caption silently disables
            ' its action.
            Select Case e.Button.Properties.Caption
                Case "Annuler" 'cancel edits in the form
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    Me.Close()
                Case "Valider" 'commit edits in the form
                    Valider()
            End Select
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frm_Proprietes_Calque_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            ' KeyData includes modifiers, so only a bare Enter or Escape is matched.
            Select Case e.KeyData
                Case Keys.Enter
                    Valider()
                Case Keys.Escape
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    Me.Close()
            End Select
        Catch ex As Exception

        End Try
    End Sub

    Public Sub Valider()
        Try

            ' The unchanged name is tested first, so keeping the current name succeeds without
            ' consulting Plan.Contains.
            If Me.txt_nom.Text = Me.InfoCalque.Nom Then
                Me.InfoCalque.Nom = Me.txt_nom.Text
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            ElseIf Me.Plan.Contains(Me.txt_nom.Text) Or Me.txt_nom.Text = String.Empty Then


                ' The dialog stays open in the blocked state; Enter still reaches Valider, which
                ' repeats the same checks.
                Me.pe_bloquer.Visible = True
                Me.buttons.Buttons(0).Properties.Enabled = False

            Else
                Me.InfoCalque.Nom = Me.txt_nom.Text
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub txt_nom_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt_nom.TextChanged
        Try
            ' The same rules as Valider are applied on every keystroke, so the first button's
            ' enabled state always matches what Valider would accept.
            If Me.txt_nom.Text = Me.InfoCalque.Nom Then
                Me.pe_bloquer.Visible = False
                Me.buttons.Buttons(0).Properties.Enabled = True
            ElseIf Me.Plan.Contains(Me.txt_nom.Text) Or Me.txt_nom.Text = String.Empty Then


                Me.pe_bloquer.Visible = True
                Me.buttons.Buttons(0).Properties.Enabled = False
            Else

                Me.pe_bloquer.Visible = False
                Me.buttons.Buttons(0).Properties.Enabled = True
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub txt_nom_Enter(sender As Object, e As EventArgs) Handles txt_nom.Enter
        Try
            Dim TextBox As DevExpress.XtraEditors.TextEdit = sender
            ' Selection is deferred with BeginInvoke so that focus handling, such as a click
            ' placing the caret, finishes first and does not undo the select-all.
            Me.BeginInvoke(New MethodInvoker(Sub()
                                                 TextBox.SelectionStart = 0
                                                 TextBox.SelectionLength = TextBox.Text.Length
                                             End Sub))
        Catch ex As Exception

        End Try
    End Sub
End Class

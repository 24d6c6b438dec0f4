' Handles user input on the sketch zone: the layer popup and toolbar, mouse press, move and
' release on g_MonPictureEdit, keyboard shortcuts, and public helpers for selection, tooltips and
' sending a selected measure's value. Every mouse handler branches on ModeDessinEnCours and hands
' the point to that mode's drawing, editing or selection routine, then redraws the picture. The
' press, move and release handlers pass state to each other through fields: PointMenuPop for a
' right click, IsCliqueDroitMoving for a right-button drag, TracerRectangle, and the
' area-selection fields. Most editing shortcuts act only when no drawing mode is active
' (ModeDessin.Null).
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.ComponentModel

Partial Public Class ZoneEsquisse
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Handles the Supprimer and Modifier buttons of the layer grid popup, and only when exactly
    ''' one row is selected. The selected row handle is used directly as an index into
    ''' PlanEnCours.Calques, so the grid rows must stay in the same order as that list. An exception
    ''' here is dropped without any message.
    ''' </summary>
    Private Sub rep_popup_Suppr_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles rep_popup_Suppr.ButtonClick
        Try
            If PlanEnCours Is Nothing Then Exit Sub

            If GridView_PopUpCalques.GetSelectedRows.Count <> 1 Then Exit Sub

            If e.Button.Caption = "Supprimer" Then
                SupprimerCalque(PlanEnCours.Calques(GridView_PopUpCalques.GetSelectedRows(0)))
            End If

            If e.Button.Caption = "Modifier" Then
                ' The popup is closed before renaming starts, and the measures are refreshed
                ' afterwards so they show the new layer name.
                popup_Vide.HidePopup()
                RenommerCalque(PlanEnCours.Calques(GridView_PopUpCalques.GetSelectedRows(0)))
                GestionnaireMesures.RefreshMesures(True)
            End If

            GridView_PopUpCalques.RefreshData()
            ' Runs after either button, so the toolbar editor shows the current layer's name even
            ' after the selected layer has been deleted or renamed.
            barEdit_calques.EditValue = Me.CalqueEnCours.Nom

        Catch ex As Exception

        End Try
    End Sub

#Region "ToolBar"

    ''' <summary>
    ''' After a layer is added, the measure tree and the layer grid are both reloaded so they list
    ''' it.
    ''' </summary>
    Private Sub bt_add_calque_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_add_calque.ItemClick
        AjouterCalque()
        GestionnaireMesures.RechargerArbre()
        GridView_PopUpCalques.RefreshData()
    End Sub

#End Region

#Region "SOURIS"

    ''' <summary>
    ''' Mouse-press entry point: it records the press position, clears the move flag, then hands the
    ''' click to the routine for the current drawing mode.
    ''' </summary>
    Private Sub DoMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)

        Try

            If PlanEnCours Is Nothing Then Exit Sub
            ' A hidden current layer is made visible again, so the user can see what the click
            ' draws or selects.
            If Not CalqueEnCours.Visible Then CalqueEnCours.Visible = True
            PointMove = e.Location
            bln_DoMove = False

            ' A right press with no mode active switches to CliqueDroit and stores the point. The
            ' release handler compares the release point with it to tell a plain right click from
            ' a drag. The Select below has no CliqueDroit case, so nothing else happens on this
            ' press.
            If ModeDessinEnCours = ModeDessin.Null AndAlso e.Button = MouseButtons.Right Then
                ModeDessinEnCours = ModeDessin.CliqueDroit
                PointMenuPop = e.Location
            End If

            Select Case ModeDessinEnCours

                Case ModeDessin.Surface
                    DrawSurface(e.Location, e.Button)
                    g_MonPictureEdit.Refresh()

                Case ModeDessin.Deduction
                    DrawDeduction(e.Location, e.Button)
                    g_MonPictureEdit.Refresh()

                Case ModeDessin.EditDeduction
                    MouseDownEditDeductions(sender, e)
                    g_MonPictureEdit.Refresh()

                Case ModeDessin.Echelle
                    DrawEchelle(e.Location, e.Button)
                    g_MonPictureEdit.Refresh()

                Case ModeDessin.Perimetre
                    DrawPerimetre(e.Location, e.Button)
                    g_MonPictureEdit.Refresh()

                Case ModeDessin.Distance
                    DrawSegment(e.Location, e.Button)

                ' With no active mode, a left press selects shapes, and in compteur mode it places
                ' a stamp. Other buttons do nothing in these modes.
                Case ModeDessin.Null
                    If e.Button = MouseButtons.Left Then SelectionForme(sender, e, True)

                Case ModeDessin.Compteur
                    If e.Button = MouseButtons.Left Then PoserTampon(e.Location)

            End Select
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "DoMouseDown", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Mouse-move entry point: it stores the cursor position and sends it to the current mode's
    ''' preview routine, along with the live Shift state. The picture is redrawn on every move,
    ''' whatever the mode.
    ''' </summary>
    Private Sub DoMouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        Try
            If PlanEnCours Is Nothing Then Exit Sub
            ' Shift is read from the keyboard itself, not from the event, and each mode's drawing
            ' routine decides what it changes.
            Dim IsShiftPressed As Boolean = My.Computer.Keyboard.ShiftKeyDown()

            PositionSourisActuelle = e.Location
            ' MouseButtons here is the control's current button state. Moving with the right
            ' button down, even by a single pixel, marks the gesture as a drag, so the release
            ' then neither closes a shape nor opens a popup.
            If MouseButtons.HasFlag(MouseButtons.Right) Then IsCliqueDroitMoving = True

            Select Case ModeDessinEnCours

                Case ModeDessin.Surface
                    ' TracerRectangle chooses between dragging a rectangle and drawing a polygon
                    ' point by point.
                    If TracerRectangle Then
                        DrawingRectangle(e.Location)
                    Else
                        DrawingPolygone(e.Location, IsShiftPressed)
                    End If

                Case ModeDessin.Deduction
                    DrawingDeduction(e.Location, IsShiftPressed)

                Case ModeDessin.EditDeduction
                    MouseMoveEditDeductions(sender, e)

                Case ModeDessin.Perimetre
                    DrawingContour(e.Location, IsShiftPressed)

                Case ModeDessin.Null
                    OnMouseMoving(sender, e)

                Case ModeDessin.Echelle
                    DrawEchelleMoving(e.Location, IsShiftPressed)

                Case ModeDessin.Distance
                    DrawSegmentMoving(e.Location, IsShiftPressed)

            End Select

            g_MonPictureEdit.Refresh()
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "DoMouseMove", MessageBoxIcon.Hand, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Mouse-release entry point: it ends the gesture for the current mode. After the Select it
    ''' always clears the rectangle and right-drag flags, so each of them lasts for one
    ''' press-release cycle only.
    ''' </summary>
    Private Sub DoMouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        Try

            If PlanEnCours Is Nothing Then Exit Sub

            Select Case ModeDessinEnCours

                Case ModeDessin.Null
                    OnMouseUpNull(sender, e)

                Case ModeDessin.Echelle
                    FermetureEchelle(sender, e)

                Case ModeDessin.Distance
                    FermetureSegment(sender, e)

                Case ModeDessin.Surface
                    ' Rectangle tracing stops on every release in surface mode, whichever kind of
                    ' shape is being drawn.
                    TracageRectangleEnCours = False

                    If TracerRectangle Then
                        FermetureZoneSurfaceEnCours()
                    Else
                        ' A right click without a drag closes the surface being drawn if one
                        ' exists. With nothing in progress it opens the measure popup at the
                        ' cursor, in screen coordinates.
                        If IsCliqueDroitMoving = False AndAlso e.Button = MouseButtons.Right Then
                            If SurfaceEnCours IsNot Nothing AndAlso PolygoneEnCours IsNot Nothing Then
                                FermetureZoneSurfaceEnCours()
                            Else
                                popup_Mesure_EnCours.ShowPopup(g_MonPictureEdit.PointToScreen(e.Location))
                            End If
                        End If
                    End If

                Case ModeDessin.EditDeduction
                    MouseUpEditDeductions(sender, e)

                Case ModeDessin.Perimetre
                    ' Same rule as for surfaces: a right click without a drag closes the perimeter
                    ' in progress, or else opens the measure popup.
                    If IsCliqueDroitMoving = False AndAlso e.Button = MouseButtons.Right Then
                        If PerimetreEnCours IsNot Nothing AndAlso ContourEnCours IsNot Nothing Then
                            FermetureZonePerimetreEnCours()
                        Else
                            popup_Mesure_EnCours.ShowPopup(g_MonPictureEdit.PointToScreen(e.Location))
                        End If
                    End If
                Case ModeDessin.CliqueDroit
                    ' The context menu opens only if the release point equals the press point
                    ' stored in DoMouseDown. For example, a press at (120,45) released at (121,45)
                    ' shows no menu. The mode goes back to Null in both cases.
                    If PointMenuPop = e.Location Then AfficherMenu(sender, e)
                    ModeDessinEnCours = ModeDessin.Null

                Case ModeDessin.Compteur
                    If IsCliqueDroitMoving = False AndAlso e.Button = MouseButtons.Right Then
                        popup_Mesure_EnCours.ShowPopup(g_MonPictureEdit.PointToScreen(e.Location))
                    End If
            End Select

            TracerRectangle = False
            IsCliqueDroitMoving = False

            g_MonPictureEdit.Refresh()

        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "DoMouseUp", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Finishes a release when no mode is active: it ends shape moves and point edits, applies any
    ''' area selection, recalculates the selection and refreshes the views. It takes an undo
    ''' snapshot only if a flag set elsewhere asks for one.
    ''' </summary>
    Private Sub OnMouseUpNull(sender As Object, e As MouseEventArgs)
        Try
            Dim TexteUndo As String = ""

            For Each element In FormesSelectionnees.Formes
                element.OnMouseUp(sender, e)
            Next

            If FormesSelectionnees.Count = 1 Then
                ' The undo label depends on the selection. One shape gives "measure - description
                ' : Déplacement". Several shapes with one common measure give that measure's name.
                ' Otherwise only the count is shown, for example "Déplacement multiple (3)".
                TexteUndo = FormesSelectionnees.Formes(0).MesureParent.Nom & " - " & FormesSelectionnees.Formes(0).Description & " : Déplacement"
            ElseIf FormesSelectionnees.MesureSelectionnee IsNot Nothing Then
                TexteUndo = FormesSelectionnees.MesureSelectionnee.Nom & " : Déplacement multiple"
            Else
                TexteUndo = "Déplacement multiple (" & FormesSelectionnees.Count & ")"
            End If

            If IsSelectingArea Then
                ' The rectangle is copied before the fields are reset, so the selection runs on
                ' the dragged area even though the shared fields are already cleared. The undo
                ' label above was built from the selection as it stood before this area selection.
                Dim rec As New Rectangle(SelectionArea.Location, SelectionArea.Size)
                IsSelectingArea = False
                PointStartSelection = New Point
                SelectionArea = New Rectangle

                RealiserSelection(rec)
                Application.DoEvents()
            End If

            ' A point being dragged takes priority for the undo label, which then names the first
            ' selected shape and reads "Modification".
            If PointSelectionne IsNot Nothing Then
                PointSelectionne.OnMouseUp(sender, e)
                PointSelectionne = Nothing

                If FormesSelectionnees.Formes.Count > 0 Then
                    TexteUndo = FormesSelectionnees.Formes(0).MesureParent.Nom & " - " & FormesSelectionnees.Formes(0).Description & " : Modification"
                End If

            End If

            FormesSelectionnees.CalculSelection()
            PropertyGridMesures.RefreshAllProperties()
            If bln_Prendre_Instantanne Then PrendreInstantannePlan(TexteUndo)
            ' The flag is reset every time, so at most one snapshot is taken per release.
            bln_Prendre_Instantanne = False
            AfficherMesures(True)
        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEdition", "OnMouseUpNull", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Keyboard dispatcher for the plan. The checks run in order and the first match returns.
    ''' Delete, Enter, numpad Add and Apps are compared with KeyData, so they match only with no
    ''' modifier held. F1 to F3 use KeyCode, so they also work with modifiers held.
    ''' </summary>
    Public Sub DoKeyDownSurPlan(sender As Object, e As KeyEventArgs)
        Try
            If e.KeyData = Keys.Delete Then
                KeyDownSuppr()
                Exit Sub
            End If

            If e.KeyData = Keys.Enter Then
                KeyDownEnter()
                Exit Sub
            End If

            If e.KeyData = Keys.Add Then
                KeyDownPlus()
                Exit Sub
            End If

            If e.KeyData = Keys.Apps Then
                KeyDownCliqueDroit()
                Exit Sub
            End If

            If e.KeyCode = Keys.F1 Then
                ZoneManager.FitViewer()
                Exit Sub
            End If

            If e.KeyCode = Keys.F2 Then
                ZoneManager.FitWidth()
                Exit Sub
            End If

            If e.KeyCode = Keys.F3 Then
                ZoneManager.FitHeight()
                Exit Sub
            End If

            ' Modifiers = Keys.Control requires Ctrl alone. Ctrl+Shift+V therefore skips the plain
            ' paste check and reaches the special-paste check at the end.
            If e.KeyCode = Keys.C AndAlso e.Modifiers = Keys.Control Then
                KeyDownCopierSelection()
                Exit Sub
            End If

            If e.KeyCode = Keys.Z AndAlso e.Modifiers = Keys.Control Then
                ' Undo runs only with no active drawing mode and when the plan has something to
                ' undo. The key is still consumed when it cannot run.
                If ModeDessinEnCours = ModeDessin.Null AndAlso
                   PlanEnCours IsNot Nothing AndAlso
                   PlanEnCours.CanUndo Then UnDo()
                Exit Sub
            End If

            If ModeDessinEnCours = ModeDessin.Null AndAlso e.KeyCode = Keys.Y AndAlso e.Modifiers = Keys.Control Then
                If PlanEnCours IsNot Nothing AndAlso
                   PlanEnCours.CanRedo Then ReDo()
                Exit Sub
            End If

            If (e.KeyCode = Keys.V AndAlso e.Modifiers = Keys.Control) Then
                KeyDownCollerSelection()
                Exit Sub
            End If

            If (e.KeyCode = Keys.X AndAlso e.Modifiers = Keys.Control) Then
                KeyDownCouperSelection()
                Exit Sub
            End If

            If (e.KeyCode = Keys.A AndAlso e.Modifiers = Keys.Control) Then
                KeyDownSelectAll()
                Exit Sub
            End If

            If (e.KeyCode = Keys.V AndAlso e.Control AndAlso e.Shift) Then
                KeyDownCollageSpecial()
                Exit Sub
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "DoKeyDownSurPlan", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Numpad plus reuses the selected measure through ZoneManager. The exact runtime type must be
    ''' surface, perimeter or distance, because Is GetType does not match derived types. Anything
    ''' else is ignored.
    ''' </summary>
    Public Sub KeyDownPlus()
        Try
            If ModeDessinEnCours <> ModeDessin.Null Then Exit Sub
            If FormesSelectionnees.MesureSelectionnee Is Nothing Then Exit Sub

            Dim tp As Type = FormesSelectionnees.MesureSelectionnee.GetType

            If tp Is GetType(cls_Surface) Then
                ZoneManager.PrendreSurface(FormesSelectionnees.MesureSelectionnee)
            ElseIf tp Is GetType(cls_Perimetre) Then
                ZoneManager.PrendrePerimetre(FormesSelectionnees.MesureSelectionnee)
            ElseIf tp Is GetType(cls_Distance) Then
                ZoneManager.PrendreDistance(FormesSelectionnees.MesureSelectionnee)
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "KeyDownEscape", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Escape cancels the current drawing mode through its own routine. Compteur mode simply
    ''' returns to Null, and with no mode active the selection is cleared.
    ''' </summary>
    Public Sub KeyDownEscape()
        Try
            Select Case ModeDessinEnCours

                Case ModeDessin.Surface
                    EscapeSurface()

                Case ModeDessin.Deduction
                    EscapeDeduction()

                Case ModeDessin.EditDeduction
                    EscapeEditDeduction()

                Case ModeDessin.Perimetre
                    EscapePerimetre()

                Case ModeDessin.Distance
                    EscapeDistance()

                Case ModeDessin.Compteur
                    ModeDessinEnCours = ModeDessin.Null

                Case ModeDessin.Null
                    FormesSelectionnees.NouvelleSelection(Nothing, True)
                    ' Pending window messages are processed before the redraw, so the cleared
                    ' selection is painted right away.
                    Application.DoEvents()
                    g_MonPictureEdit.Refresh()

            End Select

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "KeyDownEscape", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Enter validates only a surface, a deduction or a perimeter in progress. It does nothing in
    ''' the other modes.
    ''' </summary>
    Public Sub KeyDownEnter()
        Try
            Select Case ModeDessinEnCours

                Case ModeDessin.Surface
                    ValidateSurface()

                Case ModeDessin.Deduction
                    ValidateDeduction()

                Case ModeDessin.Perimetre
                    ValidatePerimetre()

            End Select

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "KeyDownEscape", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    Public Sub KeyDownSuppr()
        Try
            Select Case ModeDessinEnCours
                Case ModeDessin.Null
                    SupprimerSelection(True)

            End Select
        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEdition", "KeyDownSuppr", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    Public Sub KeyDownCopierSelection()
        Try
            If ModeDessinEnCours = ModeDessin.Null Then
                CopierSelection()
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEdition", "KeyDownCopierSelection", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    Public Sub KeyDownCollerSelection()
        Try
            If ModeDessinEnCours = ModeDessin.Null Then
                CollerSelection()
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "KeyDownCollerSelection", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    Public Sub KeyDownCouperSelection()
        Try
            If ModeDessinEnCours = ModeDessin.Null Then
                CouperSelection()
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEdition", "KeyDownCouperSelection", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    Public Sub KeyDownSelectAll()
        Try
            If ModeDessinEnCours = ModeDessin.Null Then
                SelectAll()
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEdition", "KeyDownSelectAll", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    Public Sub KeyDownCollageSpecial()
        Try
            If ModeDessinEnCours = ModeDessin.Null Then
                CollerVers()
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEdition", "KeyDownCollageSpecial", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The menu key opens a context menu at the centre of the picture. The Double halves are
    ''' converted to Integer with banker's rounding, so a width of 801 gives 400.5, which becomes
    ''' 400.
    ''' </summary>
    Public Sub KeyDownCliqueDroit()
        Try
            Dim pos As New Point(g_MonPictureEdit.Width / 2, g_MonPictureEdit.Height / 2)

            ' The menu depends on the selection: with nothing selected, the empty-area menu,
            ' otherwise the menu for the selected shapes.
            If FormesSelectionnees.Count = 0 Then
                ShowVideMenu(pos)
            Else
                ShowHitMenu(pos, Nothing)
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEdition", "KeyDownCliqueDroit", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
#End Region

#Region "FONCTIONS PUBLIC"
    Public Sub AjouterFormeToSelection(forme As cls_Forme)
        Try
            FormesSelectionnees.AddForme(forme)
        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEdition", "AjouterFormeToSelection", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    Public Sub RetirerFormeFromSelection(forme As cls_Forme)
        Try
            FormesSelectionnees.RemoveForme(forme)
        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "AjouterFormeToSelection", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Area selection: it keeps the shapes of the current layer whose parent measure is visible and
    ''' which IsInSelection reports inside the rectangle. The result replaces the selection, and an
    ''' empty result passes Nothing, which clears it.
    ''' </summary>
    Private Sub RealiserSelection(ByVal mRec As Rectangle)
        Try
            Dim LstSelectionne As New List(Of cls_Forme)

            For Each f In CalqueEnCours.Formes
                If f.MesureParent.Visible AndAlso f.IsInSelection(mRec) Then LstSelectionne.Add(f)
            Next

            If LstSelectionne.Count > 0 Then
                FormesSelectionnees.NouvelleSelection(LstSelectionne, True)
            Else
                FormesSelectionnees.NouvelleSelection(Nothing, True)
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEdition", "RealiserSelection", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The tooltip appears at the cursor, converted to the main window's client coordinates, and
    ''' stays for 750 milliseconds.
    ''' </summary>
    Public Sub ShowToolTipCopy(txt As String)
        Try
            ToolTipGeneral.ToolTipTitle = "Copie"
            ToolTipGeneral.Show("Valeur : " & txt, g_Fenetre_General, g_Fenetre_General.PointToClient(MousePosition), 750)
        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "ShowToolTip", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    Public Sub ShowToolTipMultidoc(txt As String)
        Try
            ToolTipGeneral.ToolTipTitle = "Envoi Multidoc"
            ToolTipGeneral.Show("Valeur : " & txt, g_Fenetre_General, g_Fenetre_General.PointToClient(MousePosition), 750)
        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "ShowToolTipMultidoc", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Sends or copies the selected distance's global value, according to the button caption
    ''' "multidoc" or "copy". If the selected measure is not a cls_Distance, TryCast gives Nothing,
    ''' reading the value throws, and MessageErreur reports it.
    ''' </summary>
    Public Sub EnvoyerDistanceMesureSelection(e As ButtonPressedEventArgs)
        Try
            Select Case e.Button.Caption
                Case "multidoc"
                    EnvoiDonneesSelectionVersMultidoc(Envoi.Personnalise, TryCast(FormesSelectionnees.MesureSelectionnee, cls_Distance).DistanceGlobale)
                Case "copy"
                    CopierDonneesSelectionVersPressePapier(Envoi.Personnalise, TryCast(FormesSelectionnees.MesureSelectionnee, cls_Distance).DistanceGlobale)
            End Select

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "EnvoyerDistanceGlobaleSelection", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The perimeter value comes from the measure's own PerimetreMesure with a Nothing argument,
    ''' with no cast, so it works on whatever measure is selected.
    ''' </summary>
    Public Sub EnvoyerPerimetreMesureSelection(e As ButtonPressedEventArgs)
        Try
            Select Case e.Button.Caption
                Case "multidoc"
                    EnvoiDonneesSelectionVersMultidoc(Envoi.Personnalise, FormesSelectionnees.MesureSelectionnee.PerimetreMesure(Nothing))
                Case "copy"
                    CopierDonneesSelectionVersPressePapier(Envoi.Personnalise, FormesSelectionnees.MesureSelectionnee.PerimetreMesure(Nothing))
            End Select

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "EnvoyerPerimetreMesureSelection", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as for distances, with the cls_Surface area value. Another measure type leads to
    ''' the error message through the failed TryCast.
    ''' </summary>
    Public Sub EnvoyerSurfaceMesureSelection(e As ButtonPressedEventArgs)
        Try
            Select Case e.Button.Caption
                Case "multidoc"
                    EnvoiDonneesSelectionVersMultidoc(Envoi.Personnalise, TryCast(FormesSelectionnees.MesureSelectionnee, cls_Surface).Surface)
                Case "copy"
                    CopierDonneesSelectionVersPressePapier(Envoi.Personnalise, TryCast(FormesSelectionnees.MesureSelectionnee, cls_Surface).Surface)
            End Select

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "EnvoyerPerimetreMesureSelection", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

#End Region

End Class

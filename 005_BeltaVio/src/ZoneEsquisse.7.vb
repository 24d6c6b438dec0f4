' Handles the sketch zone's hit popup and its selection commands. These commands find the layers
' under a point, select and delete shapes, and copy, cut and paste them. They also reorder shapes
' and move them to another measure or layer. The current selection lives in FormesSelectionnees,
' and the clipboard lives in FormesCopiees, which only CopierSelection fills. Most editing
' commands follow the same sequence: change the current layer or measure, redisplay measures with
' AfficherMesures, set Affaire.Modifiee, record a named snapshot with PrendreInstantannePlan, and
' repaint g_MonPictureEdit. The bar lists are refilled on GetItemData and act on ItemClick through
' the clicked caption, so entries are matched by name, and the captions in parentheses trigger
' creation of a new measure or layer.
Imports DevExpress.XtraBars

Partial Public Class ZoneEsquisse
    Inherits System.Windows.Forms.UserControl

#Region "Evènements"
#Region "Hits"
    ''' <summary>
    ''' Rebuilds the list of names of the other visible layers that have at least one shape
    ''' containing p. The current layer and hidden layers are skipped, and without a plan the list
    ''' is left empty. For example, with A current, B visible with two shapes over p and C hidden,
    ''' the list ends up as just B.
    ''' </summary>
    Public Sub AjouterCalquesSousJacent(p As Point)
        Try
            barList_CalquesSurZone.Strings.Clear()
            If Me.PlanEnCours IsNot Nothing Then
                For Each Cq As cls_Calque In PlanEnCours.Calques
                    If Cq Is Me.CalqueEnCours Then Continue For
                    If Not Cq.Visible Then
                        Continue For
                    End If
                    For Each forme As cls_Forme In Cq.Formes
                        If forme.Contains(p) Then
                            barList_CalquesSurZone.Strings.Add(Cq.Nom)
                            ' Leaving the shape loop after the first hit adds each layer once,
                            ' even when several of its shapes contain the point.
                            Exit For
                        End If
                    Next
                Next
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "ZoneEsquisse", "AjouterCalquesSousJacent", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Activates the layer whose name equals the clicked caption; if CalqueParNom finds none,
    ''' nothing happens.
    ''' </summary>
    Private Sub barList_CalquesSurZone_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barList_CalquesSurZone.ItemClick
        Try
            If Me.PlanEnCours IsNot Nothing Then
                Dim Cq As cls_Calque = Me.PlanEnCours.CalqueParNom(e.Link.Caption)
                If Cq IsNot Nothing Then
                    Me.ActiverCalque(Cq, True)
                End If
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "ZoneEsquisse", "barList_CalquesSurZone_ItemClick", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Affiche le menu de sélection.
    ''' </summary>
    Public Sub ShowHitMenu(p As Point, Optional control As Control = Nothing)
        Try
            ' Unselect is always offered, and moving to another measure is only enabled when the
            ' selection has a measure.
            Me.bt_UnselectAll.Enabled = True
            If Me.FormesSelectionnees.MesureSelectionnee Is Nothing Then
                bt_Menu_DeplacerMesureVersMesure.Enabled = False
            Else
                bt_Menu_DeplacerMesureVersMesure.Enabled = True
            End If
            ' The deduction, opening, perimeter and insert-point items only apply to a single
            ' selected shape. The type test is an exact GetType comparison, so a subclass of
            ' cls_Polygone or cls_Contour falls into the last branch, where all of these items are
            ' hidden.
            If Me.FormesSelectionnees.Count = 1 Then
                Dim Ty As Type = Me.FormesSelectionnees.Formes(0).GetType
                If Ty = GetType(cls_Polygone) Then
                    bt_transformer_ouverture.Visibility = BarItemVisibility.Never
                    bt_ouverture_perimetre.Visibility = BarItemVisibility.Never
                    bt_insert_point.Visibility = BarItemVisibility.Never
                    Me.bt_add_deduction.Visibility = BarItemVisibility.Always
                    Dim polyG As cls_Polygone = TryCast(Me.FormesSelectionnees.Formes(0), cls_Polygone)
                    ' Editing deductions is only offered once the polygon already has at least one
                    ' deduction, while adding one is always offered.
                    If polyG.Deductions.Count > 0 Then
                        Me.bt_Modifier_deductions.Visibility = BarItemVisibility.Always
                    Else
                        Me.bt_Modifier_deductions.Visibility = BarItemVisibility.Never
                    End If
                ElseIf Ty = GetType(cls_Contour) Then
                    Me.bt_add_deduction.Visibility = BarItemVisibility.Never
                    Me.bt_Modifier_deductions.Visibility = BarItemVisibility.Never
                    bt_insert_point.Visibility = BarItemVisibility.Always
                    Dim poly As cls_Contour = TryCast(Me.FormesSelectionnees.Formes(0), cls_Contour)
                    ' The same item works both ways: if the click point p hits an existing
                    ' opening, it offers turning that opening back into a side, otherwise it
                    ' offers turning the side into an opening.
                    If poly.GetOuverture(p) IsNot Nothing Then
                        bt_transformer_ouverture.Caption = "Transformer l'ouverture en côté"
                    Else
                        bt_transformer_ouverture.Caption = "Transformer le côté en ouverture"
                    End If
                    bt_transformer_ouverture.Visibility = BarItemVisibility.Always
                    Dim con As cls_Contour = TryCast(Me.FormesSelectionnees.Formes(0), cls_Contour)
                    ' The caption offers the opposite of the contour's current state, so a closed
                    ' contour proposes opening and an open one proposes closing.
                    If con.ContourClos Then
                        bt_ouverture_perimetre.Caption = "Ouvrir le périmètre"
                    Else
                        bt_ouverture_perimetre.Caption = "Fermer le périmètre"
                    End If
                    bt_ouverture_perimetre.Visibility = BarItemVisibility.Always
                Else
                    Me.bt_add_deduction.Visibility = BarItemVisibility.Never
                    Me.bt_Modifier_deductions.Visibility = BarItemVisibility.Never
                    bt_transformer_ouverture.Visibility = BarItemVisibility.Never
                    bt_ouverture_perimetre.Visibility = BarItemVisibility.Never
                    bt_insert_point.Visibility = BarItemVisibility.Never
                End If
            Else
                Me.bt_add_deduction.Visibility = BarItemVisibility.Never
                Me.bt_Modifier_deductions.Visibility = BarItemVisibility.Never
                bt_transformer_ouverture.Visibility = BarItemVisibility.Never
                bt_ouverture_perimetre.Visibility = BarItemVisibility.Never
                bt_insert_point.Visibility = BarItemVisibility.Never
            End If
            ' Adding a trace depends only on a measure being selected, whatever the number of
            ' selected shapes.
            If Me.FormesSelectionnees.MesureSelectionnee IsNot Nothing Then
                Me.bt_add_trace.Visibility = BarItemVisibility.Always
            Else
                Me.bt_add_trace.Visibility = BarItemVisibility.Never
            End If
            ' p is taken in the coordinates of the given control, or of g_MonPictureEdit by
            ' default, and converted to screen coordinates so the popup opens at the click.
            If control IsNot Nothing Then
                Me.popup_Hit.ShowPopup(control.PointToScreen(p))
            Else
                Me.popup_Hit.ShowPopup(g_MonPictureEdit.PointToScreen(p))
            End If
            ' Keeps the click point so later handlers can work at the same location as the menu.
            Me.p_Hit = p
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "ZoneEsquisse", "ShowHitMenu", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub
#End Region
#Region "Sélection"
    ''' <summary>
    ''' Sélectionne toutes les formes dans le calque en cours.
    ''' </summary>
    Public Sub SelectAll()
        Try
            ' Builds a separate list of the current layer's shapes instead of handing over
            ' CalqueEnCours.Formes itself. If there is no current layer, the resulting exception
            ' is reported through MessageErreur.
            Dim lForme As New List(Of cls_Forme)
            For Each forme As cls_Forme In Me.CalqueEnCours.Formes
                lForme.Add(forme)
            Next
            Me.FormesSelectionnees.NouvelleSelection(lForme, True)
            g_MonPictureEdit.Refresh()
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "ZoneEsquisse", "SelectAll", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub
    Public Sub UnselectAll()
        Try
            ' Passing Nothing as the new selection empties it.
            Me.FormesSelectionnees.NouvelleSelection(Nothing, True)
            g_MonPictureEdit.Refresh()
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "ZoneEsquisse", "SelectAll", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub
#End Region

#Region "Suppression, copier, couper, coller"
    Public Sub SupprimerSelection(demanderSuppression As Boolean)
        Try
            ' Confirmation is asked only when the caller requests it and the deletion message
            ' option is on. Any dialog result other than OK leaves before anything is changed.
            ' CouperSelection passes False to skip the dialog.
            If demanderSuppression Then
                If g_Options.AffichageMessage.Suppression Then
                    Using frm As New frm_Supprimer_Selection
                        If frm.ShowDialog = DialogResult.OK Then
                        Else
                            Exit Sub
                        End If
                    End Using
                End If
            End If
            ' ChargementEnCours is raised for the whole removal and lowered after the snapshot.
            ' DoPaint still draws the layers meanwhile, because a plan is present.
            Me.ChargementEnCours = True
            For Each forme As cls_Forme In Me.FormesSelectionnees.Formes
                ' Each selected shape is taken out of the current layer through SupprimerForme and
                ' then deleted with Delete.
                Me.SupprimerForme(forme, Me.CalqueEnCours, False)
                forme.Delete()
                forme = Nothing
            Next
            ' The selection is cleared only after the loop, then measures, display, modified flag
            ' and the "Suppression" snapshot are updated in turn.
            Me.FormesSelectionnees.NouvelleSelection(Nothing, True)
            Me.AfficherMesures(True)
            g_MonPictureEdit.Refresh()
            Affaire.Modifiee = True
            PrendreInstantannePlan("Suppression")
            Me.ChargementEnCours = False
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "ZoneEsquisse", "SupprimerSelection", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub
    Public Sub CopierSelection()
        Try
            ' Captures the selected shapes into a clipboard object and enables the paste items
            ' both here and on the main window. Copying leaves the plan unchanged, so no snapshot
            ' is taken and Affaire.Modifiee is not set.
            Me.FormesCopiees = New cls_Presse_Papier_Formes(FormesSelectionnees.Formes)
            Me.bt_CollerSelection.Enabled = True
            Me.bt_coller_special.Enabled = True
            g_Fenetre_General.bt_Group_Coller.Enabled = True
            g_Fenetre_General.bt_Coller_Special.Enabled = True
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "ZoneEsquisse", "CopierSelection", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub
    Public Sub CollerSelection()
        Try
            ' Pasting needs a prior copy and a current layer; otherwise nothing happens.
            ' FormesCopiees is kept after pasting, so the same content can be pasted again, each
            ' time with the current plan's scale.
            If Me.FormesCopiees IsNot Nothing Then
                If Me.CalqueEnCours IsNot Nothing Then
                    Me.FormesCopiees.Coller(CalqueEnCours, PlanEnCours.Echelle, Me.GestionnaireMesures.MonAbre, Nothing)
                    g_MonPictureEdit.Refresh()
                    Me.AfficherMesures(True)
                    Affaire.Modifiee = True
                    PrendreInstantannePlan("Coller")
                End If
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "ZoneEsquisse", "CollerSelection", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub
    Public Sub CouperSelection()
        Try
            ' Order matters: SupprimerSelection clears the selection, so copying afterwards would
            ' capture nothing. Deletion runs without confirmation.
            Me.CopierSelection()
            Me.SupprimerSelection(False)
            Affaire.Modifiee = True
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "ZoneEsquisse", "CouperSelection", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub
#End Region

#Region "Calques et mesures"
#Region "Mise au premier plan"
    ''' <summary>
    ''' Each selected shape of the current layer is moved to the end of that layer's list, which
    ''' this command treats as the front, so the selection keeps its relative order: selecting A
    ''' then B gives …, A, B. Shapes not in the current layer are ignored.
    ''' </summary>
    Public Sub BringToFrontSelection()
        Try
            For Each forme As cls_Forme In Me.FormesSelectionnees.Formes
                If Me.CalqueEnCours.Formes.Contains(forme) Then
                    Me.CalqueEnCours.Formes.Remove(forme)
                    Me.CalqueEnCours.Formes.Add(forme)
                End If
            Next
            Me.AfficherMesures(True)
            Affaire.Modifiee = True
            PrendreInstantannePlan("Mise au premier plan")
            g_MonPictureEdit.Refresh()
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "ZoneEsquisse", "BringToFrontSelection", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Inserting each shape at index 0 reverses the selection's relative order: selecting A then B
    ''' leaves B, A at the start of the list. Shapes outside the current layer are ignored.
    ''' </summary>
    Public Sub SendToBackSelection()
        Try
            For Each forme As cls_Forme In Me.FormesSelectionnees.Formes
                If Me.CalqueEnCours.Formes.Contains(forme) Then
                    Me.CalqueEnCours.Formes.Remove(forme)
                    Me.CalqueEnCours.Formes.Insert(0, forme)
                End If
            Next
            Me.AfficherMesures(True)
            Affaire.Modifiee = True
            PrendreInstantannePlan("Mise en arrière plan")
            g_MonPictureEdit.Refresh()
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "ZoneEsquisse", "SendToBackSelection", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub
#End Region
#Region "Mesures"
    ''' <summary>
    ''' Called when the list is about to open. RemplirMesures only adds entries, so the list is
    ''' cleared first to avoid keeping entries from a previous opening.
    ''' </summary>
    Private Sub barList_Mesures_GetItemData(sender As Object, e As System.EventArgs) Handles barList_Mesures.GetItemData
        Try
            barList_Mesures.Strings.Clear()
            RemplirMesures()
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "ZoneEsquisse", "barList_Mesures_GetItemData", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Offers a creation entry followed by the names of the other measures of the same kind as the
    ''' selected one. The selected measure is left out. Types are matched exactly, so a counter or
    ''' any other measure type leaves the list empty.
    ''' </summary>
    Public Sub RemplirMesures()
        Try
            If Me.FormesSelectionnees.MesureSelectionnee IsNot Nothing Then
                Dim Ty As Type = Me.FormesSelectionnees.MesureSelectionnee.GetType
                If Ty = GetType(cls_Surface) Then
                    barList_Mesures.Strings.Add("(Créer une nouvelle surface)")
                    For Each masse As cls_Surface In Me.Affaire.Surfaces
                        If masse IsNot Me.FormesSelectionnees.MesureSelectionnee Then
                            barList_Mesures.Strings.Add(masse.Nom)
                        End If
                    Next
                ElseIf Ty = GetType(cls_Distance) Then
                    barList_Mesures.Strings.Add("(Créer une nouvelle distance)")
                    For Each masse As cls_Distance In Me.Affaire.Distances
                        If masse IsNot Me.FormesSelectionnees.MesureSelectionnee Then
                            barList_Mesures.Strings.Add(masse.Nom)
                        End If
                    Next
                ElseIf Ty = GetType(cls_Perimetre) Then
                    barList_Mesures.Strings.Add("(Créer un nouveau périmètre)")
                    For Each masse As cls_Perimetre In Me.Affaire.Perimetres
                        If masse IsNot Me.FormesSelectionnees.MesureSelectionnee Then
                            barList_Mesures.Strings.Add(masse.Nom)
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "ZoneEsquisse", "RemplirMesures", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    Private Sub barList_Mesures_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barList_Mesures.ItemClick
        Try
            ' Any exception raised while reassigning is caught here with no message.
            Me.ChangementMesureSelection(e.Link.Caption)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The three parenthesised captions open the creation dialog for the matching kind, and the new
    ''' measure is added through AjoutMesure. Cancelling leaves nouvMes empty, so nothing is moved.
    ''' Any other caption is looked up by name in the Affaire.
    ''' </summary>
    Public Sub ChangementMesureSelection(nomMesure As String)
        Try
            Dim nouvMes As cls_Mesure = Nothing

            Select Case nomMesure
                Case "(Créer une nouvelle surface)"
                    Using frm As New frm_Nouvelle_Mesure(frm_Nouvelle_Mesure.EnumModeCreation.Surface, Nothing)
                        If frm.ShowDialog = DialogResult.OK Then
                            nouvMes = frm.Surface
                            Me.AjoutMesure(nouvMes)
                        End If
                    End Using
                Case "(Créer une nouvelle distance)"
                    Using frm As New frm_Nouvelle_Mesure(frm_Nouvelle_Mesure.EnumModeCreation.Distance, Nothing)
                        If frm.ShowDialog = DialogResult.OK Then
                            nouvMes = frm.Distance
                            Me.AjoutMesure(nouvMes)
                        End If
                    End Using
                Case "(Créer un nouveau périmètre)"
                    Using frm As New frm_Nouvelle_Mesure(frm_Nouvelle_Mesure.EnumModeCreation.Perimetre, Nothing)
                        If frm.ShowDialog = DialogResult.OK Then
                            nouvMes = frm.Perimetre
                            Me.AjoutMesure(nouvMes)
                        End If
                    End Using
                Case Else
                    nouvMes = Me.Affaire.MesureParNom(nomMesure)
            End Select
            If nouvMes IsNot Nothing Then
                For Each F As cls_Forme In Me.FormesSelectionnees.Formes
                    ' Only shapes whose parent measure has exactly the target's type are moved.
                    ' For example, selecting polygon P in surface S1 and segment G in distance D1,
                    ' then choosing surface S2, moves P to S2 and leaves G untouched.
                    If F.MesureParent.GetType = nouvMes.GetType Then
                        ' Each shape's node is removed from MonAbre, the shape is detached from
                        ' its old measure and attached to the new one, and the node is then
                        ' re-added under the current layer.
                        Me.GestionnaireMesures.MonAbre.SupprimerNoeud(F)
                        Select Case F.GetType
                            Case GetType(cls_Polygone)
                                TryCast(F, cls_Polygone).SurfaceMere.RetirerZone(F)
                                TryCast(nouvMes, cls_Surface).AjouterZone(F)
                            Case GetType(cls_Contour)
                                TryCast(F, cls_Contour).PerimetrePere.RetirerZone(F)
                                TryCast(nouvMes, cls_Perimetre).AjouterZone(F)
                            Case GetType(cls_Segment)
                                TryCast(F, cls_Segment).DistanceMere.RetirerZone(F)
                                TryCast(nouvMes, cls_Distance).AjouterZone(F)
                        End Select
                        Me.GestionnaireMesures.MonAbre.AjouterNoeud(F, Me.CalqueEnCours, True)
                    End If
                Next
                ' Properties and measures are refreshed and a snapshot recorded only when a target
                ' measure was obtained.
                Me.FormesSelectionnees.AfficherProprietes()
                Me.AfficherMesures(True)
                Affaire.Modifiee = True
                PrendreInstantannePlan("Réaffectation mesure")
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "ZoneEsquisse", "ChangementMesureSelection", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub
#End Region

#Region "Calques"

    ''' <summary>
    ''' Same clear-then-fill pattern as the measure list, because RemplirCalques only appends.
    ''' </summary>
    Private Sub barList_Calques_GetItemData(sender As Object, e As System.EventArgs) Handles barList_Calques.GetItemData
        barList_Calques.Strings.Clear()
        RemplirCalques(barList_Calques)
    End Sub

    ''' <summary>
    ''' Takes the list as a parameter so any BarListItem can be filled with the creation entry and
    ''' the names of the other layers of the plan.
    ''' </summary>
    Public Sub RemplirCalques(list As BarListItem)
        Try
            If Me.PlanEnCours IsNot Nothing Then
                list.Strings.Add("(Créer un nouveau calque)")
                For Each Cq As cls_Calque In Me.PlanEnCours.Calques
                    If Cq IsNot Me.CalqueEnCours Then
                        list.Strings.Add(Cq.Nom)
                    End If
                Next
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "ZoneEsquisse", "RemplirCalques", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    Private Sub barList_Calques_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barList_Calques.ItemClick
        Me.ChangementCalqueSelection(e.Link.Caption)
    End Sub

    Public Sub ChangementCalqueSelection(nomCalque As String)
        Try
            ' The source layer and the selected shapes are captured before anything else runs.
            ' This way, the moves work from the layer and the fixed list that were in place when
            ' the command started, even if AjouterCalque or the moves change them.
            Dim cqeirn As cls_Calque = Me.CalqueEnCours
            Dim nouvCq As cls_Calque = Nothing
            Dim lForme As New List(Of cls_Forme)
            For Each Forme As cls_Forme In Me.FormesSelectionnees.Formes
                lForme.Add(Forme)
            Next

            Select Case nomCalque
                Case "(Créer un nouveau calque)"
                    Me.AjouterCalque()
                    ' The newly created layer is taken as the last one in the plan's Calques,
                    ' after AjouterCalque has run.
                    nouvCq = Me.PlanEnCours.Calques.Last
                Case Else
                    nouvCq = Me.PlanEnCours.CalqueParNom(nomCalque)
            End Select
            If nouvCq IsNot Nothing Then
                For Each Forme As cls_Forme In lForme
                    ' Only shapes that really belong to the source layer are moved, by removing
                    ' them there and adding them to the target. Afterwards the selection is
                    ' cleared.
                    If cqeirn.Formes.Contains(Forme) Then
                        Me.SupprimerForme(Forme, cqeirn, False)
                        Me.AjoutForme(Forme, nouvCq, False)
                    End If
                Next
                Me.FormesSelectionnees.NouvelleSelection(Nothing, True)
                Me.AfficherMesures(True)
            End If
            ' The modified flag and the "Réaffectation calque" snapshot are set even when no
            ' target layer was found.
            Affaire.Modifiee = True
            PrendreInstantannePlan("Réaffectation calque")
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "ZoneEsquisse", "ChangementCalqueSelection", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub
#End Region

#End Region

#Region "Coller vers"
    Private Sub bt_coller_special_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_coller_special.ItemClick
        Me.CollerVers()
    End Sub
    ''' <summary>
    ''' Opens the paste-to dialog for the current plan. On OK, the pasted shapes go to the layer and
    ''' measure named in the dialog, then display, measures, modified flag and snapshot are updated.
    ''' Without a plan, nothing happens.
    ''' </summary>
    Public Sub CollerVers()
        Try
            If Me.PlanEnCours IsNot Nothing Then
                Using frm As New frm_Coller_Vers(Me.PlanEnCours, Me)
                    If frm.ShowDialog = DialogResult.OK Then
                        Me.CollerSelectionVers(frm.NomCalque, frm.NomMesure)
                        g_MonPictureEdit.Refresh()
                        Me.AfficherMesures(True)
                        Affaire.Modifiee = True
                        PrendreInstantannePlan("Coller Vers")
                    End If
                End Using
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "ZoneEsquisse", "CollerVers", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub
    Public Sub CollerSelectionVers(calc As String, mesure As String)
        Try
            ' Both targets are resolved by name before the clipboard content is pasted with the
            ' plan's scale and the MonAbre tree.
            Dim cal As cls_Calque = Me.PlanEnCours.CalqueParNom(calc)
            Dim mes As cls_Mesure = Me.Affaire.MesureParNom(mesure)
            FormesCopiees.CollerVers(cal, mes, Me.GestionnaireMesures.MonAbre, Me.PlanEnCours.Echelle)
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "ZoneEsquisse", "CollerSelectionVers", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub
#End Region


#End Region

#Region "Outils"
    ''' <summary>
    ''' Ajouter une forme à la mesure sélectionnée.
    ''' </summary>
    Public Sub AjouterFormeToMesureSelectionnee()
        Try
            ' Dispatches on the exact type of the selected measure to the matching ZoneManager
            ' method, and, unlike RemplirMesures, counters are handled too. If no measure is
            ' selected or its type matches none of the four, nothing happens.
            If Me.FormesSelectionnees.MesureSelectionnee IsNot Nothing Then
                Dim ty As Type = Me.FormesSelectionnees.MesureSelectionnee.GetType
                If ty = GetType(cls_Surface) Then
                    Me.ZoneManager.PrendreSurface(Me.FormesSelectionnees.MesureSelectionnee)
                ElseIf ty = GetType(cls_Perimetre) Then
                    Me.ZoneManager.PrendrePerimetre(Me.FormesSelectionnees.MesureSelectionnee)
                ElseIf ty = GetType(cls_Distance) Then
                    Me.ZoneManager.PrendreDistance(Me.FormesSelectionnees.MesureSelectionnee)
                ElseIf ty = GetType(cls_Compteur) Then
                    Me.ZoneManager.PrendreCompteur(Me.FormesSelectionnees.MesureSelectionnee)
                End If
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "ZoneEsquisse", "AjouterFormeToMesureSelectionnee", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub
#End Region


#Region "Affichage"


    Private Sub DoPaint(sender As Object, e As PaintEventArgs)
        Try
            ' Three states: a plan draws its layers, no plan outside loading draws the empty view,
            ' and no plan while loading draws the loading view. PlanEnCours is checked first, so
            ' ChargementEnCours only matters when there is no plan.
            If Me.PlanEnCours IsNot Nothing Then
                Me.DrawCalques(e.Graphics)
            ElseIf Me.ChargementEnCours = False Then
                Me.DrawEmptyPlans(e.Graphics)
            Else
                Me.DrawChargementEnCours(e.Graphics)
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "ZoneEsquisse", "DoPaint", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

#End Region

End Class

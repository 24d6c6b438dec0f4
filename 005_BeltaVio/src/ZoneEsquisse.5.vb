' Runs the sketch zone's actions on the current selection and its interactive drawing of surfaces
' and deductions. For a surface or a deduction, clicks go to DrawSurface or DrawDeduction, which
' commit points, and mouse moves go to DrawingPolygone, DrawingRectangle or DrawingDeduction,
' which rebuild a preview list ending in a trailing point. Escape and Validate methods then undo,
' cancel or close the shape. All of them share the in-progress fields (points list, shape, preview
' point) and the TracerRectangle flag. A closed surface goes through AjoutForme, which registers
' it in the layer, the affair's measures and the tree, then takes a plan snapshot. Deduction
' editing starts in ModifierDeductions, then mouse down, move and up pass events to the grabbed
' point or deduction and take one snapshot on release.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.ButtonPanel

Partial Public Class ZoneEsquisse
    Inherits System.Windows.Forms.UserControl

#Region "Propri`tés d'objets"

    'Surface
    'Deductions de surface

#End Region

#Region "ZoneEsquisse"

    ''' <summary>
    ''' Dispatches on the button caption: "multidoc" shows the selected shape count in a message
    ''' box, and "copy" puts the count on the clipboard and shows it in the copy tooltip; any other
    ''' caption does nothing.
    ''' </summary>
    Public Sub EnvoyerCountSelection(e As ButtonPressedEventArgs)
        Try
            Select Case e.Button.Caption
                Case "multidoc"
                    MsgBox(FormesSelectionnees.Count)
                Case "copy"
                    Clipboard.SetText(CStr(FormesSelectionnees.Count))
                    ShowToolTipCopy(CStr(FormesSelectionnees.Count))
            End Select
        Catch Exp As Exception
            MessageErreur(Exp.Message, "ZoneEsquisse", "EnvoyerCountSelection", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Builds one measure envelope from the selection and the affair, fills value, unit and
    ''' optional detail according to type, sends it, then shows the sent value in a tooltip; with an
    ''' empty selection nothing is built or sent.
    ''' </summary>
    Friend Sub EnvoiDonneesSelectionVersMultidoc(ByVal type As Envoi, Optional ByVal valeurPerso As String = "")
        Try
            If FormesSelectionnees.Count = 0 Then Exit Sub
            ' These fields are the same for every type; only Valeur, Unite and Detail vary in the
            ' Select below.
            Dim Env As New cls_Envoi With {.Type = cls_Envoi.TypeEnvoi.Mesure, .Id = FormesSelectionnees.IdPourEnvoi, .NomAffaire = Affaire.NomAffaire, .PathAffaire = Affaire.PathSauvegarde, .Libelles = FormesSelectionnees.Libelles}
            Select Case type
                Case Envoi.Surface
                    Env.Valeur = CStr(FormesSelectionnees.SurfaceSelection)
                    Env.Unite = "M2"
                ' The detail variants send the same total as the plain ones and add the per-shape
                ' detail text alongside it.
                Case Envoi.DetailSurface
                    Env.Valeur = CStr(FormesSelectionnees.SurfaceSelection)
                    Env.Detail = FormesSelectionnees.DetailSurfaceSelection
                    Env.Unite = "M2"
                Case Envoi.Perimetre
                    Env.Valeur = CStr(FormesSelectionnees.PerimetreSelection)
                    Env.Unite = "M"
                Case Envoi.DetailPerimetre
                    Env.Valeur = CStr(FormesSelectionnees.PerimetreSelection)
                    Env.Detail = FormesSelectionnees.DetailPerimetreSelection
                    Env.Unite = "M"
                ' NbTraces sends the number of selected shapes as the value, tagged with unit "M"
                ' like Personnalise.
                Case Envoi.NbTraces
                    Env.Valeur = CStr(FormesSelectionnees.Count)
                    Env.Unite = "M"
                Case Envoi.Personnalise
                    Env.Valeur = valeurPerso
                    Env.Unite = "M"
            End Select
            ' An unmatched type leaves Valeur unset, and the envelope is still sent.
            Env.EnvoyerVersMultidoc()
            ShowToolTipMultidoc(Env.Valeur)
            Exit Sub
        Catch Exp As Exception
            MessageErreur(Exp.Message, "ZoneEsquisse", "EnvoiDonneesSelectionVersMultidoc", MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Chooses the same value as EnvoiDonneesSelectionVersMultidoc, but without unit or envelope;
    ''' the detail variants copy only the detail text, not the total.
    ''' </summary>
    Friend Sub CopierDonneesSelectionVersPressePapier(ByVal type As Envoi, Optional ByVal valeurPerso As String = "")
        Try
            If FormesSelectionnees.Count = 0 Then Exit Sub
            Dim v As String = ""
            Select Case type
                Case Envoi.Surface
                    v = CStr(FormesSelectionnees.SurfaceSelection)
                Case Envoi.DetailSurface
                    v = FormesSelectionnees.DetailSurfaceSelection
                Case Envoi.Perimetre
                    v = CStr(FormesSelectionnees.PerimetreSelection)
                Case Envoi.DetailPerimetre
                    v = FormesSelectionnees.DetailPerimetreSelection
                Case Envoi.NbTraces
                    v = CStr(FormesSelectionnees.Count)
                Case Envoi.Personnalise
                    v = valeurPerso
            End Select
            ' The tooltip shows what CopierQuantites returns for v, converted with CStr, not v
            ' itself.
            ShowToolTipCopy(CStr(CopierQuantites(v)))
            Exit Sub
        Catch Exp As Exception
            MessageErreur(Exp.Message, "ZoneEsquisse", "CopierDonneesSelectionVersPressePapier", MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Appends the shape to the layer, registers its parent measure in the affair if no measure of
    ''' that name is there yet, adds a tree node, refreshes the measure display, marks the affair
    ''' modified and optionally snapshots the plan; a Nothing layer makes the call a no-op.
    ''' </summary>
    Public Sub AjoutForme(ByVal forme As cls_Forme, ByVal calque As cls_Calque, ByVal prendreInstantanne As Boolean)
        Try
            If calque Is Nothing Then Exit Sub
            calque.Formes.Add(forme)
            'Ajout de la mesure si elle n'existe pas encore dans l'affaire
            Dim nouvelleMesure As Boolean = True
            ' Measures are matched by Nom only, so a different measure object with an existing
            ' name is not added again.
            For Each Mes In Affaire.Mesures
                If Mes.Nom = forme.MesureParent.Nom Then
                    nouvelleMesure = False
                    Exit For
                End If
            Next
            If nouvelleMesure Then
                AjoutMesure(forme.MesureParent)
            End If
            ' The tree node is added after both the shape and its measure are in the affair, so
            ' the display refresh below sees both.
            GestionnaireMesures.MonAbre.AjouterNoeud(forme, calque, True)
            AfficherMesures(True)
            Affaire.Modifiee = True
            If prendreInstantanne = True Then
                PrendreInstantannePlan(forme.MesureParent.Nom & " : Ajout d'un tracé")
            End If
        Catch Exp As Exception
            MessageErreur(Exp.Message, "ZoneEsquisse", "AjoutFormeCalqueEnCours", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Removes the shape from the layer and from the tree; if the layer does not hold it, nothing
    ''' happens and no snapshot is taken. The parent measure stays in the affair's measure list.
    ''' </summary>
    Public Sub SupprimerForme(ByVal forme As cls_Forme, ByVal calque As cls_Calque, ByVal prendreInstantanne As Boolean)
        Try
            If Not calque.Formes.Contains(forme) Then Exit Sub
            calque.Formes.Remove(forme)
            GestionnaireMesures.MonAbre.SupprimerNoeud(forme)
            Affaire.Modifiee = True
            If prendreInstantanne = True Then
                ' The snapshot label includes the shape's description, so undo history can tell
                ' removed shapes apart.
                PrendreInstantannePlan(forme.MesureParent.Nom & " : Suppression d'un tracé" & " - " & forme.Description())
            End If
        Catch Exp As Exception
            MessageErreur(Exp.Message, "ZoneEsquisse", "SupprimerForme", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Click handler for surface drawing: the first non-right click starts a polygon, and later
    ''' left clicks either add the preview point or close the polygon near its start.
    ''' </summary>
    Private Sub DrawSurface(ByVal pt As Point, ByVal bt As MouseButtons)
        Try
            ' First click: right clicks are ignored here, and the list, preview point and polygon
            ' are created together, so the other handlers can test PointsPolygoneEnCours alone.
            If PointsPolygoneEnCours Is Nothing Then
                'S"il y a eu un clic droit on ne prend pas en compte car cette action correspond à la fin du trace
                If bt = MouseButtons.Right Then Exit Sub
                PointsPolygoneEnCours = New List(Of cls_Point)
                NouveauPointPolygoneEnCours = New cls_Point(pt)
                PolygoneEnCours = New cls_Polygone(SurfaceEnCours, PlanEnCours.Echelle)
                ' Arms DrawingPolygone's distance test that can switch to rectangle drawing.
                TracageRectangleEnCours = True
            End If
            ' Just after initialisation the list is empty, so the first click records the start
            ' point and selects the new polygon so it is displayed.
            If PointsPolygoneEnCours.Count = 0 Then
                PointsPolygoneEnCours.Add(New cls_Point(NouveauPointPolygoneEnCours.Pt))
                PolygoneEnCours.MesPts = PointsPolygoneEnCours
                FormesSelectionnees.NouvelleSelection(New List(Of cls_Forme) From {PolygoneEnCours}, True)
            Else
                If bt <> MouseButtons.Right Then
                    'Verification que l'utilisateur a cliqué sur la boule pour fermer la surface
                    If PointsPolygoneEnCours.Count < 2 AndAlso bt = MouseButtons.Right Then
                        Exit Sub
                    End If
                    ' Uses the preview point (possibly snapped by DrawingPolygone), not the raw
                    ' click. Example: with three points committed and the preview within 16 of the
                    ' first, the polygon closes with those three.
                    If DistanceBetweenPoints(PointsPolygoneEnCours.First.Pt, NouveauPointPolygoneEnCours.Pt) < 16 Then
                        ' A click near the start with only one or two points is neither added nor
                        ' closes anything.
                        If PointsPolygoneEnCours.Count > 2 Then
                            PolygoneEnCours.MesPts = PointsPolygoneEnCours
                            FermetureZoneSurfaceEnCours()
                        End If
                    Else
                        PointsPolygoneEnCours.Add(New cls_Point(NouveauPointPolygoneEnCours.Pt))
                        PolygoneEnCours.MesPts = PointsPolygoneEnCours
                    End If
                End If
            End If
        Catch Exp As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Mouse-move handler for surface drawing: rebuilds the polygon's displayed points as the
    ''' committed ones plus a trailing preview point.
    ''' </summary>
    Private Sub DrawingPolygone(ByVal pt As Point, ByVal tracageDroit As Boolean)
        Try
            If PointsPolygoneEnCours Is Nothing Then Exit Sub

            ' Keeps the cursor inside the picture editor while a shape is in progress;
            ' FermetureZoneSurfaceEnCours and EscapeSurface release it.
            Cursor.Clip = g_MonPictureEdit.RectangleToScreen(g_MonPictureEdit.ClientRectangle())

            If TracageRectangleEnCours Then
                Dim PointInter As New cls_Point(pt)
                ' Distance is taken in document coordinates from the first point; beyond 100
                ' TracerRectangle is set, which ValidateSurface and EscapeSurface both read.
                Dim deltaXy As Single = DistanceBetweenPoints(New Point(PointsPolygoneEnCours(0).x_Position_Document, PointsPolygoneEnCours(0).y_Position_Document), New Point(PointInter.x_Position_Document, PointInter.y_Position_Document))

                If deltaXy > 100 Then
                    'Traçage d'un rectangle
                    TracerRectangle = True
                End If
                PointInter = Nothing
            End If


            ' A copy is displayed so the preview point never enters PointsPolygoneEnCours;
            ' ValidateSurface relies on the two lists differing after a move.
            Dim pointsPoly As New List(Of cls_Point)
            For Each p In PointsPolygoneEnCours
                pointsPoly.Add(p)
            Next

            ' With straight tracing the preview is computed by ObtenirPointPourTracageDroit from
            ' the angle between the last committed point and the cursor.
            If tracageDroit AndAlso pointsPoly.Count > 0 Then
                Dim angle As Single = CSng(GetAngleDegrees_Droite(pointsPoly(pointsPoly.Count - 1).Coord_X, pointsPoly(pointsPoly.Count - 1).Coord_Y, pt.X, pt.Y))
                NouveauPointPolygoneEnCours = New cls_Point(ObtenirPointPourTracageDroit(angle, pointsPoly(pointsPoly.Count - 1).Pt, pt))
            Else
                NouveauPointPolygoneEnCours = New cls_Point(pt)
            End If
            pointsPoly.Add(NouveauPointPolygoneEnCours)
            PolygoneEnCours.MesPts = pointsPoly

        Catch Exp As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Shows a rectangle with the first click and the cursor as opposite corners. Example: start
    ''' (10,20) and cursor (50,80) give (10,20), (50,20), (50,80), (10,80). Only the display list
    ''' changes.
    ''' </summary>
    Private Sub DrawingRectangle(ByVal pt As Point)
        Try
            If PointsPolygoneEnCours Is Nothing Then Exit Sub

            Cursor.Clip = g_MonPictureEdit.RectangleToScreen(g_MonPictureEdit.ClientRectangle())

            Dim pointsPoly As New List(Of cls_Point)
            Dim ptInit As cls_Point = PointsPolygoneEnCours(0)
            pointsPoly.Add(ptInit)
            pointsPoly.Add(New cls_Point(New Point(pt.X, ptInit.Pt.Y)))
            pointsPoly.Add(New cls_Point(pt))
            pointsPoly.Add(New cls_Point(New Point(ptInit.Pt.X, pt.Y)))
            PolygoneEnCours.MesPts = pointsPoly
        Catch Exp As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Commits the polygon in progress: adds it as a zone of the current surface and as a shape of
    ''' the current layer with a snapshot, clears the drawing state, selects the new shape and
    ''' releases the cursor clip.
    ''' </summary>
    Private Sub FermetureZoneSurfaceEnCours()
        Try
            'Validation de la zone
            If SurfaceEnCours Is Nothing Or PolygoneEnCours Is Nothing Then Exit Sub
            ' Fewer than three points cannot form an area, so the state is left untouched and
            ' drawing can continue.
            If PolygoneEnCours.MesPts.Count < 3 Then Exit Sub

            SurfaceEnCours.AjouterZone(PolygoneEnCours)
            ' AjoutForme appends PolygoneEnCours to CalqueEnCours, which is why the selection made
            ' after the fields are cleared picks CalqueEnCours.Formes.Last.
            AjoutForme(PolygoneEnCours, CalqueEnCours, True)

            'Mise à jour de NouveauPolygoneEnCours
            PolygoneEnCours = Nothing
            'Mise à jour de la liste des points définissant le polygone en cours
            PointsPolygoneEnCours = Nothing
            'Mise à jour du point à afficher
            NouveauPointPolygoneEnCours = Nothing

            'Sélection de la nouvelle surface
            FormesSelectionnees.NouvelleSelection(New List(Of cls_Forme) From {CalqueEnCours.Formes.Last}, True)
            'Libération du clip
            Cursor.Clip = Nothing

        Catch Exp As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Escape works in two stages: while a shape is in progress it undoes or cancels it and keeps
    ''' the mode; once nothing is in progress, the next Escape leaves drawing mode.
    ''' </summary>
    Private Sub EscapeSurface()
        Try
            If PointsPolygoneEnCours Is Nothing Then
                ModeDessinEnCours = ModeDessin.Null
            ElseIf TracerRectangle = False Then
                'On supprime le dernier point saisi  s'il y a plus d'un point
                If PointsPolygoneEnCours.Count < 2 Then
                    ' With a single point, undoing would leave nothing, so the whole shape is
                    ' cancelled and the clip released.
                    PolygoneEnCours = Nothing
                    PointsPolygoneEnCours = Nothing
                    NouveauPointPolygoneEnCours = Nothing
                    Cursor.Clip = Nothing
                Else
                    ' Removes the last committed point; the preview point comes back on the next
                    ' mouse move.
                    PointsPolygoneEnCours.Remove(PointsPolygoneEnCours.Last)
                    PolygoneEnCours.MesPts = PointsPolygoneEnCours
                End If
            Else
                'Rectangle
                PolygoneEnCours = Nothing
                ' In rectangle mode the shape has no separate points to undo, so it is dropped
                ' entirely.
                PointsPolygoneEnCours = Nothing
                NouveauPointPolygoneEnCours = Nothing
                Cursor.Clip = Nothing
            End If

            g_MonPictureEdit.Refresh()

        Catch Exp As Exception
            MessageErreur(Exp.Message, "ZoneEsquisse", "EscapeSurface", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Right-click validation of a polygon drawn point by point; in rectangle mode it does nothing.
    ''' </summary>
    Public Sub ValidateSurface()
        Try
            If TracerRectangle Then Exit Sub
            'On clic sur le bouton droit de la souris
            If PolygoneEnCours Is Nothing Then Exit Sub
            ' After a mouse move the last point is the trailing preview point, and it is dropped.
            ' More than 3 are required, for example 3 clicks plus the preview gives 4, then 3.
            If PolygoneEnCours.MesPts.Count > 3 Then
                ' When MesPts is still the committed list itself (a click with no move since), it
                ' holds no preview point, so nothing is removed.
                If PolygoneEnCours.MesPts IsNot PointsPolygoneEnCours Then PolygoneEnCours.MesPts.Remove(PolygoneEnCours.MesPts.Last)
                FermetureZoneSurfaceEnCours()
            End If
            g_MonPictureEdit.Refresh()
        Catch Exp As Exception
            MessageErreur(Exp.Message, "ZoneEsquisse", "ValidateSurface", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a deduction on the single selected polygon; the exact GetType test rejects any other
    ''' selection, subclasses included. The selection is cleared and drawing switches to deduction
    ''' mode.
    ''' </summary>
    Public Sub CreerDeduction()
        Try
            'Vérification qu'il y ait une surface sélectionnée
            If FormesSelectionnees.Count <> 1 OrElse FormesSelectionnees.Formes(0).GetType() <> GetType(cls_Polygone) Then Exit Sub
            PolygoneDeduitEnCours = DirectCast(FormesSelectionnees.Formes(0), cls_Polygone)
            FormesSelectionnees.NouvelleSelection(Nothing, True)
            ModeDessinEnCours = ModeDessin.Deduction
        Catch Exp As Exception
            MessageErreur(Exp.Message, "ZoneEsquisse", "CreerDeduction", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Click handler for deduction drawing; clicks outside the polygon being deducted are ignored,
    ''' and right clicks never add a point.
    ''' </summary>
    Public Sub DrawDeduction(ByVal pt As Point, ByVal bt As MouseButtons)
        Try
            If PolygoneDeduitEnCours.Contains(pt) Then
                'Initialisations à faire lorsqu'on clique pour la première fois
                If PointsDeductionEnCours Is Nothing Then
                    'S"il y a eu un clic droit on ne prend pas en compte car cette action correspond à la fin du trace
                    If bt = MouseButtons.Right Then Exit Sub
                    PointsDeductionEnCours = New List(Of cls_Point)
                    NouveauPointDeductionEnCours = New cls_Point(pt)
                    DeductionEnCours = New cls_Deduction(PolygoneDeduitEnCours)
                    ' TracerRectangle is set here; while it stays True, ValidateDeduction does
                    ' nothing and EscapeDeduction discards the whole deduction.
                    TracerRectangle = True
                End If
                If bt = MouseButtons.Right Then Exit Sub
                ' With two points or fewer every click adds the preview point, so closing is
                ' possible only from the third point on.
                If PointsDeductionEnCours.Count > 2 Then
                    'verif que le premier point n'est pas cliqué pour fermer la zone
                    If DistanceBetweenPoints(PointsDeductionEnCours.First.Pt, NouveauPointDeductionEnCours.Pt) < 16 Then
                        If PointsDeductionEnCours.Count > 2 Then
                            DeductionEnCours.MesPts = PointsDeductionEnCours
                            ' Commits the deduction to its polygon, clears the deduction state,
                            ' reselects the polygon, leaves drawing mode and records a snapshot,
                            ' in the same steps as ValidateDeduction.
                            PolygoneDeduitEnCours.Deductions.Add(DeductionEnCours)
                            PointsDeductionEnCours = Nothing
                            NouveauPointDeductionEnCours = Nothing
                            DeductionEnCours = Nothing
                            FormesSelectionnees.NouvelleSelection(New List(Of cls_Forme) From {PolygoneDeduitEnCours}, True)
                            PolygoneDeduitEnCours = Nothing
                            ModeDessinEnCours = ModeDessin.Null
                            Cursor.Clip = Nothing
                            Affaire.Modifiee = True
                            PrendreInstantannePlan("Ajout déduction")
                        End If
                    Else
                        PointsDeductionEnCours.Add(New cls_Point(NouveauPointDeductionEnCours.Pt))
                        DeductionEnCours.MesPts = PointsDeductionEnCours
                    End If
                Else
                    PointsDeductionEnCours.Add(New cls_Point(NouveauPointDeductionEnCours.Pt))
                    DeductionEnCours.MesPts = PointsDeductionEnCours
                End If
            End If
        Catch Exp As Exception
            MessageErreur(Exp.Message, "ZoneEsquisse", "DrawDeduction", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Mouse-move handler for deductions; like DrawingPolygone it displays a copy of the committed
    ''' points plus a possibly snapped preview point, but never switches to rectangle drawing.
    ''' </summary>
    Public Sub DrawingDeduction(ByVal pt As Point, ByVal tracageDroit As Boolean)
        Try
            If PointsDeductionEnCours Is Nothing Then Exit Sub
            Cursor.Clip = g_MonPictureEdit.RectangleToScreen(g_MonPictureEdit.ClientRectangle())
            Dim pointsPoly As New List(Of cls_Point)
            For Each p In PointsDeductionEnCours
                pointsPoly.Add(p)
            Next
            If tracageDroit AndAlso pointsPoly.Count > 0 Then
                Dim angle As Single = CSng(GetAngleDegrees_Droite(pointsPoly(pointsPoly.Count - 1).Coord_X, pointsPoly(pointsPoly.Count - 1).Coord_Y, pt.X, pt.Y))
                NouveauPointDeductionEnCours = New cls_Point(ObtenirPointPourTracageDroit(angle, pointsPoly(pointsPoly.Count - 1).Pt, pt))
            Else
                NouveauPointDeductionEnCours = New cls_Point(pt)
            End If

            pointsPoly.Add(NouveauPointDeductionEnCours)
            DeductionEnCours.MesPts = pointsPoly

        Catch Exp As Exception
            MessageErreur(Exp.Message, "ZoneEsquisse", "DrawingDeduction", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors EscapeSurface: cancelling keeps PolygoneDeduitEnCours and the mode, so the next
    ''' click starts a fresh deduction on the same polygon, and a further Escape leaves the mode.
    ''' </summary>
    Public Sub EscapeDeduction()
        Try
            If PointsDeductionEnCours Is Nothing Then
                ModeDessinEnCours = ModeDessin.Null
            ElseIf TracerRectangle = False Then
                'On supprime le dernier point saisi s'il y a plus d'un point
                If PointsDeductionEnCours.Count < 2 Then
                    DeductionEnCours = Nothing
                    PointsDeductionEnCours = Nothing
                    NouveauPointDeductionEnCours = Nothing
                    Cursor.Clip = Nothing
                Else
                    PointsDeductionEnCours.Remove(PointsDeductionEnCours.Last)
                    DeductionEnCours.MesPts = PointsDeductionEnCours
                End If
            Else
                DeductionEnCours = Nothing
                PointsDeductionEnCours = Nothing
                NouveauPointDeductionEnCours = Nothing
                Cursor.Clip = Nothing
            End If
            g_MonPictureEdit.Refresh()
        Catch Exp As Exception
            MessageErreur(Exp.Message, "ZoneEsquisse", "EscapeDeduction", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Right-click closing of a deduction, skipped entirely in rectangle mode. It needs more than
    ''' three displayed points, and it drops the trailing preview point only when MesPts is a
    ''' preview copy.
    ''' </summary>
    Public Sub ValidateDeduction()
        Try
            'si tous le polygone est tracé c'est à dire si l'utilisateur à vouler fermer le polygones
            If TracerRectangle = False Then
                'On clic sur le bouton droit de la souris
                If DeductionEnCours Is Nothing Then Exit Sub

                If DeductionEnCours.MesPts.Count > 3 Then
                    If DeductionEnCours.MesPts IsNot PointsDeductionEnCours Then DeductionEnCours.MesPts.Remove(DeductionEnCours.MesPts.Last)
                    PolygoneDeduitEnCours.Deductions.Add(DeductionEnCours)
                    PointsDeductionEnCours = Nothing
                    NouveauPointDeductionEnCours = Nothing
                    DeductionEnCours = Nothing
                    FormesSelectionnees.NouvelleSelection(New List(Of cls_Forme) From {PolygoneDeduitEnCours}, True)
                    PolygoneDeduitEnCours = Nothing
                    ModeDessinEnCours = ModeDessin.Null
                    Cursor.Clip = Nothing
                    Affaire.Modifiee = True
                    PrendreInstantannePlan("Ajout déduction")
                End If
                g_MonPictureEdit.Refresh()

            End If
        Catch Exp As Exception
            MessageErreur(Exp.Message, "ZoneEsquisse", "ValidateDeduction", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Enters deduction-editing mode for the single selected polygon, provided it has at least one
    ''' deduction; the polygon is kept in g_PolygoneEditDeductions and the selection is cleared.
    ''' </summary>
    Public Sub ModifierDeductions()
        Try
            'Vérification qu'il y ait une surface sélectionnée
            If FormesSelectionnees.Count <> 1 OrElse FormesSelectionnees.Formes(0).GetType() <> GetType(cls_Polygone) OrElse TryCast(FormesSelectionnees.Formes(0), cls_Polygone).Deductions.Count <= 0 Then Exit Sub
            g_PolygoneEditDeductions = TryCast(FormesSelectionnees.Formes(0), cls_Polygone)
            FormesSelectionnees.NouvelleSelection(Nothing, True)
            ModeDessinEnCours = ModeDessin.EditDeduction
        Catch Exp As Exception
            MessageErreur(Exp.Message, "ZoneEsquisse", "ModifierDeductions", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Left-button hit test: the first vertex or deduction under the cursor is grabbed and receives
    ''' the mouse-down; a click on nothing and outside the edited polygon leaves edit mode.
    ''' </summary>
    Public Sub MouseDownEditDeductions(ByVal sender As Object, ByVal e As MouseEventArgs)
        Try
            If e.Button <> MouseButtons.Left Then Exit Sub
            Dim nbSelec As Boolean = False

            ' Each deduction's vertices are tested before its body, but deductions are scanned in
            ' order, so an earlier deduction's body wins over a later one's vertex.
            For Each Ded In g_PolygoneEditDeductions.Deductions
                For Each Pt In Ded.MesPts
                    If Pt.Contains(e.Location) Then
                        nbSelec = True
                        Me.PointSelectionne = Pt
                        PointSelectionne.OnMouseDown(sender, e)
                        Exit Sub

                    End If
                Next

                If Ded.Contains(e.Location) Then
                    'Déduction sélectionnée
                    nbSelec = True
                    g_DeductionSelectionnee = Ded
                    g_DeductionSelectionnee.OnMouseDown(sender, e)
                    Exit Sub
                End If
            Next


            If Not nbSelec AndAlso Not (g_PolygoneEditDeductions.Contains(e.Location)) Then
                ModeDessinEnCours = ModeDessin.Null
            End If
        Catch Exp As Exception
            MessageErreur(Exp.Message, "ZoneEsquisse", "ModifierDeductions", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' While a vertex or a deduction is grabbed, moves are passed to it and the snapshot flag is
    ''' set; otherwise only the cursor changes, to SizeAll over any vertex and Default elsewhere.
    ''' </summary>
    Public Sub MouseMoveEditDeductions(ByVal sender As Object, ByVal e As MouseEventArgs)
        Try

            If PointSelectionne IsNot Nothing Then
                PointSelectionne.OnMouseMove(sender, e)
                WorkSpaceCursor = Cursors.Cross
                bln_Prendre_Instantanne_Deductions = True
                Exit Sub
            ElseIf g_DeductionSelectionnee IsNot Nothing Then
                g_DeductionSelectionnee.OnMouseMove(sender, e)
                bln_Prendre_Instantanne_Deductions = True
                Exit Sub
            End If

            'Changement de curseur si le curseur passe au dessus d'un point ou dans la dedution

            For Each Ded In g_PolygoneEditDeductions.Deductions
                For Each Pt In Ded.MesPts
                    If Pt.Contains(e.Location) Then
                        WorkSpaceCursor = Cursors.SizeAll
                        Exit Sub
                    End If
                Next
            Next



            WorkSpaceCursor = Cursors.Default
        Catch Exp As Exception
            MessageErreur(Exp.Message, "ZoneEsquisse", "MouseMoveEditDeductions", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Releases the grabbed vertex or deduction and takes at most one snapshot, only if a move
    ''' happened since the mouse-down, so a plain click adds no history entry.
    ''' </summary>
    Public Sub MouseUpEditDeductions(ByVal sender As Object, ByVal e As MouseEventArgs)
        Try
            Dim Prendre_Instantanne = ""
            If PointSelectionne IsNot Nothing Then
                PointSelectionne.OnMouseUp(sender, e)
                PointSelectionne = Nothing
                Prendre_Instantanne = g_PolygoneEditDeductions.Description() & " : Modification déduction"
            End If
            ' If both were grabbed, the move label replaces the vertex label.
            If g_DeductionSelectionnee IsNot Nothing Then
                g_DeductionSelectionnee.OnMouseUp(sender, e)
                g_DeductionSelectionnee = Nothing
                Prendre_Instantanne = g_PolygoneEditDeductions.Description() & " : Déplacement déduction"
            End If

            If bln_Prendre_Instantanne_Deductions Then
                PrendreInstantannePlan(Prendre_Instantanne)
            End If

            ' Reset here so that the next grab starts without a pending snapshot.
            bln_Prendre_Instantanne_Deductions = False
        Catch Exp As Exception
            MessageErreur(Exp.Message, "ZoneEsquisse", "MouseUpEditDeductions", MessageBoxIcon.Error)
        End Try
    End Sub


#End Region

End Class

' Handles interactive drawing on the sketch viewer: perimeters built point by point, single
' distance segments, stamps and the two-click scale measurement, plus shape selection by click or
' rubber band and the right-click menus. Mouse-down handlers (DrawPerimetre, DrawSegment,
' DrawEchelle) create the shape in progress. The matching move handlers reposition its floating
' last point, optionally snapped by ObtenirPointPourTracageDroit. Closing or mouse-up handlers
' then hand the finished shape to its measure and layer through AjouterZone and AjoutForme. The
' in-progress state sits in shared fields (ContourEnCours, PointsContourEnCours,
' NouveauPointContourEnCours, SegmentEnCours, PriseEchelle), and the finishing and escape paths
' reset them to Nothing and release the cursor clip set while drawing.
Imports DevExpress.XtraBars
Imports GdPicture9

Partial Public Class ZoneEsquisse
    Inherits UserControl

#Region "DRAG FORME"
#End Region

#Region "CONTOUR EN COURS"

    ''' <summary>
    ''' Called on each click while drawing a perimeter. The first non-right click creates the point
    ''' list, seeds NouveauPointContourEnCours with the click and builds the contour on the current
    ''' perimeter with the plan scale. Later clicks commit the floating point that DrawingContour
    ''' last positioned, not the raw click location, so a snapped point is kept exactly as
    ''' previewed.
    ''' </summary>
    Private Sub DrawPerimetre(pt As Point, bt As MouseButtons)
        Try
            If PointsContourEnCours Is Nothing Then
                ' A right click with nothing started does not begin a contour.
                If bt = MouseButtons.Right Then Return
                PointsContourEnCours = New List(Of cls_Point)
                NouveauPointContourEnCours = New cls_Point(pt)
                ContourEnCours = New cls_Contour(PerimetreEnCours, PlanEnCours.Echelle)
            End If

            If PointsContourEnCours.Count = 0 Then

                ' First vertex: the contour is selected at once so it is drawn and receives mouse
                ' events while still being built.
                PointsContourEnCours.Add(New cls_Point(NouveauPointContourEnCours.Pt))
                ContourEnCours.MesPts = PointsContourEnCours
                FormesSelectionnees.NouvelleSelection(New List(Of cls_Forme) From {ContourEnCours}, True)

            ElseIf bt = MouseButtons.Right Then

            ElseIf (PointsContourEnCours.Count < 2 AndAlso bt = MouseButtons.Right) Then

            Else
                ' A click within 16 pixels of the first vertex is treated as closing the shape.
                ' Example: first vertex at (100,100), click at (110,108) gives about 12.8, so the
                ' contour closes if it already has at least three vertices; with two or fewer the
                ' click is ignored rather than added as a near-duplicate point.
                If Fonctions.DistanceBetweenPoints(PointsContourEnCours.First().Pt, NouveauPointContourEnCours.Pt) < 16 Then
                    If PointsContourEnCours.Count > 2 Then
                        ' Reassigning the committed list drops the floating preview point that
                        ' DrawingContour appended to its copy.
                        ContourEnCours.MesPts = PointsContourEnCours
                        ContourEnCours.ContourClos = True
                        FermetureZonePerimetreEnCours()
                    End If
                Else
                    PointsContourEnCours.Add(New cls_Point(NouveauPointContourEnCours.Pt))
                    ContourEnCours.MesPts = PointsContourEnCours
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Mouse-move preview for the perimeter: builds a fresh list of the committed vertices plus one
    ''' floating point at the cursor and shows it as the contour's points, leaving
    ''' PointsContourEnCours untouched. The cursor stays confined to the viewer's screen rectangle
    ''' until the contour is finished or abandoned.
    ''' </summary>
    Private Sub DrawingContour(pt As Point, tracageDroit As Boolean)
        Try
            If PointsContourEnCours Is Nothing Then Return
            Cursor.Clip = g_MonPictureEdit.RectangleToScreen(g_MonPictureEdit.ClientRectangle)

            Dim lst_ptsForme As New List(Of cls_Point)
            For Each p As cls_Point In PointsContourEnCours
                lst_ptsForme.Add(p)
            Next

            ' With straight tracing on, the floating point is snapped using the angle from the
            ' last committed vertex to the cursor, so the new edge follows the direction
            ' ObtenirPointPourTracageDroit derives.
            If tracageDroit AndAlso lst_ptsForme.Count > 0 Then

                Dim Angle = GetAngleDegrees_Droite(lst_ptsForme.Last.Coord_X,
                              lst_ptsForme.Last.Coord_Y,
                              pt.X,
                              pt.Y)
                NouveauPointContourEnCours = New cls_Point(ObtenirPointPourTracageDroit(Angle, lst_ptsForme(lst_ptsForme.Count - 1).Pt, pt))
            Else

                NouveauPointContourEnCours = New cls_Point(pt)

            End If

            ' This list is a different object from PointsContourEnCours; ValidatePerimetre relies
            ' on that to tell whether MesPts ends with a preview point.
            lst_ptsForme.Add(NouveauPointContourEnCours)
            ContourEnCours.MesPts = lst_ptsForme

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Commits the contour: registers it as a zone of the current perimeter, adds it to the current
    ''' layer, clears the drawing state so the next click starts a new contour, selects the layer's
    ''' last shape and releases the cursor clip.
    ''' </summary>
    Private Sub FermetureZonePerimetreEnCours()
        Try

            If PerimetreEnCours Is Nothing Or ContourEnCours Is Nothing Then Return

            ' With fewer than two points nothing is committed and the drawing state is left as it
            ' was.
            If ContourEnCours.MesPts.Count < 2 Then

                Return
            End If
            PerimetreEnCours.AjouterZone(ContourEnCours)
            AjoutForme(ContourEnCours, CalqueEnCours, True)

            ContourEnCours = Nothing
            PointsContourEnCours = Nothing
            NouveauPointContourEnCours = Nothing

            ' The layer's last shape is selected because ContourEnCours has just been set to
            ' Nothing.
            FormesSelectionnees.NouvelleSelection(New List(Of cls_Forme) From {CalqueEnCours.Formes.Last}, True)

            Cursor.Clip = Rectangle.Empty
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Escape steps back through perimeter drawing: with no contour started it leaves drawing mode,
    ''' with fewer than two committed vertices it discards the contour and frees the cursor,
    ''' otherwise it removes only the last vertex. Example: three vertices, one press leaves two, a
    ''' second leaves one, a third abandons the contour.
    ''' </summary>
    Private Sub EscapePerimetre()
        Try
            If PointsContourEnCours Is Nothing Then
                ModeDessinEnCours = ModeDessin.Null
            ElseIf PointsContourEnCours.Count < 2 Then
                ContourEnCours = Nothing
                PointsContourEnCours = Nothing
                NouveauPointContourEnCours = Nothing
                Cursor.Clip = Rectangle.Empty
            Else
                PointsContourEnCours.Remove(PointsContourEnCours.Last)
                ' Resetting MesPts to the committed list hides the removed vertex until the next
                ' mouse move rebuilds the preview.
                ContourEnCours.MesPts = PointsContourEnCours
            End If

            g_MonPictureEdit.Refresh()

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "EscapePerimetre")
        End Try
    End Sub
    ''' <summary>
    ''' Finishes the contour from outside the mouse handlers. When MesPts is the preview copy from
    ''' DrawingContour its last entry is the cursor point and is dropped first. The count test runs
    ''' before that removal, so two committed vertices plus the cursor point pass and a two-vertex
    ''' contour is committed. Unlike closing near the first vertex, this path does not set
    ''' ContourClos.
    ''' </summary>
    Public Sub ValidatePerimetre()
        Try
            If ContourEnCours Is Nothing Then Return
            If ContourEnCours.MesPts.Count > 2 Then
                If ContourEnCours.MesPts IsNot PointsContourEnCours Then ContourEnCours.MesPts.Remove(ContourEnCours.MesPts.Last)
                FermetureZonePerimetreEnCours()
            End If

            g_MonPictureEdit.Refresh()

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "ValidateSurface")
        End Try
    End Sub

    ''' <summary>
    ''' Toggles an opening on the side of the single selected contour at p_Hit: an opening found
    ''' there by GetOuverture is removed, otherwise NouvelleOuverture tries to build one and it is
    ''' added only if not Nothing. Measures are refreshed only when something changed, while the
    ''' modified flag, undo snapshot, view refresh, selection recalculation and property grid
    ''' refresh run after the check whatever its outcome.
    ''' </summary>
    Public Sub TransformerCoteEnOuverture()
        Try
            If FormesSelectionnees.Count = 1 Then
                ' Exact type comparison, so objects of a type derived from cls_Contour are not
                ' handled.
                If FormesSelectionnees.Formes.Item(0).GetType Is GetType(cls_Contour) Then
                    Dim Contour = DirectCast(FormesSelectionnees.Formes.Item(0), cls_Contour)
                    Dim CoteTrouve As cls_Ouverture = Contour.GetOuverture(p_Hit)

                    If CoteTrouve Is Nothing Then
                        CoteTrouve = Contour.NouvelleOuverture(p_Hit)
                        If CoteTrouve IsNot Nothing Then
                            Contour.AjouterOuverture(CoteTrouve)
                            GestionnaireMesures.RefreshMesures(True)
                        End If
                    Else
                        Contour.SupprimerOuverture(CoteTrouve)
                        GestionnaireMesures.RefreshMesures(True)
                    End If
                End If
            End If

            Affaire.Modifiee = True
            PrendreInstantannePlan(FormesSelectionnees.Formes.Item(0).Description & " : " & "Transformation d'un coté")
            g_MonPictureEdit.Refresh()

            FormesSelectionnees.CalculSelection()
            PropertyGridMesures.RefreshAllProperties()
        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "TransformerCoteEnOuverture")
        End Try
    End Sub

    ''' <summary>
    ''' Flips the single selected contour between closed and open, then records an undo snapshot
    ''' with the same label whichever way it was flipped.
    ''' </summary>
    Public Sub OuvertureContour()
        Try
            If FormesSelectionnees.Count = 1 Then
                If FormesSelectionnees.Formes.Item(0).GetType Is GetType(cls_Contour) Then

                    DirectCast(FormesSelectionnees.Formes.Item(0), cls_Contour).ContourClos = Not DirectCast(FormesSelectionnees.Formes.Item(0), cls_Contour).ContourClos
                    g_MonPictureEdit.Refresh()
                    GestionnaireMesures.RefreshMesures(True)
                End If
            End If

            Affaire.Modifiee = True
            PrendreInstantannePlan("Ouverture périmètre")
            g_MonPictureEdit.Refresh()

            FormesSelectionnees.CalculSelection()
            PropertyGridMesures.RefreshAllProperties()
        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "OuvertureContour")
        End Try

    End Sub

    ''' <summary>
    ''' Asks the single selected contour to insert a point at p_Hit and snapshots the plan with a
    ''' label built from the selected measure name and the shape description. Unlike the other
    ''' contour edits here, it neither marks the project modified nor refreshes the view.
    ''' </summary>
    Public Sub InsererPoint()
        Try
            If FormesSelectionnees.Count = 1 Then
                If FormesSelectionnees.Formes.Item(0).GetType Is GetType(cls_Contour) Then
                    Dim c = DirectCast(FormesSelectionnees.Formes.Item(0), cls_Contour)
                    c.InsererPoint(p_Hit)
                    PrendreInstantannePlan(FormesSelectionnees.MesureSelectionnee.Nom & " - " & FormesSelectionnees.Formes.Item(0).Description & " : Insertion point")
                End If
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "InsererPoint")
        End Try
    End Sub

#End Region

#Region "SEGMENT EN COURS"


    ''' <summary>
    ''' Mouse-down for a distance segment: only the first non-right click acts, creating a segment
    ''' anchored at the click on the current distance measure and selecting it. Clicks while a
    ''' segment exists are ignored here because FermetureSegment finishes it on mouse-up.
    ''' </summary>
    Private Sub DrawSegment(pt As Point, b As MouseButtons)
        Try

            If SegmentEnCours Is Nothing Then
                If b <> MouseButtons.Right Then
                    SegmentEnCours = New cls_Segment(pt, DistanceEnCours, PlanEnCours.Echelle)
                    FormesSelectionnees.NouvelleSelection(New List(Of cls_Forme) From {SegmentEnCours}, True)
                End If
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "DrawSegment")
        End Try
    End Sub

    ''' <summary>
    ''' Moves the segment's end to the cursor, snapped by the straight-tracing angle from the start
    ''' when requested, and writes the new end's document position through CoordViewerToDocument so
    ''' the end holds both viewer and document coordinates.
    ''' </summary>
    Private Sub DrawSegmentMoving(pnt As Point, tracageDroit As Boolean)
        Try
            If SegmentEnCours IsNot Nothing Then
                Cursor.Clip = g_MonPictureEdit.RectangleToScreen(g_MonPictureEdit.ClientRectangle)

                If tracageDroit Then
                    Dim Angle = GetAngleDegrees_Droite(SegmentEnCours.Start.Coord_X,
                                              SegmentEnCours.Start.Coord_Y,
                                              pnt.X,
                                              pnt.Y)

                    SegmentEnCours.Finish.Pt = ObtenirPointPourTracageDroit(Angle, SegmentEnCours.Start.Pt, pnt)
                Else
                    SegmentEnCours.Finish.Pt = pnt
                End If

                g_MonPictureEdit.CoordViewerToDocument(SegmentEnCours.Finish.Coord_X, SegmentEnCours.Finish.Coord_Y, SegmentEnCours.Finish.x_Position_Document, SegmentEnCours.Finish.y_Position_Document)
                g_MonPictureEdit.Refresh()
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "DrawSegmentMoving")
        End Try
    End Sub

    ''' <summary>
    ''' Mouse-up for distance mode. Without a segment, a right release that did not end a right-drag
    ''' opens the in-progress measure popup at the cursor. With a segment, releasing on the start
    ''' point or after a right-drag keeps it open, so click-move-click works as well as
    ''' press-drag-release. Otherwise the segment is committed to the distance measure and the
    ''' layer, the layer's last shape is selected and the cursor clip is released.
    ''' </summary>
    Private Sub FermetureSegment(sender As Object, e As MouseEventArgs)
        Try
            If SegmentEnCours Is Nothing Then
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    If IsCliqueDroitMoving Then Return
                    popup_Mesure_EnCours.ShowPopup(g_MonPictureEdit.PointToScreen(e.Location))
                End If
            Else
                'Si clic gauche, et si la souris a été déplacée
                If e.Location = SegmentEnCours.Start.Pt Or IsCliqueDroitMoving Then
                    Return
                End If
                DistanceEnCours.AjouterZone(SegmentEnCours)
                AjoutForme(SegmentEnCours, CalqueEnCours, True)
                SegmentEnCours = Nothing
                FormesSelectionnees.NouvelleSelection(New List(Of cls_Forme) From {CalqueEnCours.Formes.Last}, True)
                Cursor.Clip = Rectangle.Empty
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Escape with a segment in progress discards it and frees the cursor; a second Escape leaves
    ''' drawing mode.
    ''' </summary>
    Private Sub EscapeDistance()
        Try
            If SegmentEnCours Is Nothing Then
                ModeDessinEnCours = ModeDessin.Null
            Else
                SegmentEnCours = Nothing
                Cursor.Clip = Rectangle.Empty
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "EscapeDistance")
        End Try
    End Sub

#End Region

#Region "TAMPON"
    ''' <summary>
    ''' Places a stamp for the current counter at p in one click: it is registered with the counter,
    ''' selected and added to the current layer, with no in-progress state to clear.
    ''' </summary>
    Public Sub PoserTampon(p As Point)
        Try
            Dim newT As New cls_Tampon(p, CompteurEnCours)
            CompteurEnCours.AjouterZone(newT)
            FormesSelectionnees.NouvelleSelection(New List(Of cls_Forme) From {newT}, True)
            AjoutForme(newT, CalqueEnCours, True)
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "ECHELLE"
    ''' <summary>
    ''' First step of the scale measurement: the first non-right click records the start and creates
    ''' the scale segment as a zero-length line from that point to itself, which DrawEchelleMoving
    ''' then stretches. PointsPriseEchelle must exist here, since FermetureEchelle sets it to
    ''' Nothing.
    ''' </summary>
    Private Sub DrawEchelle(pt As Point, b As MouseButtons)
        Try
            If PointsPriseEchelle.Count = 0 Then
                If b <> MouseButtons.Right Then
                    PointsPriseEchelle.Add(pt)
                    PriseEchelle = New cls_Segment(pt, pt, 4, Color.LawnGreen, 250)
                    FormesSelectionnees.NouvelleSelection(New List(Of cls_Forme) From {PriseEchelle}, True)
                End If
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "DrawingEchelle")
        End Try
    End Sub

    ''' <summary>
    ''' Same preview logic as the distance segment, without the conversion to document coordinates.
    ''' </summary>
    Private Sub DrawEchelleMoving(pnt As Point, tracageDroit As Boolean)
        Try

            If PriseEchelle Is Nothing Then Return

            If tracageDroit Then
                Dim Angle = GetAngleDegrees_Droite(PriseEchelle.Start.Coord_X,
                                          PriseEchelle.Start.Coord_Y,
                                          pnt.X,
                                          pnt.Y)

                PriseEchelle.Finish.Pt = ObtenirPointPourTracageDroit(Angle, PriseEchelle.Start.Pt, pnt)
            Else
                PriseEchelle.Finish.Pt = pnt
            End If

            g_MonPictureEdit.Refresh()
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "DrawEchelleMoving")
        End Try
    End Sub

    ''' <summary>
    ''' Mouse-up for the scale: acts only when exactly one start point is recorded, the release is
    ''' away from it and it does not end a right-drag. The start and end of g_Echelle_InDrawing are
    ''' converted to document coordinates, so frm_Echelle receives a length in document units rather
    ''' than screen pixels, and the scale is applied only on OK. Cancelling still clears the scale
    ''' state and leaves drawing mode.
    ''' </summary>
    Private Sub FermetureEchelle(sender As Object, e As MouseEventArgs)
        ' pt1 and Y1 receive the start in document coordinates, x2 and y2 the end.
        Dim pt1, Y1, x2, y2 As Integer
        Try

            If PointsPriseEchelle Is Nothing Then Return
            If PointsPriseEchelle.Count <> 1 Then Return
            If e.Location = PointsPriseEchelle(0) Or IsCliqueDroitMoving Then
                Return
            End If

            g_MonPictureEdit.CoordViewerToDocument(g_Echelle_InDrawing.Start.Coord_X, g_Echelle_InDrawing.Start.Coord_Y, pt1, Y1)

            g_MonPictureEdit.CoordViewerToDocument(g_Echelle_InDrawing.Finish.Coord_X, g_Echelle_InDrawing.Finish.Coord_Y, x2, y2)
            Using f As New frm_Echelle(DistanceBetweenPoints(New Point(pt1, Y1), New Point(x2, y2)))
                If f.ShowDialog() = DialogResult.OK Then DefinirEchelle(f.Echelle)
            End Using

            PointsPriseEchelle = Nothing
            PriseEchelle = Nothing

            ModeDessinEnCours = ModeDessin.Null
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sets the scale from the loaded page's width, height and horizontal resolution instead of a
    ''' drawn line; it is applied only when the dialog returns OK.
    ''' </summary>
    Public Sub IndiquerEchelle()
        Try
            Using fe As New frm_Echelle_Bis(g_MonPictureEdit.PageWidth, g_MonPictureEdit.PageHeight)
                fe.Resolution = g_MonPictureEdit.HorizontalResolution
                If fe.ShowDialog() = DialogResult.OK Then DefinirEchelle(fe.Echelle)
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Gives the plan the scale validated in frm_Echelle or frm_Echelle_Bis.</summary>
    Private Sub DefinirEchelle(echelle As cls_Echelle)
        ' g_Echelle is read back from the plan after the assignment, so both hold what the plan
        ' stored; measures are then redisplayed and the scale-defined and modified flags set.
        PlanEnCours.Echelle = echelle
        g_Echelle = PlanEnCours.Echelle

        g_Fenetre_General.bt_group_echelle.ItemAppearance.Normal.BackColor = Color.FromName("0")
        AfficherMesures(True)

        EchelleDefinie = True
        Affaire.Modifiee = True
    End Sub
#End Region

#Region "SELECTION"

    ''' <summary>
    ''' Hit-tests a click against the current layer. On mouse-down, the handle points of shapes
    ''' already selected are tested first, so a handle can be grabbed even where another shape
    ''' overlaps it. AfficherMenu passes False to pick the target without starting a drag or a
    ''' rubber band.
    ''' </summary>
    Private Sub SelectionForme(sender As Object, e As MouseEventArgs, DoTheMouseDown As Boolean)
        Try
            If CalqueEnCours Is Nothing Then Return

            IsSelectingArea = False

            If DoTheMouseDown Then
                For Each f In FormesSelectionnees.Formes
                    ' Shapes whose parent measure is hidden cannot be hit.
                    If f.MesureParent IsNot Nothing AndAlso Not f.MesureParent.Visible Then Continue For
                    For Each p In f.PointsForme
                        If p.Contains(e.Location) Then
                            FormesSelectionnees.NouvelleSelection(New List(Of cls_Forme) From {f}, True)

                            ' The point is stored so OnMouseMoving forwards later moves to it.
                            PointSelectionne = p
                            f.OnMouseDown(sender, e)
                            PointSelectionne.OnMouseDown(sender, e)
                            Return
                        End If
                    Next
                Next
            End If

            Dim objectTrouve As Boolean = False
            ' Scanned from the last shape to the first, so the most recently added shape wins an
            ' overlap; for each shape, its handle points are tested before its body.
            For i As Integer = CalqueEnCours.Formes.Count - 1 To 0 Step -1
                'Cas ou la mesure associée à la forme n'est pas visible
                If CalqueEnCours.Formes(i).MesureParent IsNot Nothing AndAlso Not CalqueEnCours.Formes(i).MesureParent.Visible Then Continue For

                For Each p In CalqueEnCours.Formes(i).PointsForme
                    If p.Contains(e.Location) Then
                        If My.Computer.Keyboard.CtrlKeyDown Then
                            If FormesSelectionnees.Formes.Contains(CalqueEnCours.Formes(i)) Then
                                RetirerFormeFromSelection(CalqueEnCours.Formes(i))
                            Else
                                AjouterFormeToSelection(CalqueEnCours.Formes(i))
                            End If
                        Else
                            ' Without Ctrl, clicking a shape already in the selection keeps the
                            ' whole multiple selection so it can be dragged as a group.
                            If Not FormesSelectionnees.Formes.Contains(CalqueEnCours.Formes(i)) Then _
                    FormesSelectionnees.NouvelleSelection(New List(Of cls_Forme) From {CalqueEnCours.Formes(i)}, True)
                        End If
                        PointSelectionne = p
                        objectTrouve = True
                        Exit For
                    End If
                Next
                If objectTrouve Then Exit For

                If CalqueEnCours.Formes(i).Contains(e.Location) Then
                    If My.Computer.Keyboard.CtrlKeyDown Then


                        If FormesSelectionnees.Formes.Contains(CalqueEnCours.Formes(i)) Then
                            RetirerFormeFromSelection(CalqueEnCours.Formes(i))
                        Else
                            AjouterFormeToSelection(CalqueEnCours.Formes(i))

                        End If
                    Else
                        If Not FormesSelectionnees.Formes.Contains(CalqueEnCours.Formes(i)) Then _
                            FormesSelectionnees.NouvelleSelection(New List(Of cls_Forme) From {CalqueEnCours.Formes(i)}, True)
                    End If
                    objectTrouve = True

                    Exit For

                End If
            Next


            ' A miss clears the selection and, on mouse-down only, starts a rubber-band area from
            ' the click.
            If Not objectTrouve Then
                FormesSelectionnees.NouvelleSelection(Nothing, True)
                If DoTheMouseDown Then
                    IsSelectingArea = True
                    PointStartSelection = e.Location
                End If

            End If

            ' Every selected shape gets the mouse-down, not only the one hit, so a group moves
            ' together; the handle point gets it too when one is set.
            If DoTheMouseDown Then

                For Each f In FormesSelectionnees.Formes
                    f.OnMouseDown(sender, e)
                Next
                If PointSelectionne IsNot Nothing Then PointSelectionne.OnMouseDown(sender, e)
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "SelectionForme")
        End Try
    End Sub

    ''' <summary>
    ''' Moves reach the selected shapes only after the cursor has gone more than 10 pixels from
    ''' PointMove, so jitter during a click does not move them. Example: PointMove (50,50) and
    ''' cursor (56,58) give exactly 10, not enough; (57,58) gives about 10.6 and starts moving. Once
    ''' bln_DoMove is set, this method never clears it.
    ''' </summary>
    Private Sub OnMouseMoving(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)
        Try
            If IsSelectingArea Then
                CreerZoneSelection(e.Location)
            End If

            If Not bln_DoMove Then
                If DistanceBetweenPoints(e.Location, PointMove) > 10 Then
                    bln_DoMove = True
                End If
            End If

            If bln_DoMove Then
                For Each forme As cls_Forme In FormesSelectionnees.Formes
                    forme.OnMouseMove(sender, e)
                    ' Only an actual move marks the project modified and sets
                    ' bln_Prendre_Instantanne to request an undo snapshot.
                    If forme.IsMoving Then
                        Affaire.Modifiee = True
                        bln_Prendre_Instantanne = True
                    End If
                Next
            End If

            If PointSelectionne IsNot Nothing Then
                PointSelectionne.OnMouseMove(sender, e)
                If PointSelectionne.IsMoving Then
                    Affaire.Modifiee = True
                    bln_Prendre_Instantanne = True
                End If
            End If

            AssignCursor(e.Location)


        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEdition", "OnMouseMoving")
        End Try
    End Sub

    ''' <summary>
    ''' Normalises the rubber band so width and height are never negative whichever way the user
    ''' drags. Example: start (200,150), cursor (120,180): w is -80, so the left edge becomes 120
    ''' and w becomes 80; h is 30 and stays, giving Rectangle(120,150,80,30).
    ''' </summary>
    Private Sub CreerZoneSelection(p As Point)
        Try
            Dim w = p.X - PointStartSelection.X
            Dim h = p.Y - PointStartSelection.Y
            Dim p2 As New Point(PointStartSelection.X, PointStartSelection.Y)
            If w < 0 Then
                p2.X = p.X
                w = PointStartSelection.X - p.X
            End If
            If h < 0 Then
                p2.Y = p.Y
                h = PointStartSelection.Y - p.Y
            End If
            SelectionArea = New Rectangle(p2.X, p2.Y, w, h)

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEdition", "CreerZoneSelection")
        End Try
    End Sub

    ''' <summary>
    ''' Right-click menu: selects under the cursor without starting a drag, refreshes so the new
    ''' selection shows, then opens the empty-area menu when nothing is selected and the hit menu
    ''' otherwise.
    ''' </summary>
    Public Sub AfficherMenu(sender As Object, e As MouseEventArgs)
        Try
            If PlanEnCours Is Nothing Then Return

            SelectionForme(sender, e, False)
            g_MonPictureEdit.Refresh()
            If FormesSelectionnees.Count = 0 Then
                ShowVideMenu(e.Location)
            Else
                ShowHitMenu(e.Location, Nothing)
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "AfficherMenu")
        End Try
    End Sub

    ''' <summary>
    ''' Prepares the empty-area popup: fills the underlying layers for p, disables unselect-all
    ''' since nothing is selected, shows the current layer name, rebinds the layer grid and shows
    ''' undo and redo entries only when available, captioned with their labels.
    ''' </summary>
    Public Sub ShowVideMenu(p As Point)
        Try
            AjouterCalquesSousJacent(p)

            bt_UnselectAll.Enabled = False
            barEdit_calques.EditWidth = 150
            barEdit_calques.EditValue = CalqueEnCours.Nom
            ' Clearing DataSource first makes the grid rebind even when PlanEnCours.Calques is the
            ' same list as before.
            GridControl_PopUpCalques.DataSource = Nothing
            GridControl_PopUpCalques.DataSource = PlanEnCours.Calques


            If PlanEnCours.CanUndo Then
                bt_Undo.Visibility = BarItemVisibility.Always
                bt_Undo.Caption = "Annuler : " & PlanEnCours.LibelleUndo
            Else
                bt_Undo.Visibility = BarItemVisibility.Never
            End If

            If PlanEnCours.CanRedo Then
                bt_ReDo.Visibility = BarItemVisibility.Always
                bt_ReDo.Caption = "Rétablir : " & PlanEnCours.LibelleRedo
            Else
                bt_ReDo.Visibility = BarItemVisibility.Never
            End If

            popup_Vide.ShowPopup(g_MonPictureEdit.PointToScreen(p))

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "ShowVideMenu")
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Leaves deduction editing: drops the selected handle point and the global selected deduction,
    ''' returns to no drawing mode and redraws.
    ''' </summary>
    Public Sub EscapeEditDeduction()
        Try

            PointSelectionne = Nothing
            g_DeductionSelectionnee = Nothing
            ModeDessinEnCours = ModeDessin.Null
            g_MonPictureEdit.Refresh()

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "EscapeEditDeduction")
        End Try

    End Sub

End Class

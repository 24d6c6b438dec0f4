' Draws the sketch area's overlays (a loading notice, an empty-plan prompt, an empty plan-list
' prompt, the dashed selection box) and paints each layer of the current plan, with the
' in-progress temporary shapes drawn at the active layer. It also picks the cursor from the hover
' state and handles layer operations (activate, add, delete, rename, reorder, show or hide all),
' the plan thumbnail tile view, the measure lists and tree, and undo snapshots. These methods
' share PlanEnCours, CalqueEnCours, FormesSelectionnees, GestionnaireMesures, Affaire and the
' picture editor g_MonPictureEdit. A change to a plan is usually followed by setting
' Affaire.Modifiee, calling PrendreInstantannePlan and refreshing the editor so it repaints. Most
' methods catch their own exceptions and report them through MessageErreur.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Tile
Imports System.Drawing.Drawing2D

Partial Public Class ZoneEsquisse
    Inherits UserControl

#Region "Déclarations"

#End Region

#Region "Fonctions d'Affichage"
    ''' <summary>
    ''' Dessin qui s'affiche pendant un chargement de plan
    ''' </summary>
    ''' <param name="g"></param>
    ''' <remarks></remarks>
    Public Sub DrawChargementEnCours(g As Graphics)
        Try
            Using gp As New GraphicsPath
                Dim sf As New StringFormat With {
                            .Alignment = StringAlignment.Center,
                            .LineAlignment = StringAlignment.Center}

                ' Only the editor's width and height are used below; the anchor point ignores X
                ' and Y, so the text is placed in the coordinates of the Graphics passed in.
                Dim rect As New RectangleF(g_MonPictureEdit.Bounds.X, g_MonPictureEdit.Bounds.Y, g_MonPictureEdit.Bounds.Width, g_MonPictureEdit.Bounds.Height)
                ' The font only supplies a family and a style. The path text is sized by the em
                ' size of 20 passed to AddString, not by the 14 given here.
                Dim format As Font = New Font("Verdana", 14, FontStyle.Regular)

                ' With centred alignment, the anchor point is the centre of the text. In an
                ' 800x600 editor the anchor is (400, 120), which puts the message one fifth of the
                ' way down rather than in the middle.
                gp.AddString("Chargement de l'affaire en cours [ ... ]", format.FontFamily, format.Style, 20, New Point(rect.Width / 2, rect.Height / 5), sf)

                ' High-quality smoothing lets the filled glyph outlines render antialiased,
                ' because the text is drawn as a path fill rather than with DrawString.
                g.SmoothingMode = SmoothingMode.HighQuality
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

                ' Alpha 180 of 255 gives a partly transparent black, so the drawing underneath
                ' still shows faintly through the letters.
                Using br As New SolidBrush(Color.FromArgb(180, Color.Black))
                    g.FillPath(br, gp)
                End Using
                ' The font and the StringFormat are not in Using blocks, so they are disposed by
                ' hand here; on an exception they are left to the garbage collector.
                format.Dispose()
                sf.Dispose()
            End Using
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "DrawChargementEnCours", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Dessine les différentes formes du calque en cours
    ''' </summary>
    ''' <param name="g"></param>
    ''' <remarks></remarks>
    Public Sub DrawCalques(g As Graphics)
        ' Layers are painted in list order, so a layer later in PlanEnCours.Calques is drawn over
        ' the earlier ones.
        Try
            'On affiche les calques visibles du plan en cours
            If PlanEnCours IsNot Nothing AndAlso PlanEnCours.Calques IsNot Nothing Then

                'Formes du plan
                For Each g_calque As cls_Calque In PlanEnCours.Calques

                    'On trace les formes des éléments visibles du plan
                    If g_calque.Visible Then
                        ' Hidden layers are skipped for their own shapes, but the temporary shapes
                        ' below are still drawn when the active layer is hidden.
                        g_calque.Draw(g)
                    End If

                    'On trace les formes temporaires du calque actif
                    If g_calque.ActiveCalque Then

                        'Tracer le rectangle de selection multiple
                        If SelectionArea <> Nothing Then
                            ' The temporary shapes are drawn right after the active layer's own
                            ' shapes, so any layer later in the list paints over them.
                            DrawSelectionArea(g)
                        End If

                        If PolygoneEnCours IsNot Nothing Then
                            ' The third argument is the inverse of TracerRectangle, so the polygon
                            ' in progress is drawn with it True unless the user is drawing a
                            ' rectangle.
                            PolygoneEnCours.Draw(g, False, Not TracerRectangle)
                        End If

                        If ContourEnCours IsNot Nothing Then
                            ContourEnCours.Draw(g, False, True)
                        End If

                        If PriseEchelle IsNot Nothing Then
                            ' The scale measurement passes True and then False, while the contour
                            ' passes False and then True; these flags are passed through to each
                            ' shape's own Draw.
                            PriseEchelle.Draw(g, True, False)
                        End If

                        If SegmentEnCours IsNot Nothing Then
                            SegmentEnCours.Draw(g, False, False)
                        End If

                        If DeductionEnCours IsNot Nothing Then
                            DeductionEnCours.Draw(g, True, Nothing)
                        End If

                    End If
                Next
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "DrawCalques", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Dessine la zone de sélection en cours
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DrawSelectionArea(g As Graphics)
        Try

            ' Draws the current SelectionArea as a dashed outline with a faint fill; DrawCalques
            ' calls it only when that rectangle is set.
            Using gp As New GraphicsPath
                ' Dash lengths are in multiples of the pen width. With a 1-pixel pen this gives a
                ' repeating 5-on, 2-off, 7-on, 4-off pattern.
                Dim dash As Single() = {5.0F, 2.0F, 7.0F, 4.0F}

                Using pen As New Pen(Color.FromArgb(160, Color.Black), 1)
                    pen.DashPattern = dash

                    ' The path holds just the selection rectangle, so the outline and the fill use
                    ' exactly the same shape.
                    gp.AddRectangle(SelectionArea)
                    g.DrawPath(pen, gp)
                    ' The fill is drawn after the outline. At alpha 20 it lays a light wash over
                    ' both the area and the dashes without hiding anything underneath.
                    Using br As New SolidBrush(Color.FromArgb(20, Color.Black))
                        g.FillPath(br, gp)
                    End Using
                End Using
            End Using

        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "DrawSelectionArea", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Dessine lorsqu'aucun plan n'est sélectionné
    ''' </summary>
    ''' <param name="g"></param>
    ''' <remarks></remarks>
    Public Sub DrawEmptyPlans(g As Graphics)
        Try
            ' Same technique as the loading notice, but the prompt is anchored at half the height,
            ' so it sits at the centre of the editor.
            Using gp As New GraphicsPath
                Dim sf As New StringFormat With {
                            .Alignment = StringAlignment.Center,
                            .LineAlignment = StringAlignment.Center}

                Dim rect As New RectangleF(g_MonPictureEdit.Bounds.X, g_MonPictureEdit.Bounds.Y, g_MonPictureEdit.Bounds.Width, g_MonPictureEdit.Bounds.Height)
                Dim format As Font = New Font("Verdana", 14, FontStyle.Regular)

                ' For a 1000x500 editor the anchor is (500, 250), the middle of the area.
                gp.AddString("- Sélectionner un plan -", format.FontFamily, format.Style, 20, New Point(rect.Width / 2, rect.Height / 2), sf)

                g.SmoothingMode = SmoothingMode.HighQuality
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

                Using br As New SolidBrush(Color.FromArgb(180, Color.Black))
                    g.FillPath(br, gp)
                End Using
                format.Dispose()
                sf.Dispose()
            End Using
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "DrawEmptyPlans", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Sub appelée lorsqu'un élement de la fenêtre a été modifiée
    ''' (déplacer, zoom, déplacementGlobal...)
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub ChangementVue()
        ' Called after any view change such as a zoom or pan. Each object that caches
        ' view-dependent geometry recomputes it through ModifierSelonVue before the repaint uses
        ' it.
        Try
            If PlanEnCours IsNot Nothing Then
                ' Every layer is updated, hidden ones included, so a layer that becomes visible
                ' later already matches the current view.
                For Each m_calque As cls_Calque In PlanEnCours.Calques
                    m_calque.ModifierSelonVue()
                Next
            End If

            ' The temporary shapes live outside the layers, so they must be updated one by one as
            ' well, or they would be drawn at their old screen positions.
            If PriseEchelle IsNot Nothing Then
                PriseEchelle.ModifierSelonVue()
            End If

            If PolygoneEnCours IsNot Nothing Then
                PolygoneEnCours.ModifierSelonVue()
            End If

            If ContourEnCours IsNot Nothing Then
                ContourEnCours.ModifierSelonVue()
            End If

            If SegmentEnCours IsNot Nothing Then
                SegmentEnCours.ModifierSelonVue()
            End If

            If DeductionEnCours IsNot Nothing Then
                DeductionEnCours.ModifierSelonVue()
            End If

            If g_MonPictureEdit IsNot Nothing Then
                ' The repaint comes last so that painting sees the updated geometry.
                g_MonPictureEdit.Refresh()
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "ChangementVue", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Curseur Paint actif sur le PictureEdit
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AssignCursor(pt As Point)
        ' The checks run in priority order. Loading wins over everything, an area selection in
        ' progress comes next, and only then is the pointer tested against the selected shapes.
        Try
            If ChargementEnCours Then
                WorkSpaceCursor = Cursors.WaitCursor
                Exit Sub
            End If

            If IsSelectingArea Then
                WorkSpaceCursor = cls_Cursor_Creator.CreateCursor(Nothing, cls_Cursor_Creator.MesureCurseur.SelectionArea)
                Exit Sub
            End If

            ' Only shapes in the current selection are hit-tested, and for each shape its points
            ' are tested before its body. This way a point's handle takes over from the shape
            ' under it.
            For Each forme As cls_Forme In FormesSelectionnees.Formes
                For Each point As cls_Point In forme.PointsForme
                    If point.Contains(pt) Then
                        ' g_IsPointHovered records that the pointer is over a point handle. It is
                        ' left True only when the method exits here.
                        g_IsPointHovered = True
                        If point.IsMoving Then
                            ' A point being dragged shows a cross; a point that is only hovered
                            ' shows the move cursor.
                            WorkSpaceCursor = Cursors.Cross
                        Else
                            WorkSpaceCursor = Cursors.SizeAll
                        End If
                        Exit Sub
                    End If
                Next
                ' The flag is cleared after each shape whose points were all missed, so a handle
                ' from an earlier shape cannot leave it set.
                g_IsPointHovered = False
                If forme.Contains(pt) Then
                    ' This branch is the reverse of the one for points: a shape being moved shows
                    ' the move cursor, while a shape that is only hovered shows a hand.
                    If forme.IsMoving Then
                        WorkSpaceCursor = Cursors.SizeAll
                    Else
                        WorkSpaceCursor = Cursors.Hand
                    End If

                    Exit Sub
                End If
            Next

            g_IsPointHovered = False
            ' Nothing was hit, so the default cursor ClassicCursor is used.
            WorkSpaceCursor = ClassicCursor
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "AssignCursor", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

#End Region

#Region "Calques"
    ''' <summary>
    ''' Activer le calque sélectionné
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ActiverCalque(MonCalque As cls_Calque, selectionner As Boolean)
        ' The new layer is made active first, then the selection is reset. The selectionner
        ' argument is passed through to NouvelleSelection, and the measure manager is told the
        ' active layer changed before the repaint.
        Try
            PlanEnCours.SetCalqueActif(MonCalque)
            FormesSelectionnees.NouvelleSelection(Nothing, selectionner)
            GestionnaireMesures.ActiveCalqueChanged()

            'Rafraichissement
            g_MonPictureEdit.Refresh()

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "ActiverCalque", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Crée un nouveau calque
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AjouterCalque()
        Try
            'Dé-sélectionner toutes formes sélectionnées
            If PlanEnCours IsNot Nothing Then
                ' The selection is cleared before the layer is created, so shapes from the old
                ' active layer are no longer selected once the new one takes over.
                FormesSelectionnees.NouvelleSelection(Nothing, True)

                'Creation d'un nouveau calque
                PlanEnCours.NouveauCalque()
                ' The new layer is taken to be the last one in Calques and is made active at once.
                PlanEnCours.SetCalqueActif(PlanEnCours.Calques.Last)

                'Rafraichissement
                g_MonPictureEdit.Refresh()

                'Sauvegarde de l'état du plan, pour annulation ultérieure (CTRL + Z)
                Affaire.Modifiee = True
                ' The snapshot is taken after the change, so undo can bring back the state with
                ' the new layer.
                PrendreInstantannePlan("Ajout d'un calque")
            End If


        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "DockCalques_CustomButtonClick", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Supprimer un calque après sélection
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SupprimerCalque(c As cls_Calque)
        ' The user must confirm the deletion first; answering No leaves the plan, the tree and the
        ' modified flag as they were.
        Try
            If PlanEnCours IsNot Nothing Then
                If XtraMessageBox.Show(Me, "Souhaitez-vous supprimer le calque [ " & c.Nom & " ] ainsi que tous les tracés qu'il contient de manière définitive ?",
                                      "[ Supprimer le calque ]",
                                       MessageBoxButtons.YesNo,
                                       MessageBoxIcon.Exclamation) = DialogResult.Yes Then

                    'Effacer toutes les mesures liées au calque
                    If c Is CalqueEnCours Then
                        ' When the layer being deleted is the active one, the layer just before it
                        ' in the list is activated instead. For example, deleting the active layer
                        ' at index 3 activates the layer at index 2.
                        Dim calque_a_activer = PlanEnCours.Calques.IndexOf(c) - 1
                        If PlanEnCours.Calques(calque_a_activer) IsNot Nothing Then
                            PlanEnCours.SetCalqueActif(PlanEnCours.Calques(calque_a_activer))
                        Else
                            PlanEnCours.SetCalqueActif(PlanEnCours.Calques(0))
                        End If
                        ' The selection is cleared once the active layer has changed, so no shape
                        ' of the deleted layer stays selected.
                        FormesSelectionnees.NouvelleSelection(Nothing, True)
                    End If

                    ' Each shape's node is removed from the measure tree, then the layer's own
                    ' node. All of this is done while the layer is still part of the plan.
                    For Each f As cls_Forme In c.Formes
                        GestionnaireMesures.MonAbre.SupprimerNoeud(f)
                    Next

                    GestionnaireMesures.MonAbre.SupprimerCalque(c)

                    ' The layer is removed from the plan only after the tree has been cleaned. The
                    ' manager is then told the active layer changed, and the measures are
                    ' redisplayed.
                    PlanEnCours.SupprimerCalque(c)
                    GestionnaireMesures.ActiveCalqueChanged()
                    AfficherMesures()

                    'Sauvegarde de l'état du plan, pour annulation ultérieure (CTRL + Z)
                    Affaire.Modifiee = True
                    ' The snapshot is taken after the deletion, so undo can bring back the state
                    ' from before it.
                    PrendreInstantannePlan("Suppression d'un calque")
                End If
            End If
        Catch Ex As Exception
            MessageErreur(Ex.Message, "ZoneEsquisse", "SupprimerCalque", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Renommer un calque après sélection
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RenommerCalque(c As cls_Calque)
        Try
            If PlanEnCours IsNot Nothing Then
                ' The properties dialog gets both the plan and the layer. The measures are
                ' redisplayed and the affair is marked modified only when the dialog closes with
                ' OK.
                Using frm = New frm_Proprietes_Calque(PlanEnCours, c)
                    If frm.ShowDialog(g_Fenetre_General) = DialogResult.OK Then
                        AfficherMesures()
                        Affaire.Modifiee = True
                    End If
                End Using
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "RenommerCalque", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Remonter le calque actif d'un cran vers le haut
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub RemonterCalqueActif()
        Try
            If PlanEnCours IsNot Nothing Then
                ' Moving up means swapping the active layer with the one just before it in
                ' Calques. Since layers are painted in list order, this changes which layer is
                ' drawn on top.
                Dim position_calque = PlanEnCours.Calques.IndexOf(CalqueEnCours)
                ' Index 0 never moves, and the layer at index 1 cannot move up. The first layer
                ' therefore keeps its place, and the upward move never puts another layer into
                ' index 0.
                If position_calque = 0 Or position_calque = 1 Then : Exit Sub : End If

                ' The swap goes through a temporary: the previous layer is saved, the active layer
                ' is written in its place, then the saved layer takes the active layer's old
                ' index.
                Dim old_calque = PlanEnCours.Calques(position_calque - 1)
                PlanEnCours.Calques(position_calque - 1) = CalqueEnCours
                PlanEnCours.Calques(position_calque) = old_calque

                'RAfraichissement
                g_MonPictureEdit.Refresh()
                Affaire.Modifiee = True
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "RemonterCalqueActif", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Descendre le calque actif d'un cran vers le bas
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub DescendreCalqueActif()
        Try
            If PlanEnCours IsNot Nothing Then
                ' This mirrors the upward move by swapping with the next layer.
                Dim position_calque = PlanEnCours.Calques.IndexOf(CalqueEnCours)
                ' The move is refused when the active layer is the first one, which stays fixed,
                ' or the last one, which has nothing after it.
                If position_calque = 0 Or position_calque = PlanEnCours.Calques.IndexOf(PlanEnCours.Calques.Last) Then : Exit Sub : End If

                Dim old_calque = PlanEnCours.Calques(position_calque + 1)
                PlanEnCours.Calques(position_calque + 1) = CalqueEnCours
                PlanEnCours.Calques(position_calque) = old_calque

                'RAfraichissement
                g_MonPictureEdit.Refresh()
                Affaire.Modifiee = True
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "DescendreCalqueActif", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Rendre visible les calques invisibles du plan en cours
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub VisibleTousCalques()
        Try
            If PlanEnCours IsNot Nothing Then
                ' Every layer of the plan is made visible.
                For Each c As cls_Calque In PlanEnCours.Calques
                    c.Visible = True
                Next
            End If
            ' The measure tree is refreshed and the affair is marked modified even when no plan is
            ' loaded.
            GestionnaireMesures.RefreshMesures(True)
            g_MonPictureEdit.Refresh()
            Affaire.Modifiee = True
        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "VisibleTousCalques", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Rendre invisible les calques visible du plan en cours
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub InvisibleTousCalques()
        Try
            If PlanEnCours IsNot Nothing Then
                For Each c As cls_Calque In PlanEnCours.Calques
                    ' The active layer is kept visible, so hiding all layers never hides the layer
                    ' being edited.
                    If c IsNot CalqueEnCours Then
                        c.Visible = False
                    End If
                Next
            End If
            GestionnaireMesures.RefreshMesures(True)
            g_MonPictureEdit.Refresh()
            Affaire.Modifiee = True
        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "InvisibleTousCalques", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

#End Region

#Region "Plans"
    ''' <summary>
    ''' Afficher les plans dans "Plans_GridControl"
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AfficherPlans()
        Try
            ' The focused tile is set from the current plan's index in Affaire.Plans. This assumes
            ' the tile view lists its rows in the same order as that list.
            TileView_Plans.FocusedRowHandle = Affaire.Plans.IndexOf(PlanEnCours)
            TileView_Plans.RefreshData()

            'Redimensionner les tuiles
            TileView_Plans.LayoutChanged()
        Catch Ex As Exception
            MessageErreur(Ex.Message, "ZoneEsquisse", "AfficherPlans", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Affiche la tuile de chaque plan du projet
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub Plans_ItemCustomize(e As TileViewItemCustomizeEventArgs)
        Try
            ' Each tile's row is read back as a cls_Plan to find which plan it shows.
            Dim MonPlan = TryCast(TileView_Plans.GetRow(e.RowHandle), cls_Plan)
            ' Element 1 of the tile template holds the thumbnail, so the template needs at least
            ' two elements.
            e.Item.Elements(1).Image = MonPlan.ThumbPlan

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "Plans_ItemCustomize", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Annuler les menus affichés par DevExpress
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub Plans_MouseDown(e As MouseEventArgs)
        Try
            ' Only right-clicks are handled; other buttons pass through unchanged.
            If e.Button <> MouseButtons.Right Then : Exit Sub : End If
            ' Marking the DevExpress mouse event as handled stops the tile view from showing its
            ' own right-click menu.
            TryCast(e, DXMouseEventArgs).Handled = True

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "Plans_MouseDown", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Sélection d'un plan à la souris,
    ''' affichage du plan dans la ZoneEsquisse
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub Plans_ItemDoubleClick(e As TileViewItemClickEventArgs)
        Try
            Dim MonSplash As DevExpress.XtraSplashScreen.IOverlaySplashScreenHandle = Nothing

            ' The plan is read from the clicked tile's row handle.
            Dim manipulation As cls_Plan = TryCast(TileView_Plans.GetRow(e.Item.RowHandle), cls_Plan)

            ' Double-clicking the plan already on screen does nothing. Otherwise an overlay is
            ' shown while the plan is switched.
            If PlanEnCours IsNot manipulation Then
                MonSplash = ShowOverlayForm(Me)
                ' The new plan is assigned between showing and closing the overlay, so the overlay
                ' covers all the work done when PlanEnCours is set.
                PlanEnCours = manipulation
                CloseOverlayForm(MonSplash)
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "Plans_ItemDoubleClick", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Dessin qui s'affiche lorsqu'aucun plan n'est affiché dans le projet
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub DrawZonePlansVide(g As Graphics)
        Try
            Using gp As New GraphicsPath
                Dim sf As New StringFormat With {
                            .Alignment = StringAlignment.Center,
                            .LineAlignment = StringAlignment.Center}

                ' The prompt is centred on the plan grid's own size rather than on the editor's.
                Dim rect As New RectangleF(GridControl_PlansEsquisse.Bounds.X, GridControl_PlansEsquisse.Bounds.Y, GridControl_PlansEsquisse.Bounds.Width, GridControl_PlansEsquisse.Bounds.Height)
                Dim format As Font = New Font("Verdana", 14, FontStyle.Regular)

                ' An em size of 12 makes this prompt smaller than the 20 used by the editor
                ' notices, to suit the narrower plan list.
                gp.AddString("- Aucun plan -", format.FontFamily, format.Style, 12, New Point(rect.Width / 2, rect.Height / 2), sf)

                g.SmoothingMode = SmoothingMode.HighQuality
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

                Using br As New SolidBrush(Color.FromArgb(180, Color.Black))
                    g.FillPath(br, gp)
                End Using
                format.Dispose()
                sf.Dispose()
            End Using
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "DrawZonePlansVide", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

#End Region

#Region "Mesures"

    ''' <summary>
    ''' Modification d'une mesure dans le ProperyGrid
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PropertyGridMesures_CellValueChanged(sender As Object, e As DevExpress.XtraVerticalGrid.Events.CellValueChangedEventArgs) Handles PropertyGridMesures.CellValueChanged
        Try
            ' Any edit in the measure property grid marks the affair modified and repaints the
            ' editor, so the drawing shows the new value.
            Affaire.Modifiee = True
            g_MonPictureEdit.Refresh()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Ajouter une mesure dans la liste de l'affaire en cours
    ''' </summary>
    ''' <param name="m"></param>
    ''' <remarks></remarks>
    Public Sub AjoutMesure(m As cls_Mesure)
        Try
            ' The measure is added to the affair's list first, then the grids are rebound so the
            ' new entry appears in them.
            Affaire.Mesures.Add(m)
            RefreshSourcesMesures()
            Affaire.Modifiee = True
        Catch Ex As Exception
            MessageErreur(Ex.Message, "Zone Edition", "AjouterMesure", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Mise à jour des listes de mesure dans l'interface utilisateur
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RefreshSourcesMesures()
        Try
            ' Each of the four grids in the main window is rebound to its own list from the
            ' affair: surfaces, perimeters, distances and counters.
            g_Fenetre_General.GridControl_ListeSurfaces.DataSource = Affaire.Surfaces
            g_Fenetre_General.GridControl_ListePerimetres.DataSource = Affaire.Perimetres
            g_Fenetre_General.GridControl_ListeDistances.DataSource = Affaire.Distances
            g_Fenetre_General.GridControl_Liste_Compteurs.DataSource = Affaire.Compteurs
        Catch Ex As Exception
            MessageErreur(Ex.Message, "Zone Edition", "RefreshSourcesMesures", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Affichage du treeView des mesures
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AfficherMesures(Optional Remplir As Boolean = True)
        Try
            ' The Remplir flag, True by default, is passed straight to RefreshMesures.
            GestionnaireMesures.RefreshMesures(Remplir)
        Catch Ex As Exception
            MessageErreur(Ex.Message, "Zone Edition", "AfficherMesures", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Sélectionne une forme à partir du "GestionnaireMesures"
    ''' </summary>
    ''' <param name="forme"></param>
    ''' <remarks></remarks>
    Public Sub SelectionnerFormeDansArbre(forme As cls_Forme)
        Try
            ' The shape is focused in the measure tree, keeping the tree in step with a selection
            ' made in the drawing.
            GestionnaireMesures.FocusForme(forme)
        Catch Ex As Exception
            MessageErreur(Ex.Message, "ZoneEsquisse", "SelectionnerFormeDansArbre", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Sélectionne un calque à partir du "GestionnaireMesures"
    ''' </summary>
    ''' <param name="c"></param>
    ''' <remarks></remarks>
    Public Sub SelectionnerCalqueDansArbre(c As cls_Calque)
        Try
            ' The layer is focused in the measure tree through the manager.
            GestionnaireMesures.FocusCalque(c)
        Catch Ex As Exception
            MessageErreur(Ex.Message, "ZoneEsquisse", "SelectionnerCalqueDansArbre", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Sélectionne une mesure à partir du "GestionnaireMesures"
    ''' </summary>
    ''' <param name="mesure"></param>
    ''' <remarks></remarks>
    Public Sub SelectionnerMesureDansArbre(mesure As cls_Mesure, c As cls_Calque)
        Try
            ' The measure and its layer are both passed, so the manager can find the measure's
            ' node under that layer.
            GestionnaireMesures.FocusMesure(mesure, c)
        Catch Ex As Exception
            MessageErreur(Ex.Message, "ZoneEsquisse", "SelectionnerMesureDansArbre", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

#End Region

#Region "Calques"

    Private Sub bt_remonter_calque_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_remonter_calque.ItemClick
        ' After reordering, the layer popup grid and the measure tree are both reloaded so they
        ' list the layers in their new order.
        RemonterCalqueActif()
        GridView_PopUpCalques.RefreshData()
        GestionnaireMesures.RechargerArbre()
    End Sub

    Private Sub bt_descendre_calque_actif_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_descendre_calque_actif.ItemClick
        DescendreCalqueActif()
        GridView_PopUpCalques.RefreshData()
        GestionnaireMesures.RechargerArbre()
    End Sub

    Private Sub bt_afficher_tous_calques_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_afficher_tous_calques.ItemClick
        ' Only the popup grid is refreshed here, because VisibleTousCalques already refreshes the
        ' measure tree.
        VisibleTousCalques()
        GridView_PopUpCalques.RefreshData()
    End Sub

    Private Sub bt_masquer_tous_calques_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_masquer_tous_calques.ItemClick
        ' Only the popup grid is refreshed here, because InvisibleTousCalques already refreshes
        ' the measure tree.
        InvisibleTousCalques()
        GridView_PopUpCalques.RefreshData()
    End Sub

#End Region

#Region "Tests"
    Public Sub FaisonsDesTests()

    End Sub
#End Region

#Region "Do / Undo"

    ''' <summary>
    ''' Appel de la fonction "PrendreInstantanne" lors de la 
    ''' modification d'un plan pour historiser ses changements
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub PrendreInstantannePlan(libelle As String)
        Try
            ' The snapshot is recorded with a label for the action and the IDs of the selected
            ' shapes. The label shown for the undo action is then updated.
            PlanEnCours.Updated(libelle, FormesSelectionnees.IdPourEnvoi)
            ModifierLibelleActionDoUndo()

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "DessinsModifies", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Annuler un changement sur le plan
    ''' via l'utilisation de CTRL + Z
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UnDo()
        Try
            ' The current selection is cleared first. Then the selection returned by
            ' PlanEnCours.Undo is restored, so the shapes that were selected come back selected.
            FormesSelectionnees.NouvelleSelection(Nothing, True)
            FormesSelectionnees.NouvelleSelection(PlanEnCours.Undo(), True)
            ' The plan is handed to the measure manager again, so its tree is rebuilt from the
            ' restored state.
            GestionnaireMesures.SetPlan(PlanEnCours)
            ' ChangementVue recomputes the view geometry of the restored layers and temporary
            ' shapes. Without it, they could be drawn at outdated positions.
            ChangementVue()
            ModifierLibelleActionDoUndo()
            Affaire.Modifiee = True
            g_MonPictureEdit.Refresh()

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "UnDo", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

#End Region
End Class

' Builds a three-level drill-down over the loaded Affaire, grouped by measures, layers, plans or
' locations according to MonTri. GenererListePrincipale fills the main grid with one row per
' grouping key. Choosing a row calls ListerAnnexes, which records the key in SelectionPrincipale
' and fills tree_Annexe with per-plan or per-measure totals. Choosing an annex node calls
' ListerDetail, which fills tree_Details with layers and their shapes. The steps share the Source*
' lists and SelectionPrincipale, so they must run in that order. Both trees are flat lists of
' cls_Custom_Row linked by ID and ParentID, with ParentID -1 on each heading row.
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList.Nodes

Partial Public Class frm_Mesures_Affaire
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Sets the four grouping buttons so that only the one matching type is down. A value outside
    ''' the four cases leaves the buttons as they were but still refreshes. Any exception here is
    ''' caught and nothing is shown.
    ''' </summary>
    Public Sub GererTri(type As Tri)
        Try
            Select Case type
                Case Tri.Plans
                    bt_Plans.Down = True
                    bt_Mesures.Down = False
                    bt_calques.Down = False
                    bt_localisation.Down = False
                Case Tri.Mesures
                    bt_Plans.Down = False
                    bt_Mesures.Down = True
                    bt_calques.Down = False
                    bt_localisation.Down = False
                Case Tri.Calques
                    bt_Plans.Down = False
                    bt_Mesures.Down = False
                    bt_calques.Down = True
                    bt_localisation.Down = False
                Case Tri.Localisations
                    bt_Plans.Down = False
                    bt_Mesures.Down = False
                    bt_calques.Down = False
                    bt_localisation.Down = True
            End Select

            ' The panel is repainted first, then RefreshListe is called with True.
            PanelFill.Refresh()
            RefreshListe(True)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the main grid for the current MonTri. The four Source lists and both trees are
    ''' cleared first, so annex or detail rows from an earlier grouping cannot be read by
    ''' ListerDetail. The scale labels and PanelMesure stay hidden until a main row is chosen again.
    ''' </summary>
    Public Sub GenererListePrincipale()
        Try
            SourceCalques = Nothing
            SourceMesures = Nothing
            SourcePlans = Nothing
            SourceDescription = Nothing
            GridControlPrincipal.DataSource = Nothing
            tree_Annexe.DataSource = Nothing
            tree_Details.DataSource = Nothing
            lbl_echelle_detail.Visible = False
            lbl_echelle_annexe.Visible = False
            PanelMesure.Visible = False
            Dim texteInfo = "Groupé par : "
            Select Case MonTri
                Case Tri.Mesures
                    ListerMesures()
                    texteInfo += "Mesures"
                Case Tri.Calques
                    ListerCalques()
                    texteInfo += "Calques"
                Case Tri.Plans
                    ListerPlans()
                    texteInfo += "Plans"
                Case Tri.Localisations
                    ListerLocalisations()
                    ' The Localisations grouping shows the caption "Description", not
                    ' "Localisations".
                    texteInfo += "Description"
            End Select

            txt_info.Caption = texteInfo
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Mesures_Affaire", "GenererListePrincipale", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

#Region "Lister objets"

    ''' <summary>
    ''' Adds one row per measure in the order of Affaire.Mesures. Duplicate names are not filtered,
    ''' unlike in the other Lister methods.
    ''' </summary>
    Public Sub ListerMesures()
        Try
            SourceMesures = New List(Of cls_Custom_Row)
            Affaire.Mesures.ForEach(Sub(m As cls_Mesure)
                                        SourceMesures.Add(New cls_Custom_Row With {.Apercu = m.RepresentationMesure, .Libelle = m.Nom})
                                    End Sub)
            GridControlPrincipal.DataSource = SourceMesures
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Mesures_Affaire", "ListerMesures", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    Public Sub ListerCalques()
        Try
            SourceCalques = New List(Of cls_Custom_Row)
            Affaire.Plans.ForEach(Sub(p As cls_Plan)
                                      p.Calques.ForEach(Sub(c As cls_Calque)
                                                            ' Layers are deduplicated by name across all plans.
                                                            ' For example, two plans that each have a layer
                                                            ' named "Murs" give a single row, and
                                                            ' ListerAnnexesCalques later collects every plan
                                                            ' holding that name.
                                                            If Not SourceCalques.Any(Function(f) f.Libelle = c.Nom) Then
                                                                SourceCalques.Add(New cls_Custom_Row With {.Apercu = My.Resources.calque_100, .Libelle = c.Nom})
                                                            End If
                                                        End Sub)
                                  End Sub)
            GridControlPrincipal.DataSource = SourceCalques
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Mesures_Affaire", "ListerCalques", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    Public Sub ListerPlans()
        Try
            SourcePlans = New List(Of cls_Custom_Row)
            For Each p As cls_Plan In Affaire.Plans
                ' Plans that share a name produce one row. ListerAnnexesPlans and
                ' ListerDetailPlans then resolve that name to the first plan found.
                If Not SourcePlans.Any(Function(f) f.Libelle = p.Nom) Then
                    SourcePlans.Add(New cls_Custom_Row With {.Apercu = p.ThumbPlan, .Libelle = p.Nom})
                End If
            Next
            GridControlPrincipal.DataSource = SourcePlans
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Mesures_Affaire", "ListerPlans", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    Public Sub ListerLocalisations()
        Try
            SourceDescription = New List(Of cls_Custom_Row)
            Affaire.Plans.ForEach(Sub(p As cls_Plan)
                                      p.Calques.ForEach(Sub(c As cls_Calque)
                                                            c.Formes.ForEach(Sub(shape As cls_Forme)
                                                                                 ' Collects the distinct Localisation values of every
                                                                                 ' shape on every layer of every plan. Each candidate
                                                                                 ' is checked against the rows already added, so the
                                                                                 ' cost grows with the square of the number of
                                                                                 ' distinct values.
                                                                                 If Not SourceDescription.Any(Function(f) f.Libelle = shape.Localisation) Then
                                                                                     SourceDescription.Add(New cls_Custom_Row With {.Apercu = My.Resources.emplacement_64, .Libelle = shape.Localisation})
                                                                                 End If
                                                                             End Sub)
                                                        End Sub)
                                  End Sub)
            GridControlPrincipal.DataSource = SourceDescription
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Mesures_Affaire", "ListerDescriptions", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Handles a click on a main-grid row. The detail tree is cleared and the selected Libelle is
    ''' stored before RefreshListe(False) and the dispatch, because every ListerAnnexes method reads
    ''' SelectionPrincipale.
    ''' </summary>
    Public Sub ListerAnnexes(m_row As cls_Custom_Row)
        Try
            tree_Details.DataSource = Nothing
            SelectionPrincipale = m_row.Libelle
            RefreshListe(False)

            Select Case MonTri
                Case Tri.Mesures
                    ListerAnnexesMesures()
                Case Tri.Calques
                    ListerAnnexesCalques()
                Case Tri.Plans
                    ListerAnnexesPlans()
                Case Tri.Localisations
                    ListerAnnexesLocalisation()
            End Select

            ' The measure panel is shown once an annex list exists. The detail scale label stays
            ' hidden until a detail list is built.
            PanelMesure.Visible = True
            lbl_echelle_detail.Visible = False
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Mesures_Affaire", "ListerAnnexes", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the annex tree for one measure: a heading row for the measure, with one child row per
    ''' plan that holds shapes linked to it. It returns without changing the tree if no measure
    ''' matches SelectionPrincipale.
    ''' </summary>
    Public Sub ListerAnnexesMesures()
        Try
            Dim mesure = Affaire.MesureParNom(SelectionPrincipale)

            If mesure Is Nothing Then Exit Sub

            SourcePlans = New List(Of cls_Custom_Row)

            Dim index = 0
            ' The heading row takes the measure's own net perimeter and net surface rather than
            ' the sum of its shapes. Its quantity is filled in after the loop. In this list, each
            ' row's position equals its ID, starting at 0 for the heading.
            SourcePlans.Add(New cls_Custom_Row With {.Apercu = mesure.RepresentationMesure, .Libelle = mesure.Nom, .ID = index, .ParentID = -1, .Perimetre = CSng(mesure.PerimetreNetMesure), .Surface = mesure.SurfaceNetteMesure})
            index += 1

            Dim totalqt = 0
            For Each p In Affaire.Plans
                Dim perim As Single = 0F
                Dim surf As Single = 0F
                Dim qt = 0
                Dim justificatif = False

                p.Calques.ForEach(Sub(c As cls_Calque)
                                      ' Shapes match by reference to the measure object, not by
                                      ' name.
                                      For Each shape In c.Formes.FindAll(Function(f) f.MesureParent Is mesure)
                                          perim += shape.FormePerimetre
                                          surf += shape.FormeSurface
                                          qt += 1
                                          justificatif = True
                                      Next
                                  End Sub)

                ' Plans with no linked shape get no row. Their qt is 0, so skipping them does not
                ' change totalqt.
                If justificatif Then
                    SourcePlans.Add(New cls_Custom_Row With {.Apercu = p.ThumbPlan, .Libelle = p.Nom, .ID = index, .ParentID = 0, .Perimetre = perim, .Surface = surf, .Qt = qt})
                    index += 1
                End If
                totalqt += qt
            Next

            ' For example, plans A with 2 shapes, B with none and C with 3 give rows heading (ID
            ' 0), A (ID 1) and C (ID 2), and the heading's Qt becomes 5.
            SourcePlans(0).Qt = totalqt
            tree_Annexe.DataSource = SourcePlans
            tree_Annexe.ExpandAll()
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Mesures_Affaire", "ListerAnnexesMesures", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the annex tree for the selected plan: one child row per measure used on it, with
    ''' per-measure and overall totals.
    ''' </summary>
    Public Sub ListerAnnexesPlans()
        Try
            ' If several plans share the name, only the first one is used.
            Dim plan = Affaire.Plans.FirstOrDefault(Function(p) p.Nom = SelectionPrincipale)

            If plan Is Nothing Then Exit Sub

            SourceMesures = New List(Of cls_Custom_Row)

            Dim index = 1
            Dim perimetre_total As Single = 0
            Dim surface_total As Single = 0
            Dim qt_total = 0

            Dim mesureList = New List(Of cls_Mesure)
            plan.Calques.ForEach(Sub(c As cls_Calque)
                                     c.Formes.ForEach(Sub(shape As cls_Forme)
                                                          ' Distinct measures are collected by reference.
                                                          ' Shapes with no MesureParent are left out, so they
                                                          ' count in no row and in no total.
                                                          If shape.MesureParent IsNot Nothing AndAlso Not mesureList.Contains(shape.MesureParent) Then mesureList.Add(shape.MesureParent)
                                                      End Sub)
                                 End Sub)

            For Each mesure In mesureList
                Dim perimetre As Single = 0F
                Dim surface As Single = 0F
                Dim qt = 0
                plan.Calques.ForEach(Sub(c As cls_Calque)
                                         For Each shape In c.Formes.FindAll(Function(f) f.MesureParent Is mesure)
                                             perimetre += shape.FormePerimetre
                                             surface += shape.FormeSurface
                                             qt += 1
                                         Next
                                     End Sub)
                perimetre_total += perimetre
                surface_total += surface
                qt_total += qt
                ' Child IDs start at 1 because ID 0 is reserved for the plan heading, which is
                ' added after the loop.
                SourceMesures.Add(New cls_Custom_Row With {.Apercu = mesure.RepresentationMesure, .Libelle = mesure.Nom, .ID = index, .ParentID = 0, .Perimetre = perimetre, .Surface = surface, .Qt = qt})
                index += 1
            Next

            ' The heading row is appended last, so it sits at the end of the list even though its
            ' ID is 0. Its totals are the sums of the child rows.
            SourceMesures.Add(New cls_Custom_Row With {.Apercu = plan.ThumbPlan, .Libelle = plan.Nom, .ID = 0, .ParentID = -1, .Perimetre = perimetre_total, .Surface = surface_total, .Qt = qt_total})
            tree_Annexe.DataSource = SourceMesures
            ' The annex scale label is shown only when the plan has no Echelle.
            lbl_echelle_annexe.Visible = plan.Echelle Is Nothing
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Mesures_Affaire", "ListerAnnexesPlans", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the annex tree for a layer name: one child row per plan that has a layer with that
    ''' name, under a heading row for the layer.
    ''' </summary>
    Public Sub ListerAnnexesCalques()
        Try
            SourcePlans = New List(Of cls_Custom_Row)

            Dim index = 1
            Dim IDParent = 0
            Dim perimetre_total As Single = 0
            Dim surface_total As Single = 0
            Dim qt_total = 0
            For Each plan In Affaire.Plans.FindAll(Function(pl) pl.Calques.Any(Function(c) c.Nom = SelectionPrincipale))
                Dim perimetre As Single = 0
                Dim surface As Single = 0
                Dim qt = 0
                ' If a plan holds several layers with the selected name, only the first one found
                ' is counted.
                plan.Calques.FirstOrDefault(Function(c) c.Nom = SelectionPrincipale).Formes.ForEach(Sub(s)
                                                                                                         perimetre += s.FormePerimetre
                                                                                                         surface += s.FormeSurface
                                                                                                         qt += 1
                                                                                                     End Sub)
                perimetre_total += perimetre
                surface_total += surface
                qt_total += qt
                ' For example, plan P1 with 3 shapes on that layer and P2 with 1 give rows P1 (ID
                ' 1) and P2 (ID 2), then the heading (ID 0) with Qt 4.
                SourcePlans.Add(New cls_Custom_Row With {.Apercu = plan.ThumbPlan, .ID = index, .Libelle = plan.Nom, .ParentID = IDParent, .Perimetre = perimetre, .Surface = surface, .Qt = qt})
                index += 1
            Next

            SourcePlans.Add(New cls_Custom_Row With {.Apercu = My.Resources.calque_48, .ID = IDParent, .ParentID = -1, .Libelle = SelectionPrincipale, .Perimetre = perimetre_total, .Surface = surface_total, .Qt = qt_total})
            tree_Annexe.DataSource = SourcePlans
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Mesures_Affaire", "ListerAnnexesCalques", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the annex tree for a location: one child row per plan that has matching shapes,
    ''' summed across all of its layers.
    ''' </summary>
    Public Sub ListerAnnexesLocalisation()
        Try
            SourcePlans = New List(Of cls_Custom_Row)

            Dim index = 1
            Dim perimetre_total As Single = 0
            Dim surface_total As Single = 0
            Dim qt_total = 0
            For Each plan In Affaire.Plans
                ' This pre-check keeps plans with no matching shape out of the list, so no empty
                ' child row is created.
                If plan.Calques.Any(Function(c) c.Formes.Any(Function(sh) sh.Localisation = SelectionPrincipale)) Then
                    Dim perimetre As Single = 0
                    Dim surface As Single = 0
                    Dim qt = 0

                    For Each c In plan.Calques
                        For Each forme In c.Formes.FindAll(Function(s) s.Localisation = SelectionPrincipale)
                            perimetre += forme.FormePerimetre
                            surface += forme.FormeSurface
                            qt += 1
                        Next
                    Next
                    perimetre_total += perimetre
                    surface_total += surface
                    qt_total += qt

                    SourcePlans.Add(New cls_Custom_Row With {.Apercu = plan.ThumbPlan, .ID = index, .ParentID = 0, .Libelle = plan.Nom, .Perimetre = perimetre, .Surface = surface, .Qt = qt})
                    index += 1
                End If
            Next

            ' As in the other annex lists, the heading row with ID 0 is appended last and carries
            ' the overall totals.
            SourcePlans.Add(New cls_Custom_Row With {.Apercu = My.Resources.lieu_48, .ID = 0, .ParentID = -1, .Libelle = SelectionPrincipale, .Perimetre = perimetre_total, .Surface = surface_total, .Qt = qt_total})
            tree_Annexe.DataSource = SourcePlans
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Mesures_Affaire", "ListerAnnexesDescription", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Handles a click on an annex node. id is used as a position in the list built by the last
    ''' ListerAnnexes call. In Plans mode that list is SourceMesures and the Libelle passed on is a
    ''' measure name. In the other modes it is SourcePlans and the Libelle is a plan name.
    ''' </summary>
    Public Sub ListerDetail(id As Integer)
        Try
            Select Case MonTri
                Case Tri.Mesures
                    ListerDetailMesures(SourcePlans(id).Libelle)
                Case Tri.Calques
                    ListerDetailsCalques(SourcePlans(id).Libelle)
                Case Tri.Plans
                    ListerDetailPlans(SourceMesures(id).Libelle)
                Case Tri.Localisations
                    ListerDetailLocalisation(SourcePlans(id).Libelle)
            End Select
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Mesures_Affaire", "ListerDetail", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the detail tree for one plan in Mesures mode: one heading row per layer with matching
    ''' shapes, and one row per matching shape. It returns without changing the tree if no plan has
    ''' that name.
    ''' </summary>
    Public Sub ListerDetailMesures(nomPlan As String)
        Try
            Dim plan = Affaire.Plans.FirstOrDefault(Function(p) p.Nom = nomPlan)

            If plan Is Nothing Then Exit Sub

            SourceCalques = New List(Of cls_Custom_Row)

            Dim index = 0
            ' Shapes are matched by comparing MesureID with SelectionPrincipale, which holds the
            ' measure name chosen in the main grid.
            For Each calque In plan.Calques.FindAll(Function(c) c.Formes.Any(Function(sh) sh.MesureID = SelectionPrincipale))
                Dim perimetre As Single = 0F
                Dim surface As Single = 0F
                Dim qt = 0
                ' The layer's ID is reserved before its shapes are numbered. For example, layer L1
                ' with two shapes gets ID 0 and its shapes IDs 1 and 2, and the next layer starts
                ' at ID 3.
                Dim indexParent = index
                index += 1
                For Each Shape In calque.Formes.FindAll(Function(sh) sh.MesureID = SelectionPrincipale)
                    perimetre += Shape.FormePerimetre
                    surface += Shape.FormeSurface
                    qt += 1
                    ' Each shape row carries its FormeID in ID_Selection and a blank 5×5 bitmap as
                    ' its preview. Its Qt is not set.
                    SourceCalques.Add(New cls_Custom_Row With {.Apercu = New Bitmap(5, 5), .Libelle = Shape.Description, .ID = index, .ParentID = indexParent, .Perimetre = Shape.FormePerimetre, .Surface = Shape.FormeSurface, .ID_Selection = Shape.FormeID})
                    index += 1
                Next
                ' The layer row is added after its shapes, with the totals summed over them.
                SourceCalques.Add(New cls_Custom_Row With {.Apercu = My.Resources.calque_32, .Libelle = calque.Nom, .ID = indexParent, .ParentID = -1, .Perimetre = perimetre, .Surface = surface, .Qt = qt})
            Next

            lbl_echelle_detail.Visible = plan.Echelle Is Nothing
            tree_Details.DataSource = SourceCalques
            ' The detail scale label is shown only when the plan has no Echelle. The tree starts
            ' collapsed, so only the layer rows are visible.
            tree_Details.CollapseAll()
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Mesures_Affaire", "ListerDetailMesures", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the detail tree for Plans mode: layers and shapes on the plan chosen in the main grid
    ''' that belong to the measure chosen in the annex tree. It returns without changing the tree if
    ''' either lookup fails.
    ''' </summary>
    Public Sub ListerDetailPlans(nomMesure As String)
        Try
            Dim plan = Affaire.Plans.FirstOrDefault(Function(p) p.Nom = SelectionPrincipale)

            If plan Is Nothing Then Exit Sub

            Dim mesure = Affaire.Mesures.FirstOrDefault(Function(m) m.Nom = nomMesure)
            If mesure Is Nothing Then Exit Sub

            SourceCalques = New List(Of cls_Custom_Row)

            Dim index = 0
            For Each calque In plan.Calques
                ' Shapes are matched by reference to the measure object, as in ListerAnnexesPlans,
                ' so the detail rows line up with that annex row's totals.
                If calque.Formes.Any(Function(sh) sh.MesureParent Is mesure) Then
                    Dim perimetre As Single = 0F
                    Dim surface As Single = 0F
                    Dim qt = 0
                    Dim indexParent = index
                    index += 1
                    For Each Shape In calque.Formes.FindAll(Function(sh) sh.MesureParent Is mesure)
                        perimetre += Shape.FormePerimetre
                        surface += Shape.FormeSurface
                        qt += 1
                        ' Shape rows use the same ID numbering as ListerDetailMesures, a blank
                        ' 10×10 preview and FormeID in ID_Selection.
                        SourceCalques.Add(New cls_Custom_Row With {.Apercu = New Bitmap(10, 10), .Libelle = Shape.Description, .ID = index, .ParentID = indexParent, .Surface = Shape.FormeSurface, .Perimetre = Shape.FormePerimetre, .ID_Selection = Shape.FormeID})
                        index += 1
                    Next
                    SourceCalques.Add(New cls_Custom_Row With {.Apercu = My.Resources.calque_32, .Libelle = calque.Nom, .ID = indexParent, .ParentID = -1, .Perimetre = perimetre, .Surface = surface, .Qt = qt})
                End If
            Next

            ' Unlike ListerDetailMesures, this does not update the detail scale label or collapse
            ' the tree.
            tree_Details.DataSource = SourceCalques
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Mesures_Affaire", "ListerDetailPlans", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

#End Region

End Class

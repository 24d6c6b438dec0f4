' Fills the form's tree lists from the Affaire object model and handles the actions taken on them.
' RefreshListe rebuilds the main list tree_Liste, picking one of four builders from MonTri: by
' measure, by plan, or through PeuplerListeGroupes by layer name or by location. The detail list
' tree_Details shows one layer's or one location's shapes grouped by measure. Every builder writes
' a flat List(Of cls_Custom_Row), where ID and ParentID link the rows into a tree and ParentID -1
' marks a root, then binds that list as DataSource. SelectionPrincipale, GenererAffaireComplete
' and the SourceListe, SourceDescription and SourceCalques fields are state read by several
' methods, and double-clicking a shape row stores its shape ID in ResulatSelection and closes the
' form.
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports System.Runtime.InteropServices
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports System.ComponentModel

Partial Public Class frm_Mesures_Affaire
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Panel Détails Liste"
    ''' <summary>
    ''' Shared by every instance of the form and by every shape row, so no row or view may dispose
    ''' it.
    ''' </summary>
    Private Shared ReadOnly ApercuVide As New Bitmap(10, 10)

    ''' <summary>
    ''' Fills tree_Details with the shapes of the layer named SelectionPrincipale in the plan named
    ''' nomPlan, one root row per measure with its shapes as children. An unknown plan or layer
    ''' returns before anything is changed, so the previously bound list stays on screen.
    ''' </summary>
    Public Sub ListerDetailsCalques(ByVal nomPlan As String)
        Try
            ' Récupération du plan
            Dim plan As cls_Plan = Affaire.Plans.FirstOrDefault(Function(p) p.Nom = nomPlan)
            If plan Is Nothing Then Exit Sub
            Dim calque As cls_Calque = plan.Calques.FirstOrDefault(Function(c) c.Nom = SelectionPrincipale)
            If calque Is Nothing Then
                Exit Sub
            End If

            lbl_echelle_detail.Visible = (plan.Echelle Is Nothing)

            Me.SourceDescription = New List(Of cls_Custom_Row)
            ' IDs start at 1 here, whereas the location view starts at 0; they only need to be
            ' unique within one list.
            Dim idIncrement As Integer = 1
            Dim listeMesures As New List(Of cls_Mesure)

            ' Collects the layer's measures without duplicates, in the order their first shape
            ' appears, which fixes the order of the root rows.
            calque.Formes.ForEach(Sub(sh) If Not listeMesures.Contains(sh.MesureParent) Then listeMesures.Add(sh.MesureParent))

            For Each m In listeMesures
                ' The measure's ID is reserved before its shapes are numbered, yet its row is
                ' added after them. Example: measure A with two shapes and B with one give A=1,
                ' shapes 2 and 3, B=4, shape 5, stored in the list in the order 2, 3, A, 5, B.
                Dim idMesure = idIncrement
                idIncrement += 1
                Dim tot_p As Single = 0
                Dim tot_s As Single = 0
                Dim totQt As Integer = 0
                ' Shapes are matched by reference to the measure object, not by name. Totals here
                ' are summed from unrounded values, unlike in the main list.
                For Each f In calque.Formes.FindAll(Function(s) s.MesureParent Is m)
                    tot_p += f.FormePerimetre
                    tot_s += f.FormeSurface
                    totQt += 1
                    ' Shape rows share one empty 10x10 bitmap. Only measure rows carry
                    ' the measure's preview.
                    Me.SourceDescription.Add(New cls_Custom_Row With {
                                             .Apercu = ApercuVide,
                                             .ID = idIncrement,
                                             .ParentID = idMesure,
                                             .Libelle = f.Description,
                                             .Perimetre = f.FormePerimetre,
                                             .Surface = f.FormeSurface,
                                             .ID_Selection = f.FormeID})

                    idIncrement += 1
                Next
                ' Qt is set only on the measure row, as the number of its shapes; shape rows leave
                ' it at its default.
                Me.SourceDescription.Add(New cls_Custom_Row With {
                                         .Apercu = m.Apercu,
                                         .ID = idMesure,
                                         .Libelle = m.Nom,
                                         .ParentID = -1,
                                         .Perimetre = tot_p,
                                         .Surface = tot_s,
                                         .Qt = totQt})
            Next
            ' Binding the new list replaces whatever the location view or an earlier call had
            ' shown in the same tree.
            tree_Details.DataSource = Me.SourceDescription

        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Mesures_Affaire", "ListerDetailsCalques", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same tree as ListerDetailsCalques, but from the shapes of every layer of the plan
    ''' whose Localisation equals SelectionPrincipale. The result is kept in SourceCalques instead
    ''' of SourceDescription.
    ''' </summary>
    Public Sub ListerDetailLocalisation(ByVal nomPlan As String)
        Try
            ' Récupération du plan
            Dim plan As cls_Plan = Affaire.Plans.FirstOrDefault(Function(p) p.Nom = nomPlan)
            If plan Is Nothing Then Exit Sub
            lbl_echelle_detail.Visible = (plan.Echelle Is Nothing)

            Me.SourceCalques = New List(Of cls_Custom_Row)
            ' Numbering starts at 0 here, with the same reserve-then-append pattern as the layer
            ' view.
            Dim idIncrement As Integer = 0
            Dim listeMesures As New List(Of cls_Mesure)

            ' Each measure of the plan's shapes at the selected location gets a group, in the order first seen.
            plan.Calques.ForEach(Sub(c) c.Formes.ForEach(Sub(sh) If sh.Localisation = SelectionPrincipale AndAlso Not listeMesures.Contains(sh.MesureParent) Then listeMesures.Add(sh.MesureParent)))

            For Each m In listeMesures
                Dim idMesure = idIncrement
                idIncrement += 1
                Dim tot_p As Single = 0
                Dim tot_s As Single = 0
                Dim totQt As Integer = 0
                ' Shapes of one measure are gathered layer by layer, so children appear in layer
                ' order and then in each layer's shape order.
                For Each c In plan.Calques
                    For Each f In c.Formes.FindAll(Function(s) s.MesureParent Is m AndAlso s.Localisation = SelectionPrincipale)
                        tot_p += f.FormePerimetre
                        tot_s += f.FormeSurface
                        totQt += 1
                        Me.SourceCalques.Add(New cls_Custom_Row With {
                                             .Apercu = ApercuVide,
                                             .Libelle = f.Description,
                                             .ID = idIncrement,
                                             .ParentID = idMesure,
                                             .Perimetre = f.FormePerimetre,
                                             .Surface = f.FormeSurface,
                                             .ID_Selection = f.FormeID})
                        idIncrement += 1
                    Next
                Next
                Me.SourceCalques.Add(New cls_Custom_Row With {
                                     .Apercu = m.Apercu,
                                     .ID = idMesure,
                                     .ParentID = -1,
                                     .Libelle = m.Nom,
                                     .Perimetre = tot_p,
                                     .Surface = tot_s,
                                     .Qt = totQt})
            Next
            tree_Details.DataSource = Me.SourceCalques

        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Mesures_Affaire", "ListerDetailDescription", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

#End Region

#Region "Menu Details"
    Public Sub DoMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs, m_Arbre As TreeList)
        Try
            Dim hInfo As TreeListHitInfo = m_Arbre.CalcHitInfo(e.Location)
            If m_Arbre.Selection.Count = 1 AndAlso hInfo.Node IsNot Nothing Then

                If hInfo.InRow Then
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Export MultiDoc"

    ''' <summary>
    ''' Sends one quantity to Multidoc for the current affair. The kind of the sent item is always
    ''' Mesure; the type argument only chooses the unit.
    ''' </summary>
    Public Sub ExportMultidoc(ByVal qt As String, ByVal libl As String, ByVal type As TypeEnvoi)
        Try
            Dim envoi As New cls_Envoi
            envoi.Type = cls_Envoi.TypeEnvoi.Mesure
            envoi.NomAffaire = Me.Affaire.NomAffaire
            envoi.PathAffaire = Me.Affaire.PathSauvegarde
            envoi.Libelles = libl
            ' qt is passed on as text, exactly as the caller formatted it, and is also what the
            ' tooltip shows.
            envoi.Valeur = qt
            ' Surface gives the unit "M2"; every other TypeEnvoi value gives "M".
            If type = TypeEnvoi.Surface Then
                envoi.Unite = "M2"
            Else
                envoi.Unite = "M"
            End If
            ' The tooltip is shown only if sending returns without error. Any exception ends the
            ' call with an error message.
            envoi.EnvoyerVersMultidoc()
            ShowToolTipMultidoc(qt)
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Mesures_Affaire", "ExportMultidoc", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
#End Region

#Region "Copier les données"
    ''' <summary>
    ''' The tooltip shows the text returned by CopierQuantites rather than qt itself.
    ''' </summary>
    Sub CopierDonnees(ByVal qt As String)
        Try
            ShowToolTipCopy(CopierQuantites(qt))
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Mesures_Affaire", "CopierDonnees", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

#End Region

#Region "ToolTip général"
    ''' <summary>
    ''' ToolTipGeneral is shared with ShowToolTipCopy, so the title is set on each call before
    ''' showing.
    ''' </summary>
    Sub ShowToolTipMultidoc(ByVal txt As String)
        Try
            ToolTipGeneral.ToolTipTitle = "Envoi Multidoc"
            ' The screen cursor position is converted to this form's client coordinates, since
            ' Show places the tip relative to the window it is given; 750 is the display time in
            ' milliseconds.
            ToolTipGeneral.Show("Valeur : " & txt, Me, MyBase.PointToClient(Control.MousePosition), 750)
        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "ShowToolTipMultidoc", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    Sub ShowToolTipCopy(ByVal txt As String)
        Try
            ToolTipGeneral.ToolTipTitle = "Copie"
            ' Same placement and duration as the Multidoc tooltip, with only the title changed.
            ToolTipGeneral.Show("Valeur : " & txt, Me, MyBase.PointToClient(Control.MousePosition), 750)
        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "ShowToolTip", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
#End Region


#Region "selection dans la liste détail"
    ''' <summary>
    ''' Handles a double-click on tree_Details by hit-testing the current cursor position, since
    ''' plain EventArgs carry no location.
    ''' </summary>
    Public Sub DoDoubleClick(sender As Object, e As EventArgs)
        Try
            Dim hInfo As TreeListHitInfo = tree_Details.CalcHitInfo(tree_Details.PointToClient(Control.MousePosition))
            ' Acts only when exactly one node is selected and the cursor is over a node row.
            If tree_Details.Selection.Count = 1 AndAlso hInfo.Node IsNot Nothing Then

                If hInfo.InRow Then
                    ' The node's Id is used as the row's index in the bound list, not as
                    ' cls_Custom_Row.ID. The cast fits both SourceDescription and SourceCalques,
                    ' since both are List(Of cls_Custom_Row).
                    Dim row As cls_Custom_Row = TryCast(tree_Details.DataSource, List(Of cls_Custom_Row))(hInfo.Node.Id)
                    ' Measure rows leave ID_Selection at its default, so only shape rows pass; the
                    ' form then closes with the chosen shape in ResulatSelection.
                    If row.ID_Selection <> Nothing Then
                        Me.ResulatSelection = row.ID_Selection
                        Me.Close()
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region


#Region "Refresh Liste"
    ''' <summary>
    ''' Rebuilds tree_Liste in the view chosen by MonTri; any other value leaves the list as it is.
    ''' triChanged tells the builders the view has just changed, which forces a rebuild and skips
    ''' refocusing the selection.
    ''' </summary>
    Sub RefreshListe(Optional ByVal triChanged As Boolean = False)
        Try
            Select Case MonTri
                Case Tri.Mesures : PeuplerListeMesures(triChanged)
                Case Tri.Plans : PeuplerListePlans(triChanged)
                Case Tri.Localisations : PeuplerListeLocalisations(triChanged)
                Case Tri.Calques : PeuplerListeCalques(triChanged)
            End Select
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_mesures_Affaire", "RefreshListe", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the measure view: each measure is a root, with a child row per plan holding its
    ''' shapes and the shapes under their plan.
    ''' </summary>
    Sub PeuplerListeMesures(ByVal triChanged As Boolean)
        Try
            Dim listeMesures As New List(Of cls_Mesure)
            Dim area_principale As Boolean = True
            If GenererAffaireComplete Then
                If Not triChanged Then
                    ' When the whole affair is shown and the view is unchanged, a list already
                    ' holding more than one root is kept as it is, and only the focusing step
                    ' below runs. SourceListe must already be set here, because FindAll is called
                    ' on it.
                    If Me.SourceListe.FindAll(Function(cr) cr.ParentID = -1).Count > 1 Then
                        area_principale = False
                        GoTo Suite
                    End If
                End If
                Me.SourceListe = New List(Of cls_Custom_Row)
                listeMesures = Affaire.Mesures
            Else
                ' Otherwise only the selected measure is listed. In VB a Nothing string equals "",
                ' so a missing selection, like an empty one or an unknown name, gives an empty
                ' tree.
                Me.SourceListe = New List(Of cls_Custom_Row)
                If SelectionPrincipale <> "" Then
                    Dim m As cls_Mesure = Affaire.Mesures.FirstOrDefault(Function(x) x.Nom = SelectionPrincipale)
                    If m IsNot Nothing Then
                        listeMesures.Add(m)
                    End If
                End If
            End If
Suite:

            If area_principale Then
                ' IDs start at 0. Each parent ID is taken before its children are numbered, but
                ' the parent row is appended after them, so list order and IDs differ.
                Dim idIncrement As Integer = 0
                For Each _mesure In listeMesures
                    Dim idMesure = idIncrement
                    idIncrement += 1
                    Dim tot_s As Single = 0
                    Dim tot_p As Single = 0
                    Dim totalQt As Integer = 0
                    For Each p As cls_Plan In Affaire.Plans
                        ' A plan appears under a measure only when one of its layers holds a
                        ' shape of that measure.
                        If p.Calques.Any(Function(c) c.Formes.Any(Function(sh) sh.MesureParent Is _mesure)) Then
                            Dim idPlan = idIncrement
                            idIncrement += 1
                            Dim totSPlan As Single = 0
                            Dim totPPlan As Single = 0
                            Dim qtPlan As Integer = 0
                            ' Only layers holding a shape of the measure are walked, so shapes
                            ' appear in layer order.
                            For Each calc In p.Calques.FindAll(Function(c) c.Formes.Any(Function(sh) sh.MesureParent Is _mesure))
                                For Each shape In calc.Formes.FindAll(Function(sh) sh.MesureParent Is _mesure)
                                    ' Values are rounded to g_Options.Calcul.Precision decimals
                                    ' before summing, so a plan total equals the sum of its shown
                                    ' children. With precision 2, two shapes of 1.004 show 1.00
                                    ' each and total 2.00, not 2.01. Math.Round accepts only 0 to
                                    ' 15 digits; any other value throws, and the list is then not
                                    ' rebound.
                                    Dim surface As Single = Math.Round(shape.FormeSurface, g_Options.Calcul.Precision)
                                    Dim perimetre As Single = Math.Round(shape.FormePerimetre, g_Options.Calcul.Precision)
                                    Me.SourceListe.Add(New cls_Custom_Row With {
                                                       .Libelle = shape.Description,
                                                       .Localisation = shape.Localisation,
                                                       .ID = idIncrement,
                                                       .ID_Selection = shape.FormeID,
                                                       .ParentID = idPlan,
                                                       .Qt = 1,
                                                       .Perimetre = perimetre,
                                                       .Surface = surface})
                                    idIncrement += 1
                                    totSPlan += surface
                                    qtPlan += 1
                                    totPPlan += perimetre
                                Next
                            Next
                            tot_s += totSPlan
                            tot_p += totPPlan
                            totalQt += qtPlan
                            Me.SourceListe.Add(New cls_Custom_Row With {.Libelle = p.Nom,
                                               .ID = idPlan,
                                               .ParentID = idMesure,
                                               .Qt = qtPlan,
                                               .Surface = totSPlan,
                                               .Perimetre = totPPlan})
                        End If
                    Next
                    Me.SourceListe.Add(New cls_Custom_Row With {.Libelle = _mesure.Nom,
                                       .ID = idMesure,
                                       .ParentID = -1,
                                       .Qt = totalQt,
                                       .Surface = tot_s,
                                       .Perimetre = tot_p})
                Next
                ' Collapsing after binding leaves only the roots visible until the focusing step
                ' expands the selected one.
                tree_Liste.DataSource = Me.SourceListe
                tree_Liste.CollapseAll()
            End If

            ' Runs whether the list was rebuilt or kept. Find looks for a root labelled with the
            ' selection, and IndexOf turns it into its list position, which the tree uses as node
            ' Id. When no root matches, IndexOf gives -1, and the null check covers the case where
            ' no node is found.
            If SelectionPrincipale IsNot Nothing AndAlso Not triChanged Then
                tree_Liste.FocusedNode = tree_Liste.FindNodeByID(Me.SourceListe.IndexOf(Me.SourceListe.Find(Function(cr) cr.Libelle = SelectionPrincipale AndAlso cr.ParentID = -1)))
                ' ExpandAll opens the whole branch down to the shapes, not just the first level.
                If Not tree_Liste.FocusedNode Is Nothing Then tree_Liste.FocusedNode.ExpandAll()
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_mesures_Affaire", "PeuplerListeMesures", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the plan view: each plan is a root, with its measures below it and each measure's
    ''' shapes below that. It follows the same keep-or-rebuild rule and focusing as the measure
    ''' view.
    ''' </summary>
    Sub PeuplerListePlans(ByVal triChanged As Boolean)
        Try
            Dim area_principale As Boolean = True
            Dim listePlans As New List(Of cls_Plan)
            If GenererAffaireComplete Then
                If Not triChanged Then
                    If Me.SourceListe.FindAll(Function(cr) cr.ParentID = -1).Count > 1 Then
                        area_principale = False
                        GoTo Suite
                    End If
                End If
                Me.SourceListe = New List(Of cls_Custom_Row)
                listePlans = Affaire.Plans
            Else
                Me.SourceListe = New List(Of cls_Custom_Row)
                If SelectionPrincipale <> "" Then
                    Dim p As cls_Plan = Affaire.Plans.FirstOrDefault(Function(x) x.Nom = SelectionPrincipale)
                    If p IsNot Nothing Then listePlans.Add(p)
                End If
            End If
Suite:
            If area_principale Then
                Dim idIncrement As Integer = 0
                For Each _p As cls_Plan In listePlans
                    Dim idPlan = idIncrement
                    idIncrement += 1
                    Dim tot_s As Single = 0
                    Dim tot_p As Single = 0
                    Dim totqt As Integer = 0
                    Dim listeMesures As New List(Of cls_Mesure)
                    ' Measures are taken from the shapes of every layer of the plan.
                    _p.Calques.ForEach(Sub(c) c.Formes.ForEach(Sub(sh) If Not listeMesures.Contains(sh.MesureParent) Then listeMesures.Add(sh.MesureParent)))
                    For Each mesure In listeMesures
                        Dim idMesure = idIncrement
                        idIncrement += 1
                        Dim per As Single = 0
                        Dim surf As Single = 0
                        Dim qt As Integer = 0
                        ' VB lambdas capture per, surf, qt and idIncrement as variables, so the
                        ' increments inside the nested Subs update the enclosing totals and
                        ' numbering. Values are summed unrounded here, unlike in the measure and
                        ' group views.
                        _p.Calques.ForEach(Sub(c)
                                               c.Formes.FindAll(Function(sh) sh.MesureParent Is mesure).ForEach(Sub(sh)
                                                                                                                    per += sh.FormePerimetre
                                                                                                                    surf += sh.FormeSurface
                                                                                                                    qt += 1
                                                                                                                    Me.SourceListe.Add(New cls_Custom_Row With {
                                                                                                                                       .ID = idIncrement,
                                                                                                                                       .ParentID = idMesure,
                                                                                                                                       .Libelle = sh.Description,
                                                                                                                                       .Localisation = sh.Localisation,
                                                                                                                                       .ID_Selection = sh.FormeID,
                                                                                                                                       .Qt = 1,
                                                                                                                                       .Surface = sh.FormeSurface,
                                                                                                                                       .Perimetre = sh.FormePerimetre})
                                                                                                                    idIncrement += 1
                                                                                                                End Sub)
                                           End Sub)
                        tot_p += per
                        tot_s += surf
                        totqt += qt
                        ' A measure row's ParentID is its plan, so the same measure appears once
                        ' under each plan that uses it, each time with only that plan's shapes.
                        Me.SourceListe.Add(New cls_Custom_Row With {
                                           .ID = idMesure,
                                           .ParentID = idPlan,
                                           .Libelle = mesure.Nom,
                                           .Qt = qt,
                                           .Surface = surf,
                                           .Perimetre = per})
                    Next
                    Me.SourceListe.Add(New cls_Custom_Row With {.ID = idPlan,
                                                                .ParentID = -1,
                                                                .Libelle = _p.Nom,
                                                                .Qt = totqt,
                                                                .Surface = tot_s,
                                                                .Perimetre = tot_p})
                Next

                tree_Liste.DataSource = Me.SourceListe
                tree_Liste.CollapseAll()
            End If

            If SelectionPrincipale IsNot Nothing AndAlso Not triChanged Then
                tree_Liste.FocusedNode = tree_Liste.FindNodeByID(Me.SourceListe.IndexOf(Me.SourceListe.Find(Function(cr) cr.Libelle = SelectionPrincipale AndAlso cr.ParentID = -1)))
                If Not tree_Liste.FocusedNode Is Nothing Then tree_Liste.FocusedNode.ExpandAll()
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_mesures_Affaire", "PeuplerListePlans", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    Sub PeuplerListeCalques(ByVal triChanged As Boolean)
        Try
            ' Layers are merged by name across all plans, as in ListerCalques. Each plan holding a layer of that
            ' name gets a row, as in ListerAnnexesCalques, with the shapes of all its layers of that name.
            Dim listeCalques As New List(Of String)
            ' Layer names are collected once each, without duplicates, in first-seen order across
            ' plans and layers.
            Affaire.Plans.ForEach(Sub(p) p.Calques.ForEach(Sub(c) If Not listeCalques.Contains(c.Nom) Then listeCalques.Add(c.Nom)))
            ' The shape test ignores the shape itself, so every shape of a layer with that name is
            ' kept. A plan with such a layer but no shapes still gets a row with zero totals.
            PeuplerListeGroupes(triChanged, listeCalques,
                                Function(p, nom) p.Calques.Any(Function(c) c.Nom = nom),
                                Function(c, sh, nom) c.Nom = nom)
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_mesures_Affaire", "PeuplerListeCalques", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Groups by the affair's location list, so a location that no shape uses still gets a root row
    ''' with zero totals and no plans under it.
    ''' </summary>
    Sub PeuplerListeLocalisations(ByVal triChanged As Boolean)
        Try
            ' Only plans holding a shape at this location get a row, as in ListerAnnexesLocalisation.
            PeuplerListeGroupes(triChanged, Affaire.Localisations,
                                Function(p, lieu) p.Calques.Any(Function(c) c.Formes.Any(Function(sh) sh.Localisation = lieu)),
                                Function(c, sh, lieu) sh.Localisation = lieu)
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_mesures_Affaire", "PeuplerListeLocalisations", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The list by layer or by location: a row per group (every one of groupes, or the selected one alone), under
    ''' it a row per plan that garderPlan keeps, under that the plan's shapes that garderForme keeps. Same
    ''' keep-or-rebuild rule, rounding and selection as the measure view.
    ''' </summary>
    Private Sub PeuplerListeGroupes(triChanged As Boolean, groupes As List(Of String),
                                    garderPlan As Func(Of cls_Plan, String, Boolean),
                                    garderForme As Func(Of cls_Calque, cls_Forme, String, Boolean))
        ' There is no Try here: an exception reaches the calling builder, whose error message then
        ' names that builder.
        Dim area_principale As Boolean = True
        Dim listeGroupes As New List(Of String)
        If GenererAffaireComplete Then
            If Not triChanged Then
                If Me.SourceListe.FindAll(Function(cr) cr.ParentID = -1).Count > 1 Then
                    area_principale = False
                    GoTo Suite
                End If
            End If
            Me.SourceListe = New List(Of cls_Custom_Row)
            ' The caller's list is used directly and in its own order for the root rows.
            listeGroupes = groupes
        Else
            Me.SourceListe = New List(Of cls_Custom_Row)
            ' A selection that is not one of groupes, like an empty or missing one, gives an empty
            ' tree.
            If SelectionPrincipale <> "" AndAlso groupes.Contains(SelectionPrincipale) Then listeGroupes.Add(SelectionPrincipale)
        End If
Suite:
        If area_principale Then
            Dim idIncrement As Integer = 0
            ' Example: groups X and Y, with X found in one plan with two shapes, give X=0, plan=1,
            ' shapes 2 and 3, and Y=4; the rows are stored as 2, 3, plan, X, then Y's children and
            ' Y.
            For Each groupe In listeGroupes
                Dim idGroupe = idIncrement
                idIncrement += 1
                Dim tot_s As Single = 0
                Dim tot_p As Single = 0
                Dim totalQt As Integer = 0
                ' Plans are filtered by garderPlan alone; garderForme then decides which shapes of
                ' each of their layers are listed.
                For Each p As cls_Plan In Affaire.Plans.FindAll(Function(pl) garderPlan(pl, groupe))
                    Dim idPlan = idIncrement
                    idIncrement += 1
                    Dim totSPlan As Single = 0
                    Dim totPPlan As Single = 0
                    Dim qtPlan As Integer = 0
                    For Each calc In p.Calques
                        For Each shape In calc.Formes.FindAll(Function(sh) garderForme(calc, sh, groupe))
                            ' Rounded before summing, as in the measure view.
                            Dim surface As Single = Math.Round(shape.FormeSurface, g_Options.Calcul.Precision)
                            Dim perimetre As Single = Math.Round(shape.FormePerimetre, g_Options.Calcul.Precision)
                            Me.SourceListe.Add(New cls_Custom_Row With {
                                               .Libelle = shape.Description,
                                               .Localisation = shape.Localisation,
                                               .ID = idIncrement,
                                               .ID_Selection = shape.FormeID,
                                               .ParentID = idPlan,
                                               .Qt = 1,
                                               .Perimetre = perimetre,
                                               .Surface = surface})
                            idIncrement += 1
                            totSPlan += surface
                            qtPlan += 1
                            totPPlan += perimetre
                        Next
                    Next
                    tot_s += totSPlan
                    tot_p += totPPlan
                    totalQt += qtPlan
                    Me.SourceListe.Add(New cls_Custom_Row With {.Libelle = p.Nom,
                                       .ID = idPlan,
                                       .ParentID = idGroupe,
                                       .Qt = qtPlan,
                                       .Surface = totSPlan,
                                       .Perimetre = totPPlan})
                Next
                ' The root's label is the group name, which is what the focusing step below
                ' searches for.
                Me.SourceListe.Add(New cls_Custom_Row With {.Libelle = groupe,
                                   .ID = idGroupe,
                                   .ParentID = -1,
                                   .Qt = totalQt,
                                   .Surface = tot_s,
                                   .Perimetre = tot_p})
            Next
            tree_Liste.DataSource = Me.SourceListe
            tree_Liste.CollapseAll()
        End If

        If SelectionPrincipale IsNot Nothing AndAlso Not triChanged Then
            ' Same lookup as the measure view.
            tree_Liste.FocusedNode = tree_Liste.FindNodeByID(Me.SourceListe.IndexOf(Me.SourceListe.Find(Function(cr) cr.Libelle = SelectionPrincipale AndAlso cr.ParentID = -1)))
            If Not tree_Liste.FocusedNode Is Nothing Then tree_Liste.FocusedNode.ExpandAll()
        End If
    End Sub


#End Region


End Class

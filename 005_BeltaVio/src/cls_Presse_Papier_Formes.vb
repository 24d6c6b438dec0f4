''' <summary>
''' Holds a detached copy of a set of shapes for copy and paste, and pastes fresh copies of it into
''' a layer. The constructor clones each shape's points, and for polygons their deductions, into new
''' objects of the same type. These clones keep the source's parent measure but get no scale. Coller
''' builds a new set of shapes from Contenu on every call, so one copy can be pasted many times, and
''' registers each with its measure, the layer and the tree. CollerVers decides whether a paste may
''' go to a chosen measure.
''' </summary>
Public Class cls_Presse_Papier_Formes
    ''' <summary>
    ''' Filled once by the constructor and read on every paste; neither paste method adds to or
    ''' removes from it.
    ''' </summary>
    Public Property Contenu As List(Of cls_Forme)
    Public ReadOnly Property Vide As Boolean
        Get
            Return Contenu.Count = 0
        End Get
    End Property
    Public ReadOnly Property IsMesureExportable As Boolean
        Get
            ' True only when there is at least one shape and every shape refers to the same parent
            ' measure object (reference identity through Is, not equal values); any exception,
            ' such as a Nothing Contenu, gives False.
            Try
                If Contenu.Count = 0 Then Return False

                Dim mypmesParent = Contenu(0).MesureParent
                For Each f In Contenu
                    If Not mypmesParent Is f.MesureParent Then Return False
                Next

                Return True
            Catch ex As Exception
                Return False
            End Try
        End Get
    End Property

    Public Sub New(formes As List(Of cls_Forme))
        ' Each source shape is rebuilt rather than referenced, so later edits to the drawing leave
        ' the copy untouched; on an exception MessageErreur reports it and Contenu keeps the
        ' shapes copied so far.
        Try
            Contenu = New List(Of cls_Forme)

            For Each f In formes
                'Récupération et clonage des éléments
                Dim mesPoints As New List(Of cls_Point)
                ' Points are copied into new cls_Point objects built from each Pt, so the clone
                ' shares no point objects with the source.
                For Each pt In f.PointsForme
                    mesPoints.Add(New cls_Point(pt.Pt))
                Next

                '================================================ selon type
                '---------------------------------------- polygone
                Select Case f.GetType
                    ' Matching is on the exact runtime type, so only these four classes produce a
                    ' copy; the scale argument is Nothing here and is supplied later by Coller.
                    Case GetType(cls_Polygone)
                        Dim newpoly As New cls_Polygone(CType(f, cls_Polygone).SurfaceMere, Nothing)
                        newpoly.MesPts = mesPoints

                        ' Deductions are cloned point by point and attached to the new polygon,
                        ' not to the source polygon.
                        For Each d In CType(f, cls_Polygone).Deductions
                            Dim newdeduction As New cls_Deduction(newpoly)
                            For Each pt In d.MesPts
                                newdeduction.MesPts.Add(New cls_Point(pt.Pt))
                            Next
                            newpoly.Deductions.Add(newdeduction)
                        Next

                        Contenu.Add(newpoly)
                        '---------------------------------------- contour
                    Case GetType(cls_Contour)
                        Dim newcontour As New cls_Contour(CType(f, cls_Contour).PerimetrePere, Nothing)
                        newcontour.MesPts = mesPoints
                        newcontour.ContourClos = CType(f, cls_Contour).ContourClos
                        Contenu.Add(newcontour)

                        '---------------------------------------- distance
                    Case GetType(cls_Segment)
                        ' The segment takes its ends from the first two copied points, so a source
                        ' with fewer than two points throws and the catch reports it.
                        Dim newsegment As New cls_Segment(New Point, CType(f, cls_Segment).DistanceMere, Nothing)
                        newsegment.Start = mesPoints(0)
                        newsegment.Finish = mesPoints(1)
                        Contenu.Add(newsegment)

                        '---------------------------------------- compteur
                    Case GetType(cls_Tampon)
                        ' A stamp is rebuilt from its centre point and its size only; the
                        ' mesPoints list built above is not used for it.
                        Dim newcompteur As New cls_Tampon(CType(f, cls_Tampon).PointCentre.Pt, CType(f, cls_Tampon).CompteurPere)
                        newcompteur.TailleTampon = CType(f, cls_Tampon).TailleTampon
                        Contenu.Add(newcompteur)
                End Select

                '================================================ ajouter informations communes
                Contenu.Last.Description = f.Description
                Contenu.Last.Localisation = f.Localisation
            Next

        Catch ex As Exception
            Call MessageErreur(ex.Message, "cls_Presse_Papier_Formes", "Constructeur", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Creates one new shape per clipboard entry, scaled with e. Each shape's parent is the one
    ''' stored in the copy when mesure is Nothing; otherwise it is mesure cast to the type matching
    ''' the shape: cls_Surface, cls_Perimetre, cls_Distance or cls_Compteur. If mesure has the wrong
    ''' type, CType throws and the catch reports it, and the shapes already pasted stay in place.
    ''' </summary>
    Public Sub Coller(calque As cls_Calque, e As cls_Echelle, arbre As cls_Arbre, Optional mesure As cls_Mesure = Nothing)
        Try
            Dim collectionNewFormes As New List(Of cls_Forme)
            ' True only when the clipboard holds exactly one shape; the same value is passed to
            ' every AjouterNoeud call of this paste.
            Dim lastform As Boolean = Contenu.Count = 1

            For Each f In Contenu
                Dim mesPoints As New List(Of cls_Point)
                '================================================ adapter les coordonnées et récupérer points
                For Each pt In f.PointsForme
                    'Adapt coordinnate to view
                    pt.x_Position_Document = pt.x_Position_Document
                    pt.y_Position_Document = pt.y_Position_Document
                    f.ModifierSelonVue()

                    'add point
                    mesPoints.Add(New cls_Point(pt.Pt))
                Next

                '================================================ selon type
                Select Case f.GetType
                    Case GetType(cls_Polygone) 'Polygone ---------------------------------------
                        Dim newForme As cls_Polygone = Nothing
                        If mesure Is Nothing Then
                            newForme = New cls_Polygone(CType(f, cls_Polygone).SurfaceMere, e)
                        Else
                            newForme = New cls_Polygone(CType(mesure, cls_Surface), e)
                        End If
                        For Each d In CType(f, cls_Polygone).Deductions
                            Dim newdeduction As New cls_Deduction(newForme)
                            For Each pt In d.MesPts
                                'Adapt coordinnate to view
                                pt.x_Position_Document = pt.x_Position_Document
                                pt.y_Position_Document = pt.y_Position_Document
                                pt.ModifierSelonVue()

                                newdeduction.MesPts.Add(New cls_Point(pt.Pt))
                            Next
                            newForme.Deductions.Add(newdeduction)
                        Next
                        newForme.Description = f.Description
                        newForme.Localisation = f.Localisation
                        ' Fresh point objects from mesPoints mean that pasting twice yields two
                        ' independent polygons.
                        newForme.MesPts = mesPoints

                        'Ajouter forme
                        newForme.SurfaceMere.AjouterZone(newForme)
                        ' The shape is registered first with its parent measure (for a polygon,
                        ' AjouterZone also sets SurfaceMere), then in the layer's Formes, then in
                        ' the tree; collectionNewFormes gathers the shapes for the final
                        ' selection.
                        calque.Formes.Add(newForme)
                        arbre.AjouterNoeud(newForme, calque, lastform)
                        collectionNewFormes.Add(newForme)

                    Case GetType(cls_Contour) 'Contour ---------------------------------------
                        Dim newForme As cls_Contour = Nothing
                        If mesure Is Nothing Then
                            newForme = New cls_Contour(CType(f, cls_Contour).PerimetrePere, e)
                        Else
                            newForme = New cls_Contour(CType(mesure, cls_Perimetre), e)
                        End If
                        newForme.Description = f.Description
                        newForme.Localisation = f.Localisation
                        newForme.ContourClos = CType(f, cls_Contour).ContourClos
                        newForme.MesPts = mesPoints

                        'Ajouter forme
                        newForme.PerimetrePere.AjouterZone(newForme)
                        calque.Formes.Add(newForme)
                        arbre.AjouterNoeud(newForme, calque, lastform)
                        collectionNewFormes.Add(newForme)

                    Case GetType(cls_Segment) 'cls_Distance ---------------------------------------
                        Dim newForme As cls_Segment = Nothing
                        If mesure Is Nothing Then
                            newForme = New cls_Segment(New Point, CType(f, cls_Segment).DistanceMere, e)
                        Else
                            newForme = New cls_Segment(New Point, CType(mesure, cls_Distance), e)
                        End If
                        newForme.Description = f.Description
                        newForme.Localisation = f.Localisation
                        ' Start and Finish take the first two freshly built points, so each pasted
                        ' segment needs at least two points in its clipboard copy.
                        newForme.Start = mesPoints(0)
                        newForme.Finish = mesPoints(1)

                        'Ajouter forme
                        newForme.DistanceMere.AjouterZone(newForme)
                        calque.Formes.Add(newForme)
                        arbre.AjouterNoeud(newForme, calque, lastform)
                        collectionNewFormes.Add(newForme)

                    Case GetType(cls_Tampon) 'cls_Compteur ---------------------------------------
                        Dim newForme As cls_Tampon = Nothing
                        If mesure Is Nothing Then
                            ' Stamps are placed at the copy's centre point and take their size
                            ' from it; their points are not taken from mesPoints.
                            newForme = New cls_Tampon(CType(f, cls_Tampon).PointCentre.Pt, CType(f, cls_Tampon).CompteurPere)
                        Else
                            newForme = New cls_Tampon(CType(f, cls_Tampon).PointCentre.Pt, CType(mesure, cls_Compteur))
                        End If
                        newForme.TailleTampon = CType(f, cls_Tampon).TailleTampon

                        'Ajouter forme
                        newForme.CompteurPere.AjouterZone(newForme)
                        newForme.Description = f.Description
                        newForme.Localisation = f.Localisation
                        calque.Formes.Add(newForme)
                        arbre.AjouterNoeud(newForme, calque, lastform)
                        collectionNewFormes.Add(newForme)
                End Select
            Next

            'Slected new forms
            If calque.ActiveCalque Then g_Selected_Forms.NouvelleSelection(collectionNewFormes, True)

        Catch ex As Exception
            Call MessageErreur(ex.Message, "cls_Presse_Papier_Formes", "Coller", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Pastes into mesure only when every clipboard shape shares one parent measure; with mixed
    ''' parents, or when mesure is Nothing, shapes return to their own parents. An empty clipboard
    ''' makes Contenu(0) throw, which the catch reports, so nothing is pasted.
    ''' </summary>
    Public Sub CollerVers(calque As cls_Calque, mesure As cls_Mesure, arbre As cls_Arbre, e As cls_Echelle)
        Try
            If mesure Is Nothing Then
                Call Coller(calque, e, arbre)
            Else
                Dim mm = Contenu(0).MesureParent
                For Each c In Contenu
                    ' One shape with a different parent object is enough to fall back to the plain
                    ' paste and stop.
                    If Not c.MesureParent Is mm Then
                        Call Coller(calque, e, arbre)
                        Exit Sub
                    End If
                Next
                Call Coller(calque, e, arbre, mesure)
            End If

        Catch ex As Exception
            Call MessageErreur(ex.Message, "cls_Presse_Papier_Formes", "CollerVers", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

End Class

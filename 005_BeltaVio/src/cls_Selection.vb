''' <summary>
''' Gère une sélection de formes. Les propriétés qui y sont indiquées concernent la sélection et non les mesures.
''' </summary>
Public Class cls_Selection
    ''' <summary>
    ''' WorkSpace is the sketch zone whose property grid rows, categories and tree nodes the display
    ''' methods toggle. AfficherProprietes and SelectionVide check it for Nothing and show a message
    ''' box instead. The other display methods use it directly.
    ''' </summary>
    Property WorkSpace As ZoneEsquisse
    ''' <summary>
    ''' Formes holds the selected shapes in selection order. Index 0 drives the single-shape
    ''' display, Description and TailleStamp. NouvelleSelection assigns the caller's list itself, so
    ''' later changes the caller makes to that list show up here too.
    ''' </summary>
    Property Formes As List(Of cls_Forme)

#Region "Propriétés sélection"
    ''' <summary>
    ''' Retourne le nombre de formes sélectionnées
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property Count As Integer
        Get
            ' Count reads Formes directly. The constructor and NouvelleSelection always leave a
            ' non-Nothing list, so this is valid after either one.
            Return Formes.Count
        End Get
    End Property

    ''' <summary>
    ''' Surface de la sélection
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_surf As Single
    ''' <summary>
    ''' m_surf is the raw total filled by CalculSelection and is only rounded here, on read. With
    ''' precision 2, a stored 12.3456 reads as 12.35. The value is not recomputed when Formes
    ''' changes, so it stays at the last CalculSelection result until AfficherProprietes runs again.
    ''' </summary>
    ReadOnly Property SurfaceSelection As Single
        Get
            Return Math.Round(m_surf, g_options.Calcul.Precision)
        End Get
    End Property

    ''' <summary>
    ''' Périmètre de la sélection
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_peri As Single
    ''' <summary>
    ''' Same caching as SurfaceSelection: m_peri keeps the last CalculSelection total and is rounded
    ''' to g_options.Calcul.Precision decimals only when read.
    ''' </summary>
    ReadOnly Property PerimetreSelection As Single
        Get
            Return Math.Round(m_peri, g_options.Calcul.Precision)
        End Get
    End Property

    ''' <summary>
    ''' Détails de la surface de la sélection. Indique les chiffe qui composent la surface 
    ''' </summary>
    ''' <returns></returns>
    ReadOnly Property DetailSurfaceSelection As String
        Get
            ' Builds "(a+b+c)" from each shape's FormeDetailSurface, with "+" before every shape
            ' except the first. With no shapes the loop never runs, so Formes.First is never
            ' called and the result is "()".
            Dim Mystring As String = "("
            For Each m_forme As cls_Forme In Formes
                If Not m_forme Is Formes.First Then
                    Mystring += "+"
                End If
                Mystring += m_forme.FormeDetailSurface
            Next

            Return Mystring + ")"
        End Get
    End Property

    ''' <summary>
    ''' Détails du périmètre de la sélection. Indique les chiffe qui composent le périmètre 
    ''' </summary>
    ''' <returns></returns>
    Readonly Property DetailPerimetreSelection As String
        Get
            ' Works like DetailSurfaceSelection but joins FormeDetailPerimetre. Two shapes with
            ' details "4" and "6" give "(4+6)".
            Dim Mystring As String = "("

            'adding Length properties 
            For Each m_forme As cls_Forme In Formes
                If Not m_forme Is Formes.First Then
                    Mystring += "+"
                End If
                Mystring += m_forme.FormeDetailPerimetre
            Next

            Return Mystring + ")"
        End Get
    End Property

    ''' <summary>
    ''' Mesure de la sélection. Nothing si il y a plusieurs mesures dans la sélection. 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property MesureSelectionnee As cls_Mesure

    ''' <summary>
    ''' Description
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property Description As String
        Get
            ' Reads and writes only the first shape. The getter returns "" for a Nothing or empty
            ' list, and the setter then does nothing.
            Dim m As String
            If Not Formes Is Nothing AndAlso Formes.Count > 0 Then
                m = Formes(0).Description
            Else
                m = ""
            End If
            Return m
        End Get
        Set(value As String)
            If Not Formes Is Nothing AndAlso Formes.Count > 0 Then
                Formes(0).Description = value
                ' Redraws the measures so the new description appears on the sketch straight away.
                WorkSpace.AfficherMesures(True)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Localisation
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property Localisation As String
        Get
            ' Returns the location only when every shape agrees, so the grid shows a blank for
            ' mixed values. "A","A" gives "A"; "A","B" gives "". An empty or Nothing list gives
            ' "".
            Dim m As String
            If Not Formes Is Nothing AndAlso Formes.Count > 0 Then
                If Formes.Count = 0 Then
                    m = Formes(0).Localisation
                Else
                    Dim first As String = Formes(0).Localisation

                    Dim all_same As Boolean = True
                    ' The loop also visits Formes(0), which always matches first, so a
                    ' single-shape selection returns that shape's location.
                    Formes.ForEach(Sub(s)
                                       If s.Localisation <> first Then all_same = False
                                   End Sub)

                    If all_same Then
                        m = Formes(0).Localisation
                    Else
                        m = ""
                    End If

                End If
            Else
                m = ""
            End If
            Return m
        End Get
        Set(value As String)
            If Not Formes Is Nothing AndAlso Formes.Count > 0 Then
                ' Unlike Description, the setter writes the location to every selected shape
                ' before redrawing the measures.
                Formes.ForEach(Sub(f) f.Localisation = value)
                WorkSpace.AfficherMesures(True)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Retourne une chaine de caractères des Id des formes séparés par un # pour le calcul multidocument
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property IdPourEnvoi As String
        Get
            ' Joins each FormeID with "#" for multi-document calculation: IDs 3, 7 and 9 give
            ' "3#7#9". No separator follows the shape that is Formes.Last by reference. An empty
            ' selection gives "". Any exception is reported and also yields "".
            Try
                Dim S As String
                S = ""
                For Each F As cls_Forme In Formes
                    S &= F.FormeID.ToString
                    If Not F Is Formes.Last Then
                        S &= "#"
                    End If
                Next
                Return S
            Catch ex As Exception
                MessageErreur(ex.Message, "cls_Selection", "IdPourEnvoi", MessageBoxIcon.Hand, Nothing)
                Return ""
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Retourne une chaine de caractères avec les descriptions séparées par un -
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property Libelles As String
        Get
            ' Strips "|" from both ends of each description and joins them with " - ". "|Mur|" and
            ' "Sol" give "Mur - Sol". Inner "|" characters are kept.
            Try
                Dim S As String
                S = ""
                For Each F As cls_Forme In Formes
                    S &= F.Description.Trim(CChar("|"))
                    If Not F Is Formes.Last Then
                        S &= " - "
                    End If
                Next
                Return S
            Catch ex As Exception
                MessageErreur(ex.Message, "cls_Selection", "Libelles", MessageBoxIcon.Hand, Nothing)
                Return ""
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Surface non déduite brute des formes de la sélection
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property SurfaceNonDeduiteSelection As String
        Get
            ' This local m_surf shadows the field, so the sum of FormeSurfaceBrute is recomputed
            ' on every read and leaves SurfaceSelection's cached total untouched. The rounded
            ' number is returned as text because the property type is String.
            Dim m_surf As Single = 0
            For Each m_forme As cls_Forme In Formes
                m_surf += m_forme.FormeSurfaceBrute
            Next
            Return Math.Round(m_surf, g_options.Calcul.Precision)
        End Get
    End Property

    ''' <summary>
    ''' Périmètre sans ouvertures
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property PerimetreSansOuverturesSelection As String
        Get
            ' Sums FormePerimetreBrut afresh on each read, then rounds it to the configured
            ' precision and returns it as text.
            Dim _periSansOuvert As Single = 0
            For Each m_forme As cls_Forme In Formes
                _periSansOuvert += m_forme.FormePerimetreBrut
            Next
            Return Math.Round(_periSansOuvert, g_options.Calcul.Precision)
        End Get
    End Property

    ''' <summary>
    ''' Surface de déduction 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property SurfaceDeductionSelection As String
        Get
            ' Sums each shape's FormeSurfaceDeduction on every read and rounds it like the other
            ' totals. A local variable is used, so the cached m_surf is not affected.
            Dim m_surf As Single = 0
            For Each m_forme As cls_Forme In Formes
                m_surf += m_forme.FormeSurfaceDeduction
            Next
            Return Math.Round(m_surf, g_options.Calcul.Precision)
        End Get
    End Property

    ''' <summary>
    ''' Nb de déductions
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property NbDeductionsSelection As String
        Get
            ' The count is summed in a Single and returned as text without rounding. Shapes with 2
            ' and 3 deductions give "5".
            Dim _nbDeduc As Single = 0
            For Each m_forme As cls_Forme In Formes
                _nbDeduc += m_forme.FormeNbDeductions
            Next
            Return _nbDeduc
        End Get
    End Property

    ''' <summary>
    ''' Perimetre total des ouvertures perpendiculaires
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property PerimetreOuvertureSelection As String
        Get
            ' Recomputed on each read from FormePerimetreOuvertures and rounded to
            ' g_options.Calcul.Precision decimals.
            Dim nPerimetre As Single = 0
            For Each m_forme As cls_Forme In Formes
                nPerimetre += m_forme.FormePerimetreOuvertures
            Next
            Return Math.Round(nPerimetre, g_options.Calcul.Precision)
        End Get
    End Property

    ''' <summary>
    ''' Nombre d'ouvertures dans la sélection
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property NbOuverturesSelection As String
        Get
            ' Sums FormeNbOuvertures across the selection with no rounding. An empty selection
            ' gives "0".
            Dim nNb As Single = 0
            For Each m_forme As cls_Forme In Formes
                nNb += m_forme.FormeNbOuvertures
            Next
            Return nNb
        End Get
    End Property

    Property TailleStamp As Integer
        Get
            ' Reports a size only when exactly one shape is selected and it is a cls_Tampon. Any
            ' other selection reads 0, including several stamps together.
            Return If(Formes.Count = 1, If(TypeOf (Formes(0)) Is cls_Tampon, CType(Formes(0), cls_Tampon).TailleTampon, 0), 0)
        End Get
        Set(value As Integer)
            ' The setter applies the value to every stamp in the selection and skips other shapes.
            ' A multi-stamp selection that reads 0 is still updated as a whole. TypeOf also
            ' matches subclasses of cls_Tampon, unlike the exact GetType match in
            ' SelectionMesureUnique.
            Dim items = Formes.Where(Function(s) TypeOf s Is cls_Tampon).ToList
            For Each item As cls_Tampon In items
                item.TailleTampon = value
            Next
        End Set
    End Property
#End Region

#Region "Constructeur"
    ''' <summary>
    ''' Starts with an empty list so Count, the totals and the loops work before any shape is added.
    ''' </summary>
    Public Sub New(ws As ZoneEsquisse)
        Try
            Formes = New List(Of cls_Forme)
            WorkSpace = ws
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Selection", "Constructeur", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
#End Region

#Region "Méthodes"

    ''' <summary>
    ''' Set by SelectionVide and cleared at the start of AfficherProprietes. It lets
    ''' AfficherProprietes see that a nested handler emptied the display, such as a selection
    ''' holding the shape being drawn. It then stops before re-enabling the buttons.
    ''' </summary>
    Private m_selectionVidee As Boolean

    ''' <summary>
    ''' Ajouter une forme à la sélection
    ''' </summary>
    ''' <param name="forme"></param>
    ''' <remarks></remarks>
    Public Sub AddForme(forme As cls_Forme)
        Try
            ' No duplicate check is made. Adding the same shape twice lists it twice, and
            ' CalculSelection counts its surface and perimeter twice.
            Formes.Add(forme)
            AfficherProprietes()
            FocusDansArbre()
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Selection", "AddForme", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Supprimer une forme de la sélection
    ''' </summary>
    ''' <param name="forme"></param>
    ''' <remarks></remarks>
    Public Sub RemoveForme(forme As cls_Forme)
        Try
            ' A shape that is not selected is ignored. Removing the last shape clears the display
            ' through SelectionVide instead of refreshing the grid.
            If Formes.Contains(forme) Then
                Formes.Remove(forme)
                If Count > 0 Then
                    AfficherProprietes()
                    FocusDansArbre()
                Else
                    SelectionVide()
                End If
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Selection", "RemoveForme", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Actualiser l'affichage des propriétés
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub NouvelleSelection(selection As List(Of cls_Forme), Optional ByVal FocusNode As Boolean = True)
        Try
            ' Nothing means deselect everything. An empty list is stored so that later Count calls
            ' and loops still work.
            If Not selection Is Nothing Then
                Me.Formes = selection
                AfficherProprietes()
                ' Passing False refreshes the grid without moving the tree selection.
                If FocusNode Then
                    FocusDansArbre()
                End If
            Else
                Me.Formes = New List(Of cls_Forme)
                SelectionVide()
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Selection", "NouvelleSelection", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Focus dans l'arbre selon l'élément sélectionné
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub FocusDansArbre()
        Try
            ' The tree node is chosen in this order: a single shape goes to its own node; a shared
            ' measure goes to the measure node under the current layer; anything else goes to the
            ' current layer node. Both of the last two cases need CalqueEnCours.
            If Formes.Count = 1 Then
                WorkSpace.SelectionnerFormeDansArbre(Formes(0))
            ElseIf Not MesureSelectionnee Is Nothing Then
                If Not WorkSpace.CalqueEnCours Is Nothing Then
                    WorkSpace.SelectionnerMesureDansArbre(MesureSelectionnee, WorkSpace.CalqueEnCours)
                End If
            Else
                If Not WorkSpace.CalqueEnCours Is Nothing Then
                    WorkSpace.SelectionnerCalqueDansArbre(WorkSpace.CalqueEnCours)
                End If
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Selection", "FocusDansArbre", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Afficher les propriétés de la sélection dans le grid 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AfficherProprietes()
        Try
            ' Resets the measure and the emptied flag before dispatching, so nothing from the
            ' previous selection carries over.
            MesureSelectionnee = Nothing
            m_selectionVidee = False
            If Not WorkSpace Is Nothing Then
                ' With zero shapes, the method clears the display and exits without computing
                ' totals or binding the grid. With one shape, the per-type handler runs. With
                ' several, SelectionMultiple decides between measure and selection views.
                Select Case Count
                    Case 0
                        SelectionVide()
                        Exit Sub
                    Case 1
                        SelectionMesureUnique()
                        WorkSpace.row_DescriptionForme.Visible = True
                    Case Else
                        SelectionMultiple()
                        ' SelectionMultiple can delegate to a per-type handler that calls
                        ' SelectionVide. In that case the buttons must stay disabled and the grid
                        ' unbound.
                        If m_selectionVidee Then Exit Sub
                        g_Fenetre_General.bt_Copier.Enabled = True
                        g_Fenetre_General.bt_Couper.Enabled = True
                        g_Fenetre_General.bt_Supprimer_Selection.Enabled = True
                        g_Fenetre_General.bt_multidoc.Enabled = True
                        g_Fenetre_General.bt_copier_quantites.Enabled = True
                        WorkSpace.row_DescriptionForme.Visible = False
                End Select
                ' The totals are recomputed before the grid is bound so that Refresh reads current
                ' m_surf and m_peri values.
                CalculSelection()

                WorkSpace.PropertyGridMesures.SelectedObject = Me
                WorkSpace.PropertyGridMesures.Refresh()
            Else
                MsgBox("WorkSpace Fermé")
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Selection", "AfficherProprietes", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Sélection de formes de mêmes mesures + formes sans tampons
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SelectionMesureUnique()
        Try
            ' Dispatches on the exact runtime type of the first shape. A type not listed here
            ' changes no rows and leaves MesureSelectionnee as Nothing.
            Select Case Formes(0).GetType()
                Case GetType(cls_Polygone)
                    SelectionPolygone()
                Case GetType(cls_Contour)
                    SelectionContour()
                Case GetType(cls_Segment)
                    SelectionSegment()
                Case GetType(cls_Tampon)
                    SelectionTampon()
            End Select
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Selection", "SelectionMesureUnique", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Affichage des propriétés dans le grid lors de la sélection d'un polygone. Retrait d'informations inutiles pour les sous mesures
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SelectionPolygone()
        Try
            ' If the polygon still being drawn is in the selection, the whole selection is shown
            ' as empty. Otherwise the surface and perimeter rows are shown, and the distance and
            ' stamp size rows are hidden. When reached from SelectionMultiple, taking Formes(0)'s
            ' measure is valid because all shapes share one MesureID.
            If Not Formes.Contains(g_Polygone_InDrawing) Then
                MesureSelectionnee = Formes(0).MesureParent
                WorkSpace.row_Surface.Visible = True
                WorkSpace.row_Perimetre.Visible = True
                WorkSpace.row_DistanceG.Visible = False
                WorkSpace.m_category_Mesure.Visible = True
                WorkSpace.m_category_Selection.Visible = True
                WorkSpace.category_Detail.Visible = True
                WorkSpace.row_SurfaceSelection.Visible = True
                WorkSpace.row_PerimetreSelection.Visible = True
                WorkSpace.row_Taille_Stamp.Visible = False
                WorkSpace.row_AfficherLegende.Visible = True
                WorkSpace.row_NbPoints.Visible = True
                g_Fenetre_General.bt_Copier.Enabled = True
                g_Fenetre_General.bt_Couper.Enabled = True
                g_Fenetre_General.bt_Supprimer_Selection.Enabled = True
                g_Fenetre_General.bt_multidoc.Enabled = True
                g_Fenetre_General.bt_copier_quantites.Enabled = True
            Else
                SelectionVide()
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Selection", "SelectionPolygone", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Affichage des propriétés dans le grid lors de la sélection d'un contour. Retrait d'informations inutiles pour les sous mesures
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SelectionContour()
        Try
            ' Like the polygon view, but the surface row is hidden because only the perimeter is
            ' shown for a contour. A contour still being drawn empties the display.
            If Not Formes.Contains(g_Contour_InDrawing) Then
                MesureSelectionnee = Formes(0).MesureParent
                WorkSpace.row_Surface.Visible = False
                WorkSpace.row_Perimetre.Visible = True
                WorkSpace.row_DistanceG.Visible = False
                WorkSpace.m_category_Mesure.Visible = True
                WorkSpace.m_category_Selection.Visible = True
                WorkSpace.category_Detail.Visible = True
                WorkSpace.row_SurfaceSelection.Visible = True
                WorkSpace.row_PerimetreSelection.Visible = True
                WorkSpace.row_Taille_Stamp.Visible = False
                WorkSpace.row_AfficherLegende.Visible = True
                WorkSpace.row_NbPoints.Visible = True
                g_Fenetre_General.bt_Copier.Enabled = True
                g_Fenetre_General.bt_Couper.Enabled = True
                g_Fenetre_General.bt_Supprimer_Selection.Enabled = True
                g_Fenetre_General.bt_multidoc.Enabled = True
                g_Fenetre_General.bt_copier_quantites.Enabled = True
            Else
                SelectionVide()
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Selection", "SelectionContour", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Affichage des propriétés dans le grid lors de la sélection d'un segment. Retrait d'informations inutiles pour les sous mesures
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SelectionSegment()
        Try
            ' Both the segment and the scale line being drawn count as unfinished shapes. Only the
            ' distance row is shown among the measure rows.
            If Not Formes.Contains(g_Segment_InDrawing) AndAlso Not Formes.Contains(g_Echelle_InDrawing) Then
                MesureSelectionnee = Formes(0).MesureParent
                WorkSpace.row_Surface.Visible = False
                WorkSpace.row_Perimetre.Visible = False
                WorkSpace.row_DistanceG.Visible = True
                WorkSpace.m_category_Mesure.Visible = True
                WorkSpace.m_category_Selection.Visible = True
                WorkSpace.category_Detail.Visible = True
                WorkSpace.row_SurfaceSelection.Visible = True
                WorkSpace.row_PerimetreSelection.Visible = True
                WorkSpace.row_Taille_Stamp.Visible = False
                WorkSpace.row_AfficherLegende.Visible = True
                WorkSpace.row_NbPoints.Visible = True
                g_Fenetre_General.bt_Copier.Enabled = True
                g_Fenetre_General.bt_Couper.Enabled = True
                g_Fenetre_General.bt_Supprimer_Selection.Enabled = True
                g_Fenetre_General.bt_multidoc.Enabled = True
                g_Fenetre_General.bt_copier_quantites.Enabled = True
            Else
                SelectionVide()
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Selection", "SelectionSegment", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Affichage des propriétés dans le grid lors de la sélection d'un tampon. Retrait d'informations inutiles pour les sous mesures
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SelectionTampon()
        Try
            ' No in-drawing check is made for stamps. Every measurement and detail row is hidden,
            ' and only the stamp size row is shown.
            MesureSelectionnee = Formes(0).MesureParent
            WorkSpace.m_category_Mesure.Visible = True
            WorkSpace.m_category_Selection.Visible = True
            WorkSpace.category_Detail.Visible = False
            WorkSpace.row_SurfaceSelection.Visible = False
            WorkSpace.row_PerimetreSelection.Visible = False
            WorkSpace.row_AfficherLegende.Visible = False
            WorkSpace.row_Surface.Visible = False
            WorkSpace.row_Perimetre.Visible = False
            WorkSpace.row_DistanceG.Visible = False
            WorkSpace.row_NbPoints.Visible = False
            WorkSpace.row_Taille_Stamp.Visible = True
            g_Fenetre_General.bt_Copier.Enabled = True
            g_Fenetre_General.bt_Couper.Enabled = True
            g_Fenetre_General.bt_Supprimer_Selection.Enabled = True
            g_Fenetre_General.bt_multidoc.Enabled = True
            g_Fenetre_General.bt_copier_quantites.Enabled = True
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Selection", "SelectionTampon", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Affichage des propriétés dans le grid lors de la sélection de plusieurs formes
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SelectionMultiple()
        Try
            ' MesureID strings are compared against the first shape, and the loop stops at the
            ' first difference. If all IDs match, the single-measure display is reused and chosen
            ' by Formes(0)'s type, even when the shapes are of mixed types.
            Dim first_mesure_id As String = Formes(0).MesureID
            Dim unique_mesure As Boolean = True
            For Each s As cls_Forme In Formes
                If s.MesureID <> first_mesure_id Then
                    unique_mesure = False
                    Exit For
                End If
            Next
            If unique_mesure Then
                SelectionMesureUnique()
            Else
                ' For different measures, only the selection category is shown. If any shape is
                ' not a stamp, the surface and perimeter totals are shown. If all are stamps, the
                ' stamp size row is shown instead; it reads 0 here because more than one shape is
                ' selected.
                WorkSpace.m_category_Selection.Visible = True
                WorkSpace.m_category_Mesure.Visible = False
                If Formes.Any(Function(s) s.GetType() <> GetType(cls_Tampon)) Then
                    WorkSpace.category_Detail.Visible = True
                    WorkSpace.row_SurfaceSelection.Visible = True
                    WorkSpace.row_PerimetreSelection.Visible = True
                    WorkSpace.row_Taille_Stamp.Visible = False
                Else
                    WorkSpace.category_Detail.Visible = False
                    WorkSpace.row_SurfaceSelection.Visible = False
                    WorkSpace.row_PerimetreSelection.Visible = False
                    WorkSpace.row_Taille_Stamp.Visible = True
                End If
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Selection", "SelectionMultiple", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Déselection de tout. Masquage des propriétés de sélection et masquages des propriétés des mesures
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SelectionVide()
        Try
            If Not WorkSpace Is Nothing Then
                ' The flag is set first so that AfficherProprietes can detect the emptied state
                ' after a nested call. Formes itself is not cleared, so callers such as
                ' SelectionPolygone leave the shapes in the list.
                m_selectionVidee = True
                WorkSpace.PropertyGridMesures.SelectedObject = Nothing
                WorkSpace.m_category_Mesure.Visible = False
                WorkSpace.m_category_Selection.Visible = False
                g_Fenetre_General.bt_Copier.Enabled = False
                g_Fenetre_General.bt_Couper.Enabled = False
                g_Fenetre_General.bt_Supprimer_Selection.Enabled = False
                g_Fenetre_General.bt_multidoc.Enabled = False
                g_Fenetre_General.bt_copier_quantites.Enabled = False
                If Not WorkSpace.CalqueEnCours Is Nothing Then
                    WorkSpace.SelectionnerCalqueDansArbre(WorkSpace.CalqueEnCours)
                End If
            Else
                MsgBox("WorkSpace Fermé")
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Selection", "SelectionVide", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Calcul la sélection
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CalculSelection()
        Try
            ' Both totals are reset before summing so that repeated calls do not accumulate. The
            ' button captions use the unrounded sums, while SurfaceSelection and
            ' PerimetreSelection round on read. A perimeter of 10.12345 therefore shows all its
            ' digits in the caption but 10.12 in the grid with precision 2.
            m_peri = 0
            m_surf = 0
            For Each F As cls_Forme In Formes
                m_peri += F.FormePerimetre
                m_surf += F.FormeSurface
            Next
            g_Fenetre_General.bt_multidoc_perimetre.Caption = "Périmètre : " & m_peri
            g_Fenetre_General.bt_copy_perimetre.Caption = "Périmètre : " & m_peri
            g_Fenetre_General.bt_multidoc_surface.Caption = "Surface : " & m_surf
            g_Fenetre_General.bt_copy_surface.Caption = "Surface : " & m_surf
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Selection", "CalculSelection", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

#End Region

End Class

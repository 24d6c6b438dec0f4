' Hosts the drawing workspace: a GdPicture viewer showing a plan, a measures property grid, a tile
' view of plans and popup grids for layers, all wired to shared drawing state. Most properties
' here expose the shapes currently being traced and the current selection, either as g_ fields or
' by delegating to ZoneManager once the control is loaded. Event handlers stay thin and forward
' mouse, paint, zoom, menu and grid events to methods such as DoMouseDown, ChangementVue,
' CopierSelection or EnvoiDonneesSelectionVersMultidoc. The constructor must run first, because it
' sets g_MonPictureEdit and GestionnaireMesures.ZoneMere, which the cursor property, the zoom
' handlers and the layer popup handlers depend on.
Imports System.ComponentModel
Imports BeltaVio.ZoneEsquisse
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports BeltaVio.ItemsAffichageDansTreeView
Imports DevExpress.XtraGrid.Views.Base
Imports ChilkatDotNet45
Imports GdPicture9
Imports DevExpress.XtraGrid.Views.Tile
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Drawing

Partial Public Class ZoneEsquisse
    Inherits System.Windows.Forms.UserControl

#Region "Declarations"

    ''' <summary>
    ''' Read-only view of the active layer held by ZoneManager; returns Nothing instead of throwing
    ''' when no manager is attached, so callers must test the result before use.
    ''' </summary>
    Public ReadOnly Property CalqueEnCours As cls_Calque
        Get
            If Me.ZoneManager Is Nothing Then
                Return Nothing
            Else
                Return Me.ZoneManager.CalqueEnCours
            End If
        End Get
    End Property

    ''' <summary>
    ''' Gated by Loaded: while it is not True, the getter returns Nothing and the setter silently
    ''' discards the value, so a plan assigned before loading is lost and must be set again
    ''' afterwards.
    ''' </summary>
    Public Property PlanEnCours As cls_Plan
        Get
            If Me.Loaded = True Then
                Return Me.ZoneManager.PlanEnCours
            Else
                Return Nothing
            End If
        End Get
        Set(value As cls_Plan)
            If Me.Loaded = True Then
                Me.ZoneManager.PlanEnCours = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Lazily creates the selection bound to this control on first read, so the getter never
    ''' returns Nothing; assigning Nothing makes the next read build a fresh, empty cls_Selection.
    ''' </summary>
    Public Property FormesSelectionnees As cls_Selection
        Get
            If g_Selected_Forms Is Nothing Then
                g_Selected_Forms = New cls_Selection(Me)
            End If
            Return g_Selected_Forms
        End Get
        Set(value As cls_Selection)
            g_Selected_Forms = value
        End Set
    End Property

    ''' <summary>
    ''' Plain pass-through to _PointSelectionne with no validation or change notification.
    ''' </summary>
    Property PointSelectionne As cls_Point
        Get
            Return _PointSelectionne
        End Get
        Set(value As cls_Point)
            _PointSelectionne = value
        End Set
    End Property

    ''' <summary>
    ''' This property and the ones after it are thin accessors over g_ fields: each getter returns
    ''' the field and each setter assigns it unchecked, so writing the property or the field
    ''' directly has the same effect.
    ''' </summary>
    Public Property SurfaceEnCours As cls_Surface
        Get
            Return g_Surface_InDrawing

        End Get
        Set(value As cls_Surface)
            g_Surface_InDrawing = value
        End Set
    End Property

    Public Property PolygoneEnCours As cls_Polygone
        Get
            Return g_Polygone_InDrawing
        End Get
        Set(value As cls_Polygone)
            g_Polygone_InDrawing = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the list instance itself rather than a copy, so callers that add or remove points
    ''' change the in-progress polygon's state directly.
    ''' </summary>
    Public Property PointsPolygoneEnCours As List(Of cls_Point)
        Get
            Return g_Liste_Points_Polygone_InProgress
        End Get
        Set(value As List(Of cls_Point))
            g_Liste_Points_Polygone_InProgress = value
        End Set
    End Property
    ''' <summary>
    ''' Holds the point currently following the cursor while a polygon is traced, kept apart from
    ''' the points already fixed in PointsPolygoneEnCours.
    ''' </summary>
    Public Property NouveauPointPolygoneEnCours As cls_Point
        Get
            Return g_Point_Tracage_Polygone
        End Get
        Set(value As cls_Point)
            g_Point_Tracage_Polygone = value
        End Set
    End Property

    ''' <summary>
    ''' Deduction polygon being traced, stored separately from PolygoneEnCours so both can exist at
    ''' the same time.
    ''' </summary>
    Public Property PolygoneDeduitEnCours As cls_Polygone
        Get
            Return g_PolygoneDeduit
        End Get
        Set(value As cls_Polygone)
            g_PolygoneDeduit = value
        End Set
    End Property


    ' deductions (bouts de cloisons)
    Public Property DeductionEnCours As cls_Deduction
        Get
            Return g_Deduction_InDrawing

        End Get
        Set(value As cls_Deduction)
            g_Deduction_InDrawing = value
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as the polygon lists: the live list is returned, so changes by callers go
    ''' straight into the deduction being drawn.
    ''' </summary>
    Public Property PointsDeductionEnCours As List(Of cls_Point)
        Get
            Return g_Liste_Points_Deduction_InProgress

        End Get
        Set(value As List(Of cls_Point))
            g_Liste_Points_Deduction_InProgress = value
        End Set
    End Property
    ''' <summary>
    ''' Moving point of the deduction being traced, distinct from the points already placed.
    ''' </summary>
    Public Property NouveauPointDeductionEnCours As cls_Point
        Get
            Return g_Point_Tracage_Deduction

        End Get
        Set(value As cls_Point)
            g_Point_Tracage_Deduction = value
        End Set
    End Property

    ''' <summary>
    ''' Perimeter, contour and their point lists are Friend, reachable only inside the assembly,
    ''' unlike the Public surface and polygon accessors.
    ''' </summary>
    Friend Property PerimetreEnCours As cls_Perimetre
        Get
            Return g_Perimetre_InDrawing
        End Get
        Set(value As cls_Perimetre)
            g_Perimetre_InDrawing = value
        End Set
    End Property

    Friend Property ContourEnCours As cls_Contour
        Get
            Return g_Contour_InDrawing
        End Get
        Set(value As cls_Contour)
            g_Contour_InDrawing = value
        End Set
    End Property

    ''' <summary>
    ''' Live list of contour points; as with the other point lists, there is no copy or null guard.
    ''' </summary>
    Friend Property PointsContourEnCours As List(Of cls_Point)
        Get
            Return g_Liste_Points_Contour_InProgress
        End Get
        Set(value As List(Of cls_Point))
            g_Liste_Points_Contour_InProgress = value
        End Set
    End Property
    ''' <summary>
    ''' Moving point of the contour being traced.
    ''' </summary>
    Friend Property NouveauPointContourEnCours As cls_Point
        Get
            Return g_Point_Tracage_Contour
        End Get
        Set(value As cls_Point)
            g_Point_Tracage_Contour = value
        End Set
    End Property

    ''' <summary>
    ''' Distance, segment and counter under construction, each in its own g_ field, so one tool's
    ''' state does not overwrite another's.
    ''' </summary>
    Public Property DistanceEnCours As cls_Distance
        Get
            Return g_Distance_InDrawing
        End Get
        Set(value As cls_Distance)
            g_Distance_InDrawing = value
        End Set
    End Property
    Public Property SegmentEnCours As cls_Segment
        Get
            Return g_Segment_InDrawing
        End Get
        Set(value As cls_Segment)
            g_Segment_InDrawing = value
        End Set
    End Property

    Public Property CompteurEnCours As cls_Compteur
        Get
            Return g_Compteur_InDrawing
        End Get
        Set(value As cls_Compteur)
            g_Compteur_InDrawing = value
        End Set
    End Property

    ''' <summary>
    ''' The scale-taking segment reuses cls_Segment, but its points are kept as System.Drawing.Point
    ''' in PointsPriseEchelle rather than cls_Point, so they stay in plain pixel coordinates.
    ''' </summary>
    Public Property PriseEchelle As cls_Segment
        Get
            Return g_Echelle_InDrawing
        End Get
        Set(value As cls_Segment)
            g_Echelle_InDrawing = value
        End Set
    End Property

    Public Property PointsPriseEchelle As List(Of Point)
        Get
            Return g_Liste_Points_Echelle_InProgress
        End Get
        Set(value As List(Of Point))
            g_Liste_Points_Echelle_InProgress = value
        End Set
    End Property

    ''' <summary>
    ''' Last mouse position recorded in g_Position_Souris; it is a Point structure, so reads return
    ''' a copy.
    ''' </summary>
    Friend Property PositionSourisActuelle As Point
        Get
            Return g_Position_Souris
        End Get
        Set(value As Point)
            g_Position_Souris = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the cursor of g_MonPictureEdit directly; it throws if used before the
    ''' constructor has assigned g_MonPictureEdit.
    ''' </summary>
    Friend Property WorkSpaceCursor As Cursor
        Get
            Return g_MonPictureEdit.Cursor
        End Get
        Set(value As Cursor)
            g_MonPictureEdit.Cursor() = value
        End Set
    End Property

    ''' <summary>
    ''' Auto-properties that track right-button dragging and rubber-band selection; SelectionArea
    ''' keeps the rectangle while PointStartSelection holds its anchor in g_Point_Start_Selection.
    ''' </summary>
    Friend Property IsCliqueDroitMoving As Boolean

    Friend Property IsSelectingArea As Boolean

    Friend Property SelectionArea As Rectangle

    Friend Property PointStartSelection As Point
        Get
            Return g_Point_Start_Selection
        End Get
        Set(value As Point)
            g_Point_Start_Selection = value
        End Set
    End Property

    Friend Property TracerRectangle As Boolean

    ''' <summary>
    ''' Loading flag delegated to ZoneManager and gated by Loaded: before loading it always reads
    ''' False and writes are ignored.
    ''' </summary>
    Friend Property ChargementEnCours As Boolean
        Get
            If Me.Loaded = True Then
                Return Me.ZoneManager.ChargementEnCours
            Else
                Return False
            End If
        End Get
        Set(value As Boolean)
            If Me.Loaded = True Then
                Me.ZoneManager.ChargementEnCours = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Clipboard of copied shapes kept on the control rather than the system clipboard, which is
    ''' what lets CollerSelection paste them back.
    ''' </summary>
    Public Property FormesCopiees As cls_Presse_Papier_Formes
        Get
            Return _FormesCopiees
        End Get
        Set(value As cls_Presse_Papier_Formes)
            _FormesCopiees = value
        End Set
    End Property

    ''' <summary>
    ''' Screen point where the context menu was opened, stored so later actions can use that
    ''' position instead of the current cursor.
    ''' </summary>
    Public Property PointMenuPop As Point
        Get
            Return _PointMenuPop
        End Get
        Set(value As Point)
            _PointMenuPop = value
        End Set
    End Property

    ''' <summary>
    ''' Buttonless, read-only editor built in the constructor and swapped into the layer popup grid
    ''' where a delete button must not appear.
    ''' </summary>
    Private WithEvents emptyEditor As RepositoryItemButtonEdit

    Public Property ClassicCursor As Windows.Forms.Cursor

    ''' <summary>
    ''' Write-only switch: setting True hides lbl_control_text and False shows it, so the label
    ''' stays visible while no scale is defined; the constructor starts it hidden.
    ''' </summary>
    Public WriteOnly Property EchelleDefinie As Boolean
        Set(value As Boolean)
            Me.lbl_control_text.Visible = Not value
        End Set
    End Property

#End Region
#Region "Equipement"

#Region "Desclarations"

    ''' <summary>
    ''' Flags for a rectangle being traced and for instant-capture modes of surfaces and deductions,
    ''' all False at start.
    ''' </summary>
    Private TracageRectangleEnCours As Boolean = False

    ' deduction prise instantannée
    Private bln_Prendre_Instantanne_Deductions As Boolean = False
    ' surface prise instantannée
    Private bln_Prendre_Instantanne As Boolean = False

    ''' <summary>
    ''' Starts as an empty Point, which is (0,0).
    ''' </summary>
    Private p_Hit As Point = New Point


#End Region
#End Region
#Region "Constructeur"

    ''' <summary>
    ''' InitializeComponent must come first, because every later step uses controls it creates
    ''' (gdview_pic, GestionnaireMesures, lbl_control_text). Any exception is reported through
    ''' MessageErreur and not rethrown, so a failure leaves the steps after it undone while the
    ''' control is still built.
    ''' </summary>
    Public Sub New()

        Try

            Me.InitializeComponent()

            ' Registers the GdPicture licence once for each control instance that is built, before
            ' the viewer is used for imaging.
            Dim LicenceManager As GdPicture9.LicenseManager = New GdPicture9.LicenseManager
            LicenceManager.RegisterKEY("YOUR-GDPICTURE-LICENSE-KEY")
            ' --- Initialiser les variables globales -----------------------
            g_MonPictureEdit = Me.gdview_pic

            ' Gives the measures manager a back-reference to this zone so it can reach the plan
            ' and selection state.
            Me.GestionnaireMesures.ZoneMere = Me

            ' Clearing Buttons and disabling the text editor leaves a cell editor that shows
            ' nothing clickable and accepts no typing.
            Me.emptyEditor = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
            Me.emptyEditor.Buttons.Clear()
            Me.emptyEditor.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor

            ' The measures manager starts disabled and the scale label hidden until a plan and
            ' scale are set up elsewhere.
            Me.GestionnaireMesures.Enabled = False
            Me.lbl_control_text.Visible = False

            ' Keeps a ready-built default cursor so tools can restore it after switching to
            ' special cursors.
            Me.ClassicCursor = cls_Cursor_Creator.ClassicCursor()


        Catch ex As Exception
            ' --- GESTION ERREUR -------------------------------------------
            MessageErreur(ex.Message, "ZoneEsquisse", "Constructeur", MessageBoxIcon.Error, Nothing)

        End Try
    End Sub
#End Region
#Region "Load"

    ''' <summary>
    ''' Restores the saved dock layout from the application's options key under the registry root in
    ''' g_o_Registre, then titles the measures dock with the current plan name, or with a no-plan
    ''' text when PlanEnCours is Nothing, for example before loading.
    ''' </summary>
    Private Sub ZoneEsquisse_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            Me.DockManagerEsquisse.RestoreLayoutFromRegistry(g_o_Registre.REGISTRE.ToString & "\SOFTWARE\PRIVILIX-BAT\Quantiplan\Options\Apparence\LayoutDockManager")
            ' Si la vue principale est utilisée séparément, cela permet de connaître le plan affiché dans la vue
            If Not Me.PlanEnCours Is Nothing Then
                Me.DockMesures.Text = "Objets du plan : [ " & Me.PlanEnCours.Nom & " ]"
            Else
                Me.DockMesures.Text = "Objets du plan : [ Aucun plan ]"
            End If

        Catch ex As Exception
            ' Unlike the constructor, errors here are shown with a plain MsgBox and loading
            ' carries on.
            MsgBox("Un problème est survenu lors chargement de la vue principale : " & vbCrLf & ex.Message)
        End Try

    End Sub

#End Region
#Region "desclarations"
#End Region
#Region "Gestion Souris"


    ''' <summary>
    ''' Mouse and paint events of the viewer are forwarded unchanged to the Do* methods, so all tool
    ''' logic lives there and these handlers need no changes when tools change.
    ''' </summary>
    Private Sub picEdit_general_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gdview_pic.MouseDown
        Me.DoMouseDown(sender, e)
    End Sub

    Private Sub picEdit_general_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gdview_pic.MouseMove
        Me.DoMouseMove(sender, e)
    End Sub


    Private Sub picEdit_general_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gdview_pic.MouseUp
        Me.DoMouseUp(sender, e)
    End Sub

    Private Sub picEdit_general_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles gdview_pic.Paint
        Me.DoPaint(sender, e)
    End Sub

    ''' <summary>
    ''' Keyboard shortcuts on the plan only act while the affaire tab page is selected in
    ''' ZoneManager's tab control; on any other tab the key is ignored here.
    ''' </summary>
    Private Sub gdview_pic_KeyDown(sender As Object, e As KeyEventArgs) Handles gdview_pic.KeyDown
        If Me.ZoneManager.TabEditControl.SelectedTabPage Is Me.ZoneManager.TabPageAffaire Then
            Me.DoKeyDownSurPlan(sender, e)
        End If

    End Sub

#End Region

#Region "Zoom"

    ''' <summary>
    ''' After every zoom change the view state is recomputed first, then the zoom bar is updated in
    ''' percent.
    ''' </summary>
    Private Sub GdViewer_Dimensions_AfterZoomChange() Handles gdview_pic.AfterZoomChange
        ' Mets à jour la barre de zoom
        Me.ChangementVue()
        ' Zoom is a factor, so a Zoom of 1.5 shows as 150 in BarEditZoom; g_Fenetre_General must
        ' be set or this line throws.
        g_Fenetre_General.BarEditZoom.EditValue = g_MonPictureEdit.Zoom * 100
    End Sub

    ''' <summary>
    ''' Scrolling and resizing change the visible part of the plan just as zooming does, so they
    ''' trigger the same ChangementVue refresh.
    ''' </summary>
    Private Sub GdViewer_Dimensions_ScrollViewer() Handles gdview_pic.ScrollViewer
        Me.ChangementVue()
    End Sub

    Private Sub gdview_pic_SizeChanged(sender As Object, e As EventArgs) Handles gdview_pic.SizeChanged
        Me.ChangementVue()
    End Sub

#End Region

#Region "Tile View Plans"

    ''' <summary>
    ''' Tile view events of the plan list are forwarded to Plans_* methods, which hold the
    ''' behaviour.
    ''' </summary>
    Private Sub TileView_Plans_ItemCustomize(sender As Object, e As TileViewItemCustomizeEventArgs) Handles TileView_Plans.ItemCustomize
        Me.Plans_ItemCustomize(e)
    End Sub

    Private Sub TileView_Plans_MouseDown(sender As Object, e As MouseEventArgs) Handles TileView_Plans.MouseDown
        Me.Plans_MouseDown(e)

    End Sub

    Private Sub TileView_Plans_ItemDoubleClick(sender As Object, e As TileViewItemClickEventArgs) Handles TileView_Plans.ItemDoubleClick
        Me.Plans_ItemDoubleClick(e)
    End Sub

    ''' <summary>
    ''' When the plan list has no rows, DrawZonePlansVide paints the empty-area content onto the
    ''' view's Graphics.
    ''' </summary>
    Private Sub TileView_Plans_CustomDrawEmptyForeground(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs) Handles TileView_Plans.CustomDrawEmptyForeground
        Me.DrawZonePlansVide(e.Graphics)

    End Sub

#End Region

#Region "Menu Contextuel Formes"
#Region "Tous"

    ''' <summary>
    ''' Context menu items map one-to-one onto the selection methods; none of them adds logic of its
    ''' own.
    ''' </summary>
    Private Sub bt_SelectAllFormesDansCalque_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_SelectAllFormesDansCalque.ItemClick
        Me.SelectAll()
    End Sub

    Private Sub bt_Coller_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_CollerSelection.ItemClick
        Me.CollerSelection()
    End Sub
    Private Sub bt_UnselectAll_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_UnselectAll.ItemClick
        Me.UnselectAll()
    End Sub
    Private Sub bt_CopierSelection_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_CopierSelection.ItemClick
        Me.CopierSelection()
    End Sub

    Private Sub bt_CouperSelection_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_CouperSelection.ItemClick
        Me.CouperSelection()
    End Sub

    Private Sub bt_SupprSelection_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_SupprSelection.ItemClick
        ' Deletion is called with True, whereas other callers of SupprimerSelection may pass
        ' False.
        Me.SupprimerSelection(True)
    End Sub
    Private Sub bt_SendToFront_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_SendToFront.ItemClick
        Me.BringToFrontSelection()
    End Sub
    Private Sub bt_SendToBack_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_SendToBack.ItemClick
        Me.SendToBackSelection()
    End Sub
#End Region
#Region "Mesures"

    ''' <summary>
    ''' Measure menu: create or edit deductions on the selection, or add a traced shape to the
    ''' selected measure.
    ''' </summary>
    Private Sub bt_add_deduction_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_add_deduction.ItemClick
        Me.CreerDeduction()

    End Sub

    Private Sub bt_Modifier_deductions_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_Modifier_deductions.ItemClick
        Me.ModifierDeductions()
    End Sub

    Private Sub bt_add_trace_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_add_trace.ItemClick
        Me.AjouterFormeToMesureSelectionnee()

    End Sub

#End Region
#Region "Menu Edition"

    ''' <summary>
    ''' Returns the workspace to the plain mouse tool through ZoneManager.
    ''' </summary>
    Private Sub bt_Outils_Souris_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_Outils_Souris.ItemClick
        Me.ZoneManager.ModeSouris()
    End Sub

    Private Sub bt_transformer_ouverture_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_transformer_ouverture.ItemClick
        Me.TransformerCoteEnOuverture()

    End Sub
    Private Sub bt_ouverture_perimetre_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_ouverture_perimetre.ItemClick
        Me.OuvertureContour()
    End Sub

    Private Sub bt_insert_point_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_insert_point.ItemClick
        Me.InsererPoint()

    End Sub

#End Region
#Region "Menu Object Selectionnés"
    ''' <summary>
    ''' Undo and redo are forwarded to the zone's own history methods.
    ''' </summary>
    Private Sub bt_ReDo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_ReDo.ItemClick
        Me.ReDo()
    End Sub

    Private Sub bt_Undo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_Undo.ItemClick
        Me.UnDo()
    End Sub

    ''' <summary>
    ''' The button pressed is picked by its Caption text: "multidoc" exports and "copy" copies; any
    ''' other caption does nothing.
    ''' </summary>
    Private Sub rep_SurfaceGlobaleSelection_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles rep_SurfaceGlobaleSelection.ButtonClick
        Select Case e.Button.Caption

            Case "multidoc"
                Me.EnvoiDonneesSelectionVersMultidoc(Envoi.Surface, "")

            Case "copy"
                Me.CopierDonneesSelectionVersPressePapier(Envoi.Surface, "")

        End Select
    End Sub

    Private Sub rep_PerimetreGlobalSelection_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles rep_PerimetreGlobalSelection.ButtonClick
        Select Case e.Button.Caption
            Case "multidoc"
                Me.EnvoiDonneesSelectionVersMultidoc(Envoi.Perimetre, "")
            Case "copy"
                Me.CopierDonneesSelectionVersPressePapier(Envoi.Perimetre, "")
        End Select

    End Sub

    ''' <summary>
    ''' Per-measure buttons pass the event args on, so the called method reads the button itself.
    ''' </summary>
    Private Sub rep_Distance_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles rep_Distance.ButtonClick
        Me.EnvoyerDistanceMesureSelection(e)
    End Sub

    Private Sub rep_Perimetre_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles rep_Perimetre.ButtonClick
        Me.EnvoyerPerimetreMesureSelection(e)

    End Sub

    Private Sub rep_Surface_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles rep_Surface.ButtonClick
        Me.EnvoyerSurfaceMesureSelection(e)

    End Sub

    ''' <summary>
    ''' Same caption dispatch, sending the count of traces in the selection.
    ''' </summary>
    Private Sub rep_CountSelection_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles rep_CountSelection.ButtonClick
        Select Case e.Button.Caption
            Case "multidoc"
                Me.EnvoiDonneesSelectionVersMultidoc(Envoi.NbTraces, "")
            Case "copy"
                Me.CopierDonneesSelectionVersPressePapier(Envoi.NbTraces, "")
        End Select

    End Sub
    ''' <summary>
    ''' Envoi.Personnalise passes a value already computed by the selection, here
    ''' NbDeductionsSelection, instead of letting the send method derive it. These handlers match
    ''' the caption "copier", not "copy" as above, so the copy button must carry that exact text.
    ''' </summary>
    Private Sub rep_NbDeductions_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles rep_NbDeductions.ButtonClick
        Select Case e.Button.Caption
            Case "multidoc"
                Me.EnvoiDonneesSelectionVersMultidoc(Envoi.Personnalise, Me.FormesSelectionnees.NbDeductionsSelection)
            Case "copier"
                Me.CopierDonneesSelectionVersPressePapier(Envoi.Personnalise, Me.FormesSelectionnees.NbDeductionsSelection)
        End Select
    End Sub

    ''' <summary>
    ''' Same pattern with the number of openings in the selection.
    ''' </summary>
    Private Sub rep_NbOuvertures_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles rep_NbOuvertures.ButtonClick
        Select Case e.Button.Caption
            Case "multidoc"
                Me.EnvoiDonneesSelectionVersMultidoc(Envoi.Personnalise, Me.FormesSelectionnees.NbOuverturesSelection)
            Case "copier"
                Me.CopierDonneesSelectionVersPressePapier(Envoi.Personnalise, Me.FormesSelectionnees.NbOuverturesSelection)
        End Select
    End Sub

    ''' <summary>
    ''' Same pattern with the perimeter excluding openings.
    ''' </summary>
    Private Sub rep_Perimetre_Sans_Ouvertures_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles rep_Perimetre_Sans_Ouvertures.ButtonClick
        Select Case e.Button.Caption
            Case "multidoc"
                Me.EnvoiDonneesSelectionVersMultidoc(Envoi.Personnalise, Me.FormesSelectionnees.PerimetreSansOuverturesSelection)
            Case "copier"
                Me.CopierDonneesSelectionVersPressePapier(Envoi.Personnalise, Me.FormesSelectionnees.PerimetreSansOuverturesSelection)
        End Select
    End Sub

    ''' <summary>
    ''' Same pattern with the perimeter of the openings alone.
    ''' </summary>
    Private Sub rep_PerimetreOuverture_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles rep_PerimetreOuverture.ButtonClick
        Select Case e.Button.Caption
            Case "multidoc"
                Me.EnvoiDonneesSelectionVersMultidoc(Envoi.Personnalise, Me.FormesSelectionnees.PerimetreOuvertureSelection)
            Case "copier"
                Me.CopierDonneesSelectionVersPressePapier(Envoi.Personnalise, Me.FormesSelectionnees.PerimetreOuvertureSelection)
        End Select
    End Sub

    ''' <summary>
    ''' Same pattern with the deducted surface.
    ''' </summary>
    Private Sub rep_Surface_Deduction_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles rep_Surface_Deduction.ButtonClick
        Select Case e.Button.Caption
            Case "multidoc"
                Me.EnvoiDonneesSelectionVersMultidoc(Envoi.Personnalise, Me.FormesSelectionnees.SurfaceDeductionSelection)
            Case "copier"
                Me.CopierDonneesSelectionVersPressePapier(Envoi.Personnalise, Me.FormesSelectionnees.SurfaceDeductionSelection)
        End Select
    End Sub

    ''' <summary>
    ''' Same pattern with the surface before deductions.
    ''' </summary>
    Private Sub rep_Surface_Sans_Deductions_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles rep_Surface_Sans_Deductions.ButtonClick
        Select Case e.Button.Caption
            Case "multidoc"
                Me.EnvoiDonneesSelectionVersMultidoc(Envoi.Personnalise, Me.FormesSelectionnees.SurfaceNonDeduiteSelection)
            Case "copier"
                Me.CopierDonneesSelectionVersPressePapier(Envoi.Personnalise, Me.FormesSelectionnees.SurfaceNonDeduiteSelection)
        End Select

    End Sub

    ''' <summary>
    ''' Opens the edit form that matches the type of the selected measure, then refreshes the grid
    ''' so the new name shows.
    ''' </summary>
    Private Sub rep_NomMesure_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles rep_NomMesure.ButtonClick


        ' ouverture du form de saisie de renomage de la mesure
        Try
            If Not Me.FormesSelectionnees Is Nothing Then
                If Not Me.FormesSelectionnees.MesureSelectionnee Is Nothing Then

                    ' The match is on the exact runtime type, so an object whose type is derived
                    ' from one of these classes matches no Case and opens nothing, although the
                    ' grid is still refreshed.
                    Select Case Me.FormesSelectionnees.MesureSelectionnee.GetType
                        Case GetType(cls_Compteur)
                            Me.ZoneManager.ModifierCompteur(TryCast(Me.FormesSelectionnees.MesureSelectionnee, cls_Compteur))

                        Case GetType(cls_Surface)
                            Me.ZoneManager.ModifierSurface(TryCast(Me.FormesSelectionnees.MesureSelectionnee, cls_Surface))

                        Case GetType(cls_Perimetre)
                            Me.ZoneManager.ModifierPerimetre(TryCast(Me.FormesSelectionnees.MesureSelectionnee, cls_Perimetre))

                        Case GetType(cls_Distance)
                            Me.ZoneManager.ModifierDistance(TryCast(Me.FormesSelectionnees.MesureSelectionnee, cls_Distance))

                    End Select
                    ' CloseEditor ends the in-place edit before UpdateData reloads the values, so
                    ' the grid shows what the edit form saved rather than the stale cell text.
                    Me.PropertyGridMesures.CloseEditor()
                    Me.PropertyGridMesures.UpdateData()

                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

#Region "Bouton Menu"

    ''' <summary>
    ''' GetItemData fires as the menu opens, so captions show the current total, for example "Copier
    ''' : " followed by SurfaceSelection; errors leave the previous captions in place.
    ''' </summary>
    Private Sub bt_menu_surface_selection_GetItemData(sender As Object, e As EventArgs) Handles bt_menu_surface_selection.GetItemData
        Try
            Me.bt_surface_copier.Caption = "Copier : " & Me.FormesSelectionnees.SurfaceSelection
            Me.bt_surface_multidoc.Caption = "Exporter : " & Me.FormesSelectionnees.SurfaceSelection

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same refresh for the perimeter menu captions.
    ''' </summary>
    Private Sub bt_menu_perimetre_selection_GetItemData(sender As Object, e As EventArgs) Handles bt_menu_perimetre_selection.GetItemData
        Try
            Me.bt_perimetre_copier.Caption = "Copier : " & Me.FormesSelectionnees.PerimetreSelection
            Me.bt_perimetre_multidoc.Caption = "Exporter : " & Me.FormesSelectionnees.PerimetreSelection

        Catch ex As Exception

        End Try
    End Sub
#End Region
#End Region

#Region "PopUp_Menu_Perimetres/Surfaces"

    ''' <summary>
    ''' Popup menu items: the plain Envoi values send totals and the Detail values send a breakdown,
    ''' either to the clipboard or through EnvoiDonneesSelectionVersMultidoc.
    ''' </summary>
    Private Sub bt_perimetre_copier_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_perimetre_copier.ItemClick
        Me.CopierDonneesSelectionVersPressePapier(Envoi.Perimetre, "")
    End Sub

    Private Sub bt_perimetre_copier_detail_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_perimetre_copier_detail.ItemClick
        Me.CopierDonneesSelectionVersPressePapier(Envoi.DetailPerimetre, "")

    End Sub

    Private Sub bt_perimetre_multidoc_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_perimetre_multidoc.ItemClick
        Me.EnvoiDonneesSelectionVersMultidoc(Envoi.Perimetre, "")

    End Sub

    Private Sub bt_perimetre_multidoc_detail_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_perimetre_multidoc_detail.ItemClick
        Me.EnvoiDonneesSelectionVersMultidoc(Envoi.DetailPerimetre, "")

    End Sub

    ''' <summary>
    ''' Surface counterparts of the perimeter items above.
    ''' </summary>
    Private Sub bt_surface_copier_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_surface_copier.ItemClick
        Me.CopierDonneesSelectionVersPressePapier(Envoi.Surface, "")

    End Sub

    Private Sub bt_surface_copier_detail_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_surface_copier_detail.ItemClick
        Me.CopierDonneesSelectionVersPressePapier(Envoi.DetailSurface, "")

    End Sub

    Private Sub bt_surface_multidoc_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_surface_multidoc.ItemClick
        Me.EnvoiDonneesSelectionVersMultidoc(Envoi.Surface, "")

    End Sub

    Private Sub bt_surface_multidoc_detail_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_surface_multidoc_detail.ItemClick
        Me.EnvoiDonneesSelectionVersMultidoc(Envoi.DetailSurface, "")

    End Sub
#End Region

#Region "Grid View PopUp Calques"
    ''' <summary>
    ''' PostEditor commits the toggled checkbox to the layer first; without it RefreshMesures would
    ''' read the old visibility. The viewer is then repainted so hidden layers disappear at once.
    ''' </summary>
    Private Sub rep_PopupCalque_Visible_CheckedChanged(sender As Object, e As EventArgs) Handles rep_PopupCalque_Visible.CheckedChanged
        Try
            Me.GridView_PopUpCalques.PostEditor()
            Me.GestionnaireMesures.RefreshMesures(True)
            g_MonPictureEdit.Refresh()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Bolds the active layer's row on a light grey background; the row handle is used as an index
    ''' into Calques, so it relies on the grid rows following the collection order.
    ''' </summary>
    Private Sub GridView_PopUpCalques_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles GridView_PopUpCalques.RowCellStyle
        Try
            If Not Me.PlanEnCours Is Nothing Then
                If Me.PlanEnCours.Calques.Item(e.RowHandle).ActiveCalque = True Then
                    e.Appearance.Font = New Drawing.Font(e.Appearance.Font, FontStyle.Bold)
                    e.Appearance.BackColor = Drawing.Color.FromArgb(240, 240, 240)
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Clicking a row activates that layer only when it differs from CalqueEnCours, avoiding a
    ''' needless repaint; the popup is hidden in every case, even if the layer was already active.
    ''' </summary>
    Private Sub GridView_PopUpCalques_RowClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles GridView_PopUpCalques.RowClick
        Try
            If Not Me.PlanEnCours Is Nothing Then
                Dim OC As cls_Calque = Me.PlanEnCours.Calques.Item(e.RowHandle)
                If Not Me.CalqueEnCours Is OC Then
                    Me.ActiverCalque(OC, True)
                    g_MonPictureEdit.Refresh()
                End If

            End If
            Me.popup_Vide.HidePopup()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The first row (handle 0) gets the empty editor in the delete column, so the first layer in
    ''' the list shows no delete button and cannot be removed from here.
    ''' </summary>
    Private Sub GridView_PopUpCalques_CustomRowCellEdit(sender As Object, e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles GridView_PopUpCalques.CustomRowCellEdit
        Try
            If e.Column Is Me.col_pop_Suppr AndAlso e.RowHandle = 0 Then
                e.RepositoryItem = Me.emptyEditor
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

#End Region

End Class

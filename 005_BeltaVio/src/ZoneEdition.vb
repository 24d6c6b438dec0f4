' A WinForms control that hosts the plan-editing workspace. It holds the open project and the
' current plan. It binds the project's collections to grids on the main window and to its own plan
' explorer. It routes ribbon commands (drawing tools, zoom, rotation, brightness, clipboard,
' undo/redo, tree levels) to the shared viewer g_MonPictureEdit or to the embedded
' ZoneEsquisseAffaire. Most drawing state lives in module-level globals (g_ModeDessin, the
' g_*_InDrawing objects, g_Selected_Forms, g_Echelle), which the properties here only wrap.
' Setting Affaire runs ChargerSauvegarde, which sets PlanEnCours, which loads the image through
' ChargerPlan, and setting a tool mode runs SelectTool. FermetureWorkSpace unbinds everything and
' sets those globals to Nothing, so g_MonPictureEdit and g_Selected_Forms must be assigned again
' before the workspace is reused.
Imports System.Threading
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Views.WinExplorer
Imports DevExpress.XtraGrid.WinExplorer
Imports DevExpress.XtraSplashScreen
Imports GdPicture9


''' <summary>
''' The control registers itself as the ZoneManager of its ZoneEsquisseAffaire child, and most
''' commands below are thin wrappers that forward to that child or to its GestionnaireMesures.
''' </summary>
Public Class ZoneEdition
#Region "Constructeurs"
    ''' <summary>
    ''' Any exception during construction is shown through MessageErreur rather than propagated, so
    ''' the control can exist in a partly initialised state.
    ''' </summary>
    Public Sub New()
        Try
            InitializeComponent()
            ' The back-reference can only be set after InitializeComponent, because the child
            ' control is created there; the child uses it to reach this manager.
            Me.ZoneEsquisseAffaire.ZoneManager = Me

            ' on autorise le drag en tant que MOVE de la zone
            Me.AllowDrop = True

            ' on autorise le drag pour le contrôle grid
            Me.GridControl_Plans.AllowDrop = True

        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "Constructeur", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
#End Region

#Region "Variables de Classe"
    ''' <summary>
    ''' Project currently open, or Nothing when none is loaded; ChargerSauvegarde treats Nothing as
    ''' "disable the drawing ribbon groups".
    ''' </summary>
    Private m_Affaire_En_Cours As cls_Sauvegarde
    ''' <summary>
    ''' Plan shown in the viewer. Only the PlanEnCours setter and FermetureWorkSpace write it, and
    ''' FermetureWorkSpace writes the field directly so that EffacerPlan is not run.
    ''' </summary>
    Private m_Plan_En_Cours As cls_Plan
    ''' <summary>
    ''' Overlay handle shared by AjouterPlans, FermetureWorkSpace and the two rotations;
    ''' CopierPlanEnCours declares its own local of the same name instead of using this one.
    ''' </summary>
    Private _Splash_Handle As IOverlaySplashScreenHandle


#End Region

#Region "Propriétés"
    ''' <summary>
    ''' Assigning a project is the entry point for loading it: a fresh selection object is built,
    ''' the active plan is loaded, then every list grid is bound to the project's collections.
    ''' </summary>
    Public Property Affaire As cls_Sauvegarde
        Get
            Return m_Affaire_En_Cours
        End Get
        Set(value As cls_Sauvegarde)
            ' Exceptions in this setter are discarded without a message, and the field keeps the
            ' new value even if a later step throws.
            Try
                m_Affaire_En_Cours = value
                ' Built before ChargerSauvegarde because that call can reach the PlanEnCours
                ' setter, which calls g_Selected_Forms.NouvelleSelection. After FermetureWorkSpace
                ' the global is Nothing until this line runs again.
                g_Selected_Forms = New cls_Selection(Me.ZoneEsquisseAffaire)
                ChargerSauvegarde()
                If Not Affaire Is Nothing Then
                    ' The grids are bound to the project's own collections, so measures added to
                    ' the project appear in the main window lists after a refresh.
                    g_Fenetre_General.GridControl_ListeSurfaces.DataSource = Affaire.Surfaces
                    g_Fenetre_General.GridControl_ListePerimetres.DataSource = Affaire.Perimetres
                    g_Fenetre_General.GridControl_ListeDistances.DataSource = Affaire.Distances
                    g_Fenetre_General.GridControl_Liste_Compteurs.DataSource = Affaire.Compteurs
                    ' The same Plans collection feeds both the explorer in this control and the
                    ' plan grid inside the sketch zone.
                    Me.GridControl_Plans.DataSource = Affaire.Plans
                    Me.ZoneEsquisseAffaire.GridControl_PlansEsquisse.DataSource = Affaire.Plans
                End If
            Catch ex As Exception

            End Try
        End Set
    End Property
    ''' <summary>
    ''' Active layer of the current plan, or Nothing when no plan is loaded.
    ''' </summary>
    Public ReadOnly Property CalqueEnCours As cls_Calque
        Get
            If Not PlanEnCours Is Nothing Then
                Return PlanEnCours.ActiveCalque
            Else
                Return Nothing
            End If
        End Get
    End Property
    ''' <summary>
    ''' Setting a plan loads it into the viewer and switches to the sketch page. Setting Nothing
    ''' only clears the viewer; Affaire.SetPlanActif is not called in that case.
    ''' </summary>
    Public Property PlanEnCours As cls_Plan
        Get
            Return m_Plan_En_Cours
        End Get
        Set(value As cls_Plan)
            ' The field is assigned before branching, so ChargerPlan and ContenuPageEsquisse
            ' already read the new plan through PlanEnCours.
            m_Plan_En_Cours = value
            If Not m_Plan_En_Cours Is Nothing Then
                ' The selection is cleared before loading so that shapes of the previous plan do
                ' not stay selected. This requires g_Selected_Forms to be non-Nothing, which holds
                ' after the Affaire setter has run.
                g_Selected_Forms.NouvelleSelection(Nothing, True)
                ' The plan is marked active in the project before its image is loaded.
                Affaire.SetPlanActif(value)
                ChargerPlan(value)
            Else
                ' EffacerPlan closes the viewer document and disables the drawing groups, but it
                ' does not change the ribbon page or tab.
                EffacerPlan()
            End If

        End Set
    End Property
    ''' <summary>
    ''' Wraps the global g_ModeDessin. The setter always calls SelectTool(True), which reads the
    ''' name and colour of the matching in-progress object. The object (SurfaceEnCours,
    ''' DistanceEnCours, etc.) must therefore be assigned before the mode, as the Prendre* methods
    ''' do.
    ''' </summary>
    Friend Property ModeDessinEnCours As ModeDessin
        Get
            Return g_ModeDessin
        End Get
        Set(value As ModeDessin)
            g_ModeDessin = value
            SelectTool(True)
        End Set
    End Property

    ''' <summary>
    ''' This and the following properties are plain wrappers over globals shared with the sketch
    ''' zone. They have no side effects, so clearing one does not change the drawing mode.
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
    ''' Points clicked so far for the polygon being traced. SelectTool does not reset this list,
    ''' although it clears PolygoneEnCours.
    ''' </summary>
    Public Property PointsPolygoneEnCours As List(Of cls_Point)
        Get
            Return g_Liste_Points_Polygone_InProgress
        End Get
        Set(value As List(Of cls_Point))
            g_Liste_Points_Polygone_InProgress = value
        End Set
    End Property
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
    ''' Segment drawn to define the plan scale; it is cleared by every mode except Echelle and
    ''' CliqueDroit.
    ''' </summary>
    Public Property PriseEchelle As cls_Segment
        Get
            Return g_Echelle_InDrawing
        End Get

        Set(value As cls_Segment)
            g_Echelle_InDrawing = value
        End Set
    End Property
    ''' <summary>
    ''' Points clicked while taking the scale; PrendreEchelle replaces it with an empty list each
    ''' time scale capture starts.
    ''' </summary>
    Public Property PointsPriseEchelle As List(Of Point)
        Get
            Return g_Liste_Points_Echelle_InProgress
        End Get
        Set(value As List(Of Point))
            g_Liste_Points_Echelle_InProgress = value
        End Set
    End Property
    ''' <summary>
    ''' Overlay handle returned by ShowOverlayForm and handed back to CloseOverlayForm.
    ''' </summary>
    Public Property Splash_Handle As IOverlaySplashScreenHandle
        Get
            Return _Splash_Handle
        End Get
        Set(value As IOverlaySplashScreenHandle)
            _Splash_Handle = value
        End Set
    End Property

    ''' <summary>
    ''' Explorer position remembered by ContenuPageEsquisse and PreparerEditionPlan, and restored by
    ''' ContenuPagePlans when the plan list is shown again.
    ''' </summary>
    Private _IndxPlan As Integer
    Public Property IndxPlan As Integer
        Get
            Return _IndxPlan
        End Get
        Set(value As Integer)
            _IndxPlan = value
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes the viewer's own cursor, so g_MonPictureEdit must not be Nothing; it is
    ''' Nothing after FermetureWorkSpace.
    ''' </summary>
    Friend Property WorkSpaceCursor As Cursor
        Get
            Return g_MonPictureEdit.Cursor
        End Get
        Set(value As Cursor)
            g_MonPictureEdit.Cursor = value
        End Set
    End Property
    ''' <summary>
    ''' Global busy flag used while plans are added or a project is saved.
    ''' RealiserSelectionDepuisGUID skips navigation while it is True.
    ''' </summary>
    Friend Property ChargementEnCours As Boolean
        Get
            Return g_Chargement_En_Cours
        End Get
        Set(value As Boolean)
            g_Chargement_En_Cours = value
            ' The main window switches to the wait cursor together with the flag.
            g_Fenetre_General.UseWaitCursor = value
            ' DoEvents lets the cursor change paint at once. It also processes any other input
            ' already queued at this point.
            Application.DoEvents()
        End Set
    End Property
#End Region

#Region "Control - SelectionChanged"
    ''' <summary>
    ''' When the explorer has no rows, the "- Aucun plan -" text is painted instead of an empty
    ''' area.
    ''' </summary>
    Private Sub explorer_Plans_CustomDrawEmptyForeground(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs) Handles explorer_Plans.CustomDrawEmptyForeground
        DrawZonePlansVide(e.Graphics)
    End Sub
    Private Sub explorer_Plans_ContextButtonClick(sender As Object, e As DevExpress.Utils.ContextItemClickEventArgs) Handles explorer_Plans.ContextButtonClick
        OnContextButtonClick(e)
    End Sub
    ''' <summary>
    ''' Only a left double-click opens the plan in the editor; other buttons are ignored.
    ''' </summary>
    Private Sub explorer_Plans_ItemDoubleClick(sender As Object, e As WinExplorerViewItemDoubleClickEventArgs) Handles explorer_Plans.ItemDoubleClick
        If e.MouseInfo.Button = Windows.Forms.MouseButtons.Left Then PreparerEditionPlan(e)
    End Sub
    ''' <summary>
    ''' The plan buttons are updated before the popup is shown on a right click, so the menu's
    ''' actions match the clicked selection.
    ''' </summary>
    Private Sub explorer_Plans_ItemClick(sender As Object, e As WinExplorerViewItemClickEventArgs) Handles explorer_Plans.ItemClick
        PlanSelectionChanged()
        If e.MouseInfo.Button = Windows.Forms.MouseButtons.Right Then
            popmenu_Plans.ShowPopup(Control.MousePosition)
        End If
    End Sub

    Private Sub bt_SupprPlan_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_SupprPlan.ItemClick
        SupprimerPlan()
    End Sub
    Private Sub bt_ModifierPlan_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_ModifierPlan.ItemClick
        ModifierPlan()
    End Sub

    ''' <summary>
    ''' Drag events on the plan grid forward to PlansDrop and PlansEnter, which filter for files.
    ''' </summary>
    Private Sub PlansDragDrop(sender As Object, e As DragEventArgs) Handles GridControl_Plans.DragDrop
        PlansDrop(sender, e)
    End Sub
    Private Sub PlansDragEnter(sender As Object, e As DragEventArgs) Handles GridControl_Plans.DragEnter
        PlansEnter(sender, e)
    End Sub
    ''' <summary>
    ''' Focus changes also update the plan buttons, so keyboard navigation keeps them in step with
    ''' the selection.
    ''' </summary>
    Private Sub explorer_Plans_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles explorer_Plans.FocusedRowChanged
        PlanSelectionChanged()
    End Sub
    Private Sub bt_modifier_proprietes_plan_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bt_modifier_proprietes_plan.ItemClick
        ModifierProprietesPlan()
    End Sub

#End Region

#Region "Méthodes"
    ''' <summary>
    ''' Enables the drawing and display ribbon groups only when a project with an active plan is
    ''' present. When the project has no active plan, PlanEnCours is left as it was and only the
    ''' groups are disabled.
    ''' </summary>
    Public Sub ChargerSauvegarde()
        Try
            If Affaire Is Nothing OrElse Affaire.ActivePlan Is Nothing Then

                g_Fenetre_General.RibbonPageGroupOutilsDessin.Enabled = False
                g_Fenetre_General.RibbonPageGroupAffichageZoneEdition.Enabled = False
            Else
                ' Setting PlanEnCours runs ChargerPlan, which enables the same groups only on a
                ' successful load. The two lines below enable them even if the image failed to
                ' load.
                If Not Affaire.ActivePlan Is Nothing Then PlanEnCours = Affaire.ActivePlan
                g_Fenetre_General.RibbonPageGroupOutilsDessin.Enabled = True
                g_Fenetre_General.RibbonPageGroupAffichageZoneEdition.Enabled = True
            End If
        Catch ex As Exception

            MessageErreur(ex.Message, "ZoneEdition", "ChargerSauvegarde", MessageBoxIcon.Hand, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' Loads the plan file into the viewer, restores its brightness, and fits the page to the
    ''' window. It then passes the plan's scale to the sketch zone, switches to the sketch page and
    ''' points the measure manager at the plan. Errors are shown through MessageErreur.
    ''' </summary>
    Public Sub ChargerPlan(plan As cls_Plan)
        Try
            WorkSpaceCursor = Cursors.WaitCursor

            ' The status is checked only after the gamma lines, so the gamma and the brightness
            ' field are set even when the file fails to load.
            Dim outstatus As GdPictureStatus = g_MonPictureEdit.DisplayFromFile(plan.FullName)
            ' Gamma is stored in tenths, with 1–60 meaning 0.1–6.0. Anything outside that range is
            ' replaced by 10, which means 1.0. For example, a stored 15 gives a viewer gamma of
            ' 1.5, and a stored 0 becomes 10.
            If plan.Gamma < 1 Or plan.Gamma > 60 Then plan.Gamma = 10
            g_MonPictureEdit.Gamma = plan.Gamma / 10
            ' The field gets the value back in tenths, e.g. 1.5 becomes 15, so it shows the same
            ' integer that LuminositePlan later stores.
            g_Fenetre_General.BarEditLuminosite.EditValue = g_MonPictureEdit.Gamma * 10

            If outstatus = GdPictureStatus.OK Then
                ' The page is fitted first and the resulting factor is mirrored as a percentage
                ' (0.25 becomes 25). ZoomModeNone then keeps the zoom fixed at that value instead
                ' of refitting.
                g_MonPictureEdit.SetZoomFitViewer()

                g_Fenetre_General.BarEditZoom.EditValue = g_MonPictureEdit.Zoom * 100
                g_MonPictureEdit.ZoomMode = ViewerZoomMode.ZoomModeNone

                g_Fenetre_General.RibbonPageGroupOutilsDessin.Enabled = True
                g_Fenetre_General.RibbonPageGroupAffichageZoneEdition.Enabled = True

                ' EchelleDefinie tells the sketch zone whether a scale exists, and the global
                ' g_Echelle holds the scale object itself or Nothing.
                If plan.Echelle Is Nothing Then
                    ZoneEsquisseAffaire.EchelleDefinie = False
                Else
                    ZoneEsquisseAffaire.EchelleDefinie = True
                End If
                g_Echelle = plan.Echelle

                ZoneEsquisseAffaire.GestionnaireMesures.Enabled = True


                ' The dock title carries the plan name.
                ZoneEsquisseAffaire.DockMesures.Text = "Objets du plan : [ " & plan.Nom & " ]"

                ' Must follow DisplayFromFile, because ContenuPageEsquisse builds its caption from
                ' the viewer's PageWidth and PageHeight and also resets the tool to mouse mode.
                GererPage(EnumGestionPage.Affaire)

                ' The plan list in the sketch zone is refreshed before the measure manager is
                ' pointed at the new plan and the view is redrawn by ChangementVue.
                ZoneEsquisseAffaire.AfficherPlans()

                ZoneEsquisseAffaire.GestionnaireMesures.SetPlan(plan)
                ZoneEsquisseAffaire.ChangementVue()
                ' The undo/redo captions are reset to their plain text before
                ' ModifierLibelleActionDoUndo is called.
                g_Fenetre_General.bt_UnDO.Caption = "Annuler"
                g_Fenetre_General.bt_ReDO.Caption = "Rétablir"
                ZoneEsquisseAffaire.ModifierLibelleActionDoUndo()
            End If
            WorkSpaceCursor = Cursors.Default
        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEdition", "ChargerImagePlan", MessageBoxIcon.Hand, Nothing)

        End Try
    End Sub
    ''' <summary>
    ''' Unloads the viewer document, clears the scale and hides the measure panel. It leaves the
    ''' current ribbon page and tab unchanged.
    ''' </summary>
    Public Sub EffacerPlan()
        Try
            g_MonPictureEdit.CloseDocument()
            g_MonPictureEdit.ClearRect()
            g_Fenetre_General.RibbonPageGroupOutilsDessin.Enabled = False
            g_Fenetre_General.RibbonPageGroupAffichageZoneEdition.Enabled = False
            g_Echelle = Nothing
            ZoneEsquisseAffaire.AfficherMesures(False)
            ZoneEsquisseAffaire.GestionnaireMesures.Enabled = False
        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEdition", "EffacerPlan", MessageBoxIcon.Hand, Nothing)

        End Try
    End Sub
    ''' <summary>
    ''' Keeps only dropped files whose extension is in the list, compared without regard to case.
    ''' "Plan.PDF" is kept, while "plan.dwg" is dropped even though the import dialog offers .dwg.
    ''' Exceptions are discarded silently.
    ''' </summary>
    Private Sub PlansDrop(sender As Object, e As DragEventArgs)
        Try
            ' GetData returns an Object that is converted to a path array here. PlansEnter only
            ' grants a drop effect for FileDrop data, so drops with other data are not delivered
            ' here.
            Dim DroppedPaths As String() = e.Data.GetData(System.Windows.Forms.DataFormats.FileDrop)
            Dim lstPlans As New List(Of String)
            Dim formats As String() = {".pdf", ".raw", ".JPG", ".pict", ".bmp", ".dib", ".emf", ".wmf", ".gif", ".jpeg", ".jpg", ".png", ".tif", ".pcx"}
            For Each fich In DroppedPaths
                If formats.Contains(New System.IO.FileInfo(fich).Extension, StringComparer.OrdinalIgnoreCase) Then lstPlans.Add(fich)
            Next

            ' AjouterPlans is called only with at least one accepted file, so it never gets an
            ' empty array.
            If lstPlans.Count > 0 Then
                AjouterPlans(lstPlans.ToArray)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The Copy effect is granted only for file lists; other data keeps the default None effect, so
    ''' Windows does not deliver the drop.
    ''' </summary>
    Private Sub PlansEnter(sender As Object, e As DragEventArgs)
        Try
            If (e.Data.GetDataPresent(System.Windows.Forms.DataFormats.FileDrop)) Then
                e.Effect = DragDropEffects.Copy
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Opens the modal measure list for the project. Guid.Empty means nothing was picked; otherwise
    ''' the chosen shape is located and selected through RealiserSelectionDepuisGUID.
    ''' </summary>
    Public Sub GestionnaireMesures()
        Try
            Using f As New frm_Mesures_Affaire(Affaire)
                f.ShowDialog()
                If Not f.ResulatSelection = Guid.Empty Then
                    RealiserSelectionDepuisGUID(New List(Of Guid) From {f.ResulatSelection})
                End If

            End Using
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "GestionnaireMesures", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Closes the project and tears down the workspace. It saves the dock layout, hides this
    ''' control behind the home screen, unbinds every grid and sets all shared drawing globals to
    ''' Nothing.
    ''' </summary>
    Friend Sub FermetureWorkSpace()
        Try
            If Not Affaire Is Nothing Then
                ' The selection is cleared while g_Selected_Forms still exists, before the project
                ' is closed and the global is dropped further down.
                g_Selected_Forms.NouvelleSelection(Nothing, True)
                Affaire.FermerSauvegarde()
            End If


            ' Sauvegarde de la disposition du ZoneManager
            Try
                ' The dock layout is saved to the registry under a key built from
                ' g_o_Registre.REGISTRE. A failure here is ignored so that closing still
                ' completes.
                ZoneEsquisseAffaire.DockManagerEsquisse.SaveLayoutToRegistry(g_o_Registre.REGISTRE.ToString & "\SOFTWARE\PRIVILIX-BAT\Quantiplan\Options\Apparence\LayoutDockManager")
            Catch ex As Exception

            End Try

            ' An overlay covers the main window while this control is hidden and the home screen
            ' is brought to the front; DoEvents then lets that switch paint.
            Splash_Handle = ShowOverlayForm(g_Fenetre_General)
            Me.Visible = False
            g_Fenetre_General.g_Accueil.BringToFront()

            Application.DoEvents()

            ' The paste buttons are disabled because the copied shapes (FormesCopiees) are dropped
            ' a few lines below.
            g_Fenetre_General.bt_Group_Coller.Enabled = False
            g_Fenetre_General.bt_Coller_Special.Enabled = False

            ' On décharge le data
            GridControl_Plans.DataSource = Nothing
            ' The grids are unbound before the project data is released, so they stop reading the
            ' closed project's collections.
            ZoneEsquisseAffaire.GridControl_PlansEsquisse.DataSource = Nothing

            ZoneEsquisseAffaire.FormesCopiees = Nothing


            ' Réinit grid surface
            ' Réinit grid perimetre
            ' Réinit grid distance
            ' Réinit grid compteur

            ZoneEsquisseAffaire.AfficherMesures(False)

            ' The four measure lists on the main window are unbound in the same way.
            g_Fenetre_General.GridControl_ListeSurfaces.DataSource = Nothing
            g_Fenetre_General.GridControl_ListePerimetres.DataSource = Nothing
            g_Fenetre_General.GridControl_ListeDistances.DataSource = Nothing
            g_Fenetre_General.GridControl_Liste_Compteurs.DataSource = Nothing

            ' The Affaire setter builds a new selection object; until then, any code that reaches
            ' g_Selected_Forms would find Nothing.
            g_Selected_Forms = Nothing
            ZoneEsquisseAffaire.PropertyGridMesures.SelectedObject = Nothing
            ' The field is written directly instead of through PlanEnCours, so neither ChargerPlan
            ' nor EffacerPlan runs against a viewer that is about to be dropped.
            m_Plan_En_Cours = Nothing

            ' Réinit Plan
            g_MonPictureEdit = Nothing

            ' The mode is written to the global rather than to ModeDessinEnCours, so SelectTool,
            ' which sets the viewer cursor, does not run after g_MonPictureEdit has been set to
            ' Nothing.
            g_ModeDessin = ModeDessin.Distance
            g_Echelle = Nothing

            ' Réinit Liste des mesures
            g_Liste_Mesures = Nothing
            ' Point Start Selection
            g_Point_Start_Selection = Nothing

            ' Liste Point Echelle
            ' Segment Echelle
            g_Liste_Points_Echelle_InProgress = Nothing
            ' Every in-progress object and point list is cleared from here on, so the next project
            ' starts with no pending drawing.
            g_Echelle_InDrawing = Nothing

            ' Liste Point Polygone EnCours
            ' Polygone en cours de création 
            g_Liste_Points_Polygone_InProgress = Nothing
            g_Polygone_InDrawing = Nothing

            ' point tracage polygone en attente 
            g_Point_Tracage_Polygone = Nothing

            ' Surface En cours reset
            g_Surface_InDrawing = Nothing

            ' Liste des points en cours de tracage
            g_Liste_Points_Contour_InProgress = Nothing
            ' Contour en cours de tracage
            g_Contour_InDrawing = Nothing
            ' Point en attente de tracage
            g_Point_Tracage_Contour = Nothing

            ' Périmètre en cours de création
            g_Perimetre_InDrawing = Nothing
            ' Distance en cours de création
            g_Distance_InDrawing = Nothing
            ' Segment en cours de création
            g_Segment_InDrawing = Nothing
            ' Déduction en cours de tracage
            g_Deduction_InDrawing = Nothing
            ' Polygone en attente de déduction
            g_PolygoneDeduit = Nothing

            ' The deduction point list and the pending deduction point are cleared together with
            ' the deduction being traced.
            g_Liste_Points_Deduction_InProgress = Nothing
            g_Point_Tracage_Deduction = Nothing


            ' Polygone d'edition de deduction
            g_PolygoneEditDeductions = Nothing
            ' Deduction selectionnée
            g_DeductionSelectionnee = Nothing

            ' Compteur en cours de création
            g_Compteur_InDrawing = Nothing

        Catch ex As Exception

            MessageErreur(ex.Message, "Zone Edition", "Fermeture WorkSpace", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Shows the info caption and switches to the sketch page or the plan list. Other enum values
    ''' only make the caption visible.
    ''' </summary>
    Friend Sub GererPage(page As EnumGestionPage)
        Try
            g_Fenetre_General.txt_InfoPage.Visibility = BarItemVisibility.Always
            Select Case page
                Case EnumGestionPage.Affaire
                    ContenuPageEsquisse()

                Case EnumGestionPage.Plans
                    ContenuPagePlans()


            End Select
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "GererPage", MessageBoxIcon.Hand, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' Remembers the explorer position, returns to mouse mode (which clears every in-progress
    ''' drawing through SelectTool), and selects the sketch ribbon page and tab. It then writes the
    ''' plan name and pixel size into the info caption.
    ''' </summary>
    Friend Sub ContenuPageEsquisse()
        Try
            ' If the explorer is on row 3, IndxPlan becomes 3, and ContenuPagePlans puts the
            ' explorer back on row 3 later.
            IndxPlan = explorer_Plans.Position
            ModeDessinEnCours = ModeDessin.Null
            g_Fenetre_General.g_RibbonControl.SelectedPage = g_Fenetre_General.RibbonPageEsquisse
            TabEditControl.SelectedTabPage = TabPageAffaire

            If Not PlanEnCours Is Nothing Then
                ' The page size comes from the viewer, e.g. "(2480 x 3508px)", so this is correct
                ' only after the plan image is loaded.
                g_Fenetre_General.txt_InfoPage.Caption = "Plan en cours - [ " & PlanEnCours.Nom & " ] - (" & g_MonPictureEdit.PageWidth & " x " & g_MonPictureEdit.PageHeight & "px)"
            Else
                g_Fenetre_General.txt_InfoPage.Caption = "[ Aucun plan sélectionné ]"
            End If
            ' The ModeDessinEnCours setter above already called SelectTool(True), so this second
            ' call repeats the same update.
            SelectTool(True)
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "GererPage", MessageBoxIcon.Hand, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' Refreshes the explorer, restores the remembered position and clears the selection, then
    ''' selects the project ribbon page and the plans tab. It needs a loaded project because it
    ''' reads Affaire.Plans.Count.
    ''' </summary>
    Friend Sub ContenuPagePlans()
        Try
            explorer_Plans.RefreshData()
            explorer_Plans.Position = IndxPlan
            explorer_Plans.ClearSelection()
            g_Fenetre_General.g_RibbonControl.SelectedPage = g_Fenetre_General.RibbonPageAffaire
            TabEditControl.SelectedTabPage = TabPagePlans
            g_Fenetre_General.txt_InfoPage.Caption = "Plans dans l'affaire - [ " & Affaire.Plans.Count & " ]"
            ' SelectTool(False) only hides the tool indicator; the mode and in-progress objects
            ' are kept for when the sketch page returns.
            SelectTool(False)
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "ContenuPagePlans", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' With isSelected True, updates the ribbon for the current mode and clears the in-progress
    ''' objects of the other tools while keeping the current tool's own. It also sets the caption,
    ''' icon and cursor. With False it only hides the caption and icon. The mode's own object must
    ''' already be set, because its name and colour are read.
    ''' </summary>
    Friend Sub SelectTool(isSelected As Boolean)
        Try
            If isSelected Then
                Select Case ModeDessinEnCours
                    ' Mouse mode clears every in-progress object, including the scale segment, and
                    ' presses only the mouse toggle. The polygon, contour and deduction point
                    ' lists are not cleared here.
                    Case ModeDessin.Null
                        g_Fenetre_General.txt_outils_selectionne.Caption = "[ Souris ]"
                        g_Fenetre_General.pe_img_tool.EditValue = My.Resources.mouse_pointer
                        g_Fenetre_General.bt_souris.Down = True
                        g_Fenetre_General.bt_surface.Down = False
                        g_Fenetre_General.bt_Perimetre.Down = False
                        g_Fenetre_General.bt_distance.Down = False
                        g_Fenetre_General.bt_Compteur.Down = False

                        ' Reset tous les outils de saisis
                        ' Surface
                        SurfaceEnCours = Nothing
                        ' Echelle
                        PriseEchelle = Nothing
                        ' Polygone
                        PolygoneEnCours = Nothing
                        ' Périmètre
                        PerimetreEnCours = Nothing
                        ' Contour
                        ContourEnCours = Nothing
                        ' Distance
                        DistanceEnCours = Nothing
                        ' Segment
                        SegmentEnCours = Nothing
                        ' Déduction
                        g_Deduction_InDrawing = Nothing
                        g_PolygoneDeduit = Nothing
                        g_PolygoneEditDeductions = Nothing
                        ' Compteur
                        CompteurEnCours = Nothing
                        WorkSpaceCursor = Cursors.Default
                    ' Right-click mode only changes the cursor to a hand; the caption, toggles and
                    ' in-progress objects are left as they were.
                    Case ModeDessin.CliqueDroit
                        WorkSpaceCursor = Cursors.Hand
                    ' Scale mode clears every other tool but keeps PriseEchelle and
                    ' PointsPriseEchelle, which PrendreEchelle has just reset. All five toolbar
                    ' toggles are released in this mode.
                    Case ModeDessin.Echelle
                        SurfaceEnCours = Nothing
                        PolygoneEnCours = Nothing
                        PerimetreEnCours = Nothing
                        ContourEnCours = Nothing
                        DistanceEnCours = Nothing
                        SegmentEnCours = Nothing
                        g_Deduction_InDrawing = Nothing
                        g_PolygoneDeduit = Nothing
                        g_PolygoneEditDeductions = Nothing
                        CompteurEnCours = Nothing
                        g_Fenetre_General.txt_outils_selectionne.Caption = "[ Echelle ]"
                        g_Fenetre_General.pe_img_tool.EditValue = My.Resources._3
                        g_Fenetre_General.bt_souris.Down = False
                        g_Fenetre_General.bt_surface.Down = False
                        g_Fenetre_General.bt_Perimetre.Down = False
                        g_Fenetre_General.bt_Compteur.Down = False
                        g_Fenetre_General.bt_distance.Down = False
                        WorkSpaceCursor = cls_Cursor_Creator.CreateCursor(Color.Empty, cls_Cursor_Creator.MesureCurseur.Echelle)
                    ' Surface mode keeps SurfaceEnCours and PolygoneEnCours, the polygon being
                    ' traced for it, and clears the other tools. The cursor is drawn in the
                    ' surface's contour colour.
                    Case ModeDessin.Surface
                        ' Deselect les autres outils 
                        ' Echelle
                        PriseEchelle = Nothing
                        ' Périmètre
                        PerimetreEnCours = Nothing
                        ' Contour
                        ContourEnCours = Nothing
                        ' Distance
                        DistanceEnCours = Nothing
                        ' Segment
                        SegmentEnCours = Nothing
                        ' Déduction
                        g_Deduction_InDrawing = Nothing
                        g_PolygoneDeduit = Nothing
                        g_PolygoneEditDeductions = Nothing
                        ' Compteur
                        CompteurEnCours = Nothing

                        ' Select Outil Surface
                        g_Fenetre_General.txt_outils_selectionne.Caption = "[ Surface ] - " & SurfaceEnCours.Nom
                        g_Fenetre_General.pe_img_tool.EditValue = My.Resources._4
                        g_Fenetre_General.bt_souris.Down = False
                        g_Fenetre_General.bt_surface.Down = True
                        g_Fenetre_General.bt_Perimetre.Down = False
                        g_Fenetre_General.bt_Compteur.Down = False
                        g_Fenetre_General.bt_distance.Down = False
                        WorkSpaceCursor = cls_Cursor_Creator.CreateCursor(SurfaceEnCours.Color_Contour, cls_Cursor_Creator.MesureCurseur.Surface)
                    ' Deduction mode keeps g_Deduction_InDrawing and g_PolygoneDeduit and clears
                    ' the surface tool. It reads g_PolygoneDeduit.SurfaceMere, so that polygon
                    ' must be set before this mode is chosen. The surface toggle stays pressed.
                    Case ModeDessin.Deduction
                        ' Deselect les autres outils 
                        ' Echelle
                        PriseEchelle = Nothing
                        ' Périmètre
                        PerimetreEnCours = Nothing
                        ' Contour
                        ContourEnCours = Nothing
                        ' Distance
                        DistanceEnCours = Nothing
                        ' Segment
                        SegmentEnCours = Nothing
                        ' Surface
                        SurfaceEnCours = Nothing
                        PolygoneEnCours = Nothing
                        ' Compteur
                        CompteurEnCours = Nothing
                        g_PolygoneEditDeductions = Nothing

                        ' Select Outil Deduction
                        g_Fenetre_General.txt_outils_selectionne.Caption = "[ Ajout déduction ] - " & g_PolygoneDeduit.SurfaceMere.Nom
                        g_Fenetre_General.pe_img_tool.EditValue = My.Resources._4
                        g_Fenetre_General.bt_souris.Down = False
                        g_Fenetre_General.bt_surface.Down = True
                        g_Fenetre_General.bt_Perimetre.Down = False
                        g_Fenetre_General.bt_Compteur.Down = False
                        g_Fenetre_General.bt_distance.Down = False
                        WorkSpaceCursor = cls_Cursor_Creator.CreateCursor(g_PolygoneDeduit.SurfaceMere.Color_Contour, cls_Cursor_Creator.MesureCurseur.Deduction)
                    ' Edit-deduction mode keeps only g_PolygoneEditDeductions, whose parent
                    ' surface names the caption, and it uses the plain arrow cursor.
                    Case ModeDessin.EditDeduction
                        ' Deselect les autres outils 
                        SurfaceEnCours = Nothing
                        PriseEchelle = Nothing
                        PolygoneEnCours = Nothing
                        PerimetreEnCours = Nothing
                        ContourEnCours = Nothing
                        DistanceEnCours = Nothing
                        SegmentEnCours = Nothing
                        g_Deduction_InDrawing = Nothing
                        g_PolygoneDeduit = Nothing
                        CompteurEnCours = Nothing

                        g_Fenetre_General.txt_outils_selectionne.Caption = "[ Edition déductions ] - " & g_PolygoneEditDeductions.SurfaceMere.Nom
                        g_Fenetre_General.pe_img_tool.EditValue = My.Resources._4
                        g_Fenetre_General.bt_souris.Down = False
                        g_Fenetre_General.bt_surface.Down = True
                        g_Fenetre_General.bt_Compteur.Down = False
                        g_Fenetre_General.bt_Perimetre.Down = False
                        g_Fenetre_General.bt_distance.Down = False
                        WorkSpaceCursor = Cursors.Arrow
                    ' Perimeter mode keeps PerimetreEnCours and ContourEnCours, the contour being
                    ' traced for it.
                    Case ModeDessin.Perimetre
                        ' Deselect les autres outils 
                        ' Surface
                        SurfaceEnCours = Nothing
                        ' Echelle
                        PriseEchelle = Nothing
                        ' Polygone
                        PolygoneEnCours = Nothing
                        ' Distance
                        DistanceEnCours = Nothing
                        ' Segment
                        SegmentEnCours = Nothing
                        ' Déduction
                        g_Deduction_InDrawing = Nothing
                        g_PolygoneDeduit = Nothing
                        g_PolygoneEditDeductions = Nothing
                        ' Compteur
                        CompteurEnCours = Nothing

                        g_Fenetre_General.txt_outils_selectionne.Caption = "[ Périmètre ] - " & PerimetreEnCours.Nom
                        g_Fenetre_General.pe_img_tool.EditValue = My.Resources.share_32
                        g_Fenetre_General.bt_souris.Down = False
                        g_Fenetre_General.bt_surface.Down = False
                        g_Fenetre_General.bt_Perimetre.Down = True
                        g_Fenetre_General.bt_distance.Down = False
                        g_Fenetre_General.bt_Compteur.Down = False
                        WorkSpaceCursor = cls_Cursor_Creator.CreateCursor(PerimetreEnCours.Color_Contour, cls_Cursor_Creator.MesureCurseur.Perimetre)
                    ' Distance mode keeps DistanceEnCours and SegmentEnCours, the segment being
                    ' drawn for it.
                    Case ModeDessin.Distance
                        ' Deselect les autres outils 
                        ' Surface
                        SurfaceEnCours = Nothing
                        ' Echelle
                        PriseEchelle = Nothing
                        ' Polygone
                        PolygoneEnCours = Nothing
                        ' Périmètre
                        PerimetreEnCours = Nothing
                        ' Contour
                        ContourEnCours = Nothing
                        ' Déduction
                        g_Deduction_InDrawing = Nothing
                        g_PolygoneDeduit = Nothing
                        g_PolygoneEditDeductions = Nothing
                        ' Compteur
                        CompteurEnCours = Nothing

                        g_Fenetre_General.txt_outils_selectionne.Caption = "[ Distance ] - " & DistanceEnCours.Nom
                        g_Fenetre_General.pe_img_tool.EditValue = My.Resources.vector_line_32
                        g_Fenetre_General.bt_souris.Down = False
                        g_Fenetre_General.bt_surface.Down = False
                        g_Fenetre_General.bt_Perimetre.Down = False
                        g_Fenetre_General.bt_Compteur.Down = False
                        g_Fenetre_General.bt_distance.Down = True
                        WorkSpaceCursor = cls_Cursor_Creator.CreateCursor(DistanceEnCours.Color_Contour, cls_Cursor_Creator.MesureCurseur.Distance)
                    ' Counter mode clears every other tool but keeps CompteurEnCours. Its cursor
                    ' uses the counter's fill colour rather than a contour colour.
                    Case ModeDessin.Compteur
                        g_Fenetre_General.bt_souris.Down = False
                        g_Fenetre_General.bt_surface.Down = False
                        g_Fenetre_General.bt_Perimetre.Down = False
                        g_Fenetre_General.bt_distance.Down = False
                        g_Fenetre_General.bt_Compteur.Down = True
                        SurfaceEnCours = Nothing
                        PriseEchelle = Nothing
                        PolygoneEnCours = Nothing
                        PerimetreEnCours = Nothing
                        ContourEnCours = Nothing
                        DistanceEnCours = Nothing
                        SegmentEnCours = Nothing
                        g_Deduction_InDrawing = Nothing
                        g_PolygoneDeduit = Nothing
                        g_PolygoneEditDeductions = Nothing

                        g_Fenetre_General.txt_outils_selectionne.Caption = "[ Compteur ] - " & CompteurEnCours.Nom
                        g_Fenetre_General.pe_img_tool.EditValue = My.Resources.tampon_24
                        WorkSpaceCursor = cls_Cursor_Creator.CreateCursor(CompteurEnCours.Color_Remplissage, cls_Cursor_Creator.MesureCurseur.Compteur)
                End Select

                ' After any mode switch the sketch zone redisplays its plans and the tool caption
                ' and icon are made visible.
                ZoneEsquisseAffaire.AfficherPlans()
                g_Fenetre_General.txt_outils_selectionne.Visibility = BarItemVisibility.Always
                g_Fenetre_General.pe_img_tool.Visibility = BarItemVisibility.Always
            Else
                g_Fenetre_General.txt_outils_selectionne.Visibility = BarItemVisibility.Never
                g_Fenetre_General.pe_img_tool.Visibility = BarItemVisibility.Never
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "SelectTool", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Matches the gallery item's caption text exactly; an unknown caption leaves the view as it
    ''' is. The two large styles use the Default hover border mode, and the smaller styles use
    ''' Always.
    ''' </summary>
    Friend Sub AffichageThumbs(item As DevExpress.XtraBars.Ribbon.GalleryItemEventArgs)
        Try
            Select Case item.Item.Caption
                Case "Très Grandes Icônes"
                    explorer_Plans.OptionsView.Style = WinExplorerViewStyle.ExtraLarge
                    explorer_Plans.OptionsView.ItemHoverBordersShowMode = ItemHoverBordersShowMode.Default
                Case "Grandes Icônes"
                    explorer_Plans.OptionsView.Style = WinExplorerViewStyle.Large
                    explorer_Plans.OptionsView.ItemHoverBordersShowMode = ItemHoverBordersShowMode.Default
                Case "Moyennes Icônes"
                    explorer_Plans.OptionsView.Style = WinExplorerViewStyle.Medium
                    explorer_Plans.OptionsView.ItemHoverBordersShowMode = ItemHoverBordersShowMode.Always
                Case "Petites Icônes"
                    explorer_Plans.OptionsView.Style = WinExplorerViewStyle.Small
                    explorer_Plans.OptionsView.ItemHoverBordersShowMode = ItemHoverBordersShowMode.Always
                Case "Détails"
                    explorer_Plans.OptionsView.Style = WinExplorerViewStyle.List
                    explorer_Plans.OptionsView.ItemHoverBordersShowMode = ItemHoverBordersShowMode.Always
            End Select

        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "AffichageThumbs", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' The first id decides the plan and layer: every plan and layer is searched until it is found.
    ''' The other ids are looked up in that layer only, and ids found elsewhere are dropped. For
    ''' example, with ids [A, B, C], where A and B are on layer X and C is on another layer, the
    ''' selection is {A, B}.
    ''' </summary>
    Public Sub RealiserSelectionDepuisGUID(LISTE_ID As List(Of Guid))
        Try
            ' An empty list does nothing.
            If LISTE_ID.Count > 0 Then
                Dim plan As cls_Plan = Nothing
                Dim calque As cls_Calque = Nothing
                Dim FORME As cls_Forme = Nothing

                ' Recherche du calque sur lequel porte le premier objet
                For Each plan_Affaire In Affaire.Plans
                    For Each cq In plan_Affaire.Calques
                        FORME = cq.GetFormeById(LISTE_ID(0))
                        If Not FORME Is Nothing Then
                            plan = plan_Affaire
                            calque = cq
                            Exit For
                        End If
                    Next
                    ' The inner Exit For leaves only the layer loop, so this second test is what
                    ' stops the plan loop. If the first id is never found, plan stays Nothing and
                    ' nothing happens.
                    If Not FORME Is Nothing Then Exit For
                Next

                If Not plan Is Nothing AndAlso Not calque Is Nothing Then

                    ' on regarde, pour chaque forme dans le GUID, si elle correspond bien à la même catégorie
                    ' on créer alors la liste de forme
                    Dim l_Formes As New List(Of cls_Forme) From {FORME}
                    ' The loop starts at 1 because the first id's shape is already in the list.
                    For i As Integer = 1 To LISTE_ID.Count - 1
                        Dim FORME_N As cls_Forme = calque.GetFormeById(LISTE_ID(i))
                        If Not FORME_N Is Nothing Then
                            l_Formes.Add(FORME_N)
                        End If
                    Next


                    ' On vérifie que l'on n'est pas en cours de chargement d'une nouvelle sauvastion dans la zone d'édition
                    If Not ChargementEnCours Then
                        ' on affiche le plan avec l'objet si celui-ci est sur un autre plan
                        PlanEnCours = plan
                        ' Vérification que le calque testé est bien VISIBLE
                        PlanEnCours.SetCalqueActif(calque)
                        ' The measure manager is told about the new active layer, and the layer is
                        ' made visible so that the selected shapes can be seen.
                        ZoneEsquisseAffaire.GestionnaireMesures.ActiveCalqueChanged()
                        calque.Visible = True
                        ' The viewer is refreshed so that the new selection is drawn.
                        ZoneEsquisseAffaire.FormesSelectionnees.NouvelleSelection(l_Formes, True)

                        g_MonPictureEdit.Refresh()
                        ' ajustement de la fenetre
                        Try
                            ' The current process is activated and the main window restored from
                            ' minimised, so the selection is visible when the call comes from
                            ' another window. Failures here are ignored.
                            AppActivate(Diagnostics.Process.GetCurrentProcess.Id)
                            g_Fenetre_General.Activate()

                            If g_Fenetre_General.WindowState = FormWindowState.Minimized Then
                                g_Fenetre_General.WindowState = FormWindowState.Normal
                            End If
                        Catch ex As Exception

                        End Try

                    End If

                End If
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "RealiserSelectionDepuisGUID", MessageBoxIcon.Hand, Nothing)
        End Try


    End Sub


    ''' <summary>
    ''' Returns to the plain mouse tool; through SelectTool this clears every in-progress drawing.
    ''' Errors are ignored.
    ''' </summary>
    Public Sub ModeSouris()
        Try
            ModeDessinEnCours = ModeDessin.Null
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Without an argument, a dialog creates a new surface. On OK, the surface is set before the
    ''' mode, because SelectTool reads its name and colour; on Cancel, the tool falls back to mouse
    ''' mode. With an argument, drawing resumes on that surface and it is made visible. Both paths
    ''' clear the current selection.
    ''' </summary>
    Friend Sub PrendreSurface(Optional surf As cls_Surface = Nothing)
        Try
            If surf Is Nothing Then
                Using f As New frm_Nouvelle_Mesure(frm_Nouvelle_Mesure.EnumModeCreation.Surface, Nothing)
                    If f.ShowDialog() = DialogResult.OK Then
                        SurfaceEnCours = f.Surface
                        ModeDessinEnCours = ModeDessin.Surface
                        ZoneEsquisseAffaire.FormesSelectionnees.NouvelleSelection(Nothing, True)
                    Else
                        ModeSouris()
                    End If
                End Using
            Else
                SurfaceEnCours = surf
                SurfaceEnCours.Visible = True
                ModeDessinEnCours = ModeDessin.Surface
                ZoneEsquisseAffaire.FormesSelectionnees.NouvelleSelection(Nothing, True)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Edits an existing surface in the measure dialog. Only on OK are the measure sources and the
    ''' tree refreshed and the project marked modified.
    ''' </summary>
    Friend Sub ModifierSurface(surf As cls_Surface)
        Try
            Using f As New frm_Nouvelle_Mesure(frm_Nouvelle_Mesure.EnumModeCreation.ModifSurface, surf)
                If f.ShowDialog() = DialogResult.OK Then
                    ZoneEsquisseAffaire.RefreshSourcesMesures()
                    ZoneEsquisseAffaire.GestionnaireMesures.tree_Donnees.RefreshDataSource()
                    Affaire.Modifiee = True
                End If
            End Using
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as PrendreSurface for a distance: a new one from the dialog, or an existing one
    ''' made visible. The object is always assigned before the mode.
    ''' </summary>
    Friend Sub PrendreDistance(Optional dist As cls_Distance = Nothing)
        Try
            If dist Is Nothing Then
                Using f As New frm_Nouvelle_Mesure(frm_Nouvelle_Mesure.EnumModeCreation.Distance, Nothing)
                    If f.ShowDialog() = DialogResult.OK Then
                        DistanceEnCours = f.Distance
                        ModeDessinEnCours = ModeDessin.Distance
                        ZoneEsquisseAffaire.FormesSelectionnees.NouvelleSelection(Nothing, True)
                    Else
                        ModeSouris()
                    End If
                End Using
            Else
                DistanceEnCours = dist
                DistanceEnCours.Visible = True
                ModeDessinEnCours = ModeDessin.Distance
                ZoneEsquisseAffaire.FormesSelectionnees.NouvelleSelection(Nothing, True)
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Edits an existing distance; on OK the sources and tree are refreshed and the project is
    ''' marked modified.
    ''' </summary>
    Friend Sub ModifierDistance(dist As cls_Distance)
        Try
            Using f As New frm_Nouvelle_Mesure(frm_Nouvelle_Mesure.EnumModeCreation.ModifDistance, dist)
                If f.ShowDialog() = DialogResult.OK Then
                    ZoneEsquisseAffaire.RefreshSourcesMesures()
                    ZoneEsquisseAffaire.GestionnaireMesures.tree_Donnees.RefreshDataSource()
                    Affaire.Modifiee = True

                End If
            End Using
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same pattern for a perimeter. Unlike the other Prendre* methods, this one reports exceptions
    ''' through MessageErreur.
    ''' </summary>
    Friend Sub PrendrePerimetre(Optional peri As cls_Perimetre = Nothing)
        Try
            If peri Is Nothing Then
                Using f As New frm_Nouvelle_Mesure(frm_Nouvelle_Mesure.EnumModeCreation.Perimetre, Nothing)
                    If f.ShowDialog() = DialogResult.OK Then
                        PerimetreEnCours = f.Perimetre
                        ModeDessinEnCours = ModeDessin.Perimetre
                        ZoneEsquisseAffaire.FormesSelectionnees.NouvelleSelection(Nothing, True)
                    Else
                        ModeSouris()
                    End If
                End Using
            Else
                PerimetreEnCours = peri
                PerimetreEnCours.Visible = True
                ModeDessinEnCours = ModeDessin.Perimetre
                ZoneEsquisseAffaire.FormesSelectionnees.NouvelleSelection(Nothing, True)
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEdition", "PrendrePerimetre", MessageBoxIcon.Hand, Nothing)

        End Try
    End Sub
    ''' <summary>
    ''' Edits an existing perimeter; changes count only when the dialog returns OK.
    ''' </summary>
    Friend Sub ModifierPerimetre(peri As cls_Perimetre)
        Try
            Using f As New frm_Nouvelle_Mesure(frm_Nouvelle_Mesure.EnumModeCreation.ModifPerimetre, peri)
                If f.ShowDialog() = DialogResult.OK Then
                    ZoneEsquisseAffaire.RefreshSourcesMesures()
                    ZoneEsquisseAffaire.GestionnaireMesures.tree_Donnees.RefreshDataSource()
                    Affaire.Modifiee = True

                End If
            End Using
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Counters use their own dialog, whose result is read from NouveauCompteur. Otherwise the flow
    ''' matches PrendreSurface: object first, then mode, then a cleared selection.
    ''' </summary>
    Friend Sub PrendreCompteur(Optional cpt As cls_Compteur = Nothing)
        Try
            If cpt Is Nothing Then
                Using f As New frm_Nouveau_Compteur(frm_Nouveau_Compteur.ModeFrame.Creation, Nothing)
                    If f.ShowDialog() = DialogResult.OK Then
                        CompteurEnCours = f.NouveauCompteur
                        ModeDessinEnCours = ModeDessin.Compteur
                        ZoneEsquisseAffaire.FormesSelectionnees.NouvelleSelection(Nothing, True)
                    Else
                        ModeSouris()
                    End If
                End Using
            Else
                CompteurEnCours = cpt
                CompteurEnCours.Visible = True
                ModeDessinEnCours = ModeDessin.Compteur
                ZoneEsquisseAffaire.FormesSelectionnees.NouvelleSelection(Nothing, True)
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The counter dialog in Modifier mode edits cpt; on OK the measure views are refreshed and the
    ''' project is marked modified.
    ''' </summary>
    Friend Sub ModifierCompteur(cpt As cls_Compteur)
        Try
            Using f As New frm_Nouveau_Compteur(frm_Nouveau_Compteur.ModeFrame.Modifier, cpt)
                If f.ShowDialog() = DialogResult.OK Then
                    ZoneEsquisseAffaire.RefreshSourcesMesures()
                    ZoneEsquisseAffaire.GestionnaireMesures.tree_Donnees.RefreshDataSource()
                    Affaire.Modifiee = True
                End If
            End Using
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The mode is set first, then the point list is replaced with an empty one; Echelle mode in
    ''' SelectTool does not touch this list, so the new list stays.
    ''' </summary>
    Friend Sub PrendreEchelle()
        Try
            ModeDessinEnCours = ModeDessin.Echelle
            PointsPriseEchelle = New List(Of Point)
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "DrawEchelle", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Forwards to the sketch zone; errors are ignored.
    ''' </summary>
    Public Sub IndiquerEchelle()
        Try
            ZoneEsquisseAffaire.IndiquerEchelle()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Draws the empty-explorer message as a filled text path. The Verdana 14 font only supplies
    ''' the family and style, while AddString uses em size 20. The text is centred on half the
    ''' grid's width and height, e.g. (300, 200) for a 600 × 400 grid.
    ''' </summary>
    Friend Sub DrawZonePlansVide(g As System.Drawing.Graphics)
        Try
            Using path As New System.Drawing.Drawing2D.GraphicsPath
                Using sf_robot As New StringFormat With {.Alignment = StringAlignment.Center,
                        .LineAlignment = StringAlignment.Center}

                    Dim rect_robot = New RectangleF(GridControl_Plans.Bounds.X, GridControl_Plans.Bounds.Y, GridControl_Plans.Bounds.Width, GridControl_Plans.Bounds.Height)
                    Using fo As New System.Drawing.Font("Verdana", 14, FontStyle.Regular)
                        path.AddString("- Aucun plan -", fo.FontFamily, CType(fo.Style, Integer), 20, New Point(CInt(rect_robot.Width / 2), CInt(rect_robot.Height / 2)), sf_robot)
                        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
                        ' An alpha of 180 out of 255, about 71 % opacity, gives a softened black.
                        Using br As New SolidBrush(Color.FromArgb(180, Color.Black))
                            g.FillPath(br, path)
                        End Using
                    End Using
                End Using
            End Using
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "DrawZonePlansVide", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Opens a multi-select file dialog, starting in the configured import folder when it exists.
    ''' Cancel exits before anything changes; otherwise the files go to AjouterPlans and the project
    ''' is marked modified.
    ''' </summary>
    Friend Sub ImporterPlans()
        Try
            Dim FILES As String() = Nothing
            Using dialog As New System.Windows.Forms.OpenFileDialog

                If IO.Directory.Exists(g_Options.Repertoires.DossierPlanImport) Then
                    dialog.InitialDirectory = g_Options.Repertoires.DossierPlanImport
                End If
                dialog.Multiselect = True
                dialog.Filter = "Image, PDF, DWG |*.pdf; *.raw;*.pict;*.bmp;*.dib;*.emf;*.wmf;*.gif;*.jpeg;*.jpg;*.png;*.tif;*.pcx; *.dwg"
                If dialog.ShowDialog() = DialogResult.OK Then
                    FILES = dialog.FileNames
                Else
                    Exit Sub
                End If
            End Using

            AjouterPlans(FILES)
            Affaire.Modifiee = True
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "AjoutPlansImages", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Adds each file as a plan behind an overlay on the grid and a progress panel. Each file
    ''' advances the panel by 100 / n percent, so 4 files add 25 each. AjoutPlan reports its own
    ''' errors, so one failing file does not stop the loop.
    ''' </summary>
    Friend Sub AjouterPlans(plans As String())
        Try
            ' The busy flag also makes RealiserSelectionDepuisGUID skip navigation until it is set
            ' back to False at the end.
            ChargementEnCours = True
            Splash_Handle = ShowOverlayForm(GridControl_Plans)
            g_Fenetre_General.AfficherProgressPanel()

            Dim percent As Double = 100 / plans.Count

            For Each element In plans
                AjoutPlan(element)
                g_Fenetre_General.AugmenterProgressPanel(percent)
            Next

            g_Fenetre_General.MasquerProgressPanel()
            CloseOverlayForm(Splash_Handle)
            ' The count caption is written once more after the loop; AjoutPlan already updates it
            ' per file.
            g_Fenetre_General.txt_InfoPage.Caption = "Plans dans l'affaire - [ " & Affaire.Plans.Count & " ]"
            ChargementEnCours = False
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Adds one file to the project and refreshes the explorer. DoEvents lets the view lay out the
    ''' new item before it scrolls to the last index, so with 5 plans it scrolls to index 4.
    ''' </summary>
    Friend Sub AjoutPlan(path As String)
        Try
            Affaire.AjouterPlan(path)
            explorer_Plans.RefreshData()
            g_Fenetre_General.txt_InfoPage.Caption = "Plans dans l'affaire - [ " & Affaire.Plans.Count & " ]"
            Application.DoEvents()
            TryCast(explorer_Plans.GetViewInfo, DevExpress.XtraGrid.Views.WinExplorer.ViewInfo.WinExplorerViewInfo).Calculator.ScrollToItem(Affaire.Plans.Count - 1)
            Affaire.Modifiee = True
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "AjoutPlan", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Only the "bt_Modifier" context button is handled; it shows the name in col_Nom for the row
    ''' handle carried in DataItem.
    ''' </summary>
    Friend Sub OnContextButtonClick(e As ContextItemClickEventArgs)
        Try
            Select Case e.Item.Name
                Case "bt_Modifier"
                    MsgBox(explorer_Plans.GetRowCellValue(CInt(e.DataItem), col_Nom).ToString)
            End Select


        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "OnContextButtonClick", MessageBoxIcon.Hand, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' The clicked row's key is the plan object itself. Its index is remembered for the plan list,
    ''' and assigning it loads it into the editor.
    ''' </summary>
    Friend Sub PreparerEditionPlan(e As WinExplorerViewItemDoubleClickEventArgs)
        Try
            Dim plan As cls_Plan = TryCast(e.ItemInfo.Row.RowKey, cls_Plan)
            If Not plan Is Nothing Then
                IndxPlan = Affaire.Plans.IndexOf(plan)
                PlanEnCours = plan
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "PreparerEditionPlan", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' The remove, edit and properties buttons are enabled only while at least one plan row is
    ''' selected.
    ''' </summary>
    Public Sub PlanSelectionChanged()
        Try
            If explorer_Plans.SelectedRowsCount = 0 Then
                g_Fenetre_General.bt_Exclure_plan.Enabled = False
                g_Fenetre_General.bt_ModifierPlan.Enabled = False
                g_Fenetre_General.bt_proprietes_plan.Enabled = False
            Else
                g_Fenetre_General.bt_Exclure_plan.Enabled = True
                g_Fenetre_General.bt_ModifierPlan.Enabled = True
                g_Fenetre_General.bt_proprietes_plan.Enabled = True
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "PlanSelectionChanged", MessageBoxIcon.Hand, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' Removes the first selected plan after a Yes confirmation. The row index is used directly as
    ''' an index into Affaire.Plans, so it relies on the view rows keeping the collection's order.
    ''' </summary>
    Public Sub SupprimerPlan()
        Try
            Dim selected_indexes As Integer() = explorer_Plans.GetSelectedRows
            If selected_indexes.Count > 0 Then
                Dim plan_a_supprimer As cls_Plan = Affaire.Plans(selected_indexes(0))
                Using f As New frm_Supprimer_Plan
                    If f.ShowDialog = DialogResult.Yes Then
                        g_Selected_Forms.NouvelleSelection(Nothing, True)
                        ' Ici selection réinitialisée 

                        ' on teste si on supprime le plan actif
                        Dim isPlanActif As Boolean
                        ' Captured before removal, because the reference is compared with
                        ' PlanEnCours and plan_a_supprimer is set to Nothing further down.
                        isPlanActif = plan_a_supprimer Is PlanEnCours

                        ' On enlève l'image du répertoire
                        Try
                            ' A failure to delete the image file is ignored, so the plan is still
                            ' removed from the project when the file is already gone.
                            My.Computer.FileSystem.DeleteFile(plan_a_supprimer.FullName)
                        Catch ex As Exception
                        End Try
                        Affaire.Plans.Remove(plan_a_supprimer)

                        ' On supprime l'image 
                        plan_a_supprimer.Delete()
                        plan_a_supprimer = Nothing

                        ' Only when the removed plan was on screen is the viewer cleared through
                        ' the PlanEnCours setter.
                        If isPlanActif Then
                            ' on décharge l'image de la zone d'édition
                            PlanEnCours = Nothing
                        End If

                        explorer_Plans.RefreshData()
                        Affaire.Modifiee = True
                    End If
                End Using
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "SupprimerPlan", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the first selected plan in the editor; the PlanEnCours setter loads it and switches to
    ''' the sketch page.
    ''' </summary>
    Public Sub ModifierPlan()
        Try
            Dim selected_indexes As Integer() = explorer_Plans.GetSelectedRows
            If selected_indexes.Count > 0 Then
                Dim plan_a_editer As cls_Plan = Affaire.Plans(selected_indexes(0))

                PlanEnCours = plan_a_editer
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "ModifierPlan", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Edits the first selected plan in a properties dialog owned by this control. On OK, the
    ''' explorer, the measure panel and the dock title are refreshed, and the project is marked
    ''' modified.
    ''' </summary>
    Public Sub ModifierProprietesPlan()
        Try
            Dim selected_indexes As Integer() = explorer_Plans.GetSelectedRows
            If selected_indexes.Count > 0 Then
                Dim plan_a_editer As cls_Plan = Affaire.Plans(selected_indexes(0))

                Using f As New frm_Proprietes_Plan(Affaire, plan_a_editer)
                    If f.ShowDialog(Me) = DialogResult.OK Then

                        ' Raffraichissement de la grille de données
                        explorer_Plans.RefreshData()

                        ' raffraichis la zone de mesures
                        ZoneEsquisseAffaire.AfficherMesures(True)

                        ZoneEsquisseAffaire.DockMesures.Text = "Objets du plan : [ " & plan_a_editer.Nom & " ]"
                        ' Entrainer un souvegarde
                        Affaire.Modifiee = True
                    End If
                End Using
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "ModifierProprietesPlan", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

#Region "Gestion Enregistrement"
    ''' <summary>
    ''' The busy flag stays set during the save. EnregistrerSauvegarde receives selectEmplacement,
    ''' and only a True result shows the confirmation.
    ''' </summary>
    Friend Sub EnregistrerAffaire(selectEmplacement As Boolean)
        Try
            ChargementEnCours = True

            'On lance la procédure d'enregistrement de l'affaire
            If Me.Affaire.EnregistrerSauvegarde(selectEmplacement) Then EnregistrementSucces()
            ChargementEnCours = False
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "EnregistrerAffaire", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the saved text and a check icon, with DoEvents so they paint at once. A separate
    ''' thread then waits 1.5 s and hides them through MessageEnregistrementTermine, so the UI
    ''' thread is not blocked during the wait.
    ''' </summary>
    Friend Sub EnregistrementSucces()
        Try
            ' On affiche un masseage d'enregistrement
            g_Fenetre_General.txt_enregistrement_en_cours.Visibility = BarItemVisibility.Always
            g_Fenetre_General.pe_image_wait.EditValue = My.Resources.check_32
            g_Fenetre_General.pe_image_wait.Visibility = BarItemVisibility.Always
            Application.DoEvents()
            ' A new Thread is a foreground thread by default, so it keeps the process running for
            ' up to 1.5 s after the main window closes.
            Dim t As New Thread(Sub()

                                    Call Thread.Sleep(1500)
                                    MessageEnregistrementTermine()

                                End Sub)

            t.Start()


        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Delegate used to run MessageEnregistrementTermine again on the UI thread.
    ''' </summary>
    Friend Delegate Sub MasquerMessage()
    Friend Sub MessageEnregistrementTermine()
        Try


            ' From the worker thread InvokeRequired is True, so the method is re-run synchronously
            ' on the UI thread. There InvokeRequired is False and the Else branch hides the
            ' message.
            If Me.InvokeRequired Then
                Me.Invoke(New MasquerMessage(AddressOf MessageEnregistrementTermine))
            Else
                g_Fenetre_General.txt_enregistrement_en_cours.Visibility = BarItemVisibility.Never
                g_Fenetre_General.pe_image_wait.Visibility = BarItemVisibility.Never
            End If

        Catch ex As Exception

        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Each fit first sets the zoom and then locks ZoomModeNone, so the factor does not change on
    ''' resize. The factor is mirrored as a percentage, e.g. 1.5 becomes 150.
    ''' </summary>
    Friend Sub FitWidth()
        g_MonPictureEdit.SetZoomWidthViewer()
        g_MonPictureEdit.ZoomMode = ViewerZoomMode.ZoomModeNone
        g_Fenetre_General.BarEditZoom.EditValue = g_MonPictureEdit.Zoom * 100
    End Sub
    Friend Sub FitViewer()
        g_MonPictureEdit.SetZoomFitViewer()
        g_MonPictureEdit.ZoomMode = ViewerZoomMode.ZoomModeNone
        g_Fenetre_General.BarEditZoom.EditValue = g_MonPictureEdit.Zoom * 100
    End Sub
    Friend Sub FitHeight()
        g_MonPictureEdit.SetZoomHeightViewer()
        g_MonPictureEdit.ZoomMode = ViewerZoomMode.ZoomModeNone
        g_Fenetre_General.BarEditZoom.EditValue = g_MonPictureEdit.Zoom * 100
    End Sub
    ''' <summary>
    ''' Steps the viewer zoom in or out and mirrors the new factor as a percentage in the zoom
    ''' field.
    ''' </summary>
    Friend Sub Zoom()
        g_MonPictureEdit.ZoomIN()
        g_Fenetre_General.BarEditZoom.EditValue = g_MonPictureEdit.Zoom * 100
    End Sub
    Friend Sub DeZoom()
        g_MonPictureEdit.ZoomOUT()
        g_Fenetre_General.BarEditZoom.EditValue = g_MonPictureEdit.Zoom * 100
    End Sub
    ''' <summary>
    ''' Rotates the displayed page 90° clockwise and redraws the sketch. It then renders the page at
    ''' full size and overwrites the plan file with JPEG data whatever its extension, so the
    ''' rotation persists. The caption shows the swapped size, e.g. 2000 x 1000 becomes 1000 x 2000.
    ''' </summary>
    Friend Sub RotateDroit()

        Try
            If Not PlanEnCours Is Nothing Then
                Splash_Handle = ShowOverlayForm(Me)
                WorkSpaceCursor = Cursors.WaitCursor
                g_MonPictureEdit.Rotate(RotateFlipType.Rotate90FlipNone)
                ZoneEsquisseAffaire.ChangementVue()

                ' Asking for a thumbnail at the page's own width and height gives a
                ' full-resolution bitmap on a white background.
                Using img = g_MonPictureEdit.GetPageThumbnailAsBitmap(g_MonPictureEdit.PageWidth, g_MonPictureEdit.PageHeight, 1, Color.White)
                    img.Save(PlanEnCours.FullName, System.Drawing.Imaging.ImageFormat.Jpeg)
                    Affaire.Modifiee = True
                    PlanEnCours.RefreshAffichage()
                End Using
                g_Fenetre_General.txt_InfoPage.Caption = "Plan en cours - [ " & PlanEnCours.Nom & " ] - (" & g_MonPictureEdit.PageWidth & " x " & g_MonPictureEdit.PageHeight & "px)"
                CloseOverlayForm(Splash_Handle)
                WorkSpaceCursor = Cursors.Arrow

            End If

        Catch ex As Exception
            ' On error the overlay is closed and the cursor reset before the message is shown, so
            ' the workspace is not left covered.
            If Splash_Handle IsNot Nothing Then CloseOverlayForm(Splash_Handle)
            WorkSpaceCursor = Cursors.Arrow
            MessageErreur(ex.Message, "Zone Edition", "RotateDroit", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Rotate270FlipNone turns the page 90° counter-clockwise; everything else matches RotateDroit,
    ''' including overwriting the plan file.
    ''' </summary>
    Friend Sub RotateGauche()
        Try
            If Not PlanEnCours Is Nothing Then
                Splash_Handle = ShowOverlayForm(Me)
                WorkSpaceCursor = Cursors.WaitCursor
                g_MonPictureEdit.Rotate(RotateFlipType.Rotate270FlipNone)
                ZoneEsquisseAffaire.ChangementVue()

                Using img = g_MonPictureEdit.GetPageThumbnailAsBitmap(g_MonPictureEdit.PageWidth, g_MonPictureEdit.PageHeight, 1, Color.White)
                    img.Save(PlanEnCours.FullName, System.Drawing.Imaging.ImageFormat.Jpeg)
                    Affaire.Modifiee = True
                    PlanEnCours.RefreshAffichage()
                End Using
                g_Fenetre_General.txt_InfoPage.Caption = "Plan en cours - [ " & PlanEnCours.Nom & " ] - (" & g_MonPictureEdit.PageWidth & " x " & g_MonPictureEdit.PageHeight & "px)"
                CloseOverlayForm(Splash_Handle)
                WorkSpaceCursor = Cursors.Arrow
            End If

        Catch ex As Exception
            If Splash_Handle IsNot Nothing Then CloseOverlayForm(Splash_Handle)
            WorkSpaceCursor = Cursors.Arrow
            MessageErreur(ex.Message, "Zone Edition", "RotateGauche", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' The brightness field is in tenths: 25 gives a viewer gamma of 2.5, and 25 is stored in the
    ''' plan. The value is not range-checked here; ChargerPlan replaces stored values outside 1–60
    ''' with 10 the next time the plan loads.
    ''' </summary>
    Friend Sub LuminositePlan()
        Try
            If Not PlanEnCours Is Nothing Then
                g_MonPictureEdit.Gamma = g_Fenetre_General.BarEditLuminosite.EditValue / 10
                PlanEnCours.Gamma = g_Fenetre_General.BarEditLuminosite.EditValue
                ZoneEsquisseAffaire.ChangementVue()
                Affaire.Modifiee = True
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "LuminositePlan", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The zoom field is a percentage, so 150 gives a factor of 1.5.
    ''' </summary>
    Friend Sub CalibrerZoom()
        Try
            If Not PlanEnCours Is Nothing Then
                g_MonPictureEdit.Zoom = g_Fenetre_General.BarEditZoom.EditValue / 100
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "CalibrerZoom", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The clipboard and undo commands forward to the sketch zone and report exceptions through
    ''' MessageErreur.
    ''' </summary>
    Public Sub Copier()
        Try
            ZoneEsquisseAffaire.CopierSelection()
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "Copier", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    Public Sub Couper()
        Try
            ZoneEsquisseAffaire.CouperSelection()
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "Couper", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    Public Sub SupprimerSelection()
        Try
            ' True is passed to the sketch zone's SupprimerSelection.
            ZoneEsquisseAffaire.SupprimerSelection(True)
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "SupprimerSelection", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    Public Sub Coller()
        Try
            ZoneEsquisseAffaire.CollerSelection()
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "Coller", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    Public Sub CollerSpecial()
        Try
            ZoneEsquisseAffaire.CollerVers()
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "CollerSpecial", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    Public Sub Undo()
        Try
            ZoneEsquisseAffaire.UnDo()
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "Undo", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
    Public Sub Redo()
        Try
            ZoneEsquisseAffaire.ReDo()
        Catch ex As Exception
            MessageErreur(ex.Message, "Zone Edition", "Redo", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Builds an image of the current plan with its measures and puts it on the clipboard. The page
    ''' is rendered at full size, and each shape of every visible layer is drawn onto it at page
    ''' dimensions. A local overlay handle is used instead of the Splash_Handle property.
    ''' </summary>
    Friend Sub CopierPlanEnCours()
        Dim Splash_Handle As IOverlaySplashScreenHandle = Nothing
        Try
            If Not PlanEnCours Is Nothing Then
                Splash_Handle = ShowOverlayForm(Me)

                Dim pageWidth As Double = g_MonPictureEdit.PageWidth
                Dim pageHeight As Double = g_MonPictureEdit.PageHeight

                Using bmp = g_MonPictureEdit.GetPageThumbnailAsBitmap(CInt(pageWidth), CInt(pageHeight), 1, Color.White)
                    Using gg = Graphics.FromImage(bmp)
                        ' Hidden layers are skipped, and layers and shapes are drawn in list
                        ' order, so later entries cover earlier ones.
                        PlanEnCours.Calques.ForEach(Sub(c)
                                                        If c.Visible Then
                                                            c.Formes.ForEach(
                                                                Sub(sh)
                                                                    sh.DrawPic(gg, pageWidth, pageHeight)
                                                                End Sub)
                                                        End If
                                                    End Sub)
                    End Using
                    ' The Graphics object is disposed before the bitmap is copied, so all drawing
                    ' is finished when it reaches the clipboard.
                    Clipboard.SetImage(bmp)

                End Using
                CloseOverlayForm(Splash_Handle)
            End If

        Catch ex As Exception
            If Splash_Handle IsNot Nothing Then CloseOverlayForm(Splash_Handle)
            MessageErreur(ex.Message, "Zone Edition", "CopierPlanEnCours", MessageBoxIcon.Hand, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' The tree-level commands forward to the measure manager; errors are ignored.
    ''' </summary>
    Public Sub NiveauCalque()
        Try
            ZoneEsquisseAffaire.GestionnaireMesures.Niveau_Calque()
        Catch ex As Exception

        End Try
    End Sub
    Public Sub NiveauMesures()
        Try
            ZoneEsquisseAffaire.GestionnaireMesures.Niveau_Mesures()
        Catch ex As Exception

        End Try
    End Sub
    Public Sub NiveauDetail()
        Try
            ZoneEsquisseAffaire.GestionnaireMesures.Niveau_Zone()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Layer commands forward to the measure manager or the sketch zone without a message on
    ''' failure.
    ''' </summary>
    Public Sub AjouterUnCalque()
        Try
            ZoneEsquisseAffaire.GestionnaireMesures.Add_calque()
        Catch ex As Exception

        End Try
    End Sub
    Public Sub VisibleTousCalques()
        Try
            ZoneEsquisseAffaire.VisibleTousCalques()
        Catch ex As Exception

        End Try
    End Sub
    Public Sub MasquerCalques()
        Try
            ZoneEsquisseAffaire.InvisibleTousCalques()
        Catch ex As Exception

        End Try
    End Sub



    ''' <summary>
    ''' Tree refresh and the find panel forward to the measure manager; errors are ignored.
    ''' </summary>
    Public Sub RefreshArbreMesures()
        Try
            ZoneEsquisseAffaire.GestionnaireMesures.RefreshArbre()
        Catch ex As Exception

        End Try
    End Sub
    Public Sub AfficherFindPanelArbre()
        Try
            ZoneEsquisseAffaire.GestionnaireMesures.ShowFindPanel()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Turns off grid lines, tree buttons and the report footer before showing the print preview;
    ''' these options stay set on the tree for later prints.
    ''' </summary>
    Public Sub ImprimerArbre()
        Try
            ZoneEsquisseAffaire.GestionnaireMesures.tree_Donnees.OptionsPrint.PrintHorzLines = False
            ZoneEsquisseAffaire.GestionnaireMesures.tree_Donnees.OptionsPrint.PrintVertLines = False
            ZoneEsquisseAffaire.GestionnaireMesures.tree_Donnees.OptionsPrint.PrintTreeButtons = False
            ZoneEsquisseAffaire.GestionnaireMesures.tree_Donnees.OptionsPrint.PrintReportFooter = False
            ZoneEsquisseAffaire.GestionnaireMesures.tree_Donnees.ShowPrintPreview()
        Catch ex As Exception

        End Try
    End Sub


#End Region

End Class

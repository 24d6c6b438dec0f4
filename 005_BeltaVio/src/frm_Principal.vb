' Main ribbon window of the application. Loading registers the form in g_Fenetre_General, loads
' and applies the general options, hides the workspace ribbon category and the beta or debug
' items, subscribes to Application.Idle and fills the recent-cases list. Most ribbon and list
' handlers forward to the ZoneEdition held in zEdition, and only when AffaireEnCours is True, so
' those clicks do nothing while no case is loaded. Closing may first ask for confirmation, then
' calls FermetureGenerale. The Idle subscription made in Load is undone in Dispose, and the
' workspace flags are public so other code can set and read them.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_Principal
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses can bind to them, as bt_Compteur_ItemClick and
    ''' bt_CopierPlanEnCours_ItemClick do below; without WithEvents those handlers would not
    ''' compile.
    ''' </summary>
    Friend WithEvents bt_Compteur As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents popup_liste_Compteurs As DevExpress.XtraBars.PopupControlContainer
    Friend WithEvents GridControl_Liste_Compteurs As DevExpress.XtraGrid.GridControl
    Friend WithEvents explorer_list_compteurs As DevExpress.XtraGrid.Views.WinExplorer.WinExplorerView
    Friend WithEvents col_cpt_nom As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_cpt_apercu As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents bt_CopierPlanEnCours As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_arbre_niveau As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_niveau_calques As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroupArbre As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents PopupMenuNiveaux As DevExpress.XtraBars.PopupMenu
    Friend WithEvents PopupMenuCalques As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bt_reduire_calques As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_reduire_mesures As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_reduire_detail As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_ajouter_calque As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_afficher_tout_calque As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_masquer_calques As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_refresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_show_findpanel_arbre As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_print_arbre As DevExpress.XtraBars.BarButtonItem

#Region " Variables "
    ''' <summary>
    ''' Stays Nothing until frm_Principal_Load assigns it, so invoking it before the form has loaded
    ''' raises a NullReferenceException.
    ''' </summary>
    Friend myDelegate_AffichageMessage As AffichageMessage
    ''' <summary>
    ''' Nothing while no workspace is loaded; AffaireEnCours tests both this field and its Affaire
    ''' before any editing command uses it.
    ''' </summary>
    Private _zEdition As ZoneEdition
    ''' <summary>
    ''' Only stored and returned through FermetureWorkSpaceEnCours; nothing in this form reads it.
    ''' </summary>
    Private _FermetureWorkSpaceEnCours As Boolean
    Private _Splash_Handle As DevExpress.XtraSplashScreen.IOverlaySplashScreenHandle

    ''' <summary>
    ''' Write these two fields only through TitreAffaire and AffaireOuverte, whose setters also
    ''' update the title bar and the Close button; assigning the fields directly leaves the window
    ''' out of step.
    ''' </summary>
    Private m_Titre As String
    Private m_AffaireOuverte As Boolean
#End Region

#Region " Propriétés "
    Public Property zEdition As ZoneEdition
        Get
            Return _zEdition
        End Get
        Set(value As ZoneEdition)
            _zEdition = value
        End Set
    End Property

    ''' <summary>
    ''' True quand un espace de travail est chargé avec son affaire.
    ''' </summary>
    Public ReadOnly Property AffaireEnCours As Boolean
        Get
            ' Both tests are needed because a ZoneEdition can exist without an Affaire; AndAlso
            ' stops at the first test, so zEdition.Affaire is never read on Nothing.
            Return zEdition IsNot Nothing AndAlso zEdition.Affaire IsNot Nothing
        End Get
    End Property

    ''' <summary>
    ''' Le bouton "Fermer" du menu Fichier n'est actif que lorsqu'une affaire est ouverte.
    ''' </summary>
    Public Property AffaireOuverte As Boolean
        Get
            Return m_AffaireOuverte
        End Get
        Set(value As Boolean)
            m_AffaireOuverte = value
            ' Keeps the backstage Close button enabled exactly when the flag is True.
            back_bt_fermer.Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' Titre de l'affaire, affiché dans la barre de titre devant le nom du programme.
    ''' </summary>
    Public Property TitreAffaire As String
        Get
            Return m_Titre
        End Get
        Set(value As String)
            m_Titre = value
            ' In VB a Nothing string compares equal to "", so assigning Nothing also shows the
            ' bare program name; assigning "Tour A" gives "Tour A - " followed by the program
            ' name.
            If value = "" Then
                Me.Text = "Quantiplan"
            Else
                Me.Text = value & " - Quantiplan"
            End If
        End Set
    End Property

    Public Property Splash_Handle As DevExpress.XtraSplashScreen.IOverlaySplashScreenHandle
        Get
            Return _Splash_Handle
        End Get
        Set(value As DevExpress.XtraSplashScreen.IOverlaySplashScreenHandle)
            _Splash_Handle = value
        End Set
    End Property

    Public Property FermetureWorkSpaceEnCours As Boolean
        Get
            Return _FermetureWorkSpaceEnCours
        End Get
        Set(value As Boolean)
            _FermetureWorkSpaceEnCours = value
        End Set
    End Property

    ''' <summary>
    ''' True pendant le chargement ou l'enregistrement d'une affaire ; GererPage attend alors.
    ''' </summary>
    Public Property ChargementWorkSpaceEnCours As Boolean
#End Region

#Region " Chargement et fermeture "
    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs if removing the handler or disposing
        ' components throws.
        Try
            If disposing Then
                ' Application.Idle is a shared event, so without this removal the application
                ' would keep a reference to the disposed form and OnIdle would keep firing.
                RemoveHandler Application.Idle, AddressOf OnIdle
                If components IsNot Nothing Then components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private Sub frm_Principal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            'Permet d'accèder à "g_Fenetre_General" à n'importe quel moment dans le programme
            g_Fenetre_General = Me
            myDelegate_AffichageMessage = New AffichageMessage(AddressOf AfficherMessage)

            ' Options must be loaded before AppliquerOptions runs, otherwise the form would be set
            ' up with the values held before loading.
            Options.ChargerOptionsGenerales()
            AppliquerOptions()

            ' L'espace de travail n'apparaît qu'avec une affaire ouverte.
            RibbonPageCategoryWorkSpace.Visible = False
            ' txt_time_to_live stays visible only when VERSION_BETA is set, and bt_test appears
            ' only when MODE_DEBUG is set.
            If Not VERSION_BETA Then txt_time_to_live.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            If MODE_DEBUG Then bt_test.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

            ' Paired with the RemoveHandler in Dispose.
            AddHandler Application.Idle, AddressOf OnIdle
            ' Lets files be dropped on the form; the drop handling itself is not in this file.
            Me.AllowDrop = True

            bar_txt_version.Caption = "Version " & Application.ProductVersion
            RefreshAffairesRecentes()

            ' Last step, so the splash screen stays up during all of the loading; False stops
            ' CloseForm from throwing when no splash form is open. If an earlier step throws, the
            ' Catch skips this line.
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        Catch ex As Exception
            ' A failure here is only reported, with no owner window, and the form keeps opening
            ' with whatever steps had already completed.
            MessageErreur(ex.Message, "frm_Principal", "Chargement", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    Private Sub frm_Principal_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Demande de confirmation, sauf si l'utilisateur a choisi de ne plus la voir.
            If g_Options.AffichageMessage.Fermeture Then
                ' Using disposes the dialog whatever it returns.
                Using frm As New frm_Quitter_BeltaVio
                    ' Only Yes lets the form close. Any other result, such as No or closing the
                    ' dialog, sets e.Cancel and leaves before FermetureGenerale, so nothing is
                    ' torn down.
                    If frm.ShowDialog(Me) = DialogResult.Yes Then
                    Else
                        e.Cancel = True
                        Exit Sub
                    End If
                End Using
            End If
            ' Runs on every accepted close, including bt_quitter, because Me.Close raises
            ' FormClosing.
            FermetureGenerale()
        Catch ex As Exception
            ' An exception here does not set e.Cancel, so the form still closes after the message.
            MessageErreur(ex.Message, "frm_Principal", "Fermeture", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Cible de myDelegate_AffichageMessage : affiche sur le fil de la fenêtre le message d'erreur
    ''' venu d'un autre fil.
    ''' </summary>
    Private Sub AfficherMessage(ByVal str_Message As String, ByVal str_Fenetre As String, ByVal str_Titre As String, ByVal icone As MessageBoxIcon)
        ' Unlike the Load handler, passes Me as owner so the message stays on top of this window.
        MessageErreur(str_Message, str_Fenetre, str_Titre, icone, Me)
    End Sub
#End Region

#Region " Commandes du ruban "
    ''' <summary>
    ''' The backstage Options entry and the ribbon Options button both go through LancerOptions.
    ''' </summary>
    Private Sub back_bt_options_ItemClick(sender As Object, e As DevExpress.XtraBars.Ribbon.BackstageViewItemEventArgs) Handles back_bt_options.ItemClick
        LancerOptions()
    End Sub

    Private Sub bt_options_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_options.ItemClick
        LancerOptions()
    End Sub

    Private Sub bt_quitter_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_quitter.ItemClick
        Me.Close()
    End Sub

    Private Sub bt_enregistrer_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_enregistrer.ItemClick
        ' bt_enregistrer passes False and bt_save_as passes True; that flag is the only difference
        ' between the two commands.
        Enregistrer(False)
    End Sub

    Private Sub bt_save_as_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_save_as.ItemClick
        Enregistrer(True)
    End Sub

    Private Sub bt_fermer_affaire_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_fermer_affaire.ItemClick
        ' Not guarded by AffaireEnCours, unlike the editing commands below.
        FermerWorkSpace()
    End Sub

    Private Sub bt_aide_en_ligne_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_aide_en_ligne.ItemClick
        ' The help, contact, licence and document commands call Fonctions and work with or without
        ' an open case.
        Fonctions.LancerAssistance()
    End Sub

    Private Sub bt_nous_contacter_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_nous_contacter.ItemClick
        Fonctions.EnvoyerUnEmail(CONST_NOTRE_ADRESSE_EMAIL)
    End Sub

    Private Sub bt_licence_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_licence.ItemClick
        Fonctions.LancerLicence()
    End Sub

    Private Sub bt_open_m12_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_open_m12.ItemClick
        Fonctions.LancerMultidoc()
    End Sub

    Private Sub bt_UnDO_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_UnDO.ItemClick
        ' Every editing command follows the same guard: without an open case, zEdition is Nothing
        ' or has no Affaire, and the click is ignored rather than failing.
        If AffaireEnCours Then zEdition.Undo()
    End Sub

    Private Sub bt_ReDO_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_ReDO.ItemClick
        If AffaireEnCours Then zEdition.Redo()
    End Sub

    Private Sub bt_souris_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_souris.ItemClick
        If AffaireEnCours Then zEdition.ModeSouris()
    End Sub

    Private Sub bt_surface_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_surface.ItemClick
        If AffaireEnCours Then zEdition.PrendreSurface()
    End Sub

    Private Sub bt_Perimetre_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_Perimetre.ItemClick
        If AffaireEnCours Then zEdition.PrendrePerimetre()
    End Sub

    Private Sub bt_distance_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_distance.ItemClick
        If AffaireEnCours Then zEdition.PrendreDistance()
    End Sub

    Private Sub bt_Compteur_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_Compteur.ItemClick
        If AffaireEnCours Then zEdition.PrendreCompteur()
    End Sub

    Private Sub bt_echelle_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_echelle.ItemClick
        If AffaireEnCours Then zEdition.PrendreEchelle()
    End Sub

    Private Sub bt_editzone_cadrer_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_editzone_cadrer.ItemClick
        If AffaireEnCours Then zEdition.FitViewer()
    End Sub

    Private Sub bt_fit_editzone_width_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_fit_editzone_width.ItemClick
        If AffaireEnCours Then zEdition.FitWidth()
    End Sub

    Private Sub bt_fit_editzone_height_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_fit_editzone_height.ItemClick
        If AffaireEnCours Then zEdition.FitHeight()
    End Sub

    Private Sub bt_editzone_zoom_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_editzone_zoom.ItemClick
        If AffaireEnCours Then zEdition.Zoom()
    End Sub

    Private Sub bt_editzone_reduire_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_editzone_reduire.ItemClick
        If AffaireEnCours Then zEdition.DeZoom()
    End Sub

    Private Sub bt_CopierPlanEnCours_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_CopierPlanEnCours.ItemClick
        If AffaireEnCours Then zEdition.CopierPlanEnCours()
    End Sub

    Private Sub bt_Ajouter_Plan_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_Ajouter_Plan.ItemClick
        If AffaireEnCours Then zEdition.ImporterPlans()
    End Sub

    Private Sub bt_Exclure_plan_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_Exclure_plan.ItemClick
        If AffaireEnCours Then zEdition.SupprimerPlan()
    End Sub

    Private Sub bt_ModifierPlan_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_ModifierPlan.ItemClick
        If AffaireEnCours Then zEdition.ModifierPlan()
    End Sub

    Private Sub rgbi_Disposition_GalleryItemClick(sender As Object, e As DevExpress.XtraBars.Ribbon.GalleryItemClickEventArgs) Handles rgbi_Disposition.GalleryItemClick
        ' The gallery event arguments are passed on, so AffichageThumbs can tell which layout item
        ' was clicked.
        If AffaireEnCours Then zEdition.AffichageThumbs(e)
    End Sub

    Private Sub explorer_list_surf_ItemClick(sender As Object, e As DevExpress.XtraGrid.Views.WinExplorer.WinExplorerViewItemClickEventArgs) Handles explorer_list_surf.ItemClick
        ' Clicks in the area and perimeter lists go to ItemSurfaceClick and ItemPerimetreClick
        ' with the event arguments, under the same open-case guard.
        If AffaireEnCours Then ItemSurfaceClick(e)
    End Sub

    Private Sub explorer_list_peri_ItemClick(sender As Object, e As DevExpress.XtraGrid.Views.WinExplorer.WinExplorerViewItemClickEventArgs) Handles explorer_list_peri.ItemClick
        If AffaireEnCours Then ItemPerimetreClick(e)
    End Sub

    Private Sub g_RibbonControl_SelectedPageChanged(sender As Object, e As EventArgs) Handles g_RibbonControl.SelectedPageChanged
        ' Called on every change of ribbon page, whether or not a case is open.
        GererPage()
    End Sub
#End Region

End Class

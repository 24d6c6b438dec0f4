' Shows the measurements of the cls_Sauvegarde passed in, either grouped under one of four sort
' modes or as a flat list, with ribbon check buttons switching the grouping and the tab. The
' constructor restores the last tab, grouping and show-all flag from g_Options.Recapitulatif, and
' FormClosing writes them back with the same codes: page 1 is the grouped tab and 2 the list, and
' grouping 1 to 4 maps to Mesures, Plans, Calques and Localisations. Every change of grouping goes
' through the MonTri setter, which rebuilds the main list. Printing and Excel export both act on
' tree_Liste.
Imports BeltaVio.Declarations
Imports System.Drawing.Drawing2D
Imports System.Drawing

Imports System.Diagnostics
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Partial Public Class frm_Mesures_Affaire
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Propriétés"

    Public Property Affaire As cls_Sauvegarde
    Public Property GenererAffaireComplete As Boolean
    Public Property SourceMesures As List(Of cls_Custom_Row)
    Public Property SourceDescription As List(Of cls_Custom_Row)
    Public Property SourceListe As List(Of cls_Custom_Row)

    ''' <summary>
    ''' Setting this property stores the mode and then runs GererTri and GenererListePrincipale, so
    ''' assigning it anywhere, including the constructor, rebuilds the main list.
    ''' </summary>
    Public Property MonTri As Tri
        Set(value As Tri)
            ' The field is stored before the two calls, so anything they read through MonTri
            ' already sees the new mode.
            m_Tri = value
            GererTri(value)
            GenererListePrincipale()
        End Set
        Get
            Return m_Tri
        End Get
    End Property

    Public Property SelectionPrincipale As String

    Public Property ResulatSelection As Guid

    ''' <summary>
    ''' Read-only button editor with no buttons, shared by tree_Annexe and tree_Details.
    ''' </summary>
    Private WithEvents emptyEditor As RepositoryItemButtonEdit

#End Region

#Region "Méthodes"

    Public Sub New(ByVal _affaire As cls_Sauvegarde)
        Try

            ' Cet appel est requis par le concepteur.
            InitializeComponent()

            Me.Text = _affaire.NomAffaire
            Me.Affaire = _affaire
            ' Each toggle becomes a check button so that its Down state can show the active
            ' grouping or view.
            bt_calques.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
            bt_calques.AllowAllUp = False
            bt_Plans.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
            bt_Plans.AllowAllUp = False
            bt_Mesures.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
            bt_Mesures.AllowAllUp = False
            bt_localisation.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
            bt_localisation.AllowAllUp = False

            bt_afficher_tout.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
            bt_afficher_tout.AllowAllUp = False
            bt_groupe.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
            bt_groupe.AllowAllUp = False
            bt_liste.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
            bt_liste.AllowAllUp = False

            ' Page code 1 opens the grouped tab and 2 opens the list tab. Any other value, such as
            ' 0 or 3, falls back to the grouped tab.
            Select Case g_Options.Recapitulatif.Page
                Case 1
                    AffichageDonnees(TabPageTri)
                Case 2
                    AffichageDonnees(TabPageListe)
                Case Else
                    AffichageDonnees(TabPageTri)
            End Select

            ' Assigning MonTri here already builds the main list while GenererAffaireComplete
            ' still holds its default False. The show-all value is applied only later, through
            ' RefreshListe.
            Select Case g_Options.Recapitulatif.Groupement
                Case 1
                    MonTri = Tri.Mesures
                Case 2
                    MonTri = Tri.Plans
                Case 3
                    MonTri = Tri.Calques
                Case 4
                    MonTri = Tri.Localisations
                Case Else
                    MonTri = Tri.Mesures

            End Select

            ' editeur vide

            emptyEditor = New RepositoryItemButtonEdit
            ' With its buttons cleared and text editing disabled, this editor lets a cell display
            ' its value without allowing changes.
            emptyEditor.Buttons.Clear()
            emptyEditor.TextEditStyle = TextEditStyles.DisableTextEditor
            tree_Annexe.RepositoryItems.Add(emptyEditor)

            tree_Details.RepositoryItems.Add(emptyEditor)

            ' The property and the button are set from the same option so they agree before
            ' RefreshListe builds with them.
            Me.GenererAffaireComplete = g_Options.Recapitulatif.AfficherTousElements
            bt_afficher_tout.Down = g_Options.Recapitulatif.AfficherTousElements

            RefreshListe(False)

        Catch ex As Exception
            ' Any failure is reported with the form and method name. The form is still created and
            ' may be only partly set up.
            MessageErreur(ex.Message, "frm_Mesures_Affaire", "Constructeur", MessageBoxIcon.Hand, Nothing)

        End Try
    End Sub

    Private Sub PanelFill_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles PanelFill.Paint
        Try
            Using gpath As New GraphicsPath()
                Using format As New StringFormat() With {
                .Alignment = StringAlignment.Center,
                .LineAlignment = StringAlignment.Center
            }
                    ' Only the width and height are used for the centre, which for a 400×300 panel
                    ' gives the point (200, 150) in panel coordinates.
                    Dim r As New RectangleF(PanelFill.Bounds.X, PanelFill.Bounds.Y, PanelFill.Bounds.Width, PanelFill.Bounds.Height)
                    Using font As Font = New Font("Verdana", 14, FontStyle.Regular)
                        Dim s As String = ""

                        ' If MonTri matches none of the four modes, s stays empty and nothing is
                        ' drawn.
                        Select Case Me.MonTri
                            Case Tri.Mesures
                                s = "- Sélectionnez une mesure -"
                            Case Tri.Plans
                                s = "- Sélectionnez un plan -"
                            Case Tri.Calques
                                s = "- Sélectionnez un calque -"
                            Case Tri.Localisations
                                s = "- Sélectionnez une localisation -"
                        End Select
                        ' The path uses the font's family and style with an em size of 20 rather
                        ' than the font's 14 points. The StringFormat centres the text on the
                        ' given point.
                        gpath.AddString(s, font.FontFamily, font.Style, 20, New Point(CInt(r.Width / 2), CInt(r.Height / 2)), format)
                        e.Graphics.SmoothingMode = SmoothingMode.HighQuality
                        e.Graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
                        ' Alpha 180 draws the prompt in a semi-transparent black. Paint errors are
                        ' swallowed so a drawing failure does not interrupt the form.
                        Using brush As New SolidBrush(Color.FromArgb(180, Color.Black))
                            e.Graphics.FillPath(brush, gpath)
                        End Using
                    End Using
                End Using
            End Using
        Catch ex As Exception
        End Try
    End Sub

    Private Sub bt_Imprimer_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_Imprimer.ItemClick


        ' These print options stay set on tree_Liste after the preview closes.
        Me.tree_Liste.OptionsPrint.PrintHorzLines = False
        Me.tree_Liste.OptionsPrint.PrintVertLines = False
        Me.tree_Liste.OptionsPrint.PrintTreeButtons = False
        Me.tree_Liste.OptionsPrint.PrintReportFooter = False

        Me.tree_Liste.ShowPrintPreview()

    End Sub

    Private Sub bt_export_excel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_export_excel.ItemClick
        Try
            ' Export
            Me.tree_Liste.OptionsPrint.PrintHorzLines = False
            Me.tree_Liste.OptionsPrint.PrintVertLines = False
            ' SingleFile mode writes one worksheet, and RawDataMode exports the cell values rather
            ' than the on-screen layout.
            Dim xlsxOptions = New DevExpress.XtraPrinting.XlsxExportOptionsEx With {.ExportMode = DevExpress.XtraPrinting.XlsxExportMode.SingleFile}
            xlsxOptions.RawDataMode = True
            xlsxOptions.ShowGridLines = True
            xlsxOptions.SheetName = Me.Affaire.NomAffaire
            ' For example, a DossierAffaires of C:\Affaires and a NomAffaire of Chantier give
            ' C:\Affaires\Chantier.xlsx.
            Dim _Chemin As String = g_Options.Repertoires.DossierAffaires & "\" & Me.Affaire.NomAffaire & ".xlsx"
            Me.tree_Liste.ExportToXlsx(_Chemin, xlsxOptions)
            ' Opens the new file with the application associated with .xlsx.
            System.Diagnostics.Process.Start(_Chemin)

        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Mesures_Affaire", "bt_export_excel_ItemClick", MessageBoxIcon.Hand, Nothing)

        End Try


    End Sub

    ''' <summary>
    ''' Each grouping button only assigns MonTri, and the setter then rebuilds the list.
    ''' </summary>
    Private Sub bt_Mesures_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_Mesures.ItemClick
        MonTri = Tri.Mesures
    End Sub

    Private Sub bt_Plans_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_Plans.ItemClick
        MonTri = Tri.Plans
    End Sub

    Private Sub bt_calques_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_calques.ItemClick
        MonTri = Tri.Calques
    End Sub

    ''' <summary>
    ''' The name of this handler differs, but it handles bt_localisation.
    ''' </summary>
    Private Sub bt_description_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_localisation.ItemClick
        MonTri = Tri.Localisations
    End Sub

    Private Sub bt_groupe_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_groupe.ItemClick
        AffichageDonnees(TabPageTri)
    End Sub

    Private Sub bt_liste_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_liste.ItemClick
        AffichageDonnees(TabPageListe)
    End Sub

    Public Sub AffichageDonnees(page As DevExpress.XtraTab.XtraTabPage)
        Try
            ' Selecting the page first lets the lines below derive every state from the actual
            ' selected page.
            Me.TabControlAffichage.SelectedTabPage = page

            ' For the two known tabs, exactly one of the two view buttons ends up down.
            Me.bt_groupe.Down = (Me.TabPageTri Is Me.TabControlAffichage.SelectedTabPage)
            Me.bt_liste.Down = (Me.TabPageListe Is Me.TabControlAffichage.SelectedTabPage)

            ' pas de liste pour la page tri
            Me.RibbonPageGroupListe.Visible = Not (Me.TabPageTri Is Me.TabControlAffichage.SelectedTabPage)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The button state is copied into GenererAffaireComplete before RefreshListe, so the rebuild
    ''' uses the new setting.
    ''' </summary>
    Private Sub bt_afficher_tout_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_afficher_tout.ItemClick
        Me.GenererAffaireComplete = Me.bt_afficher_tout.Down
        RefreshListe(False)
    End Sub

    Private Sub bt_fermer_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_fermer.ItemClick
        Me.Close()
    End Sub

    Private Sub frm_Mesures_Affaire_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try


            ' Tabs are matched by Name. Any unknown tab is saved as page 1, as in the constructor.
            Select Case Me.TabControlAffichage.SelectedTabPage.Name

                Case Me.TabPageTri.Name
                    ' Tri
                    g_Options.Recapitulatif.Page = 1
                Case Me.TabPageListe.Name
                    ' Liste
                    g_Options.Recapitulatif.Page = 2
                Case Else
                    g_Options.Recapitulatif.Page = 1
            End Select

            ' These codes mirror the constructor's Groupement switch, so the grouping reopens
            ' unchanged next time.
            Select Case Me.MonTri

                Case Tri.Mesures
                    g_Options.Recapitulatif.Groupement = 1
                Case Tri.Plans
                    g_Options.Recapitulatif.Groupement = 2
                Case Tri.Calques
                    g_Options.Recapitulatif.Groupement = 3
                Case Tri.Localisations
                    g_Options.Recapitulatif.Groupement = 4
                Case Else
                    g_Options.Recapitulatif.Groupement = 1
            End Select

            ' The show-all flag is saved as it stands at closing. Errors in this handler are
            ' ignored so that closing is never blocked.
            g_Options.Recapitulatif.AfficherTousElements = Me.GenererAffaireComplete

        Catch ex As Exception

        End Try
    End Sub

    Private Sub bt_niveau1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bt_niveau1.ItemClick
        ' Only the root nodes of tree_Liste are iterated, and each one is collapsed.
        For Each node As DevExpress.XtraTreeList.Nodes.TreeListNode In Me.tree_Liste.Nodes
            node.Collapse()
        Next
    End Sub

#End Region

End Class

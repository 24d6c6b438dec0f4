' Loads a PDF and shows each page as a thumbnail tile so the user can mark pages. On confirmation,
' each marked page is rendered at full page size and saved as a JPEG in the plans folder, and a
' cls_Plan for each saved file is collected in ListePlansImport. One GdViewer and the loaded
' GdPicturePDF are shared by loading and import, and they are released only when the form closes,
' so the import depends on the document that LoadPdf left in the viewer. LoadPdf runs from Shown,
' and the button tags drive selection, import and closing.
Imports DevExpress.XtraGrid.Views.Tile
Imports GdPicture9
Imports System.Drawing.Imaging
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraSplashScreen
Public Class frm_ImportPDF
#Region ""
    ''' <summary>
    ''' Renders both the thumbnails and the full-size exports; PageWidth and PageHeight always refer
    ''' to the page the viewer is currently on, which DisplayPage and DisplayNextPage move.
    ''' </summary>
    Dim mConverter As New GdViewer
    ''' <summary>
    ''' Kept so FormClosing can close and dispose the document the viewer displays.
    ''' </summary>
    Dim mDocumentPDF As GdPicturePDF

#Region "Propriété"

    Friend Property PathfilePDF As String
    Friend Property PathfilePlans As String
#End Region

#End Region
#Region "Propriété"
    Friend Property MesPagesPdf As Pages
    Friend Property ListePlansImport As List(Of cls_Plan)
    ''' <summary>
    ''' Value that the next "select all" writes to every page; it starts True and flips after each
    ''' use.
    ''' </summary>
    Friend Property Selection As Boolean
    Friend Property Splash_Handle As IOverlaySplashScreenHandle
#End Region
    Public Sub New(pathPdf As String, pathDossier As String)

        Try
            ' Cet appel est requis par le concepteur.
            InitializeComponent()
            ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
            Me.PathfilePlans = pathDossier
            Me.PathfilePDF = pathPdf

            txt_info.Caption = pathPdf
            Me.Selection = True
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_ImportPDF", "Constructeur", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub
#Region "Chargement de la page"
    ''' <summary>
    ''' Loading runs in Shown rather than Load, so the form is already visible while the overlay and
    ''' progress bar update.
    ''' </summary>
    Private Sub frm_ImportPDF_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Me.Focus()
        LoadPdf()
        Me.TopLevel = True
    End Sub

    Private Sub buttons_ButtonClick(sender As Object, e As ButtonEventArgs) Handles buttons.ButtonClick
        ' Buttons are told apart by their Tag string; a tag not listed here does nothing.
        Dim ButtonID = e.Button.Properties.Tag
        Select Case ButtonID
            Case "selectall"
                SelectAll()
            Case "valider"
                ' The form closes whether or not the import completed; only a completed import
                ' sets DialogResult to OK.
                ImporterPagesPDF()
                Me.Close()
            Case "annuler"
                Me.Close()
        End Select
    End Sub
#End Region

    Private Sub explorer_PDF_ItemClick(sender As Object, e As TileViewItemClickEventArgs) Handles explorer_PDF.ItemClick
        Try
            ' A click toggles that page's Importer flag; rows that are not PagePDF are ignored and
            ' errors are swallowed.
            Dim LocPagePdf = TryCast(explorer_PDF.GetRow(e.Item.RowHandle), BeltaVio.PagePDF)
            If LocPagePdf IsNot Nothing Then
                LocPagePdf.Importer = Not LocPagePdf.Importer
                explorer_PDF.RefreshData()
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub frm_ImportPDF_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The viewer releases its document before the PDF object it displays is closed and
        ' disposed, and the viewer itself is disposed last.
        mConverter.CloseDocument()
        If mDocumentPDF IsNot Nothing Then
            mDocumentPDF.CloseDocument()
            mDocumentPDF.Dispose()
            mDocumentPDF = Nothing
        End If
        mConverter.Dispose()
    End Sub
    Public Sub LoadPdf()
        Try
            Me.UseWaitCursor = True
            Me.buttons.Enabled = False
            Splash_Handle = ShowOverlayForm(Me.GridControl_PDF)
            Me.progressBar.Visible = True

            ' Per-page step of the progress bar: 100 divided by the page count, so 4 pages give 25
            ' each.
            Dim prog As Double = 0.0
            Me.MesPagesPdf = New Pages()
            Dim LocDocumentPDF As New GdPicturePDF()
            mDocumentPDF = LocDocumentPDF
            If LocDocumentPDF.LoadFromFile(PathfilePDF, False) = GdPictureStatus.OK Then
                mConverter.DisplayFromGdPicturePDF(LocDocumentPDF)
                ' Starting on page 1 and calling DisplayNextPage at the end of each pass keeps the
                ' viewer's current page equal to ii.
                mConverter.DisplayPage(1)
                prog = 100 / mConverter.PageCount
                For ii = 1 To mConverter.PageCount
                    Dim posY As Double = mConverter.PageHeight
                    Dim posX As Double = mConverter.PageWidth
                    ' A page reporting zero width and height gets no tile, so its number is absent
                    ' from the grid, but the viewer still advances.
                    If posY = 0 AndAlso posX = 0 Then
                        mConverter.DisplayNextPage()
                        Continue For
                    End If
                    Dim srcW As Double
                    Dim srcH As Double
                    ' Fits the thumbnail in a 256-pixel box while keeping the aspect ratio: a
                    ' 600x800 page gives 192x256, and a square or landscape page gets a width of
                    ' 256.
                    If posY > posX Then
                        srcH = 256
                        srcW = posX / posY * 256
                    Else
                        srcW = 256
                        srcH = posY / posX * 256
                    End If

                    Using mThumbBmp As Bitmap = mConverter.GetPageThumbnailAsBitmap(CInt(srcW), CInt(srcH), ii, System.Drawing.Color.White)
                        If mThumbBmp IsNot Nothing Then

                            ' Cloned because Using disposes the original bitmap at End Using,
                            ' while the clone stays with the PagePDF.
                            Me.MesPagesPdf.MesPages.Add(New PagePDF(ii, CType(mThumbBmp.Clone, Image)))

                            ' Rebinding and DoEvents on every page make tiles appear as they are
                            ' rendered rather than all at the end.
                            Me.GridControl_PDF.DataSource = Me.MesPagesPdf.MesPages
                            txt_nb_pages.Caption = "Pages(s) : " + CStr(ii)
                            Me.explorer_PDF.RefreshData()
                            System.Windows.Forms.Application.DoEvents()
                        End If
                    End Using

                    mConverter.DisplayNextPage()
                    progressBar.EditValue += prog
                    System.Windows.Forms.Application.DoEvents()
                Next
            Else
                MsgBox("Lecture du fichier PDF impossible :" + vbNewLine + PathfilePDF)
            End If
            Me.progressBar.Visible = False
            explorer_PDF.RefreshData()
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_ImportPDF", "LoadPDF", MessageBoxIcon.Error, Nothing)
        Finally
            ' Runs on success and on error, so the overlay always closes and the buttons come
            ' back.
            CloseOverlayForm(Splash_Handle)
            Me.UseWaitCursor = False
            Me.buttons.Enabled = True
        End Try
    End Sub
    Private Sub SelectAll()
        Try
            ' Every page gets the same value before Selection flips, so clicks alternate between
            ' marking and unmarking all pages, overriding individual tile clicks.
            For Each pagePdf In Me.MesPagesPdf.MesPages
                pagePdf.Importer = Selection
            Next
            Selection = Not Selection
            explorer_PDF.RefreshData()
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ImporterPagesPDF()
        Try
            progressBar.EditValue = 0
            progressBar.Visible = True
            Me.buttons.Enabled = False
            Me.UseWaitCursor = True
            Splash_Handle = ShowOverlayForm(Me.GridControl_PDF)

            System.Windows.Forms.Application.DoEvents()
            ' Uses the count of all pages because the step is added after each page, marked or
            ' not; 5 pages give 20 per page.
            Dim prog As Double = 100 / MesPagesPdf.MesPages.Count
            Me.ListePlansImport = New List(Of cls_Plan)
            For Each pagePdf In MesPagesPdf.MesPages
                If pagePdf.Importer Then
                    If mConverter.DisplayPage(pagePdf.NumeroPage) <> GdPictureStatus.OK Then
                        Continue For
                    End If
                    Dim w As Double = mConverter.PageWidth
                    Dim H As Double = mConverter.PageHeight
                    ' Rendered at the page's own width and height, not the 256-pixel thumbnail
                    ' size.
                    Using mThumbBmp As Bitmap = mConverter.GetPageThumbnailAsBitmap(CInt(w), CInt(H), pagePdf.NumeroPage, System.Drawing.Color.White)
                        If mThumbBmp IsNot Nothing Then
                            Dim Nom = System.IO.Path.GetFileNameWithoutExtension(PathfilePDF)
                            Dim NomPage = "(Page " + CStr(pagePdf.NumeroPage) + ")"
                            Dim NomPlan = Nom + " " + NomPage
                            ' If "Doc (Page 3)" already exists, "Doc (Page 3)(1)", "(2)" and so on
                            ' are tried until one is free; the match ignores extensions, so a file
                            ' of any type blocks the name.
                            If PlanDansWorkSpace(NomPlan) Then
                                Dim i = 1
                                Do While PlanDansWorkSpace(NomPlan + "(" + CStr(i) + ")")
                                    i = i + 1
                                Loop
                                NomPlan = NomPlan + "(" + CStr(i) + ")"
                            End If
                            Dim Pathfile As String = IO.Path.Combine(PathfilePlans, NomPlan + ".jpg")
                            mThumbBmp.Save(Pathfile, ImageFormat.Jpeg)
                            ' The plan receives the bare file name and the folder separately.
                            Me.ListePlansImport.Add(New cls_Plan(System.IO.Path.GetFileName(Pathfile), PathfilePlans))
                        Else
                            MsgBox("Impossible de convertir la page")
                        End If
                    End Using
                End If
                progressBar.EditValue += prog
                System.Windows.Forms.Application.DoEvents()
            Next
            ' Reached only when no exception escapes the loop.
            DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_ImportPDF", "ImporterPagesPdf", MessageBoxIcon.Error, Nothing)
        Finally
            CloseOverlayForm(Splash_Handle)
        End Try
    End Sub
    Public Function PlanDansWorkSpace(nom As String) As Boolean

        Try
            ' Each call rescans the whole folder, so every candidate name in the numbering loop
            ' costs one full enumeration.
            For Each _file In New IO.DirectoryInfo(PathfilePlans).EnumerateFiles()
                If IO.Path.GetFileNameWithoutExtension(_file.FullName) = nom Then
                    Return True
                End If
            Next _file
            Return False
        Catch ex As System.Exception
            MessageErreur(ex.Message, "frm_ImportPdf", "PlanDansWorkSpace", MessageBoxIcon.Error, Nothing)
            ' Any error while reading the folder is reported and the name is treated as free.
            Return False
        End Try

    End Function

End Class

' Stand-in for GdPicture.NET 9's GdViewer control (namespace GdPicture9), as BeltaVio uses it: the drawing surface of
' ZoneEsquisse (gdview_pic / g_MonPictureEdit) and the hidden PDF renderer of frm_ImportPDF. It shows one page (an
' image file, or a PDF page from GdPicturePDF) with Zoom, scroll and Gamma, then raises Paint so that the program draws
' its shapes on top. Page (document) pixel d stands at viewer pixel Origine + d * Zoom, and CoordDocumentToViewer /
' CoordViewerToDocument use that same transform.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Runtime.InteropServices

Namespace GdPicture9

    Public Class GdViewer
        Inherits ScrollableControl

        ''' <summary>Raised after Zoom has changed (the scroll may have moved with it).</summary>
        Public Event AfterZoomChange As EventHandler
        ''' <summary>Raised after the page has scrolled, the zoom staying the same.</summary>
        Public Event ScrollViewer As EventHandler

        Private mPage As Bitmap
        Private mCache As Bitmap
        Private mCacheZoom As Double, mCacheGamma As Single
        Private mPdf As GdPicturePDF
        Private mPageCourante As Integer
        Private mZoom As Double = 1.0
        Private mGamma As Single = 1.0!
        Private mZoomMode As ViewerZoomMode = ViewerZoomMode.ZoomModeNone
        Private mScroll As Point
        Private mPan As Point?
        Private mAvecH, mAvecV As Boolean
        Private Shared ReadOnly BoutonsPan() As MouseButtons = {MouseButtons.None, MouseButtons.Left, MouseButtons.Right, MouseButtons.Middle}
        Private ReadOnly mHBar As New HScrollBar With {.Dock = DockStyle.Bottom, .Visible = False, .TabStop = False}
        Private ReadOnly mVBar As New VScrollBar With {.Dock = DockStyle.Right, .Visible = False, .TabStop = False}

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or
                     ControlStyles.UserPaint Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            Controls.Add(mHBar)
            Controls.Add(mVBar)
            AddHandler mHBar.Scroll, Sub(s, e) ScrollVers(New Point(mHBar.Value, mScroll.Y))
            AddHandler mVBar.Scroll, Sub(s, e) ScrollVers(New Point(mScroll.X, mVBar.Value))
        End Sub

        ' Designer settings the stand-in keeps without acting on them.
        Public Property AllowDropFile As Boolean : Public Property AnimateGIF As Boolean : Public Property AnnotationDropShadow As Boolean : Public Property ContinuousViewMode As Boolean
        Public Property DisplayQualityAuto As Boolean : Public Property EnabledProgressBar As Boolean : Public Property EnableMenu As Boolean : Public Property ForceTemporaryModeForImage As Boolean
        Public Property ForceTemporaryModeForPDF As Boolean : Public Property HQAnnotationRendering As Boolean : Public Property IgnoreDocumentResolution As Boolean : Public Property KeepDocumentPosition As Boolean
        Public Property MagnifierHeight As Integer : Public Property MagnifierWidth As Integer : Public Property MagnifierZoomX As Single : Public Property MagnifierZoomY As Single
        Public Property OptimizeDrawingSpeed As Boolean : Public Property PdfDisplayFormField As Boolean : Public Property PdfEnableFileLinks As Boolean : Public Property PdfEnableLinks As Boolean
        Public Property PdfShowDialogForPassword As Boolean : Public Property RectBorderColor As Color : Public Property RectBorderSize As Integer : Public Property RectIsEditable As Boolean
        Public Property RegionsAreEditable As Boolean : Public Property SilentMode As Boolean

        ''' <summary>Below DisplayQualityBilinear the page is drawn without smoothing.</summary>
        Public Property DisplayQuality As DisplayQuality = DisplayQuality.DisplayQualityBilinear
        ''' <summary>Centring of a page smaller than the viewer.</summary>
        Public Property DocumentAlignment As ViewerDocumentAlignment = ViewerDocumentAlignment.DocumentAlignmentMiddleCenter
        ''' <summary>Part of a larger page shown first after a page is displayed or fitted.</summary>
        Public Property DocumentPosition As ViewerDocumentPosition = ViewerDocumentPosition.DocumentPositionTopLeft
        ''' <summary>With MouseModePan, dragging with this button scrolls the page.</summary>
        Public Property MouseButtonForMouseMode As MouseButton = MouseButton.MouseButtonLeft
        Public Property MouseMode As ViewerMouseMode = ViewerMouseMode.MouseModeDefault
        Public Property MouseWheelMode As ViewerMouseWheelMode = ViewerMouseWheelMode.MouseWheelModeZoom
        Public Property EnableMouseWheel As Boolean = True
        ''' <summary>When True the mouse neither pans nor zooms.</summary>
        Public Property LockViewer As Boolean
        ''' <summary>Scroll bars appear when the page is larger than the viewer; ForceScrollBars shows them always.</summary>
        Public Property ScrollBars As Boolean = True
        Public Property ForceScrollBars As Boolean
        ''' <summary>Scroll step in pixels for a scroll bar arrow or a wheel notch.</summary>
        Public Property ScrollLargeChange As Short = 50
        Public Property ScrollSmallChange As Short = 1
        ''' <summary>The mouse wheel zooms around the pointer rather than around the centre.</summary>
        Public Property ZoomCenterAtMousePosition As Boolean = True
        ''' <summary>ZoomIN / ZoomOUT / wheel step, in percent of the current zoom.</summary>
        Public Property ZoomStep As Integer = 25

        Public ReadOnly Property PageWidth As Integer
            Get
                Return If(mPage Is Nothing, 0, mPage.Width)
            End Get
        End Property

        Public ReadOnly Property PageHeight As Integer
            Get
                Return If(mPage Is Nothing, 0, mPage.Height)
            End Get
        End Property

        Public ReadOnly Property PageCount As Integer

        ''' <summary>Horizontal resolution of the page in dots per inch (0 without a page).</summary>
        Public ReadOnly Property HorizontalResolution As Single
            Get
                Return If(mPage Is Nothing, 0!, mPage.HorizontalResolution)
            End Get
        End Property

        ''' <summary>Shows the first page of an image file. The file is read into memory and stays free.</summary>
        Public Function DisplayFromFile(FilePath As String) As GdPictureStatus
            Dim chemin As String = CheminLocal(FilePath)
            If Not File.Exists(chemin) Then Return GdPictureStatus.FileNotFound
            Dim bmp As Bitmap = ChargerImage(chemin)
            If bmp Is Nothing Then Return GdPictureStatus.UnsupportedFormat
            CloseDocument()
            _PageCount = 1
            Afficher(bmp, 1)
            Return GdPictureStatus.OK
        End Function

        ''' <summary>Takes the pages of a loaded PDF and shows the first one.</summary>
        Public Function DisplayFromGdPicturePDF(pdf As GdPicturePDF) As GdPictureStatus
            If pdf Is Nothing OrElse pdf.PageCount < 1 Then Return GdPictureStatus.InvalidParameter
            CloseDocument()
            mPdf = pdf
            _PageCount = pdf.PageCount
            Return DisplayPage(1)
        End Function

        ''' <summary>Shows page n (1-based).</summary>
        Public Function DisplayPage(n As Integer) As GdPictureStatus
            If n < 1 OrElse n > _PageCount Then Return GdPictureStatus.InvalidParameter
            If mPdf Is Nothing Then Return GdPictureStatus.OK ' an image file has only its first page
            If n = mPageCourante AndAlso mPage IsNot Nothing Then Return GdPictureStatus.OK
            Dim bmp As Bitmap = mPdf.RendrePage(n)
            If bmp Is Nothing Then Return GdPictureStatus.GenericError
            Afficher(bmp, n)
            Return GdPictureStatus.OK
        End Function

        Public Function DisplayNextPage() As GdPictureStatus
            Return DisplayPage(mPageCourante + 1)
        End Function

        ''' <summary>Unloads the page.</summary>
        Public Sub CloseDocument()
            OublierCache()
            If mPage IsNot Nothing Then mPage.Dispose()
            mPage = Nothing
            mPdf = Nothing
            _PageCount = 0
            mPageCourante = 0
            MiseEnPage(Point.Empty)
            Invalidate()
        End Sub

        ''' <summary>Clears the viewer area: it is painted again from what is loaded (nothing after CloseDocument).</summary>
        Public Sub ClearRect()
            Invalidate()
        End Sub

        ''' <summary>Rotates or flips the page in memory; a quarter turn swaps PageWidth and PageHeight.</summary>
        Public Sub Rotate(rotation As RotateFlipType)
            If mPage Is Nothing Then Return
            mPage.RotateFlip(rotation)
            OublierCache()
            If mZoomMode <> ViewerZoomMode.ZoomModeNone Then Ajuster() Else MiseEnPage(mScroll)
            Invalidate()
        End Sub

        ''' <summary>Page n (the current page of an image) drawn at w x h over backColor, without Gamma.</summary>
        Public Function GetPageThumbnailAsBitmap(w As Integer, h As Integer, page As Integer, backColor As Color) As Bitmap
            Dim source As Bitmap = mPage, aJeter As Bitmap = Nothing
            If mPdf IsNot Nothing AndAlso page <> mPageCourante Then
                aJeter = mPdf.RendrePage(page)
                source = aJeter
            End If
            If source Is Nothing OrElse w < 1 OrElse h < 1 Then Return Nothing
            Try
                Dim bmp As New Bitmap(w, h, PixelFormat.Format24bppRgb)
                If source.HorizontalResolution > 0 AndAlso source.VerticalResolution > 0 Then bmp.SetResolution(source.HorizontalResolution, source.VerticalResolution)
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.Clear(backColor)
                    Dim memeTaille As Boolean = (w = source.Width AndAlso h = source.Height)
                    g.InterpolationMode = If(memeTaille, InterpolationMode.NearestNeighbor, InterpolationMode.HighQualityBicubic)
                    g.PixelOffsetMode = PixelOffsetMode.Half
                    g.DrawImage(source, New Rectangle(0, 0, w, h), 0, 0, source.Width, source.Height, GraphicsUnit.Pixel)
                End Using
                Return bmp
            Finally
                If aJeter IsNot Nothing Then aJeter.Dispose()
            End Try
        End Function

        Private Sub Afficher(bmp As Bitmap, n As Integer)
            OublierCache()
            If mPage IsNot Nothing AndAlso mPage IsNot bmp Then mPage.Dispose()
            mPage = bmp
            mPageCourante = n
            If mZoomMode <> ViewerZoomMode.ZoomModeNone Then Ajuster() Else AppliquerZoom(mZoom, Nothing)
            Invalidate()
        End Sub

        ''' <summary>The program passes Windows paths; under Mono "\" becomes "/".</summary>
        Friend Shared Function CheminLocal(chemin As String) As String
            If Path.DirectorySeparatorChar = "/"c Then Return chemin.Replace("\"c, "/"c)
            Return chemin
        End Function

        ''' <summary>Reads an image file into a Bitmap of its own (the file is not locked); Nothing if unreadable.</summary>
        Friend Shared Function ChargerImage(chemin As String) As Bitmap
            Try
                Using ms As New MemoryStream(File.ReadAllBytes(chemin)), img As Image = Image.FromStream(ms)
                    Dim bmp As New Bitmap(img)
                    ' A file that carries no resolution (libgdiplus writes JPEGs without one) is taken at 96 dpi.
                    If img.HorizontalResolution > 0 AndAlso img.VerticalResolution > 0 Then bmp.SetResolution(img.HorizontalResolution, img.VerticalResolution) Else bmp.SetResolution(96, 96)
                    Return bmp
                End Using
            Catch ex As Exception When TypeOf ex Is ArgumentException OrElse TypeOf ex Is IOException OrElse TypeOf ex Is OutOfMemoryException
                Return Nothing
            End Try
        End Function

        ''' <summary>1.0 = 100 %. Setting it keeps the page point at the centre of the viewer in place.</summary>
        Public Property Zoom As Double
            Get
                Return mZoom
            End Get
            Set(value As Double)
                mZoomMode = ViewerZoomMode.ZoomModeNone
                ZoomAutour(value, CentreVue())
            End Set
        End Property

        ''' <summary>A fit mode refits the page now, on each page displayed and on each resize; ZoomModeNone keeps the zoom.</summary>
        Public Property ZoomMode As ViewerZoomMode
            Get
                Return mZoomMode
            End Get
            Set(value As ViewerZoomMode)
                mZoomMode = value
                If value <> ViewerZoomMode.ZoomModeNone Then Ajuster()
            End Set
        End Property

        ''' <summary>1.0 is neutral; above 1 the page is lighter, below 1 darker (value = value ^ (1 / Gamma)).</summary>
        Public Property Gamma As Single
            Get
                Return mGamma
            End Get
            Set(value As Single)
                If value > 0 Then mGamma = value
                Invalidate()
            End Set
        End Property

        Public Sub SetZoomFitViewer()
            ZoomMode = ViewerZoomMode.ZoomModeFitToViewer
        End Sub
        Public Sub SetZoomWidthViewer()
            ZoomMode = ViewerZoomMode.ZoomModeWidthViewer
        End Sub
        Public Sub SetZoomHeightViewer()
            ZoomMode = ViewerZoomMode.ZoomModeHeightViewer
        End Sub
        Public Sub ZoomIN()
            Zoom = mZoom * Pas()
        End Sub
        Public Sub ZoomOUT()
            Zoom = mZoom / Pas()
        End Sub

        Public Sub CoordDocumentToViewer(xDocument As Integer, yDocument As Integer, ByRef xViewer As Integer, ByRef yViewer As Integer)
            xViewer = OrigineX() + Arrondi(xDocument * mZoom)
            yViewer = OrigineY() + Arrondi(yDocument * mZoom)
        End Sub

        ''' <summary>The inverse of CoordDocumentToViewer: a page point survives the round trip whenever Zoom >= 1, a viewer point whenever Zoom &lt;= 1.</summary>
        Public Sub CoordViewerToDocument(xViewer As Integer, yViewer As Integer, ByRef xDocument As Integer, ByRef yDocument As Integer)
            xDocument = Arrondi((xViewer - OrigineX()) / mZoom)
            yDocument = Arrondi((yViewer - OrigineY()) / mZoom)
        End Sub

        Private Shared Function Arrondi(v As Double) As Integer
            Return CInt(Math.Floor(v + 0.5))
        End Function

        Private Function Pas() As Double
            Return 1 + Math.Max(1, ZoomStep) / 100
        End Function

        Private Function LargeurZoom() As Integer
            Return Arrondi(PageWidth * mZoom)
        End Function

        Private Function HauteurZoom() As Integer
            Return Arrondi(PageHeight * mZoom)
        End Function

        ''' <summary>The client area less the visible scroll bars.</summary>
        Private Function Vue() As Size
            Return New Size(Math.Max(0, ClientSize.Width - If(mAvecV, mVBar.Width, 0)), Math.Max(0, ClientSize.Height - If(mAvecH, mHBar.Height, 0)))
        End Function

        Private Function CentreVue() As Point
            Dim v As Size = Vue()
            Return New Point(v.Width \ 2, v.Height \ 2)
        End Function

        ' Viewer position of page point (0, 0): centring offset less scroll.
        Private Function OrigineX() As Integer
            Dim centre As Boolean = DocumentAlignment <> ViewerDocumentAlignment.DocumentAlignmentTopLeft
            Return If(centre, Math.Max(0, (Vue().Width - LargeurZoom()) \ 2), 0) - mScroll.X
        End Function

        Private Function OrigineY() As Integer
            Dim centre As Boolean = DocumentAlignment = ViewerDocumentAlignment.DocumentAlignmentMiddleCenter
            Return If(centre, Math.Max(0, (Vue().Height - HauteurZoom()) \ 2), 0) - mScroll.Y
        End Function

        ''' <summary>Applies the fit of the current ZoomMode.</summary>
        Private Sub Ajuster()
            If mPage Is Nothing Then Return
            Dim w As Integer = ClientSize.Width, h As Integer = ClientSize.Height
            Dim z As Double
            Select Case mZoomMode
                Case ViewerZoomMode.ZoomModeWidthViewer
                    z = w / PageWidth
                    If ScrollBars AndAlso PageHeight * z > h Then z = (w - mVBar.Width) / PageWidth
                Case ViewerZoomMode.ZoomModeHeightViewer
                    z = h / PageHeight
                    If ScrollBars AndAlso PageWidth * z > w Then z = (h - mHBar.Height) / PageHeight
                Case Else
                    z = Math.Min(w / PageWidth, h / PageHeight)
            End Select
            If z > 0 Then AppliquerZoom(z, Nothing)
        End Sub

        ''' <summary>Zooms to z keeping the page point under viewer point p where it is.</summary>
        Private Sub ZoomAutour(z As Double, p As Point)
            If z <= 0 OrElse Double.IsInfinity(z) OrElse Double.IsNaN(z) Then Return
            Dim xD As Double = (p.X - OrigineX()) / mZoom, yD As Double = (p.Y - OrigineY()) / mZoom
            AppliquerZoom(z, New Point(Arrondi(xD * z - p.X), Arrondi(yD * z - p.Y)))
        End Sub

        ''' <summary>Sets zoom and scroll (Nothing: the start given by DocumentPosition), then repaints and raises the events.</summary>
        Private Sub AppliquerZoom(z As Double, scroll As Point?)
            Dim zoomChange As Boolean = Math.Abs(z - mZoom) > 0.000000001 * mZoom
            Dim avant As Point = mScroll
            If zoomChange Then mZoom = z
            MiseEnPage(scroll)
            Invalidate()
            If zoomChange Then
                RaiseEvent AfterZoomChange(Me, EventArgs.Empty)
            ElseIf mScroll <> avant Then
                RaiseEvent ScrollViewer(Me, EventArgs.Empty)
            End If
        End Sub

        Private Sub ScrollVers(p As Point)
            Dim avant As Point = mScroll
            MiseEnPage(p)
            If mScroll <> avant Then
                Invalidate()
                RaiseEvent ScrollViewer(Me, EventArgs.Empty)
            End If
        End Sub

        ''' <summary>Shows the scroll bars the zoomed page needs, bounds the scroll and sets the bars.</summary>
        Private Sub MiseEnPage(scroll As Point?)
            Dim l As Integer = LargeurZoom(), h As Integer = HauteurZoom(), cs As Size = ClientSize
            mAvecH = False : mAvecV = False
            If ScrollBars AndAlso mPage IsNot Nothing Then
                mAvecH = ForceScrollBars OrElse l > cs.Width
                mAvecV = ForceScrollBars OrElse h > cs.Height
                If mAvecH AndAlso Not mAvecV Then mAvecV = h > cs.Height - mHBar.Height
                If mAvecV AndAlso Not mAvecH Then mAvecH = l > cs.Width - mVBar.Width
            End If
            Dim v As Size = Vue()
            Dim maxX As Integer = Math.Max(0, l - v.Width), maxY As Integer = Math.Max(0, h - v.Height)
            If Not scroll.HasValue Then
                Select Case DocumentPosition
                    Case ViewerDocumentPosition.DocumentPositionMiddleCenter : scroll = New Point(maxX \ 2, maxY \ 2)
                    Case Else : scroll = Point.Empty
                End Select
            End If
            mScroll = New Point(Math.Min(Math.Max(0, scroll.Value.X), maxX), Math.Min(Math.Max(0, scroll.Value.Y), maxY))
            RegierBarre(mHBar, mAvecH, l, v.Width, mScroll.X)
            RegierBarre(mVBar, mAvecV, h, v.Height, mScroll.Y)
        End Sub

        Private Sub RegierBarre(barre As ScrollBar, visible As Boolean, contenu As Integer, vue As Integer, valeur As Integer)
            barre.Visible = visible
            If Not visible Then Return
            barre.Minimum = 0
            barre.Maximum = Math.Max(0, contenu - 1)
            barre.LargeChange = Math.Max(1, Math.Min(vue, contenu))
            barre.SmallChange = Math.Max(1, CInt(ScrollLargeChange))
            barre.Value = Math.Min(valeur, barre.Maximum)
        End Sub

        ''' <summary>Draws the visible part of the page, then raises Paint with the graphics left as they came.</summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If mPage IsNot Nothing Then
                Dim v As Size = Vue()
                Dim dest As Rectangle = Rectangle.Intersect(New Rectangle(OrigineX(), OrigineY(), LargeurZoom(), HauteurZoom()), New Rectangle(Point.Empty, v))
                If dest.Width > 0 AndAlso dest.Height > 0 Then
                    Dim etat As GraphicsState = e.Graphics.Save()
                    ' Below 100 % the cache is already at the zoom, so it is copied nearly pixel for pixel.
                    e.Graphics.InterpolationMode = If(DisplayQuality < DisplayQuality.DisplayQualityBilinear OrElse mZoom >= 2 OrElse mZoom < 1, InterpolationMode.NearestNeighbor, InterpolationMode.Bilinear)
                    e.Graphics.PixelOffsetMode = PixelOffsetMode.Half
                    Dim img As Bitmap = Affichage()
                    Dim ex As Double = img.Width / PageWidth, ey As Double = img.Height / PageHeight
                    Dim sx As Single = CSng((dest.X - OrigineX()) / mZoom * ex), sy As Single = CSng((dest.Y - OrigineY()) / mZoom * ey)
                    Dim sw As Single = Math.Min(CSng(dest.Width / mZoom * ex), img.Width - sx), sh As Single = Math.Min(CSng(dest.Height / mZoom * ey), img.Height - sy)
                    e.Graphics.DrawImage(img, dest, New RectangleF(sx, sy, sw, sh), GraphicsUnit.Pixel)
                    e.Graphics.Restore(etat)
                End If
            End If
            MyBase.OnPaint(e)
        End Sub

        ''' <summary>The page as painted: reduced to the zoom when below 100 %, with Gamma applied; rebuilt only when they change.</summary>
        Private Function Affichage() As Bitmap
            Dim echelle As Double = Math.Min(1.0, mZoom)
            If echelle = 1 AndAlso mGamma = 1.0! Then Return mPage
            If mCache IsNot Nothing AndAlso mCacheZoom = echelle AndAlso mCacheGamma = mGamma Then Return mCache
            OublierCache()
            Dim w As Integer = Math.Max(1, Arrondi(PageWidth * echelle)), h As Integer = Math.Max(1, Arrondi(PageHeight * echelle))
            Dim bmp As New Bitmap(w, h, PixelFormat.Format32bppArgb)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.InterpolationMode = If(echelle = 1, InterpolationMode.NearestNeighbor, InterpolationMode.HighQualityBilinear)
                g.PixelOffsetMode = PixelOffsetMode.Half
                g.DrawImage(mPage, New Rectangle(0, 0, w, h), 0, 0, PageWidth, PageHeight, GraphicsUnit.Pixel)
            End Using
            If mGamma <> 1.0! Then
                ' value = value ^ (1 / Gamma) on each colour byte, one row at a time
                Dim table(255) As Byte
                For i As Integer = 0 To 255
                    table(i) = CByte(Math.Round(255 * Math.Pow(i / 255, 1 / mGamma)))
                Next
                Dim donnees As BitmapData = bmp.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.ReadWrite, PixelFormat.Format32bppArgb)
                Dim ligne(w * 4 - 1) As Byte
                For y As Integer = 0 To h - 1
                    Dim adresse As IntPtr = IntPtr.Add(donnees.Scan0, y * donnees.Stride)
                    Marshal.Copy(adresse, ligne, 0, ligne.Length)
                    For x As Integer = 0 To ligne.Length - 1 Step 4
                        ligne(x) = table(ligne(x)) : ligne(x + 1) = table(ligne(x + 1)) : ligne(x + 2) = table(ligne(x + 2))
                    Next
                    Marshal.Copy(ligne, 0, adresse, ligne.Length)
                Next
                bmp.UnlockBits(donnees)
            End If
            mCache = bmp : mCacheZoom = echelle : mCacheGamma = mGamma
            Return bmp
        End Function

        Private Sub OublierCache()
            If mCache IsNot Nothing Then mCache.Dispose()
            mCache = Nothing
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            If mZoomMode <> ViewerZoomMode.ZoomModeNone AndAlso mPage IsNot Nothing Then Ajuster() Else MiseEnPage(mScroll)
            MyBase.OnSizeChanged(e)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Focus()
            If MouseMode = ViewerMouseMode.MouseModePan AndAlso Not LockViewer AndAlso e.Button = BoutonsPan(MouseButtonForMouseMode) Then mPan = e.Location
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            If mPan.HasValue Then
                ScrollVers(New Point(mScroll.X + mPan.Value.X - e.X, mScroll.Y + mPan.Value.Y - e.Y))
                mPan = e.Location
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            mPan = Nothing
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            If EnableMouseWheel AndAlso Not LockViewer AndAlso mPage IsNot Nothing Then
                If MouseWheelMode = ViewerMouseWheelMode.MouseWheelModeZoom Then
                    mZoomMode = ViewerZoomMode.ZoomModeNone
                    ZoomAutour(If(e.Delta > 0, mZoom * Pas(), mZoom / Pas()), If(ZoomCenterAtMousePosition, e.Location, CentreVue()))
                Else
                    ScrollVers(New Point(mScroll.X, mScroll.Y - Math.Sign(e.Delta) * ScrollLargeChange))
                End If
            End If
            MyBase.OnMouseWheel(e)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then OublierCache() : If mPage IsNot Nothing Then mPage.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace

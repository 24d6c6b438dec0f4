' Stand-in for GdPicture.NET 9 (namespace GdPicture9): the enums, LicenseManager and GdPicturePDF as BeltaVio calls
' them (ZoneEsquisse, ZoneEdition, frm_ImportPDF). PDF pages are rendered by Debian's pdftoppm and counted by pdfinfo
' (package poppler-utils) through temporary PNG files. No licence key is made: RegisterKEY refuses every key.
Imports System.Diagnostics
Imports System.IO

Namespace GdPicture9

    Public Enum GdPictureStatus
        OK = 0
        GenericError = 1
        InvalidParameter = 2
        FileNotFound = 3
        UnsupportedFormat = 4
    End Enum

    ' Values 1-3 make the viewer refit the page when it is displayed or resized; ZoomModeNone keeps the zoom.
    Public Enum ViewerZoomMode
        ZoomModeNone = 0
        ZoomModeFitToViewer = 1
        ZoomModeWidthViewer = 2
        ZoomModeHeightViewer = 3
    End Enum

    ' Only the values below 2 draw without smoothing.
    Public Enum DisplayQuality
        DisplayQualityBilinear = 2
        DisplayQualityBicubicHQ = 4
    End Enum

    ' Where a page smaller than the viewer stands.
    Public Enum ViewerDocumentAlignment
        DocumentAlignmentTopLeft = 0
        DocumentAlignmentMiddleCenter = 2
    End Enum

    ' Which part of a page larger than the viewer is shown first.
    Public Enum ViewerDocumentPosition
        DocumentPositionTopLeft = 0
        DocumentPositionMiddleCenter = 2
    End Enum

    Public Enum MouseButton
        MouseButtonNone = 0
        MouseButtonLeft = 1
        MouseButtonRight = 2
        MouseButtonMiddle = 3
    End Enum

    Public Enum ViewerMouseMode
        MouseModeDefault = 0
        MouseModePan = 2
    End Enum

    Public Enum ViewerMouseWheelMode
        MouseWheelModeZoom = 0
        MouseWheelModeVerticalScroll = 1
    End Enum

    Public Class LicenseManager
        ''' <summary>Refuses every key: no licence key is made here.</summary>
        Public Function RegisterKEY(key As String) As Boolean
            Return False
        End Function
    End Class

    ''' <summary>A PDF file whose pages a GdViewer shows (DisplayFromGdPicturePDF).</summary>
    Public Class GdPicturePDF
        Implements IDisposable
        ''' <summary>Resolution of the rendered pages, in dots per inch.</summary>
        Private Const Resolution As Integer = 150

        Private mChemin As String
        Public ReadOnly Property PageCount As Integer

        ''' <summary>Checks that pdfinfo can read the file and counts its pages.</summary>
        Public Function LoadFromFile(FilePath As String, LoadInMemory As Boolean) As GdPictureStatus
            mChemin = Nothing
            _PageCount = 0
            Dim chemin As String = GdViewer.CheminLocal(FilePath)
            If Not File.Exists(chemin) Then Return GdPictureStatus.FileNotFound
            Dim sortie As String = Nothing
            If Executer("pdfinfo", Quote(chemin), sortie) <> 0 Then Return GdPictureStatus.UnsupportedFormat
            For Each ligne As String In sortie.Split(ControlChars.Lf)
                If ligne.StartsWith("Pages:") Then _PageCount = CInt(ligne.Substring(6).Trim())
            Next
            If _PageCount < 1 Then Return GdPictureStatus.UnsupportedFormat
            mChemin = chemin
            Return GdPictureStatus.OK
        End Function

        ''' <summary>Forgets the file: no page is rendered until the next LoadFromFile.</summary>
        Public Sub CloseDocument()
            mChemin = Nothing
            _PageCount = 0
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            CloseDocument()
        End Sub

        ''' <summary>Renders page n (1-based) with pdftoppm; Nothing when it fails. The temporary PNG is deleted.</summary>
        Friend Function RendrePage(n As Integer) As Bitmap
            If mChemin Is Nothing OrElse n < 1 OrElse n > _PageCount Then Return Nothing
            Dim prefixe As String = Path.Combine(Path.GetTempPath(), "gdpicture9-" & Guid.NewGuid().ToString("N"))
            Try
                Dim args As String = String.Format("-f {0} -l {0} -r {1} -png -singlefile {2} {3}", n, Resolution, Quote(mChemin), Quote(prefixe))
                If Executer("pdftoppm", args, Nothing) <> 0 OrElse Not File.Exists(prefixe & ".png") Then Return Nothing
                Dim bmp As Bitmap = GdViewer.ChargerImage(prefixe & ".png")
                If bmp IsNot Nothing Then bmp.SetResolution(Resolution, Resolution)
                Return bmp
            Finally
                If File.Exists(prefixe & ".png") Then File.Delete(prefixe & ".png")
            End Try
        End Function

        Private Shared Function Quote(s As String) As String
            Return """" & s.Replace("""", "\""") & """"
        End Function

        Private Shared Function Executer(programme As String, args As String, ByRef sortie As String) As Integer
            Dim psi As New ProcessStartInfo(programme, args) With {.UseShellExecute = False, .CreateNoWindow = True,
                .RedirectStandardOutput = True, .RedirectStandardError = True}
            Try
                Using p As Process = Process.Start(psi)
                    AddHandler p.ErrorDataReceived, Sub(s, e)
                                                    End Sub
                    p.BeginErrorReadLine()
                    sortie = p.StandardOutput.ReadToEnd()
                    p.WaitForExit()
                    Return p.ExitCode
                End Using
            Catch ex As ComponentModel.Win32Exception
                Return -1 ' poppler-utils is missing
            End Try
        End Function
    End Class

End Namespace

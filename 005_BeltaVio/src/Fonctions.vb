' Collects the program's shared helpers: Win32 window declarations, error display, DevExpress
' overlay and skin helpers, launching executables from the startup folder, a pre-filled Outlook
' mail, clipboard copy, and a geometry section. The error helper either shows a DevExpress message
' box directly or forwards the message to the main form's UI thread. Several helpers read the
' global g_Options, and the horizontal angle reads the global g_MonPictureEdit. In the geometry
' section, angles come from cross and dot products at a middle vertex. Areas and centroids use the
' shoelace sum, and line snapping measures an angle, then places a point with GetCoordinate.
Imports System.IO
Imports System.Runtime.InteropServices
Imports DevExpress.XtraSplashScreen
Imports Microsoft.Office.Interop


Public Module Fonctions

    ''' <summary>
    ''' Window handles are declared as Integer throughout these imports, so callers pass and compare
    ''' handles as 32-bit values.
    ''' </summary>
    Public Declare Function FindWindow Lib "user32.dll" Alias "FindWindowA" (<MarshalAs(UnmanagedType.LPStr)> ByVal lpClassName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpWindowName As String) As Integer
    Public Declare Function PostMessage Lib "user32.dll" Alias "PostMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    Declare Function FindWindowEx Lib "user32" Alias "FindWindowExA" (ByVal hWnd1 As Integer, ByVal hWnd2 As Integer, ByVal lpsz1 As String, ByVal lpsz2 As String) As Integer
    Declare Auto Function SendMessage Lib "user32" Alias "SendMessage" (ByVal hWnd As Integer, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Declare Function SetForegroundWindow Lib "user32" Alias "SetForegroundWindow" (ByVal hwnd As Int32) As Int64
    Declare Function SetActiveWindow Lib "user32" Alias "SetActiveWindow" (ByVal hwnd As Int32) As Int64
    Declare Function ShowWindow Lib "user32" Alias "ShowWindow" (ByVal hwnd As IntPtr, ByVal nCmdShow As Int32) As Int64

    ''' <summary>
    ''' The lpString buffer must already hold at least cch characters, usually GetWindowTextLength
    ''' plus one, because the Win32 call writes the text into that buffer.
    ''' </summary>
    Declare Auto Function GetWindowText Lib "user32" Alias "GetWindowText" (ByVal hwnd As Int32, ByVal lpString As String, ByVal cch As Int32) As Int32
    Declare Function GetWindowTextLength Lib "user32" Alias "GetWindowTextLengthA" (ByVal hwnd As System.Int32) As Int32

    ''' <summary>
    ''' ShowWindow command values from the Win32 API: 3 maximizes, 9 restores, 5 shows and 10 uses
    ''' the default state.
    ''' </summary>
    Private Const SW_SHOWMAXIMIZED As Long = 3
    Private Const SW_RESTORE = 9
    Private Const SW_SHOW As Long = 5
    Private Const SW_DEFAULT As Long = 10

    ''' <summary>
    ''' BM_CLICK sent to a button handle makes the button behave as if clicked.
    ''' </summary>
    Public Const BM_CLICK As Integer = &HF5
    Public Const BM_MOUSEACTIVATE As Integer = &H21
    ''' <summary>
    ''' WM_SYSCOMMAND with SC_CLOSE as wParam makes the same request as the Close item of a window's
    ''' system menu.
    ''' </summary>
    Private Const WM_SYSCOMMAND As Integer = &H112
    Private Const SC_CLOSE As Integer = &HF060

    ''' <summary>
    ''' The message is prefixed with a French introduction, and the caption is built as "Fenetre
    ''' [Titre]". When no form is open, the box has no owner. When a main form is passed from a
    ''' worker thread, display is delegated to that form.
    ''' </summary>
    Public Sub MessageErreur(str_Message As String, str_Fenetre As String, str_Titre As String, _
                                        Optional Type_Icone As MessageBoxIcon = MessageBoxIcon.Error, Optional Mafenetre As frm_Principal = Nothing)
        If Application.OpenForms.Count > 0 Then
            If Mafenetre IsNot Nothing AndAlso Mafenetre.InvokeRequired Then
                If Mafenetre IsNot Nothing Then
                    ' Invoke blocks the calling thread until the form's delegate has run on the UI
                    ' thread, so the error is shown before the worker continues.
                    Mafenetre.Invoke(Mafenetre.myDelegate_AffichageMessage, str_Message, str_Fenetre, str_Titre, Type_Icone)
                End If
            Else
                ' Mafenetre may be Nothing here, in which case the box is shown without an
                ' explicit owner.
                DevExpress.XtraEditors.XtraMessageBox.Show(Mafenetre, "Un problème a été rencontré, en voici un descriptif : " & vbNewLine & vbNewLine & str_Message, _
                                        str_Fenetre & " [" & str_Titre & "]", MessageBoxButtons.OK, Type_Icone)
            End If
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("Un problème a été rencontré, en voici un descriptif : " & vbNewLine & vbNewLine & str_Message, _
                                    str_Fenetre & " [" & str_Titre & "]", MessageBoxButtons.OK, Type_Icone)
        End If
    End Sub

    Public Function ImageFromPath() As Image

    End Function

    ''' <summary>
    ''' Pairs with CloseOverlayForm: any failure returns Nothing instead of throwing, and
    ''' CloseOverlayForm accepts Nothing, so callers can always pass the result back.
    ''' </summary>
    Public Function ShowOverlayForm(ctrl As Control) As IOverlaySplashScreenHandle
        Try
            Return DevExpress.XtraSplashScreen.SplashScreenManager.ShowOverlayForm(ctrl)
        Catch ex As Exception

            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Handle is ByRef so the caller's variable is reset to Nothing, which makes a second call a
    ''' no-op rather than a second close.
    ''' </summary>
    Public Sub CloseOverlayForm(ByRef handle As IOverlaySplashScreenHandle)
        Try
            If Not handle Is Nothing Then
                DevExpress.XtraSplashScreen.SplashScreenManager.CloseOverlayForm(handle)
            End If
            handle = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Friend Function GetWaitImage() As Image
        Try
            ' Reads the "LoadingBig" element of the currently active skin. Nothing is returned if
            ' the skin lacks that element or its image.
            Return DevExpress.Skins.CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveLookAndFeel)("LoadingBig").Image.Image
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Paints the hatch pattern into an 8x8 bitmap and wraps it in a TextureBrush scaled by scale
    ''' on both axes, so scale 2 makes each hatch cell 16 pixels wide. The caller owns and disposes
    ''' the returned brush. Nothing is returned on failure.
    ''' </summary>
    Public Function TBrush(Hbrush As Drawing2D.HatchBrush, scale As Single) As TextureBrush

        Try
            Using bmp As New Bitmap(8, 8)
                Using gr As Graphics = Graphics.FromImage(bmp)
                    gr.FillRectangle(Hbrush, 0, 0, 20, 20)
                    Dim brush As New TextureBrush(bmp)
                    brush.ScaleTransform(scale, scale)
                    Return brush
                End Using
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The title is trimmed first, so the 255 limit counts trimmed characters. A Nothing title
    ''' makes Trim throw, and the Catch turns that into False. Example: "Projet A" passes, while
    ''' "Projet.A" or "A+B" fails.
    ''' </summary>
    Public Function TitreAffaireOk(titre As String) As Boolean
        Try
            Dim TitreOk = titre
            TitreOk = TitreOk.Trim()
            If TitreOk = "" Then Return False
            If TitreOk.Length > 255 Then Return False
            If TitreOk.Contains("\") Then Return False
            If TitreOk.Contains("|") Then Return False
            If TitreOk.Contains("/") Then Return False
            If TitreOk.Contains(".") Then Return False
            If TitreOk.Contains(";") Then Return False
            If TitreOk.Contains(":") Then Return False
            If TitreOk.Contains(",") Then Return False
            If TitreOk.Contains("°") Then Return False

            If TitreOk.Contains("{") Then Return False
            If TitreOk.Contains("}") Then Return False
            If TitreOk.Contains("+") Then Return False
            If TitreOk.Contains("*") Then Return False
            Return True
        Catch ex As Exception

            Return False
        End Try

    End Function

    Public Sub EnvoyerUnEmail(Optional StrAdresseDestinataire As String = "")
        Try
            ' Creating the Outlook Application object goes through COM, so on a machine without
            ' Outlook this line raises the COMException handled below.
            Dim outlook_app As New Outlook.Application()

            Dim outlook_mail As Outlook.MailItem           ' Instantiate the Outlook mail item.
            outlook_mail = outlook_app.CreateItem(Outlook.OlItemType.olMailItem)
            ' The subject carries only the major version number of the running application.
            outlook_mail.Subject = "Rapport d'incident / Demande d'amélioration pour Quantiplan " & My.Application.Info.Version.Major & ""                     ' Set the Subject.
            outlook_mail.Body = "Veuillez trouver ci-dessous mes demandes de correction à apporter au logiciel Quantiplan :" & vbCr &
                "" & vbCr &
                "" & vbCr &
                "" & vbCr &
                "" & vbCr
            outlook_mail.Body &= "Pour toutes informations complémentaires, vous pouvez me contacter :" & vbCrLf
            outlook_mail.To = StrAdresseDestinataire                     ' Set the Recipients.
            ' Display opens the draft for the user to edit and send; nothing is sent
            ' automatically.
            outlook_mail.Display()                 ' Display, use SEND function to just send it.
        Catch ex As COMException
            ' 0x80040154 is the COM class-not-registered HRESULT, the usual result when Outlook is
            ' not installed, so it gets a dedicated message instead of the raw text.
            If ex.ErrorCode = &H80040154 Then
                MessageErreur("Le logiciel Outlook semble être absent de votre système ou est inaccessible.", _
                              "Fonctions", "Outlook introuvable")
            Else
                MessageErreur(ex.Message, "Fonctions", "EnvoyerUnEmail")
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "Fonctions", "EnvoyerUnEmail")
        End Try

    End Sub

    ''' <summary>
    ''' Any running TeamViewer instance is stopped before the bundled quick-support executable is
    ''' started from the application folder. All errors are swallowed, except a missing file, which
    ''' is reported.
    ''' </summary>
    Public Sub LancerAssistance()
        Try
            KillTeamViewer()
            Dim path As String = IO.Path.Combine(Application.StartupPath, "TeamViewerQS_fr.exe")
            If IO.File.Exists(path) Then
                Dim myp As New Process()
                Dim infoS As New ProcessStartInfo(path)
                myp.StartInfo = infoS
                myp.Start()
                ' Dispose only releases this Process object's handle; the started program keeps
                ' running.
                myp.Dispose()
            Else
                Fonctions.MessageErreur("Impossible de lancer l'assistance, le fichier spécifié est introuvable", "Fonctions", "LancerAssistance")
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub KillTeamViewer()
        Try
            ' GetProcessesByName matches on the process name without the ".exe" extension.
            Dim processus As Process() = Process.GetProcessesByName("TEAMVIEWER")
            For Each p As Process In processus
                Try
                    ' Each kill has its own Try so one process that cannot be stopped does not
                    ' prevent the others. The one-second sleep gives the killed process time to
                    ' exit before the next step.
                    p.Kill()
                    Threading.Thread.Sleep(1000)
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception

        End Try
    End Sub

    Public Sub LancerLicence()
        Try
            Cursor.Current = Cursors.WaitCursor
            Dim myp As New Process()
            ' No existence check here, unlike LancerMultidoc, so a missing licence.exe ends
            ' silently in the empty Catch.
            Dim infoS As New ProcessStartInfo(Application.StartupPath & "\licence.exe")
            myp.StartInfo = infoS
            myp.Start()
        Catch ex As Exception
        Finally
            ' Restoring the cursor in Finally keeps it from staying as a wait cursor when Start
            ' throws.
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    Public Sub LancerMultidoc()
        Try
            If IO.File.Exists(Application.StartupPath & "\MultiDoc.exe") Then
                Cursor.Current = Cursors.WaitCursor
                Dim myp As New Process()
                Dim infoS As New ProcessStartInfo(Application.StartupPath & "\MultiDoc.exe")
                myp.StartInfo = infoS
                myp.Start()
            Else
                MsgBox("Multidoc est introuvable sur cette machine")
            End If

        Catch ex As Exception
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' With CopierVersExcel on, "12.5*3" becomes "=12.5*3", so pasting into a spreadsheet cell
    ''' evaluates it. The text actually copied is returned, or "" if reading the option or setting
    ''' the clipboard fails.
    ''' </summary>
    Public Function CopierQuantites(str_quantite As String)
        Try
            Dim str_Sortie As String = str_quantite
            If g_Options.Export.CopierVersExcel Then
                str_Sortie = "=" & str_Sortie
            End If
            Clipboard.SetText(str_Sortie)
            Return str_Sortie
        Catch ex As Exception
            Return ""
        End Try
    End Function
    Public Function OptionsDessinerRectangleSelection() As Boolean
        Try
            ' False is returned if reading the option throws, for example when g_Options has not
            ' been set yet.
            Return g_Options.Selection.AfficherRectangleSelection
        Catch ex As Exception
            Return False
        End Try
    End Function



#Region "GEOMETRIE"
    ' tels que définis dans le fichier dll PRIVILIX (non disponible sur la listbox 17/04/19)
    Public Function DistanceBetweenPoints(ByVal A As Point, ByVal B As Point) As Single
        Try
            ' Example: (0,0) to (3,4) gives Sqrt(9+16) = 5; the Double result is narrowed to
            ' Single.
            Return Math.Sqrt(((A.X - B.X) ^ 2) + ((A.Y - B.Y) ^ 2))
        Catch ex As Exception
            Return 0
        End Try
    End Function
    Public Function GetAngleDegrees(Ax As Single, Ay As Single, Bx As Single, By As Single, Cx As Single, Cy As Single) As Single
        Return GetAngleRad(Ax, Ay, Bx, By, Cx, Cy) * 180 / Math.PI
    End Function
    ''' <summary>
    ''' Signed angle at vertex B between rays BA and BC, in radians from -π to π. Example: A=(1,0),
    ''' B=(0,0), C=(0,1) gives cross 1 and dot 0, hence π/2.
    ''' </summary>
    Public Function GetAngleRad(Ax As Single, Ay As Single, Bx As Single, By As Single, Cx As Single, Cy As Single) As Single
        Try
            Dim dot_product As Single = DotProduct(Ax, Ay, Bx, By, Cx, Cy)
            Return ATan2(CrossProductLength(Ax, Ay, Bx, By, Cx, Cy), dot_product)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function GetAngleDegrees_Droite(Ax As Single, Ay As Single, Bx As Single, By As Single)
        Return GetAngleRadians_Droite(Ax, Ay, Bx, By) * 180 / Math.PI
    End Function
    Public Function GetAngleRadians_Droite(Ax As Single, Ay As Single, Bx As Single, By As Single)
        ' Math.Atan2(0, w) is 0 for any positive width, so the result is the negated direction of
        ' A→B. Negation turns screen y-down into y-up: B directly above A on screen gives +π/2, or
        ' 90 degrees, and B to the right gives 0.
        Return Math.Atan2(0, g_MonPictureEdit.Width - 0) - Math.Atan2(By - Ay, Bx - Ax)
    End Function
    ''' <summary>
    ''' Custom arctangent of opp/adj returning -π to π. Example: opp=1, adj=-1 gives |atan(-1)| =
    ''' π/4, then π - π/4 = 3π/4 because adj &lt; 0, kept positive because opp &gt; 0.
    ''' </summary>
    Public Function ATan2(opp As Single, adj As Single) As Single
        Try
            Dim ret As Single
            ' Near-zero adj is treated as exactly vertical to avoid dividing by zero. The sign of
            ' opp then chooses +π/2 or -π/2.
            If Math.Abs(adj) < 0.0001 Then
                ret = Math.PI / 2
            Else
                ret = CSng(Math.Abs(Math.Atan(opp / adj)))
            End If
            If adj < 0 Then ret = CSng(Math.PI - ret)
            If opp < 0 Then ret = -ret
            Return ret
        Catch ex As Exception
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Z component of BA × BC; its sign tells on which side of BA the point C lies, and it is the
    ''' sine part fed to ATan2.
    ''' </summary>
    Public Function CrossProductLength(Ax As Single, Ay As Single, Bx As Single, By As Single, Cx As Single, Cy As Single) As Single
        Try
            Dim BAx As Single = Ax - Bx
            Dim BAy As Single = Ay - By
            Dim BCx As Single = Cx - Bx
            Dim BCy As Single = Cy - By
            Return (BAx * BCy - BAy * BCx)
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' BA · BC, the cosine part of the angle at B.
    ''' </summary>
    Private Function DotProduct(Ax As Single, Ay As Single, Bx As Single, By As Single, Cx As Single, Cy As Single) As Single
        Try
            Dim BAx As Single = Ax - Bx
            Dim BAy As Single = Ay - By
            Dim BCx As Single = Cx - Bx
            Dim BCy As Single = Cy - By
            Return (BAx * BCx + BAy * BCy)
        Catch ex As Exception
            Return 0
        End Try
    End Function
    Public Function PolygonArea(ByVal points() As cls_Point) As Single
        Try
            Return Math.Abs(SignedPolygonArea(points))
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Trapezoid form of the shoelace sum. Example: square (0,0),(1,0),(1,1),(0,1) gives 0 + 0 +
    ''' (0-1)(1+1)/2 + 0 = -1, so PolygonArea returns 1. The sign depends on vertex order.
    ''' </summary>
    Private Function SignedPolygonArea(ByVal points() As cls_Point) As Single
        ' Add the first point to the end.
        Try
            ' ReDim Preserve allocates a new array for this ByVal parameter, so the caller's array
            ' is not lengthened by the closing point.
            ReDim Preserve points(points.Length)
            points(points.Length - 1) = points(0)

            ' Get the areas.
            Dim area As Single = 0
            For i As Integer = 0 To points.Length - 2
                area +=
                    (points(i + 1).x_Position_Document - points(i).x_Position_Document) *
                    (points(i + 1).y_Position_Document + points(i).y_Position_Document) / 2
            Next i

            ' Return the result.
            Return area
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Snaps a drawn segment to horizontal, vertical or a 45-degree diagonal. The angle is in
    ''' degrees measured y-up, as GetAngleDegrees_Droite produces.
    ''' </summary>
    Public Function ObtenirPointPourTracageDroit(angle As Single, _
                                                            ptOrigin As Point, _
                                                            localPoint As Point) As Point
        Try
            ' The first matching Case wins, so ±25 and ±155 snap horizontal and ±65 and ±115 snap
            ' vertical. Fractional angles between those bounds, such as 25.5 or 64.5, fall in the
            ' diagonal ranges.
            Select Case angle
                Case -25 To 25, -180 To -155, 155 To 180
                    Return New Point(localPoint.X, ptOrigin.Y)
                Case 65 To 115, -115 To -65
                    Return New Point(ptOrigin.X, localPoint.Y)
                Case 25 To 65
                    ' In screen coordinates a negative angle points upward, so -45 places the
                    ' point up and to the right. Example: origin (0,0), local (10,-10), distance
                    ' ≈14.14, gives (10,-10).
                    Return GetCoordinate(-45, ptOrigin, localPoint)
                Case 115 To 155
                    Return GetCoordinate(-135, ptOrigin, localPoint)
                Case -155 To -115
                    Return GetCoordinate(135, ptOrigin, localPoint)
                Case -65 To -25
                    Return GetCoordinate(45, ptOrigin, localPoint)
                Case Else
                    Return localPoint
            End Select
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Keeps the distance from origin to ptLocal but moves the point onto the ray at angle degrees,
    ''' in y-down screen coordinates. CInt rounds the result to the nearest pixel.
    ''' </summary>
    Public Function GetCoordinate(angle As Single, ptOrigin As Point, ptLocal As Point) As Point
        Try
            Dim dist As Single = DistanceBetweenPoints(ptLocal, ptOrigin)

            angle *= Math.PI / 180
            Dim x As Integer = CInt(ptOrigin.X + dist * Math.Cos(angle))
            Dim y As Integer = CInt(ptOrigin.Y + dist * Math.Sin(angle))

            Return New Point(x, y)
        Catch ex As Exception

        End Try
    End Function
    Public Function MilieuSegment(ByRef a As Point, ByRef b As Point) As Point
        Dim pt As New Point
        ' Assigning the Double quotient to an Integer rounds half to even, so (1+2)/2 gives 2 and
        ' (0+1)/2 gives 0.
        pt.X = (b.X + a.X) / 2
        pt.Y = (b.Y + a.Y) / 2
        Return pt
    End Function

    ''' <summary>
    ''' Winding test: the signed angles at (X,Y) over all polygon edges are summed, including the
    ''' edge from the last vertex back to the first. An empty array throws, and the Catch turns that
    ''' into False.
    ''' </summary>
    Public Function PointInPolygon(ByVal points() As cls_Point, ByVal X As Single, ByVal Y As Single) As Boolean
        Try

            ' Get the angle between the point and the
            ' first and last vertices.
            Dim max_point As Integer = points.Length - 1
            Dim total_angle As Single = GetAngleRad(
                points(max_point).Pt.X, points(max_point).Pt.Y,
                X, Y,
                points(0).Pt.X, points(0).Pt.Y)

            ' Add the angles from the point
            ' to each other pair of vertices.
            For i As Integer = 0 To max_point - 1
                total_angle += GetAngleRad(
                    points(i).Pt.X, points(i).Pt.Y,
                    X, Y,
                    points(i + 1).Pt.X, points(i + 1).Pt.Y)
            Next i

            ' The total angle should be 2 * PI or -2 * PI if
            ' the point is in the polygon and close to zero
            ' if the point is outside the polygon.
            Return Math.Abs(total_angle) > Math.PI
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function CalculerDeterminant(x1 As Single, y1 As Single, x2 As Single, y2 As Single) As Single
        Return (x1 * y2) - (x2 * y1)
    End Function

    ''' <summary>
    ''' Example: (0,0),(3,0),(3,4) gives 3 + 4 = 7 when open and 12 when closed. With one point the
    ''' loop does not run and the closing edge adds 0.
    ''' </summary>
    Public Function CalculerPerimetre(pts As cls_Point(), perimetreFerme As Boolean) As Single
        Try
            Dim perimetre As Single = 0F
            For i = 0 To pts.Count - 2
                perimetre += DistanceBetweenPoints(
                        New Point(pts(i).x_Position_Document, pts(i).y_Position_Document),
                       New Point(pts(i + 1).x_Position_Document, pts(i + 1).y_Position_Document))
            Next
            'Lastly, if the polygon is closed, we also need to add the length of the closing line (from the last vertex To the first)
            If perimetreFerme = True Then
                perimetre += DistanceBetweenPoints(New Point(pts(0).x_Position_Document, pts(0).y_Position_Document),
                                      New Point(pts(pts.Count - 1).x_Position_Document, pts(pts.Count - 1).y_Position_Document))
            End If
            Return perimetre
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Centroid from Σ(xi+xi+1)·det / (6·Area) over Coord_X and Coord_Y. Area is the absolute
    ''' value, so the orientation sign is restored separately below.
    ''' </summary>
    Public Function FindCentroid(ByVal points() As cls_Point) As Point
        Try
            ReDim Preserve points(points.Length)
            points(points.Length - 1) = New cls_Point(New Point(points(0).Coord_X, points(0).Coord_Y))

            Dim CX As Single = 0
            Dim CY As Single = 0
            Dim Det As Single
            Dim Area As Single

            For i As Integer = 0 To points.Length - 2
                Det = points(i).Coord_X * points(i + 1).Coord_Y - points(i + 1).Coord_X * points(i).Coord_Y
                CX += (points(i).Coord_X + points(i + 1).Coord_X) * Det
                CY += (points(i).Coord_Y + points(i + 1).Coord_Y) * Det
            Next i

            ' The already-closed array is passed here, and SignedPolygonAreaViewer appends the
            ' first point again.
            Area = PolygonAreaViewer(points)
            CX /= (6 * Area)
            CY /= (6 * Area)
            ' Negating both undoes the sign of a clockwise order, read from the signed area.
            If SignedPolygonAreaViewer(points) > 0 Then
                CX = -CX
                CY = -CY
            End If
            'Return the result
            Return New Point(CX, CY)
        Catch ex As Exception

        End Try
    End Function

    Public Function PolygonAreaViewer(ByVal points() As cls_Point) As Single
        Return Math.Abs(SignedPolygonAreaViewer(points))
    End Function

    Private Function SignedPolygonAreaViewer(ByVal points() As cls_Point) As Single
        ' Add the first point to the end.
        ReDim Preserve points(points.Length)
        points(points.Length - 1) = points(0)

        ' Get the areas.
        Dim area As Single = 0
        For i As Integer = 0 To points.Length - 2
            area +=
                (points(i + 1).Coord_X - points(i).Coord_X) *
                (points(i + 1).Coord_Y + points(i).Coord_Y) / 2
        Next i

        ' Return the result.
        Return area
    End Function

    ''' <summary>
    ''' Walks the integer segment with Bresenham's method and adds 11 points per step: the line
    ''' point plus five diagonal neighbours each way, making a band around the line. Duplicates are
    ''' not removed. Example: (0,0)→(4,2) visits (0,0),(1,0),(2,1),(3,1),(4,2), giving 55 points.
    ''' </summary>
    Public Function GetPointsOnLine(ByVal x0 As Integer, y0 As Integer, x1 As Integer, y1 As Integer) As List(Of Point)
        GetPointsOnLine = New List(Of Point)
        Dim bSteep = (Math.Abs(y1 - y0) > Math.Abs(x1 - x0))
        ' For steep lines the axes are swapped so the loop always advances along the longer axis.
        ' The IIf calls below swap them back when points are stored.
        If (bSteep) Then
            Dim tmpA As Integer = x0
            x0 = y0
            y0 = tmpA
            Dim tmpB As Integer = x1
            x1 = y1
            y1 = tmpB
        End If

        If (x0 > x1) Then
            Dim tmpC As Integer = x0
            x0 = x1
            x1 = tmpC
            Dim tmpD As Integer = y0
            y0 = y1
            y1 = tmpD
        End If

        Dim deltaX As Integer = x1 - x0
        Dim deltaY As Integer = Math.Abs(y1 - y0)
        ' The error starts at half of deltaX. The Integer conversion rounds half to even, so
        ' deltaX 5 gives 2.
        Dim err As Integer = (deltaX / 2)
        Dim yStep As Integer = IIf(y0 < y1, 1, -1)
        Dim y As Integer = y0
        For x = x0 To x1
            GetPointsOnLine.Add(New Point(IIf(bSteep, y, x), IIf(bSteep, x, y)))
            For offset As Integer = 1 To 5
                GetPointsOnLine.Add(New Point(IIf(bSteep, y + offset, x + offset), IIf(bSteep, x + offset, y + offset)))
                GetPointsOnLine.Add(New Point(IIf(bSteep, y - offset, x - offset), IIf(bSteep, x - offset, y - offset)))
            Next

            err -= deltaY
            ' When the accumulated error goes negative, the minor axis steps once and the error is
            ' refilled by deltaX.
            If (err < 0) Then
                y += yStep
                err += deltaX
            End If
        Next
    End Function
#End Region

End Module

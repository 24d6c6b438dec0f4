' Builds custom mouse cursors for measuring tools by drawing on a 32×32 bitmap and turning it into
' a native cursor handle through user32. CreateCursor always draws the small cross pointer first,
' then overlays one tool glyph chosen by the MesureCurseur value, then passes the bitmap through
' the IconInfo structure to CreateIconIndirect. The drawing routines only paint into the Graphics
' they are given and share no state. They must run before the bitmap is converted, because the
' handles are taken from the finished image. ClassicCursor gives a separate copy of the standard
' arrow.
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Windows.Forms

Public Class cls_Cursor_Creator

    <System.Runtime.InteropServices.DllImport("user32.dll")>
    Private Shared Function CreateIconIndirect(ByVal iconInfo As IntPtr) As IntPtr
    End Function

    <System.Runtime.InteropServices.DllImport("user32.dll", CharSet:=System.Runtime.InteropServices.CharSet.Auto)>
    Public Shared Function DestroyIcon(ByVal handle As IntPtr) As Boolean
    End Function

    <System.Runtime.InteropServices.DllImport("gdi32.dll")>
    Public Shared Function DeleteObject(ByVal hObject As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' Managed mirror of the Win32 ICONINFO structure. The field order must stay as it is because
    ''' StructureToPtr lays the fields out in declaration order, and a Boolean marshals as a 4-byte
    ''' BOOL by default.
    ''' </summary>
    Private Structure IconInfo
        Public fIcon As Boolean
        Public xHotspot As Integer
        Public yHotspot As Integer
        Public hbmMask As IntPtr
        Public hbmColor As IntPtr
    End Structure

    ''' <summary>
    ''' Selects the glyph drawn beside the cross. Defaut, Angle and Cercle have no case in
    ''' CreateCursor, so they produce the bare cross.
    ''' </summary>
    Public Enum MesureCurseur As Integer
        Defaut = 0
        Echelle = 1
        Surface = 2
        Perimetre = 3
        Deduction = 4
        Distance = 5
        Angle = 6
        Cercle = 7
        SelectionArea = 8
        Compteur = 9
    End Enum

    ''' <summary>
    ''' Draws the cross plus the tool glyph, then converts the bitmap to a cursor. If anything
    ''' throws, it reports the error through MessageErreur and returns Cursors.Default instead of
    ''' failing.
    ''' </summary>
    Public Shared Function CreateCursor(ByVal col As Color, ByVal mesure As MesureCurseur) As Cursor

        Try

            Using bmp As New Bitmap(32, 32)

                'bmpGraphics uniqument pour dessiner l'icône
                Using g As Graphics = Graphics.FromImage(bmp)

                    ' Anti-aliasing applies to everything drawn afterwards, the cross included, so
                    ' the shapes get smoothed edges against the transparent background.
                    g.SmoothingMode = SmoothingMode.HighQuality
                    'dessin du curseur'
                    CreateCrossPointer(g)

                    'dessin du style (outil de mesure)'
                    Select Case mesure
                        Case MesureCurseur.Surface : DessinerSurface(g, col)
                        Case MesureCurseur.Deduction : DessinerDeduction(g, col)
                        Case MesureCurseur.Perimetre : DessinerPerimetre(g, col)
                        Case MesureCurseur.Echelle : DessinerEchelle(g)
                        Case MesureCurseur.Distance : DessinerDistance(g, col)
                        Case MesureCurseur.SelectionArea : DessinerSelectionTool(g)
                        Case MesureCurseur.Compteur : DessinerCompteur(g, col)
                    End Select

                End Using

                'on prépare l'icon à retourner (donc le curseur)'
                Dim tmp As New IconInfo
                ' The hotspot (5,5) is the centre of the cross drawn by CreateCrossPointer, whose
                ' arms run from 1 to 9 on each axis, so clicks register at the cross centre and
                ' not at the glyph.
                tmp.xHotspot = 5
                tmp.yHotspot = 5
                ' False makes CreateIconIndirect build a cursor, which honours the hotspot; True
                ' would build an icon, which is always centred.
                tmp.fIcon = False
                ' Each GetHbitmap call creates a new GDI bitmap owned by this code, so both
                ' handles are deleted below once the cursor exists.
                tmp.hbmMask = bmp.GetHbitmap()
                tmp.hbmColor = bmp.GetHbitmap()


                ' ICONINFO is passed by pointer, so the structure is copied into unmanaged memory
                ' first. That block is freed right after the call.
                Dim pTmp As IntPtr = System.Runtime.InteropServices.Marshal.AllocHGlobal(System.Runtime.InteropServices.Marshal.SizeOf(tmp))
                System.Runtime.InteropServices.Marshal.StructureToPtr(tmp, pTmp, True)
                Dim cPtr As IntPtr = CreateIconIndirect(pTmp)

                System.Runtime.InteropServices.Marshal.FreeHGlobal(pTmp)

                ' CreateIconIndirect works from its own copies of the bitmaps, so deleting the GDI
                ' bitmaps here leaks nothing and leaves the new cursor valid.
                DeleteObject(tmp.hbmMask)
                DeleteObject(tmp.hbmColor)

                Return New Cursor(cPtr)

            End Using


        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Cursor_Creator", "CreateCursor", MessageBoxIcon.Hand, Nothing)
            Return Cursors.Default
        End Try



    End Function

    ''' <summary>
    ''' Wraps a copied handle, so the caller owns a cursor object that is not the shared
    ''' Cursors.Arrow instance. If the copy fails, the shared arrow is returned.
    ''' </summary>
    Public Shared Function ClassicCursor() As Cursor
        Try
            Return New Cursor(Cursors.Arrow.CopyHandle())
        Catch ex As Exception
            Return Cursors.Arrow
        End Try
    End Function

    'CREATIONS DES ICONES POUR LES CURSEURS'
    Public Shared Sub CreateCrossPointer(ByVal g As Graphics)
        ' Draws a 10-pixel plus sign: a white outline and black arm strokes inside it. This keeps
        ' it visible on both light and dark drawings.
        Try

            ' The closed outline traces the twelve corners of the plus shape, with arms 3 pixels
            ' wide around the centre (5,5).
            Using path As New GraphicsPath
                path.AddLine(New Point(4, 1), New Point(6, 1))
                path.AddLine(New Point(6, 1), New Point(6, 4))
                path.AddLine(New Point(6, 4), New Point(9, 4))
                path.AddLine(New Point(9, 4), New Point(9, 6))
                path.AddLine(New Point(9, 6), New Point(6, 6))
                path.AddLine(New Point(6, 6), New Point(6, 9))
                path.AddLine(New Point(6, 9), New Point(4, 9))
                path.AddLine(New Point(4, 9), New Point(4, 6))
                path.AddLine(New Point(4, 6), New Point(1, 6))
                path.AddLine(New Point(1, 6), New Point(1, 4))
                path.AddLine(New Point(1, 4), New Point(4, 4))
                path.CloseFigure()
                g.DrawPath(New Pen(Color.White), path)
            End Using

            Using path As New GraphicsPath

                ' CloseFigure after each segment starts a new subpath, so the four 2-pixel arms
                ' stay separate strokes and are not joined into one polyline.
                path.AddLine(New Point(5, 2), New Point(5, 4))
                path.CloseFigure()
                path.AddLine(New Point(6, 5), New Point(8, 5))
                path.CloseFigure()
                path.AddLine(New Point(5, 6), New Point(5, 8))
                path.CloseFigure()
                path.AddLine(New Point(2, 5), New Point(4, 5))
                path.CloseFigure()

                g.DrawPath(New Pen(Color.Black), path)

            End Using

        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Cursor_Creator", "CreateCrossPointer", MessageBoxIcon.Hand, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' Filled notched polygon for area measurement. The outline is nearly opaque at width 2, and
    ''' the fill at alpha 160 still lets the cross and background show through.
    ''' </summary>
    Public Shared Sub DessinerSurface(ByVal g As Graphics, c As Color)
        Try
            Using path As New GraphicsPath()
                ' The shape spans x 6–31 and y 10–31. It reaches the last pixel of the 32×32
                ' canvas, so half of the 2-pixel border on those edges falls outside the bitmap.
                path.AddLine(6, 15, 15, 15)
                path.AddLine(15, 15, 15, 10)
                path.AddLine(15, 10, 31, 10)
                path.AddLine(31, 10, 31, 25)
                path.AddLine(31, 25, 25, 25)
                path.AddLine(25, 25, 25, 31)
                path.AddLine(25, 31, 6, 31)
                path.AddLine(6, 31, 6, 15)
                g.DrawPath(New Pen(Color.FromArgb(250, c), 2), path)
                g.FillPath(New SolidBrush(Color.FromArgb(160, c)), path)
            End Using
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same polygon as DessinerSurface, but drawn with a thin black border and a black diagonal
    ''' hatch over transparency. The colour argument does not affect the result.
    ''' </summary>
    Public Shared Sub DessinerDeduction(ByVal g As Graphics, c As Color)
        Try
            Using path As New GraphicsPath()
                path.AddLine(6, 15, 15, 15)
                path.AddLine(15, 15, 15, 10)
                path.AddLine(15, 10, 31, 10)
                path.AddLine(31, 10, 31, 25)
                path.AddLine(31, 25, 25, 25)
                path.AddLine(25, 25, 25, 31)
                path.AddLine(25, 31, 6, 31)
                path.AddLine(6, 31, 6, 15)
                g.DrawPath(New Pen(Color.Black, 1), path)
                g.FillPath(New Drawing2D.HatchBrush(HatchStyle.BackwardDiagonal, Color.Black, Color.Transparent), path)
            End Using
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Open polyline made of the first five edges of the surface polygon, with no fill. The outline
    ''' alone is what tells it apart from the surface glyph.
    ''' </summary>
    Public Shared Sub DessinerPerimetre(ByVal g As Graphics, c As Color)
        Try
            Using path = New GraphicsPath()
                path.AddLine(6, 15, 15, 15)
                path.AddLine(15, 15, 15, 10)
                path.AddLine(15, 10, 31, 10)
                path.AddLine(31, 10, 31, 25)
                path.AddLine(31, 25, 25, 25)
                g.DrawPath(New Pen(Color.FromArgb(250, c), 2), path)
            End Using
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Ruler glyph: a double-arrow dimension line with end stops, and below it a semi-white bar
    ''' with graduations. Errors are swallowed, so a partial drawing still becomes the cursor.
    ''' </summary>
    Public Shared Sub DessinerEchelle(ByVal g As Graphics)
        Try
            Using pathBlack As New GraphicsPath()
                Using penT As New Pen(Color.FromArgb(200, Color.Black), 1)
                    penT.StartCap = Drawing2D.LineCap.ArrowAnchor
                    penT.EndCap = Drawing2D.LineCap.ArrowAnchor
                    pathBlack.AddLine(7, 15, 27, 15)
                    g.DrawPath(penT, pathBlack)
                End Using
            End Using

            ' This pen is shared by the later drawing steps and is not disposed in the shown code.
            Dim penBlackSimpleLine As New Pen(Color.FromArgb(200, Color.Black), 1)

            Using pathBlack As New GraphicsPath()
                pathBlack.AddLine(7, 13, 7, 18)
                pathBlack.CloseFigure()
                g.DrawPath(penBlackSimpleLine, pathBlack)

                ' The path still holds the first stop, so this DrawPath strokes both the stop at
                ' x=7 and the one at x=27.
                pathBlack.AddLine(27, 13, 27, 18)
                g.DrawPath(penBlackSimpleLine, pathBlack)
            End Using

            Using path As New GraphicsPath()
                path.AddLine(7, 30, 7, 22)
                path.AddLine(7, 22, 27, 22)
                path.AddLine(27, 22, 27, 30)
                path.CloseFigure()
                g.DrawPath(penBlackSimpleLine, path)

                ' The fill is painted after the border, so the semi-white fill lies over the inner
                ' half of the border line.
                g.FillPath(New SolidBrush(Color.FromArgb(160, Color.White)), path)

                ' The ticks fall every 3 pixels from x=11 to 23. Because figures pile up in one
                ' path, each DrawPath also redraws the bar and every earlier tick. With an
                ' alpha-200 pen, the earlier strokes end up darker.
                path.AddLine(11, 22, 11, 25)
                path.CloseFigure()
                g.DrawPath(penBlackSimpleLine, path)

                path.AddLine(14, 22, 14, 25)
                path.CloseFigure()
                g.DrawPath(penBlackSimpleLine, path)

                path.AddLine(17, 22, 17, 25)
                path.CloseFigure()
                g.DrawPath(penBlackSimpleLine, path)

                path.AddLine(20, 22, 20, 25)
                path.CloseFigure()
                g.DrawPath(penBlackSimpleLine, path)

                path.AddLine(23, 22, 23, 25)
                path.CloseFigure()
                g.DrawPath(penBlackSimpleLine, path)
            End Using

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Distance glyph: one horizontal 2-pixel line at y=17 from x=5 to 27, in the chosen colour.
    ''' </summary>
    Public Shared Sub DessinerDistance(ByVal g As Graphics, c As Color)
        Try
            Using pathBlack As New GraphicsPath()
                pathBlack.AddLine(5, 17, 27, 17)
                g.DrawPath(New Pen(Color.FromArgb(250, c), 2), pathBlack)
            End Using
        Catch ex As Exception

        End Try
    End Sub

    Public Shared Sub DessinerSelectionTool(ByVal g As Graphics)
        Try
            Using path As New GraphicsPath
                ' Dash lengths are multiples of the pen width, so {1,1,1} gives 2-pixel dashes and
                ' gaps with this 2-pixel pen.
                Dim pattern As Single() = New Single() {1, 1, 1}

                Using p As New Pen(Color.FromArgb(200, Color.Black), 2)
                    p.DashPattern = pattern

                    ' The rectangle spans x 7–22 and y 15–25, below and to the right of the cross.
                    ' Its fill at alpha 60 gives a light grey tint.
                    path.AddRectangle(New Rectangle(7, 15, 15, 10))
                    g.DrawPath(p, path)

                    g.FillPath(New SolidBrush(Color.FromArgb(60, Color.Black)), path)

                End Using
            End Using
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Cursor_Creator", "DessinerSelectionTool", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Counter glyph: a 15×15 circle from (8,8) to (23,23) that just touches the cross corner. The
    ''' fill is painted after the black outline and covers its inner half.
    ''' </summary>
    Public Shared Sub DessinerCompteur(ByVal g As Graphics, c As Color)
        Try
            Using path As New GraphicsPath()
                path.AddEllipse(New RectangleF(New Point(8, 8), New Size(15, 15)))
                g.DrawPath(New Pen(Color.Black, 1), path)
                g.FillPath(New SolidBrush(Color.FromArgb(220, c)), path)
            End Using
        Catch ex As Exception

        End Try
    End Sub


End Class

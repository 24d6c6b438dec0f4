' Holds one draggable marker that keeps a screen position in Pt and a matching document position,
' drawing it as a small filled circle and saving or loading it as an XML element. The
' constructors, the mouse handlers and ModifierSelonVue all pass through g_MonPictureEdit to move
' between viewer and document coordinates. OnMouseDown, OnMouseMove and OnMouseUp share two
' private flags and must be called in that order for a drag to work.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports GdPicture9
Imports DevExpress.XtraVerticalGrid.Rows
Imports System.Xml.Linq

Public Class cls_Point

#Region "Propriétés"

    Public Property Pt As Point
    Public Property Size As Integer
    Public Property Visible As Integer

    Public ReadOnly Property Coord_X As Integer
        Get
            Return Pt.X
        End Get
    End Property

    Public ReadOnly Property Coord_Y As Integer
        Get
            Return Pt.Y
        End Get
    End Property

    ''' <summary>
    ''' The document position is what ToXML saves and the XElement constructor reads back; Pt is
    ''' rebuilt from it by ModifierSelonVue.
    ''' </summary>
    Public Property x_Position_Document As Integer
    Public Property y_Position_Document As Integer

    ReadOnly Property ToXML As XElement
        Get
            Try
                ' Only the document coordinates are written, so a reloaded point keeps no Size or
                ' Visible value.
                Dim xmlPt As New XElement("Point",
                                          New XAttribute("x_Position_Document", x_Position_Document),
                                          New XAttribute("y_Position_Document", y_Position_Document))

                Return xmlPt

            Catch ex As Exception
                Return Nothing
            End Try

        End Get
    End Property

    ''' <summary>
    ''' Always returns Nothing.
    ''' </summary>
    Public ReadOnly Property PointsForme As cls_Point()
        Get
            Return Nothing
        End Get
    End Property

#End Region

#Region "Constructeurs"

    Public Sub New(pnt As Point)
        Try
            Pt = pnt
            ' Visible is an Integer, so True is stored as -1; Draw only tests it against zero.
            Size = 7
            Me.Visible = True
            ' Hands the viewer coordinates and the two document fields to the picture control, so
            ' Pt and the document position agree from the start.
            g_MonPictureEdit.CoordViewerToDocument(Coord_X, Coord_Y, x_Position_Document, y_Position_Document)

        Catch ex As Exception

            MessageErreur(ex.Message, "cls_Point", "Constructeur", MessageBoxIcon.Error, Nothing)

        End Try
    End Sub


    ''' <summary>
    ''' Reading an attribute as an Integer fails if that attribute is absent, which lands in the
    ''' catch. An element with no attributes leaves Size and Visible at zero. Pt stays at (0,0)
    ''' until ModifierSelonVue is called.
    ''' </summary>
    Public Sub New(ByVal MonPoint As XElement)
        Try
            If MonPoint.HasAttributes Then
                x_Position_Document = MonPoint.Attribute("x_Position_Document")
                y_Position_Document = MonPoint.Attribute("y_Position_Document")
                Me.Visible = True
                Size = 7

            End If

        Catch ex As Exception

            MessageErreur(ex.Message, "cls_Point", "Constructeur", MessageBoxIcon.Error, Nothing)

        End Try

    End Sub

#End Region

#Region "Dessin"

    Public Sub Draw(g As Graphics, Optional Special As Boolean = False)
        Try

            If Not Visible = 0 Then
                g.SmoothingMode = SmoothingMode.HighQuality
                Using myGraphPath As New GraphicsPath
                    ' Size / 2 gives a Double that is rounded back to Integer, so for Pt (100,100)
                    ' and Size 7, 96.5 becomes 96 and the circle covers 96 to 103.
                    myGraphPath.AddEllipse(New RectangleF(New Point(Pt.X - Size / 2, Pt.Y - Size / 2), New Size(Size, Size)))

                    Using myPen As New Pen(Color.White)
                        g.DrawPath(myPen, myGraphPath)
                    End Using
                    ' Special fills the point red instead of dim gray, both at alpha 220, over the
                    ' same white outline.
                    If Special = True Then
                        Using myBrush As New SolidBrush(Color.FromArgb(220, Color.Red))
                            g.FillPath(myBrush, myGraphPath)
                        End Using
                    Else
                        Using myBrush As New SolidBrush(Color.FromArgb(220, Color.DimGray))
                            g.FillPath(myBrush, myGraphPath)
                        End Using
                    End If
                End Using

            End If

        Catch ex As Exception
        End Try
    End Sub

    Public Function Contains(pt As Point) As Boolean
        Try
            ' Uses the same square as Draw. Rectangle.Contains counts the left and top edges but
            ' not the right and bottom ones, so with the example above x from 96 to 102 is a hit.
            Dim myRectPoint As New Rectangle(New Point(Coord_X - Size / 2, Coord_Y - Size / 2), New Size(Size, Size))
            If myRectPoint.Contains(New Point(pt.X, pt.Y)) Then Return True
            Return False
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Point", "Contains", MessageBoxIcon.Error, Nothing)
            Return False
        End Try
    End Function


#End Region

#Region "Méthodes"

    ''' <summary>
    ''' Only resets Pt to (0,0); the document coordinates keep their values.
    ''' </summary>
    Public Sub Delete()
        Try
            Pt = Nothing
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Evènements"
    Private blnClick As Boolean = False
    Private blnMove As Boolean = False
    Public ReadOnly Property IsClicked As Boolean
        Get
            Return blnClick
        End Get
    End Property

    Public ReadOnly Property IsMoving As Boolean
        Get
            Return blnMove
        End Get
    End Property

    Public Sub OnMouseDown(sender As Object, e As MouseEventArgs)
        Try
            ' The click flag is set even on a miss, so OnMouseMove still repaints the control
            ' while the button is held.
            blnClick = True
            If Me.Contains(e.Location) Then
                blnMove = True
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Point", "OnMouseDown", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    Public Sub OnMouseMove(sender As Object, e As MouseEventArgs)
        Try
            ' Nothing happens until OnMouseDown has run, and nothing after OnMouseUp.
            If Not blnClick Then Return

            Dim myRect As Rectangle = New Rectangle(Pt, New Size(5, 5))

            If Me.blnMove Then
                ' The point jumps to the cursor, not by an offset, so its centre snaps to the
                ' mouse position.
                Pt = New Point(e.X, e.Y)
                g_MonPictureEdit.CoordViewerToDocument(Coord_X, Coord_Y, x_Position_Document, y_Position_Document)

            End If
            g_MonPictureEdit.Invalidate()

        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Point", "OnMouseMove", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    Public Sub OnMouseUp(sender As Object, e As MouseEventArgs)
        Try
            blnClick = False
            blnMove = False

        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Point", "OnMouseUp", MessageBoxIcon.Error, Nothing)
        End Try

    End Sub
#End Region

#Region "Modifications par le code"
    ''' <summary>
    ''' Rebuilds Pt from the stored document position, for use after the view changes or after
    ''' loading from XML.
    ''' </summary>
    Public Sub ModifierSelonVue()
        Dim xViewer As Integer
        Dim yViewer As Integer

        Try
            g_MonPictureEdit.CoordDocumentToViewer(x_Position_Document, y_Position_Document, xViewer, yViewer)
            Pt = New Point(xViewer, yViewer)

        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Point", "ModifierSelonVue", MessageBoxIcon.Error, Nothing)

        End Try

    End Sub
#End Region
End Class

' Holds a text label placed at a pixel origin and draws it rotated inside a filled box. The
' constructor normalises the angle so the text reads upright, sets the font size to 10, and
' measures the text once on g_MonPictureEdit to precompute Width and the unrotated ZoneLegende.
' Draw measures the text again on the Graphics it receives. It then renders the box and the text
' with one shared rotation about Origin.
Imports System.Xml.Linq
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports System.Drawing

''' <summary>
''' Classe de gestion des légendes
''' </summary>
Public Class cls_Legende

    ''' <summary>
    ''' Nom de la legende
    ''' </summary>
    Public Property Text As String

    ''' <summary>
    ''' Origine de la légende en pixels.
    ''' </summary>
    Public Property Origin As Point

    ''' <summary>
    ''' Longueur de la legende
    ''' </summary>
    Public Property Width As Single

    ''' <summary>
    ''' Angle de la légende
    ''' </summary>
    Public Property Angle As Single

    ''' <summary>
    ''' Zone de la legende
    ''' </summary>
    Public Property ZoneLegende As Rectangle

    ''' <summary>
    ''' Font size in points, used both by the constructor's measurement and by Draw; the constructor
    ''' sets it to 10.
    ''' </summary>
    Public Property Size As Integer

    ''' <summary>
    ''' Indique si la légende doit avoir un trait autour ou non
    ''' </summary>
    Public Property LegendeSpeciale As Boolean


    Public Sub New(ByVal txt As String, pointOrigin As Point, Optional mAngle As Single = 0, Optional isLegendSpeciale As Boolean = False)
        Try
            Text = txt
            Origin = pointOrigin
            Me.Size = 10
            Me.LegendeSpeciale = isLegendSpeciale
            ' The given angle is negated, and angles outside -90 to 90 are turned a further 180
            ' degrees so the text is never upside down. For example, 30 gives -30, 120 gives 60,
            ' and -150 gives 330.
            Select Case mAngle
                Case -90 To 90
                    Me.Angle = -mAngle
                Case Else
                    Me.Angle = (-mAngle) + 180
            End Select
            Dim fnt As Font = New Font("Verdana", Me.Size, FontStyle.Regular)
            Dim sf As New StringFormat(StringFormat.GenericDefault)
            sf.Alignment = StringAlignment.Center
            sf.LineAlignment = StringAlignment.Center
            ' Measuring needs a Graphics, so one is taken from g_MonPictureEdit. The text is
            ' measured centred on Origin, the same layout Draw uses.
            Using g As Graphics = g_MonPictureEdit.CreateGraphics()
                ' Mesure le texte centré.
                Dim mSizeF As SizeF = g.MeasureString(Text, fnt, Origin, sf)
                Width = mSizeF.ToSize().Width
                ' ZoneLegende is centred on Origin and ignores Angle. For a 45 by 16 text at
                ' Origin (100, 50), the half-width of 22.5 puts the left edge at 77.5, which
                ' Visual Basic rounds half to even as 78, giving a 45 by 16 rectangle at (78, 42).
                Me.ZoneLegende = New Rectangle(Origin.X - (mSizeF.ToSize().Width / 2), Origin.Y - (mSizeF.ToSize().Height / 2), mSizeF.ToSize().Width, mSizeF.ToSize().Height)
            End Using
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Legende", "Constructeur", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Dessine la legene
    ''' </summary>
    ''' <param name="g">Objet Graphics</param>
    Public Sub Draw(g As Graphics)
        Try
            Using fnt As Font = New Font("Verdana", Me.Size, FontStyle.Regular)
                Using sf As New StringFormat(StringFormat.GenericDefault)
                    sf.Alignment = StringAlignment.Center
                    sf.LineAlignment = StringAlignment.Center
                    ' The text is measured again with the caller's Graphics, so the drawn box can
                    ' differ from ZoneLegende.
                    Dim mSizeF As SizeF = g.MeasureString(Text, fnt, Origin, sf)
                    Dim W As Integer = mSizeF.ToSize().Width
                    Dim H As Integer = mSizeF.ToSize().Height

                    Using mTransformationMatrix As New System.Drawing.Drawing2D.Matrix()

                        Using gp As New GraphicsPath()
                            Dim MonRec As New Rectangle(Origin.X - (W / 2), Origin.Y - (H / 2), W, H)
                            gp.AddRectangle(MonRec)
                            ' The matrix starts as identity, so it holds only a rotation of Angle
                            ' degrees about Origin. The same matrix is later applied to the text,
                            ' so the box and the text turn together.
                            mTransformationMatrix.RotateAt(Me.Angle, Origin, System.Drawing.Drawing2D.MatrixOrder.Append)
                            gp.Transform(mTransformationMatrix)
                            ' Nous utiliserons un objet myPath pour dessiner.
                            If Not Me.LegendeSpeciale Then
                                Using br As New SolidBrush(Color.FromArgb(220, Color.FromArgb(239, 239, 239)))
                                    g.FillPath(br, gp)
                                End Using
                                ' Dash and gap lengths are given in pen widths, which gives a
                                ' dotted border around the grey box. Special legends get a salmon
                                ' box with no border instead, and both fills use an alpha of 220.
                                Dim dashValues As Single() = {1, 3, 1}
                                Using pn As Pen = New Pen(Color.Black, 1)
                                    pn.DashPattern = dashValues
                                    g.DrawPath(pn, gp)
                                End Using
                            Else
                                Using br As New SolidBrush(Color.FromArgb(220, Color.Salmon))
                                    g.FillPath(br, gp)
                                End Using
                            End If
                        End Using

                        ' The text is turned into a path centred on Origin, rotated with the box's
                        ' matrix and filled in black. Filling a path, rather than calling
                        ' DrawString, is what lets the text follow the rotation.
                        Using myPath As New GraphicsPath()

                            ' Ajoute le tecte à l'objet GraphicsPath.
                            myPath.AddString(Text, fnt.FontFamily, fnt.Style, fnt.SizeInPoints, Origin, sf)
                            ' Effectue la transformation sur objet GraphicsPath.
                            myPath.Transform(mTransformationMatrix)

                            ' Dessine l'objet GraphicsPath à l'écran.
                            Using br As New SolidBrush(Color.Black)
                                g.FillPath(br, myPath)
                            End Using
                        End Using
                    End Using
                End Using
            End Using
        Catch ex As Exception
            ' On failure an error is shown, and whatever was drawn before the exception stays on
            ' the Graphics.
            MessageErreur(ex.Message, "cls_Legende", "Draw", MessageBoxIcon.Error)
        End Try
    End Sub

  
End Class

' Wraps one hatch style for display: its enum name, its numeric value and a 100×20 preview painted
' in the given color over white, all set by the constructor.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Public Class MonHatch
    Private _Apercu As Image
    Property Apercu() As Image
        Get
            Return _Apercu
        End Get
        Set(ByVal value As Image)
            _Apercu = value
        End Set
    End Property
    Private _Nom As String
    Property Nom() As String
        Get
            Return _Nom
        End Get
        Set(ByVal value As String)
            _Nom = value
        End Set
    End Property
    Private _Index As Integer
    Property Index() As Integer
        Get
            Return _Index
        End Get
        Set(ByVal value As Integer)
            _Index = value
        End Set
    End Property
    WriteOnly Property m_Color() As Color
        Set(ByVal value As Color)
        End Set
    End Property

    Public Sub New(ByVal m_Hatch As Drawing2D.HatchStyle, ByVal col As Color)
        Try
            Nom = m_Hatch.ToString
            ' Index holds the enum's integer value, so casting it back gives the same HatchStyle.
            Index = m_Hatch
            Using brush As New HatchBrush(m_Hatch, col, Color.White)
                Using bmp As New Bitmap(100, 20)
                    Using g As Graphics = Graphics.FromImage(bmp)
                        g.FillRectangle(brush, 0, 0, 100, 20)
                    End Using
                    ' The bitmap is disposed when its Using block ends, so a clone is kept as the
                    ' preview.
                    Apercu = bmp.Clone
                End Using
            End Using
        Catch ex As Exception
            ' On failure the error is only shown and construction still completes, possibly
            ' leaving Apercu Nothing.
            MessageErreur(ex.Message, "Nouvelle Mesure", "MonHatch", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
End Class

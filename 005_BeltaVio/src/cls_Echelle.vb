Imports System.Xml.Linq

''' <summary>
''' Classe de gestion de l'échelle du plan
''' </summary>
Public Class cls_Echelle
    ''' <summary>
    ''' Factor applied to pixel lengths. ConvertToMetres divides the Convert result by 1000, so 250
    ''' px at Echelle 2 gives 500, then 0.5 m.
    ''' </summary>
    Public Property Echelle As Single


    ''' <summary>
    ''' Permet de sérialiser l'objet
    ''' </summary>
    ''' <returns>Un Xelement</returns>
    Public Overloads ReadOnly Property Serialize() As XElement
        Get
            Try
                Return New XElement("Echelle", New XAttribute("Scale", CType(Echelle, Single)))
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Constructeur par defaut
    ''' </summary>
    ''' <param name="scale">Echelle du plan</param>
    Public Sub New(scale As Single)
        Echelle = scale ' = n M
    End Sub

    ''' <summary>
    ''' Constructeur à partir d'une représentation XML
    ''' </summary>
    ''' <param name="MonEchelle">Reresentation XML de l'objet</param>
    Public Sub New(MonEchelle As XElement)
        Try
            ' Without a readable Scale attribute, Echelle stays 0 and every conversion returns 0.
            If MonEchelle.HasAttributes Then Echelle = CType(MonEchelle.Attribute("Scale"), Single)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Convertie une longueur pixel selon l'échelle
    ''' </summary>
    ''' <param name="sizePx">Dimension en pixels</param>
    ''' <returns>Un single</returns>
    Public Function Convert(sizePx As Single) As Single
        Try
            Return sizePx * Echelle
        Catch ex As Exception
            Return 0
        End Try
    End Function


    ''' <summary>
    ''' Convertie une longueur pixel en mètre
    ''' </summary>
    ''' <param name="sizePx">Dimension en pixels</param>
    ''' <returns>Un single</returns>
    Public Function ConvertToMetres(sizePx As Single) As Single
        Try
            Return (sizePx * Echelle) / 1000
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Convertie une surface pixel en mètre carré brut
    ''' </summary>
    Public Function ConvertSurfacePixel_Carres_To_Metres_Carres(sizePx2 As Single)
        Try
            ' Equals sizePx2 * Echelle² / 1 000 000. For 10000 px² at Echelle 2, the square root
            ' 100 becomes 0.1, times 2 gives 0.2, and squared gives 0.04. A negative area gives
            ' NaN.
            Return Me.Convert(Math.Sqrt(sizePx2) / 1000) * Me.Convert(Math.Sqrt(sizePx2) / 1000)
        Catch ex As Exception
            Return 0
        End Try
    End Function

End Class

''' <summary>
''' Base class for a measurement built from a set of shapes, which subclasses supply through Shapes,
''' Pts and the count properties. It holds the display settings: name, outline and fill colour with
''' separate opacities, size, visibility, legend flag and free text. Every surface, perimeter,
''' opening and deduction figure is a sum over the shapes in Shapes, and most are rounded to
''' g_Options.Calcul.Precision decimals. Several methods take a layer (cls_Calque) and keep only the
''' shapes that the layer's Formes list also contains, so a measurement can be reported per layer.
''' </summary>
Public MustInherit Class cls_Mesure

    Public Property Nom As String
    Public Overridable Property Color_Contour As Color
    Public Property Opacity_Contour As Integer
    Public Property Color_Remplissage As Color
    Public Property Opacity_Remplissage As Integer
    Public Property Size As Integer
    Public Property Visible As Boolean
    Public Property AfficherLegende As Boolean
    Public Property Informations As String


    ''' <summary>
    ''' Builds the trace-count label from the subclass's NbFormes, so a measurement with 2 shapes
    ''' gives "2 tracé(s)".
    ''' </summary>
    Public ReadOnly Property LibelleTraces As String
        Get
            Return NbFormes & " tracé(s)"
        End Get
    End Property

    Public MustOverride ReadOnly Property NbFormes As Integer
    Public MustOverride ReadOnly Property NbPoints As Integer

    ''' <summary>
    ''' When a layer is given, only shapes found in calque.Formes count. With Nothing, every shape
    ''' in Shapes is summed.
    ''' </summary>
    Public Function SurfaceMesure(calque As cls_Calque) As Single
        Try
            Dim surf As Single = 0
            If calque IsNot Nothing Then
                For Each f As cls_Forme In Shapes
                    If calque.Formes.Contains(f) Then
                        surf += f.FormeSurface
                    End If
                Next
            Else
                For Each f As cls_Forme In Shapes
                    surf += f.FormeSurface
                Next
            End If
            ' The total is rounded to the configured number of decimals. With Precision 2, shapes
            ' of 1.234 and 2.5 give 3.734, which is returned as 3.73.
            Return Math.Round(surf, g_Options.Calcul.Precision)
        Catch ex As Exception
            Return 0
        End Try
    End Function
    Public Function PerimetreMesure(calque As cls_Calque) As Single
        Try
            Dim peri As Single = 0
            If calque IsNot Nothing Then
                For Each f As cls_Forme In Shapes
                    If calque.Formes.Contains(f) Then
                        peri += f.FormePerimetre
                    End If
                Next
            Else
                For Each f As cls_Forme In Shapes
                    peri += f.FormePerimetre
                Next
            End If
            Return Math.Round(peri, g_Options.Calcul.Precision)
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Joins the FormeID of each shape in layer c with "#", in Shapes order, so IDs 3 and 7 give
    ''' "3#7". The layer must not be Nothing, and if no shape matches the result is an empty string.
    ''' </summary>
    Public Function GetAllId(c As cls_Calque) As String
        Try
            Dim lesid As String = ""
            For Each f As cls_Forme In Shapes
                If c.Formes.Contains(f) Then
                    ' The separator goes in before every ID except the first, so the string
                    ' neither starts nor ends with "#".
                    If lesid <> String.Empty Then lesid += "#"
                    lesid += f.FormeID.ToString()
                End If
            Next
            Return lesid
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Calque", "GetAllId", MessageBoxIcon.Hand, Nothing)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Joins the descriptions of the shapes in layer c with " - ", in Shapes order.
    ''' </summary>
    Public Function GetAllLibelles(c As cls_Calque) As String
        Try
            Dim libelles As String = ""
            For Each f As cls_Forme In Shapes
                If c.Formes.Contains(f) Then
                    If libelles <> String.Empty Then libelles += " - "
                    ' Leading and trailing "|" characters are stripped, so a description "|Mur|"
                    ' contributes "Mur".
                    libelles += f.Description.Trim("|"c)
                End If
            Next
            Return libelles
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Calque", "GetAllLibelles", MessageBoxIcon.Hand, Nothing)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Wraps each matching shape's surface detail in one pair of brackets, joined by "+", for
    ''' example "(a+b)". If no shape matches it returns "()", and on error it returns "vide".
    ''' </summary>
    Public Function DetailSurfaceMesure(c As cls_Calque) As String
        Try
            Dim detailshapes As String = "("
            For Each f As cls_Forme In Shapes
                If c.Formes.Contains(f) Then
                    ' The string starts as "(", so a length above 1 means a term is already
                    ' present and a "+" must go in first.
                    If detailshapes.Length > 1 Then detailshapes += "+"
                    detailshapes += f.FormeDetailSurface
                End If
            Next
            Return detailshapes & ")"
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Calque", "DetailSurfaceMesure", MessageBoxIcon.Hand, Nothing)
            Return "vide"
        End Try
    End Function
    ''' <summary>
    ''' Same bracketed "+" format as DetailSurfaceMesure, built from each shape's perimeter detail
    ''' instead.
    ''' </summary>
    Public Function DetailPerimetreMesure(c As cls_Calque) As String
        Try
            Dim detailshapes As String = "("
            For Each f As cls_Forme In Shapes
                If c.Formes.Contains(f) Then
                    If detailshapes.Length > 1 Then detailshapes += "+"
                    detailshapes += f.FormeDetailPerimetre
                End If
            Next
            Return detailshapes & ")"
        Catch ex As Exception
            MessageErreur(ex.Message, "cls_Calque", "DetailPerimetreMesure", MessageBoxIcon.Hand, Nothing)
            Return "vide"
        End Try
    End Function
    Public ReadOnly Property LibelleSurfaceTotale As String
        Get
            Return SurfaceNetteMesure & " m²"
        End Get
    End Property
    ''' <summary>
    ''' Gives the same sum as SurfaceMesure(Nothing) but has no error trap, so an exception from
    ''' Shapes reaches the caller.
    ''' </summary>
    Public ReadOnly Property SurfaceNetteMesure As Single
        Get
            Dim surfacetotale As Single = 0
            For Each m As cls_Forme In Shapes
                surfacetotale += m.FormeSurface
            Next
            Return Math.Round(surfacetotale, g_Options.Calcul.Precision)
        End Get
    End Property
    ''' <summary>
    ''' Sums FormeSurfaceBrute instead of FormeSurface, with the same rounding.
    ''' </summary>
    Public ReadOnly Property SurfaceBrute As Single
        Get
            Dim surfacetotale As Single = 0
            For Each m As cls_Forme In Shapes
                surfacetotale += m.FormeSurfaceBrute
            Next
            Return Math.Round(surfacetotale, g_Options.Calcul.Precision)
        End Get
    End Property
    Public ReadOnly Property LibellePerimetreTotale As String
        Get
            Return PerimetreNetMesure & " m"
        End Get
    End Property
    ''' <summary>
    ''' The rounded Single is turned into text when returned, using the current culture's number
    ''' format. LibellePerimetreTotale then appends " m" to that text.
    ''' </summary>
    Public ReadOnly Property PerimetreNetMesure As String
        Get
            Dim perimetretotale As Single = 0
            For Each m As cls_Forme In Shapes
                perimetretotale += m.FormePerimetre
            Next
            Return Math.Round(perimetretotale, g_Options.Calcul.Precision)
        End Get
    End Property
    ''' <summary>
    ''' Sums FormePerimetreBrut over all shapes, with no layer filter, and returns the rounded total
    ''' as text.
    ''' </summary>
    Public ReadOnly Property PerimetreBrut As String
        Get
            Dim perimetretotale As Single = 0
            For Each m As cls_Forme In Shapes
                perimetretotale += m.FormePerimetreBrut
            Next
            Return Math.Round(perimetretotale, g_Options.Calcul.Precision)
        End Get
    End Property
    ''' <summary>
    ''' Sums each shape's opening count over all shapes, with no layer filter and no rounding.
    ''' </summary>
    Public ReadOnly Property NbOuvertures As Integer
        Get
            Dim nbouv As Integer = 0
            For Each m As cls_Forme In Shapes
                nbouv += m.FormeNbOuvertures
            Next
            Return nbouv
        End Get
    End Property
    ''' <summary>
    ''' This sums FormeNbDeductions, the deductions of each shape.
    ''' </summary>
    Public ReadOnly Property NbDeductions As Integer
        Get
            Dim nbded As Integer = 0
            For Each m As cls_Forme In Shapes
                nbded += m.FormeNbDeductions
            Next
            Return nbded
        End Get
    End Property

    ''' <summary>
    ''' The collection that every sum and layer filter in this class walks. Subclasses decide which
    ''' shapes it contains.
    ''' </summary>
    Public MustOverride ReadOnly Property Shapes As cls_Forme()
    Public MustOverride ReadOnly Property Pts As cls_Point()
    Public MustOverride ReadOnly Property ToXML() As XElement
    Public MustOverride ReadOnly Property MesurePrincipale As Double
    Public MustOverride ReadOnly Property Apercu As Image
    Public MustOverride ReadOnly Property RepresentationMesure As Image
    Public MustOverride Sub Delete()
End Class

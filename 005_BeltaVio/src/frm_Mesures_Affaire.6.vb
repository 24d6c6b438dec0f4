' Nests two public enumerations in the form class; the imports bring in the libraries the form's
' other code uses.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DWGConverter
Imports GdPicture
Imports Microsoft.Win32
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraTreeList.Nodes
Imports PRIVILIXApp

Partial Public Class frm_Mesures_Affaire
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
#Region "Objet"
    ''' <summary>
    ''' Separates surface sends from linear ones; without explicit values, Surface is 0 and Lineaire
    ''' is 1.
    ''' </summary>
    Public Enum TypeEnvoi
        Surface
        Lineaire
    End Enum
    ''' <summary>
    ''' Sort options, numbered by default from Mesures at 0 to Localisations at 3.
    ''' </summary>
    Public Enum Tri
        Mesures
        Plans
        Calques
        Localisations
    End Enum
#End Region
End Class

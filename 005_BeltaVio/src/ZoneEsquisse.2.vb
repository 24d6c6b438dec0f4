' Exposes the control's drawing state by forwarding to a ZoneEdition manager held in ZoneManager.
' Until a manager is assigned, reads return fallbacks and writes are discarded.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars
Imports BeltaVio.Declarations
Imports DevExpress.XtraEditors.Repository

Partial Public Class ZoneEsquisse
    Inherits System.Windows.Forms.UserControl

#Region "VARIABLES"

    ''' <summary>
    ''' Everything below depends on this being set first. Loaded is simply whether it is non-null.
    ''' </summary>
    Friend Property ZoneManager As ZoneEdition
    Friend ReadOnly Property Loaded As Boolean
        Get
            Return ZoneManager IsNot Nothing
        End Get
    End Property

    Public Property Affaire As cls_Sauvegarde
        Get
            Return If(Loaded, ZoneManager.Affaire, Nothing)
        End Get
        Set(ByVal value As cls_Sauvegarde)
            ' Without a manager the value is dropped, so it is lost rather than applied later.
            If Loaded Then ZoneManager.Affaire = value
        End Set
    End Property
    Friend Property ModeDessinEnCours As Declarations.ModeDessin
        Get
            ' Distance is the fallback mode reported before a manager exists.
            Return If(Loaded, ZoneManager.ModeDessinEnCours, Declarations.ModeDessin.Distance)
        End Get
        Set(ByVal value As Declarations.ModeDessin)
            If Loaded Then ZoneManager.ModeDessinEnCours = value
        End Set
    End Property

#End Region

End Class

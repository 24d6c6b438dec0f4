' Stand-in for DevExpress.LookAndFeel, Skins, UserSkins, Data and XtraSplashScreen (skins are not painted here;
' the splash screen is a plain form).
Namespace DevExpress.LookAndFeel
    Public Enum LookAndFeelStyle : Flat : UltraFlat : Style3D : Office2003 : WindowsXP : Skin : End Enum

    Public Class UserLookAndFeel
        Public Shared ReadOnly Property [Default] As New UserLookAndFeel()
        Public Property SkinName As String
        Public Property Style As LookAndFeelStyle = LookAndFeelStyle.Skin
        Public Property UseDefaultLookAndFeel As Boolean = True
        Public Property SkinMaskColor2 As Color
        ''' <summary>The look and feel in force: the default one unless this one is set apart.</summary>
        Public ReadOnly Property ActiveLookAndFeel As UserLookAndFeel
            Get
                Return If(UseDefaultLookAndFeel AndAlso Me IsNot [Default], [Default], Me)
            End Get
        End Property
        Public Sub SetSkinStyle(skinName As String)
            Me.SkinName = skinName
            Style = LookAndFeelStyle.Skin
        End Sub
    End Class

    Public Class DefaultLookAndFeel
        Inherits Component
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public ReadOnly Property LookAndFeel As UserLookAndFeel = UserLookAndFeel.Default
    End Class
End Namespace

Namespace DevExpress.Skins
    Public Class SkinImage
        Public Property Image As Image
    End Class
    Public Class SkinElement
        Public Property Image As New SkinImage()
    End Class
    ''' <summary>A skin's painted elements by name; no skin art exists here, so none is found (Nothing).</summary>
    Public Class Skin
        Private ReadOnly mElements As New Dictionary(Of String, SkinElement)
        Default Public ReadOnly Property Item(name As String) As SkinElement
            Get
                Dim el As SkinElement = Nothing
                ' No name is ever added to this dictionary, so every element comes back Nothing
                ' here; real DevExpress skins return their painted elements by name.
                mElements.TryGetValue(name, el)
                Return el
            End Get
        End Property
    End Class
    ''' <summary>The skins the stand-in knows by name, none painted: the default ones, then those BonusSkins.Register adds.</summary>
    Friend Module Habillages
        Friend ReadOnly Noms As New List(Of String) From {"DevExpress Style", "DevExpress Dark Style", "Office 2019 Colorful", "Office 2019 Black",
            "Office 2019 White", "Office 2019 Dark Gray", "Office 2016 Colorful", "Office 2016 Dark", "Office 2016 Black", "Office 2013",
            "Office 2013 Dark Gray", "Office 2013 Light Gray", "Office 2010 Blue", "Office 2010 Black", "Office 2010 Silver",
            "Visual Studio 2013 Blue", "Visual Studio 2013 Dark", "Visual Studio 2013 Light", "Seven Classic", "VS2010", "The Bezier",
            "Basic", "High Contrast"}
    End Module
    Public NotInheritable Class CommonSkins
        Private Shared ReadOnly mSkins As New Dictionary(Of String, Skin)
        Public Shared Function GetSkin(lookAndFeel As DevExpress.LookAndFeel.UserLookAndFeel) As Skin
            Dim nom = If(lookAndFeel?.SkinName, "")
            If Not mSkins.ContainsKey(nom) Then mSkins(nom) = New Skin()
            Return mSkins(nom)
        End Function
    End Class
End Namespace

Namespace DevExpress.UserSkins
    Public NotInheritable Class BonusSkins
        ''' <summary>Adds the bonus skins to the skins known (once); they are not painted here.</summary>
        Public Shared Sub Register()
            For Each nom In {"Black", "Blue", "Blueprint", "Caramel", "Coffee", "Dark Side", "Darkroom", "Foggy", "Glass Oceans", "iMaginary",
                             "Lilian", "Liquid Sky", "London Liquid Sky", "McSkin", "Metropolis", "Metropolis Dark", "Money Twins",
                             "Office 2007 Black", "Office 2007 Blue", "Office 2007 Green", "Office 2007 Pink", "Office 2007 Silver", "Pumpkin",
                             "Seven", "Sharp", "Sharp Plus", "Springtime", "Stardust", "Summer 2008", "The Asphalt World", "Valentine",
                             "Whiteprint", "Xmas 2008 Blue"}
                ' Only the name is recorded here; DevExpress's Register loads the bonus skins so
                ' that they can be applied and painted.
                If Not DevExpress.Skins.Habillages.Noms.Contains(nom) Then DevExpress.Skins.Habillages.Noms.Add(nom)
            Next
        End Sub
    End Class
End Namespace

Namespace DevExpress.Data
    Public Enum ColumnSortOrder : None : Ascending : Descending : End Enum
End Namespace

Namespace DevExpress.XtraSplashScreen
    Public Enum ShowMode : Form : Image : End Enum

    ''' <summary>Handle of an overlay; the stand-in draws no overlay.</summary>
    Public Interface IOverlaySplashScreenHandle
    End Interface

    Public Class SplashScreen
        Inherits DevExpress.XtraEditors.XtraForm
        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            StartPosition = FormStartPosition.CenterScreen
            ShowInTaskbar = False
        End Sub
        Public Property AllowControlsInImageMode As Boolean
        Public Property ShowMode As ShowMode
        Public ReadOnly Property SplashImageOptions As New DevExpress.Utils.ImageOptions()
        Public Overridable Sub ProcessCommand(cmd As System.Enum, arg As Object) : End Sub
        Protected Overrides Sub OnLoad(e As EventArgs)
            If ShowMode = ShowMode.Image AndAlso SplashImageOptions.Image IsNot Nothing Then
                BackgroundImage = SplashImageOptions.Image
                ClientSize = SplashImageOptions.Image.Size
            End If
            MyBase.OnLoad(e)
        End Sub
    End Class

    Public NotInheritable Class SplashScreenManager
        Private Class OverlayHandle
            Implements IOverlaySplashScreenHandle
        End Class
        Private Shared mForm As Form
        Private Shared WithEvents mTimer As Timer
        ''' <summary>How long a splash stays up when nothing calls CloseForm.</summary>
        Private Const AutoCloseDelay As Integer = 3000

        ''' <summary>
        ''' The form is shown on the calling thread, and the fade-in and fade-out flags are ignored;
        ''' DevExpress runs the splash form on its own thread and can fade it.
        ''' </summary>
        Public Shared Sub ShowForm(splashFormType As Type, Optional useFadeIn As Boolean = False, Optional useFadeOut As Boolean = False)
            CloseForm()
            mForm = DirectCast(Activator.CreateInstance(splashFormType), Form)
            mForm.Show()
            mForm.Refresh()
            mTimer = New Timer With {.Interval = AutoCloseDelay}
            ' The timer closes the splash after AutoCloseDelay even if CloseForm is never called;
            ' DevExpress keeps the splash open until CloseForm.
            mTimer.Start()
        End Sub
        Public Shared Sub CloseForm(Optional throwException As Boolean = False)
            If mTimer IsNot Nothing Then mTimer.Dispose() : mTimer = Nothing
            If mForm IsNot Nothing Then mForm.Close() : mForm = Nothing
        End Sub
        Private Shared Sub mTimer_Tick(sender As Object, e As EventArgs) Handles mTimer.Tick
            CloseForm()
        End Sub
        Public Shared Function ShowOverlayForm(owner As Control) As IOverlaySplashScreenHandle
            ' Nothing is drawn over the owner here; DevExpress covers it with a wait indicator
            ' until CloseOverlayForm.
            Return New OverlayHandle()
        End Function
        Public Shared Sub CloseOverlayForm(handle As IOverlaySplashScreenHandle) : End Sub
    End Class
End Namespace

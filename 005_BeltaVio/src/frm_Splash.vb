''' <summary>
''' Splash form that passes every command unchanged to its base class and declares a single-member
''' command enum.
''' </summary>
Public Class frm_Splash
    Public Overrides Sub ProcessCommand(ByVal cmd As System.Enum, ByVal arg As Object)
        MyBase.ProcessCommand(cmd, arg)
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Enum SplashScreenCommand
        SomeCommandId
    End Enum
End Class

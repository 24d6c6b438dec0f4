Public Class Back_Accueil

#Region "Initialisation"
    ''' <summary>
    ''' Créer une nouvelle instance de Back_Accueil
    ''' </summary>
    Public Sub New()

        ' Any exception is swallowed, so a failure here leaves the designer texts such as "Version
        ' : " on screen.
        Try
            ' Cet appel est requis par le concepteur.
            InitializeComponent()

            ' Ajouter une initialisation quelconque après l'appel InitializeComponent().
            AppVersionLabel.Text = "Version : " & Application.ProductVersion & " (" & IIf(Environment.Is64BitProcess, "64 bits", "32 bits") & ")"
            AppDescriptionLabel.Text = My.Application.Info.Description
            AppCopyrightLabel.Text = My.Application.Info.Copyright

        Catch ex As Exception
        End Try

    End Sub

#End Region


#Region "Evènements"


    Private Sub bt_assistance_Click(sender As Object, e As EventArgs) Handles bt_assistance.Click
        Fonctions.LancerAssistance()
    End Sub

    Private Sub bt_contact_Click(sender As Object, e As EventArgs) Handles bt_contact.Click
        Fonctions.EnvoyerUnEmail("developpement@editeur.example")
    End Sub


    Private Sub bt_licence_Click(sender As Object, e As EventArgs) Handles bt_licence.Click
        Fonctions.LancerLicence()
    End Sub


#End Region

End Class

' Starts work on a case from the home screen, either by opening an existing .plex file picked in a
' dialog or by creating a new one. Both paths first refuse to act while g_Fenetre_General reports
' a case already open. They then set the main action description and hand off to OuvrirWorkSpace.
' Any exception is caught and reported through MessageErreur under this form's name.
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraEditors


Public Class Accueil

#Region "Propriétés"
    Friend Splash_Handle As DevExpress.XtraSplashScreen.IOverlaySplashScreenHandle
#End Region

#Region "Méthodes"

    Private Sub bt_ouvrir_plans_Click(sender As Object, e As EventArgs) Handles bt_ouvrir_esquisse.Click
        ChargerPath()
    End Sub

    Private Sub bt_creer_esquisse_Click(sender As Object, e As EventArgs) Handles bt_creer_esquisse.Click
        CreerNouvelleAffaire()
    End Sub


    Friend Sub ChargerPath()
        Try

            ' Only one case may be open at a time, so the dialog is never shown while one is
            ' loaded.
            If g_Fenetre_General.AffaireOuverte Then
                MsgBox("Une affaire est déjà ouverte")
                Exit Sub
            End If


            Using OpenFic As New OpenFileDialog

                ' If the configured folder is missing, the dialog opens at its default location
                ' instead of failing.
                If Directory.Exists(g_Options.Repertoires.DossierAffaires) Then
                    OpenFic.InitialDirectory = g_Options.Repertoires.DossierAffaires
                End If
                OpenFic.Filter = "Quantiplan | *.plex"

                If OpenFic.ShowDialog = DialogResult.OK Then

                    g_Fenetre_General.DescriptionActionPrincipale("Ouverture : " & OpenFic.FileName)
                    g_Fenetre_General.OuvrirWorkSpace(OpenFic.FileName, False)
                Else
                    ' Cancelling leaves the current state unchanged and opens nothing.
                    Exit Sub
                End If
            End Using

        Catch ex As Exception
            MessageErreur(ex.Message, "Accueil", "ChargerPath", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    Friend Sub CreerNouvelleAffaire()
        Try
            If g_Fenetre_General.AffaireOuverte Then
                MsgBox("Une affaire est déjà ouverte")
                Exit Sub
            End If

            g_Fenetre_General.DescriptionActionPrincipale("Création : Nouvelle Affaire")
            ' Uses the same workspace entry point as ChargerPath, but passes no file name.
            g_Fenetre_General.OuvrirWorkSpace("", False)

        Catch ex As Exception
            MessageErreur(ex.Message, "Accueil", "CreerNouvelleAffaire", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub


#End Region

End Class

''' <summary>
''' Starts work on an affair, either by opening a .plex file chosen in a dialog or by creating a new
''' one. Both paths close the File menu, post the action to the main window, then call
''' OuvrirWorkSpace with the chosen path or an empty string. Any exception is reported through
''' MessageErreur.
''' </summary>
Public Class Back_Ouvrir

    Private Sub bt_ouvrir_plans_Click(sender As Object, e As EventArgs) Handles bt_ouvrir_esquisse.Click
        ChargerPath()
    End Sub

    Private Sub bt_creer_esquisse_Click(sender As Object, e As EventArgs) Handles bt_creer_esquisse.Click
        CreerNouvelleAffaire()
    End Sub

#Region "Méthodes"

    Friend Sub ChargerPath()
        Try
            Using ouvrir_fenetre As New OpenFileDialog
                ' The configured affairs folder is used only if it exists on disk; otherwise the
                ' dialog keeps its default starting folder.
                If IO.Directory.Exists(g_Options.Repertoires.DossierAffaires) Then ouvrir_fenetre.InitialDirectory = g_Options.Repertoires.DossierAffaires
                ouvrir_fenetre.Filter = "Quantiplan | *.plex"
                ' On Cancel, the method leaves without closing the menu or opening anything.
                If ouvrir_fenetre.ShowDialog() = DialogResult.OK Then
                    g_Fenetre_General.menu_Fichier.Close()
                    g_Fenetre_General.DescriptionActionPrincipale("Ouverture : " & ouvrir_fenetre.FileName)
                    g_Fenetre_General.OuvrirWorkSpace(ouvrir_fenetre.FileName, False)
                Else : Exit Sub
                End If
            End Using
        Catch ex As Exception : MessageErreur(ex.Message, "Accueil", "ChargerPath", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub

    Friend Sub CreerNouvelleAffaire()
        Try
            g_Fenetre_General.menu_Fichier.Close()
            g_Fenetre_General.DescriptionActionPrincipale("Création : Nouvelle Affaire")
            ' An empty path is passed where the open path gives the chosen file name.
            g_Fenetre_General.OuvrirWorkSpace("", False)
        Catch ex As Exception : MessageErreur(ex.Message, "Accueil", "CreerNouvelleAffaire", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
#End Region

End Class

''' <summary>
''' Onglet "Informations" du menu Fichier : les renseignements de l'affaire ouverte (Affaire).
''' </summary>
Public Class InformationsAffaire

    ''' <summary>
    ''' L'affaire affichée, Nothing quand aucune affaire n'est ouverte.
    ''' </summary>
    Public Property Affaire As cls_Sauvegarde

    ''' <summary>
    ''' Relit l'affaire et met à jour les renseignements affichés.
    ''' </summary>
    Public Sub RefreshInformations()
        Try
            If Affaire Is Nothing Then
                For Each ctrl As Control In tbl_Informations.Controls
                    If ctrl.Name.StartsWith("txt_") Then ctrl.Text = ""
                Next
            Else
                txt_Nom.Text = Affaire.NomAffaire
                txt_Description.Text = Affaire.Description
                If Affaire.PathSauvegarde = String.Empty Then
                    txt_Emplacement.Text = "Nouvelle affaire, pas encore enregistrée"
                Else
                    txt_Emplacement.Text = Affaire.PathSauvegarde
                End If
                txt_Date.Text = Affaire.MaDate.ToString
                txt_Version.Text = Affaire.Version
                txt_Auteur.Text = Affaire.Auteur
                txt_LastWorker.Text = Affaire.LastWorker
                txt_Plans.Text = CStr(Affaire.Plans.Count)
                txt_Mesures.Text = CStr(Affaire.Mesures.Count)
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "InformationsAffaire", "RefreshInformations", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

End Class

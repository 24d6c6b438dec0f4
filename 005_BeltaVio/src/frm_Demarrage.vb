''' <summary>
''' Hidden startup form. Its Load runs the whole session, then ends the process.
''' </summary>
Public Class frm_Demarrage
    Friend WithEvents BS As New BuildString
    Private Sub frm_Demarrage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            'Permet d'accèder à "g_Fenetre_Demarrage" à n'importe quel moment dans le programme
            g_Fenetre_Demarrage = Me

            ' Lancement de la page d'Accueil
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(GetType(frm_Splash), True, True)

            'Ouverture de la base de registre
            g_o_Registre = New Registre.Registre(True)

            ' Vérificaion de la copie du logiciel
            Dim protection = New cls_Protection
            protection.Tester()

            'Initialisation de Chilkat
            Dim glob As New Chilkat.Global
            ' A failed unlock only shows a message; startup continues.
            Dim success As Boolean = glob.UnlockBundle("CHILKAT_UNLOCK_CODE")
            If (success = False) Then
                MsgBox("Erreur Unlock Chilkat")
            End If

            'Permet de changer l'apparence du panneau principal BonusSkins 
            DevExpress.UserSkins.BonusSkins.Register()

            'Création des répertoires utiles
            g_WorkSpaceDirectory = New IO.DirectoryInfo(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\WS-PRIVILIX-Plans")

            ' Only subfolders of the shared workspace are deleted at each start, not loose
            ' files. A folder that cannot be deleted is skipped so startup goes on.
            If g_WorkSpaceDirectory.Exists Then
                'Suppression des anciens dossiers s'ils existent déjà
                For Each Dos As IO.DirectoryInfo In g_WorkSpaceDirectory.GetDirectories
                    Try
                        System.IO.Directory.Delete(Dos.FullName, True)
                    Catch ex As Exception
                    End Try
                Next
            Else
                g_WorkSpaceDirectory.Create()
            End If

            'Lancement de la fenetre principale
            Using GeneralView As New frm_Principal
                ' The modal loop keeps dispatching this form's messages, so companion strings
                ' still arrive while the main window is open.
                GeneralView.ShowDialog()
            End Using
        Catch ex As Exception
            MessageErreur(ex.Message, "Demarrage", "Chargement", MessageBoxIcon.Hand, Nothing)
        Finally
            End
        End Try
    End Sub
    Protected Overrides Sub WndProc(ByRef m As Message)
        'Cette Sub permet de récupérer les données envoyées par PRIVILIX via "PRIVILIX Assit"
        Select Case m.Msg
            ' Every other message must reach the base WndProc, or the form stops working.
            Case &H750
                BS.ReceiveString(m.LParam)
            Case Else
                MyBase.WndProc(m)
        End Select
    End Sub
    'Eventhandler permettant de récuperer la chaina définitve recues par "PRIVILIX Assit"
    Private Sub BS_StringOK(Result As String) Handles BS.StringOK
        Try
            Dim o_Reception = New cls_Reception(Result)
            o_Reception.ExecuterReception()
        Catch ex As Exception
            MessageErreur(ex.Message, "frm_Demarrage", "BS_StringOK", MessageBoxIcon.Hand, Nothing)
        End Try
    End Sub
End Class

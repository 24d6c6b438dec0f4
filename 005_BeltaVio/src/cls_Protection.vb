Imports System.Runtime.CompilerServices
Imports System.Threading
Imports DevExpress.XtraEditors
Public Class cls_Protection

    ''' <summary>
    ''' WithEvents lets the reader's MessageShow event go straight to Message_Protection.
    ''' </summary>
    Private WithEvents m_o_Zentelor As ZenteLor.Lecture

    ''' <summary>
    ''' These delegates let the check, which may run on the background thread, re-enter its UI
    ''' methods on the main window's thread.
    ''' </summary>
    Private myDelegate_Protection As Msg_Protection
    Private myDelegate_LancerLicence As LancerLicence
    Private m_Thread_Protection As Thread
    ''' <summary>
    ''' Set during a check so the periodic loop skips a round instead of running two checks at once.
    ''' </summary>
    Private m_bln_Test_EnCours As Boolean = False

    Private Const MSG_TITLE = "CLASSE PROTECTION"

    ''' <summary>
    ''' Sleep interval in milliseconds for the periodic loop, set only on the first reader-based
    ''' check; it stays 0 when the license comes from sts.dat.
    ''' </summary>
    Private m_int_Temps_Thread As Integer

    Public Sub New()
        myDelegate_LancerLicence = New LancerLicence(AddressOf Lancer_Licence)
        myDelegate_Protection = New Msg_Protection(AddressOf Message_Protection)
        m_Thread_Protection = New Thread(AddressOf Thread_Protection)
        m_Thread_Protection.Name = "Thread_Protection"
        m_o_Zentelor = New ZenteLor.Lecture
    End Sub

    Public Sub Tester()
        'LICENCE
        Tester(True)
        ' The first check ends the process by itself on a missing license; the periodic thread
        ' starts only when the STS registry option is not true.
        If Not CBool(g_o_Registre.Lire("SOFTWARE\PRIVILIX-BAT\Quantiplan\Options\Général", "STS", "False", Nothing)) Then

            m_Thread_Protection.Start()
        End If
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.NoOptimization)>
    Private Sub Thread_Protection()
        ' IsAlive is true for the running thread itself, so this loop lasts until the process
        ' ends.
        Do While Thread.CurrentThread.IsAlive

            Try
                Thread.Sleep(m_int_Temps_Thread)

                ' A failed periodic check terminates the whole application.
                If Not m_bln_Test_EnCours AndAlso Not Tester(False) Then
                    End
                End If
            Catch ex As Exception
                ' Errors are reported and the loop carries on with the next round.
                MessageErreur(ex.Message, Application.ProductName, "Thread_Protection", MessageBoxIcon.Error, Nothing)
            End Try
        Loop
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.NoOptimization)>
    Public Function Tester(bln_1er_Lancement As Boolean) As Boolean
        Dim int_Licence As Integer
        m_bln_Test_EnCours = True
        Try
            int_Licence = 0

            ' A license code in the first line of sts.dat takes precedence over the reader; a line
            ' that is empty or not numeric leaves the code at 0.
            If IO.File.Exists(IO.Path.Combine(Application.StartupPath, "sts.dat")) Then
                Using Reader As New IO.StreamReader(IO.Path.Combine(Application.StartupPath, "sts.dat"))
                    Dim str As String

                    str = Reader.ReadLine()
                    If str <> "" AndAlso IsNumeric(str) Then int_Licence = CInt(str)
                End Using
            Else
                If m_o_Zentelor Is Nothing Then Return False
                m_o_Zentelor.MessageLocation = CBool(g_o_Registre.Lire("SOFTWARE\PRIVILIX-BAT\Quantiplan\Options\Général", "MessageLocationOff", "False", Nothing))

                ' A failed read ends the process at once.
                If Not m_o_Zentelor.Lire(bln_1er_Lancement, PRIVILIXApp.Declarations.tApplication.Quantiplan) Then End

                If bln_1er_Lancement Then
                    If m_o_Zentelor.TypeProtection = ZenteLor.Lecture.TypeCleProtection.RD Then
                        ' Reads with the RD key type repeat every 10 s; other key types repeat
                        ' every 5 minutes.
                        m_int_Temps_Thread = 10000
                    Else
                        m_int_Temps_Thread = 300000
                    End If
                End If

                int_Licence = m_o_Zentelor.CodeLicence
            End If

            If int_Licence <= 0 Then
                Message_Protection("Vous ne disposez pas de la licence du module Digit pour Quantiplan." + vbCrLf + "Veuillez nous contacter pour plus de renseignements.", MessageBoxButtons.OK, MessageBoxIcon.Warning, False)
                End
            Else
                ' Only bit 8 matters: a code of 12 (8+4) passes, while 5 has that bit clear and
                ' ends the process after the warning.
                If (int_Licence And 8) = 8 Then
                    Return True
                Else
                    Message_Protection("Vous ne disposez pas de la licence du module Digit pour Quantiplan." + vbCrLf + "Veuillez nous contacter pour plus de renseignements.", MessageBoxButtons.OK, MessageBoxIcon.Warning, False)
                    End
                End If
            End If
            Return True
        Catch ex As Exception
            Message_Protection(ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Warning, False)
            ' False here, when raised on the background thread, makes Thread_Protection end the
            ' application.
            Return False
        Finally
            ' Runs on every exit path, including the early Return False, so the periodic loop is
            ' never left blocked.
            m_bln_Test_EnCours = False
        End Try
    End Function

    Private Sub Message_Protection(str_Message As String, Button As MessageBoxButtons, Icon As MessageBoxIcon, bln_LaunchLicence As Boolean) Handles m_o_Zentelor.MessageShow
        Try
            ' From another thread, Invoke calls this same method again on the window's thread,
            ' where it then takes the Else branch.
            If g_Fenetre_General IsNot Nothing AndAlso g_Fenetre_General IsNot DBNull.Value AndAlso g_Fenetre_General.InvokeRequired Then
                g_Fenetre_General.Invoke(myDelegate_Protection, New Object() {str_Message, Button, Icon, bln_LaunchLicence})

            Else
                If bln_LaunchLicence Then
                    ' With bln_LaunchLicence set, answering Yes opens the licence program.
                    If DevExpress.XtraEditors.XtraMessageBox.Show(g_Fenetre_General, str_Message, "Protection TALSAVAN", Button, Icon) = DialogResult.Yes Then Call Lancer_Licence()
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(g_Fenetre_General, str_Message, "Protection TALSAVAN", Button, Icon)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub Lancer_Licence()
        Try
            If g_Fenetre_General IsNot Nothing AndAlso g_Fenetre_General IsNot DBNull.Value AndAlso g_Fenetre_General.InvokeRequired Then
                g_Fenetre_General.Invoke(myDelegate_LancerLicence)
            Else
                Cursor.Current = Cursors.WaitCursor
                Dim proc As New Process
                ' The licence program is expected in the application's startup folder.
                Dim start_info As New ProcessStartInfo(Application.StartupPath & "\licence.exe")
                proc.StartInfo = start_info
                proc.Start()
            End If
        Catch ex As Exception
        Finally
            ' Also runs on the marshalling path, resetting the cursor of the calling thread.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Delegate Sub LancerLicence()
    Private Delegate Sub Msg_Protection(ByVal str_Message As String, ByVal Button As MessageBoxButtons, ByVal Icon As MessageBoxIcon, ByVal bln_LaunchLicence As Boolean)
End Class

' Decides whether an application may start and which of its modules it may use. It reads the
' protection type stored in the registry for that application, then queries the matching source: a
' software key through ObvoNex.Protection, single-seat hardware keys, or network keys. Lire drives
' the whole check: it picks the reader, folds in modules from any other attached keys through
' Lire_Cle_Physique and TraiterLicencesDejaPresentes, and leaves the merged module mask in
' m_int_Resultat for CodeLicence and Resultat_Lecture. User-facing text goes out through the
' MessageShow event, except on the error path of LireCleReseau. The constructor must run first,
' because it installs the shared g_o_Registre and builds the name tables that Lire indexes.
Imports System.IO
Imports PRIVILIXApp.Declarations
Imports System.Runtime.InteropServices


''' <summary>
''' ProgId lets COM clients create this class by the name Lecture_NET.Lecture, which is why
''' InteropServices is imported.
''' </summary>
<ProgId("Lecture_NET.Lecture")>
Public Class Lecture

#Region "Variables Privées"
    ''' <summary>
    ''' Set to the application's product name in the constructor.
    ''' </summary>
    Private MSG_TITLE As String
#End Region

#Region "Events"

    ''' <summary>
    ''' Raised instead of showing dialogs, so the host decides how to display them. Lire passes True
    ''' in the last argument with expiry, near-expiry, unknown-type and failure messages, and False
    ''' with routine rental, viewer and evaluation notices and with exception text. The arguments go
    ''' by value, so a Yes/No answer never flows back into Lire; its result is fixed before the host
    ''' reacts.
    ''' </summary>
    Public Event MessageShow(str_Message As String, Button As MessageBoxButtons, Icon As MessageBoxIcon, bln_LaunchLicence As Boolean)

#End Region

#Region "Variables privées"

    Private m_tbl_Module_Emplacement As Dictionary(Of TypeModule, UInteger)
    ''' <summary>
    ''' Display names keyed by the TypeModule value converted to Integer; Liste_Nom_Modules hands
    ''' out this same instance, not a copy.
    ''' </summary>
    Private m_tbl_Module_Intitule As Dictionary(Of Integer, String)
    ''' <summary>
    ''' Gives the name Lire uses in three ways: as the registry value name for the application's
    ''' protection type, as the software-key product code, and inside user messages. An application
    ''' missing from this table makes the indexer throw, which Lire catches and reports as an
    ''' exception message.
    ''' </summary>
    Private m_dic_Application_Reg As Dictionary(Of tApplication, String)

    ''' <summary>
    ''' Filled once by Lire_REG_Connexion in the constructor; CreateProxy and InfosConnexion read
    ''' it.
    ''' </summary>
    Private m_InfosConnexion As tInfosConnexion

    ''' <summary>
    ''' Protection type of the last Lire call, taken after Planning and Digit have been redirected
    ''' to Multidoc's setting.
    ''' </summary>
    Private m_TypeProtection As TypeCleProtection
    ''' <summary>
    ''' Application actually checked; both UniKey readers copy it into their reader objects, and
    ''' LireCleUNIKEYPro can overwrite it through its optional argument.
    ''' </summary>
    Private m_MonApplication As tApplication
    ''' <summary>
    ''' Replaced by a fresh structure at the top of each pass of Lire's loop, so EtatJeton,
    ''' DateLimite and ErreurDescription always describe the latest attempt.
    ''' </summary>
    Private m_mesParametres As sParametresZenteLor

    ''' <summary>
    ''' Logins in this list get their module mask forced to 0 after reading. Lire compares them with
    ''' the upper-cased registry login, so entries must be written in upper case.
    ''' </summary>
    Private m_tab_liste_User_Autorise_Lecture_Seule As New List(Of String) _
        From _
            {"USR000001"}

    'Indique si l'on affiche ou non le MessageBox d'avertissement à chaque démarrage
    Private m_bln_MessageLocation As Boolean
    ''' <summary>
    ''' Merged module mask of the last Lire pass; 0 or -1 means nothing usable was found.
    ''' </summary>
    Private m_int_Resultat As Integer

    ''' <summary>
    ''' Replaced on every call to LireCleUNIKEYSTD; Lire later re-reads it through Read, and Erreur
    ''' and Num_Erreur report from it.
    ''' </summary>
    Private m_o_unikey_std As ReadUnikey.UnikeyStd
    ''' <summary>
    ''' Created by LireCleUNIKEYPro and kept, so later non-first Lire calls can re-read the network
    ''' key through Read and Nb_User can report its user count.
    ''' </summary>
    Private m_o_unikey_pro As ReadUnikey.UnikeyPro


#End Region

    ''' <summary>
    ''' Assigns the global g_o_Registre, so constructing another Lecture replaces the registry
    ''' reader seen by every other user of that global. This must happen before Lire_REG_Connexion,
    ''' which reads through it, and before any Lire call, which also needs the two name tables built
    ''' here.
    ''' </summary>
    Public Sub New()

        g_o_Registre = New Registre.Registre(True)
        m_dic_Application_Reg = New Dictionary(Of tApplication, String)
        m_dic_Application_Reg.Add(tApplication.tAPP_MULTIDOC, "Multidoc")
        m_dic_Application_Reg.Add(tApplication.tAPP_OPTIGEST, "Optigest")
        m_dic_Application_Reg.Add(tApplication.tAPP_QUANTIPLAN, "Quantiplan")
        m_dic_Application_Reg.Add(tApplication.tAPP_PLANNING, "Planning")
        m_dic_Application_Reg.Add(tApplication.tAPP_DIGIT, "Digit")

        MSG_TITLE = Application.ProductName

        m_tbl_Module_Intitule = New Dictionary(Of Integer, String)() 'New collection

        With m_tbl_Module_Intitule
            'Délimitation des constantes pour la gestion des droits d'accès
            .Add(TypeModule.MULTIDOC, "MultiDoc")
            .Add(TypeModule.ESTIMATIF, "Estimatif")
            .Add(TypeModule.QUANTITATIF, "Quantitatif")
            .Add(TypeModule.DIGITAL, "Digital")
            .Add(TypeModule.APPELOFFRE, "Appel d'Offre")
            .Add(TypeModule.ECOBANQUE, "EcoBanque")
            .Add(TypeModule.PLANNING, "Planning")
            .Add(TypeModule.OPTIGEST, "OptiGest")
            .Add(TypeModule.FACTURE, "Optigest - Facture")
            .Add(TypeModule.GESTIONDETEMPS, "OptiGest - Gestion de temps")
            .Add(TypeModule.SUIVIDECHANTIER, "OptiGest - Suivi de chantier")
            .Add(TypeModule.BIM_ESTIM, "BimEstim")
            .Add(TypeModule.CRC, "OptiGest - CRC")
        End With



        ' Runs last because it reads through g_o_Registre assigned above; a registry failure is
        ' swallowed there and leaves the remaining connection fields unset.
        Lire_REG_Connexion()

    End Sub


    ''' <summary>
    ''' Cette fonction détermine le type de protection à utiliser pour le lancement d'E.Bat
    ''' </summary>
    Public Function Lire(bln_1er_Lancement As Boolean, MonApplication As tApplication) As Boolean

        ' bln_Reestimer bounds the retry loop, so when bln_1er_Lancement is False the whole read
        ' runs twice before giving up. str_Reestimé only receives LireCleReseau's error text and
        ' is appended to the final failure message.
        Dim bln_Reestimer As Boolean
        Dim str_Reestimé As String


        ' int_Module is the module mask handed to the network readers LireCleReseau and
        ' LireCleUNIKEYPro; lng_Module is the single bit the single-seat UniKey branch expects for
        ' the application.
        Dim int_Module As Integer
        Dim lng_Module As Integer
        ' Everything below sits in one handler, so a missing application name, a registry failure
        ' or a reader exception ends in a MessageShow with the exception text and a False result.
        Try


            'Lecture du type de clef utilisée
            m_TypeProtection = SortirTypeProtection(m_dic_Application_Reg(MonApplication))

            ' Recorded before the Select, so Planning and Digit can overwrite it with Multidoc
            ' below.
            m_MonApplication = MonApplication

            bln_Reestimer = False
            str_Reestimé = ""

            ' Chooses the network module mask per application. Planning and Digit keep their own
            ' mask but are then checked against Multidoc's protection type, product code and
            ' UniKey module bit, so changing Multidoc's protection setting changes theirs too. Any
            ' other application leaves int_Module at 0.
            Select Case MonApplication
                Case tApplication.tAPP_MULTIDOC
                    int_Module = &H83F

                Case tApplication.tAPP_OPTIGEST
                    int_Module = &H1780

                Case tApplication.tAPP_QUANTIPLAN
                    int_Module = &H8

                Case tApplication.tAPP_PLANNING
                    int_Module = &H800

                    'Rediriger la protection qui dépend de Multidoc
                    MonApplication = tApplication.tAPP_MULTIDOC

                    'Lecture du type de clef utilisée
                    m_TypeProtection = SortirTypeProtection(m_dic_Application_Reg(MonApplication))

                    m_MonApplication = MonApplication


                Case tApplication.tAPP_DIGIT
                    int_Module = &H8

                    'Rediriger la protection qui dépend de Multidoc
                    MonApplication = tApplication.tAPP_MULTIDOC

                    'Lecture du type de clef utilisée
                    m_TypeProtection = SortirTypeProtection(m_dic_Application_Reg(MonApplication))

                    m_MonApplication = MonApplication


            End Select

            ' Runs once on first launch and twice otherwise; every Return inside leaves the loop
            ' early with the verdict.
            Do

                m_mesParametres = New sParametresZenteLor()
                m_int_Resultat = 0

                ' Each branch fills m_int_Resultat with a module mask, 0 or -1, and the branches
                ' fold in modules from other attached keys through Lire_Cle_Physique.
                Select Case m_TypeProtection

                    Case TypeCleProtection.tCLE_LOGICIEL

                        ' on met à jour toutes les variables qui contiennent les différents état de validité
                        m_mesParametres.CodeProduit = m_dic_Application_Reg(MonApplication)
                        ' CodeProduit and PathDossierAppli are the only inputs set on the fresh
                        ' structure before the software read.
                        m_mesParametres.PathDossierAppli = Application.StartupPath
                        ' True selects the LectureCleLogiciel action. The returned structure
                        ' replaces m_mesParametres, so the EtatJeton, DateLimite and ErreurNum
                        ' checked after the Select come from this read.
                        m_mesParametres = LireCleLogiciel(m_mesParametres, True)

                        m_int_Resultat = m_mesParametres.Valeur
                        ' All three hardware families are merged on top of the software key's
                        ' value, so a plugged key can add modules the software licence lacks.
                        m_int_Resultat = Lire_Cle_Physique(m_int_Resultat, ePhysical_Key.RAINBOW Or ePhysical_Key.SMARTKEY Or ePhysical_Key.UNIKEY)

                    Case TypeCleProtection.tCLE_PHYSIQUE_RAINBOW_MONOPOSTE

                        m_int_Resultat = LireClePhysique_Rainbow()
                        ' A failed read gives -1, which has every bit set, so
                        ' TraiterLicencesDejaPresentes finds each flag already present and adds
                        ' nothing. The result stays -1 and the absence message below is set even
                        ' when other keys are plugged in.
                        m_int_Resultat = Lire_Cle_Physique(m_int_Resultat, ePhysical_Key.SMARTKEY Or ePhysical_Key.UNIKEY)

                        If m_int_Resultat = 0 OrElse m_int_Resultat = -1 Then
                            m_mesParametres.ErreurDescription = "Clé RAINBOW absente"
                        End If


                    Case TypeCleProtection.tCLE_PHYSIQUE_SMARTKEY_MONOPOSTE

                        m_int_Resultat = LireClePhysique_Eutron()
                        ' Same -1 rule as the Rainbow branch; this branch merges UniKey and
                        ' Rainbow keys but not further SmartKeys.
                        m_int_Resultat = Lire_Cle_Physique(m_int_Resultat, ePhysical_Key.UNIKEY Or ePhysical_Key.RAINBOW)

                        If m_int_Resultat = 0 OrElse m_int_Resultat = -1 Then
                            m_mesParametres.ErreurDescription = "Clé SMARTKEY MONOPOSTE absente"
                        End If


                    Case TypeCleProtection.tCLE_PHYSIQUE_UNIKEY_MONOPOSTE, TypeCleProtection.tCLE_PHYSIQUE_UNIKEY_MONOPOSTE_TIME

                        ' Each reference to LireCleUNIKEYSTD in this branch runs a complete read
                        ' again, replacing m_o_unikey_std and deleting NetUniKey.ini, so the key
                        ' is read several times here.
                        m_int_Resultat = LireCleUNIKEYSTD.Valeur
                        lng_Module = 0

                        ' lng_Module is the bit that shows the key carries this application's
                        ' module.
                        Select Case MonApplication
                            Case tApplication.tAPP_MULTIDOC
                                lng_Module = 1

                            Case tApplication.tAPP_OPTIGEST
                                lng_Module = &H80

                            Case tApplication.tAPP_QUANTIPLAN
                                lng_Module = &H8

                            Case tApplication.tAPP_PLANNING
                                lng_Module = &H800

                            Case tApplication.tAPP_DIGIT
                                lng_Module = &H8

                        End Select

                        Dim bln_Afficher_Msg_Abo As Boolean = False
                        ' Example: for Multidoc lng_Module is 1, and a key value of 8 gives 8 And
                        ' 1 = 0, so bln_Afficher_Msg_Abo becomes True and the rental messages
                        ' below are suppressed.
                        If (m_int_Resultat And lng_Module) = lng_Module Then
                        Else
                            bln_Afficher_Msg_Abo = True
                        End If

                        ' 0 means an empty key and -1 no key. Both only set the description and
                        ' leave the verdict to the checks after the Select.
                        If m_int_Resultat = 0 OrElse m_int_Resultat = -1 Then

                            Select Case m_TypeProtection
                                Case TypeCleProtection.tCLE_PHYSIQUE_UNIKEY_MONOPOSTE
                                    m_mesParametres.ErreurDescription = "Clé UNIKEY MONOPOSTE absente ou vide"

                                Case TypeCleProtection.tCLE_PHYSIQUE_UNIKEY_MONOPOSTE_TIME
                                    m_mesParametres.ErreurDescription = "Clé UNIKEY MONOPOSTE TIME absente ou vide"

                            End Select

                        Else
                            m_mesParametres.DateLimite = LireCleUNIKEYSTD.DateLimite
                            ' EstIllimitte holds when the key's date limit is DateTime.MinValue,
                            ' which LireCleUNIKEYSTD sets for Monoposte keys; otherwise the date
                            ' decides between expired, near expiry and the routine notice.
                            If Not LireCleUNIKEYSTD.EstIllimitte Then
                                ' An expired date only refuses the start when the key carries this
                                ' application's module. An expired key without it falls through
                                ' with its mask unchanged, and the other keys are not merged.
                                If LireCleUNIKEYSTD.EstDepasse Then
                                    'Ici, on est bien supérieur à la date limite...

                                    If bln_Afficher_Msg_Abo = False Then
                                        RaiseEvent MessageShow("Votre location pour " & m_dic_Application_Reg(MonApplication) & " est terminée :" & vbNewLine &
                                                               vbNewLine &
                                                               "Cette version était utilisable jusqu'au " & m_mesParametres.DateLimite.ToLongDateString() & "." & vbNewLine &
                                                               vbNewLine &
                                                               "Contactez-nous au 01 23 45 67 89 pour renouveller votre abonnement." & vbNewLine &
                                                               vbNewLine &
                                                               "", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                                        Return False

                                    End If


                                Else
                                    ' DateDiff counts whole days from now to the limit. A limit 15
                                    ' days away or closer gives the stronger notice with True in
                                    ' the last argument; a later one gives the routine notice,
                                    ' which MessageLocation can switch off.
                                    If DateDiff(DateInterval.Day, Now(), m_mesParametres.DateLimite) <= 15 Then
                                        If bln_Afficher_Msg_Abo = False Then
                                            RaiseEvent MessageShow("Vous êtes en location pour " & m_dic_Application_Reg(MonApplication) & vbNewLine &
                                                                   vbNewLine &
                                                                   "Cette version est utilisable jusqu'au " & m_mesParametres.DateLimite.ToLongDateString & "." & vbNewLine &
                                                                   vbNewLine &
                                                                   "Contactez-nous au 01 23 45 67 89 pour renouveller votre abonnement." & vbNewLine &
                                                                   vbNewLine &
                                                                   "", MessageBoxButtons.OK, MessageBoxIcon.Information, True)
                                        End If
                                    Else
                                        If m_bln_MessageLocation = False AndAlso bln_Afficher_Msg_Abo = False Then
                                            RaiseEvent MessageShow("Vous êtes en location pour " & m_dic_Application_Reg(MonApplication) & vbNewLine &
                                                          vbNewLine &
                                                          "Cette version est utilisable jusqu'au " & m_mesParametres.DateLimite.ToLongDateString() & "." & vbNewLine &
                                                          vbNewLine &
                                                          "Cliquez sur ""Ok"" pour continuer.", MessageBoxButtons.OK, MessageBoxIcon.Information, False)
                                        End If
                                    End If

                                    '16/10/2017 Appel de la fonction TraiterLicence ici pour ajouter aux autres clés les modules possédés sur une licence ABO
                                    TraiterLicencesDejaPresentes(Lire_Cle_Physique(m_int_Resultat, ePhysical_Key.SMARTKEY Or ePhysical_Key.RAINBOW), m_int_Resultat)

                                End If

                            Else
                                '16/10/2017 Appel de la fonction TraiterLicence ici pour ajouter aux autres clés les modules possédés sur une licence ILLIMITE
                                TraiterLicencesDejaPresentes(Lire_Cle_Physique(m_int_Resultat, ePhysical_Key.SMARTKEY Or ePhysical_Key.RAINBOW), m_int_Resultat)

                            End If


                        End If

                    Case TypeCleProtection.tCLE_PHYSIQUE_SMARTKEY_RESEAU

                        ' str_Reestimé receives the network error description shown later in the
                        ' final failure message; int_Module restricts which modules are queried.
                        m_int_Resultat = LireCleReseau(str_Reestimé, int_Module)
                        m_int_Resultat = Lire_Cle_Physique(m_int_Resultat, ePhysical_Key.RAINBOW Or ePhysical_Key.SMARTKEY Or ePhysical_Key.UNIKEY)

                        If m_int_Resultat = 0 OrElse m_int_Resultat = -1 Then
                            m_mesParametres.ErreurDescription = "Clé SMARTKEY RESEAU absente"
                        End If

                    Case TypeCleProtection.tCLE_PHYSIQUE_UNIKEY_RESEAU

                        ' On first launch the network key is opened and kept in m_o_unikey_pro;
                        ' later calls only re-read that open key through Read.
                        If bln_1er_Lancement Then

                            ' Lire_Cle_Physique with the UNIKEY flag runs LireCleUNIKEYSTD, which
                            ' deletes NetUniKey.ini. LireCleUNIKEYPro must come after it because
                            ' it writes that file again before searching for the network key.
                            ' m_int_Resultat is still 0 from the top of the pass.
                            m_int_Resultat = Lire_Cle_Physique(m_int_Resultat, ePhysical_Key.RAINBOW Or ePhysical_Key.SMARTKEY Or ePhysical_Key.UNIKEY)
                            Dim int_Licences_Physiques As Integer = LireCleUNIKEYPro(int_Module)
                            ' Merges the network modules into the single-seat modules already
                            ' gathered in m_int_Resultat.
                            TraiterLicencesDejaPresentes(int_Licences_Physiques, m_int_Resultat)

                        Else
                            ' If Read fails, m_int_Resultat keeps 0 from the top of the pass, and
                            ' only the single-seat keys merged below can supply modules.
                            If m_o_unikey_pro IsNot Nothing AndAlso m_o_unikey_pro IsNot DBNull.Value Then
                                If m_o_unikey_pro.Read Then
                                    m_int_Resultat = m_o_unikey_pro.Somme_Module

                                End If
                            End If

                            'Ajout des licences avec les clés physiques monoposte disponibles:
                            TraiterLicencesDejaPresentes(Lire_Cle_Physique(m_int_Resultat, ePhysical_Key.SMARTKEY Or ePhysical_Key.RAINBOW), m_int_Resultat)
                            If m_o_unikey_std IsNot Nothing AndAlso m_o_unikey_std IsNot DBNull.Value Then
                                If m_o_unikey_std.Read Then
                                    TraiterLicencesDejaPresentes(m_o_unikey_std.Somme_Module, m_int_Resultat)
                                End If
                            End If

                        End If

                        If m_int_Resultat = 0 OrElse m_int_Resultat = -1 Then
                            ' The description comes from the network reader's last error text.
                            m_mesParametres.ErreurDescription = m_o_unikey_pro.Erreur
                        End If

                    Case Else

                        ' Any stored number without a case above lands here, and Return ends the
                        ' loop at once.
                        RaiseEvent MessageShow("Le type de protection [" & CInt(m_TypeProtection) & "] n'est pas prévu." & vbNewLine & vbNewLine &
                                               "Veuillez contacter votre revendeur.",
                                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation, True)

                        Return False

                End Select


                'Si l'associé peut accèder au mode démo, alors m_int_Resultat = 0
                Dim str_Login As String = ""
                ' The registry login is upper-cased before the lookup, and an empty login skips
                ' it.
                str_Login = g_o_Registre.Lire("SOFTWARE\PRIVILIX-BAT\Updater\\ConnexionInternet", "Login", "").ToString.ToUpper()
                If str_Login <> "" Then
                    If m_tab_liste_User_Autorise_Lecture_Seule.Contains(str_Login) Then
                        m_int_Resultat = 0
                    End If
                End If


                ' A zero mask still lets the application start when EtatJeton reports viewer mode;
                ' the notice itself is only shown on first launch with a software key.
                If (m_int_Resultat = 0) AndAlso (m_mesParametres.EtatJeton = ObvoNex.Protection.TypeEtatJeton.ModeVisionneuse) Then
                    If bln_1er_Lancement AndAlso m_TypeProtection = TypeCleProtection.tCLE_LOGICIEL Then
                        If m_mesParametres.EtatJeton = ObvoNex.Protection.TypeEtatJeton.ModeVisionneuse Then
                            RaiseEvent MessageShow("Vous êtes en mode Visionneuse pour " & m_dic_Application_Reg(MonApplication) & vbNewLine &
                                                   vbNewLine &
                                                   "Cette version vous permet d'utiliser le logiciel en mode lecture seule." & vbNewLine &
                                                   vbNewLine &
                                                   "Cliquez sur ""Ok"" pour continuer.", MessageBoxButtons.OK, MessageBoxIcon.Information, False)
                        End If

                    End If

                    Return True

                ElseIf (m_int_Resultat > 0) Then

                    ' Any positive mask starts the application; the rental and evaluation notices
                    ' are only raised on first launch under software protection.
                    If bln_1er_Lancement AndAlso m_TypeProtection = TypeCleProtection.tCLE_LOGICIEL Then
                        Select Case m_mesParametres.EtatJeton
                            Case ObvoNex.Protection.TypeEtatJeton.ModeDemo

                                ' A demo-state token is presented as a rental. Seven days or fewer
                                ' before DateLimite, the notice offers renewal with YesNo and
                                ' True; otherwise the routine notice appears unless
                                ' MessageLocation disabled it.
                                If DateDiff(DateInterval.Day, Now(), m_mesParametres.DateLimite) <= 7 Then

                                    RaiseEvent MessageShow("Vous êtes en location pour " & m_dic_Application_Reg(MonApplication) & vbNewLine &
                                                 vbNewLine &
                                                 "Cette version est utilisable jusqu'au " & m_mesParametres.DateLimite.ToLongDateString & "." & vbNewLine &
                                                 vbNewLine &
                                                 "Souhaitez-vous renouveler votre location par internet maintenant ?    " & vbNewLine &
                                                 vbNewLine, MessageBoxButtons.YesNo, MessageBoxIcon.Information, True)

                                Else
                                    If m_bln_MessageLocation = False Then
                                        RaiseEvent MessageShow("Vous êtes en location pour " & m_dic_Application_Reg(MonApplication) & vbNewLine &
                                                              vbNewLine &
                                                              "Cette version est utilisable jusqu'au " & m_mesParametres.DateLimite.ToLongDateString() & "." & vbNewLine &
                                                              vbNewLine &
                                                              "Cliquez sur ""Ok"" pour continuer.", MessageBoxButtons.OK, MessageBoxIcon.Information, False)
                                    End If

                                End If

                            Case ObvoNex.Protection.TypeEtatJeton.ModeEvaluation

                                RaiseEvent MessageShow("Vous utilisez une version d'évaluation de " & m_dic_Application_Reg(MonApplication) & vbNewLine &
                                                        vbNewLine &
                                                        "Cette version est utilisable jusqu'au " & Format(m_mesParametres.DateLimite, "dddd d MMMM yyyy") & vbNewLine &
                                                        vbNewLine &
                                                        "Cliquez sur ""Ok"" pour continuer en mode évaluation" & vbNewLine &
                                                        vbNewLine &
                                                        "Contactez votre revendeur pour acheter votre licence.", MessageBoxButtons.OK, MessageBoxIcon.Information, False)
                        End Select

                    End If


                    Return True

                End If

                ' Reached only with a mask of 0 or -1. An ErreurNum of 8 from the software read in
                ' demo state is reported as an ended rental and refuses the start without a retry.
                If bln_1er_Lancement AndAlso m_TypeProtection = TypeCleProtection.tCLE_LOGICIEL AndAlso m_mesParametres.EtatJeton = ObvoNex.Protection.TypeEtatJeton.ModeDemo AndAlso m_mesParametres.ErreurNum = 8 Then

                    RaiseEvent MessageShow("Votre location pour " & m_dic_Application_Reg(MonApplication) & " est terminée :" & vbNewLine &
                           vbNewLine &
                           "Cette version était utilisable jusqu'au " & m_mesParametres.DateLimite.ToLongDateString() & "." & vbNewLine &
                           vbNewLine &
                           "Souhaitez-vous renouveler votre location par internet maintenant ?" & vbNewLine &
                           vbNewLine &
                           "", MessageBoxButtons.YesNo, MessageBoxIcon.Error, True)

                    Return False

                End If

                ' A first launch gives up after one pass; otherwise the second pass, with
                ' bln_Reestimer now True, is the last.
                If bln_1er_Lancement Then
                    Exit Do

                ElseIf bln_Reestimer Then
                    Exit Do

                End If

                bln_Reestimer = True

            Loop

            ' Reached only after every allowed pass failed, with ErreurDescription from the last
            ' pass shown first.
            RaiseEvent MessageShow(m_mesParametres.ErreurDescription & vbNewLine & vbNewLine &
                        "Problème lors du test de la protection." & vbCrLf &
                        "L'application ne peut pas continuer et va se terminer !" & vbCrLf &
                        str_Reestimé & vbCrLf & "Voulez-vous lancer l'outil licence pour vérifier vos paramètres ? ",
                       MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, True)

            Return False


        Catch ex As Exception

            ' Exception text, for example from an application missing in m_dic_Application_Reg, is
            ' shown with False in the last argument.
            RaiseEvent MessageShow(ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, False)

            Return False

        Finally

        End Try

    End Function


    Public Sub FermerUnikeyPro()

    End Sub

    Public Function Version(Optional ByRef strPath As String = "") As String

        Version = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor _
                    & "." & My.Application.Info.Version.Revision


        strPath = My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName

    End Function


    ''' <summary>
    ''' Returns False when the protection object throws, because the function result is never set on
    ''' that path; the key type is passed as its Integer value.
    ''' </summary>
    Public Function TesterValiditeCodeModification(ByRef strCode As String, ottypeClef As TypeCleProtection) As Boolean

        Dim OBJprot As ObvoNex.Protection

        Try
            OBJprot = New ObvoNex.Protection()
            TesterValiditeCodeModification = OBJprot.TesteValiditeCode(strCode, CInt(ottypeClef))

        Catch ex As Exception

        Finally
            OBJprot = Nothing

        End Try

    End Function

    ''' <summary>
    ''' Folds module flags from int_A_Ajouter into int_Cle_Finale one TypeModule flag at a time,
    ''' adding a flag only when the source has it and the target lacks it, so nothing is counted
    ''' twice. Example: source MULTIDOC+ESTIMATIF and target MULTIDOC leave the target as
    ''' MULTIDOC+ESTIMATIF. Bits outside the thirteen listed flags are not copied, and a target of
    ''' -1 already holds every flag, so it stays -1.
    ''' </summary>
    Public Sub TraiterLicencesDejaPresentes(int_A_Ajouter As Integer, ByRef int_Cle_Finale As Integer)
        ' int_Cle_Finale is ByRef, so an exception leaves it with the flags added so far.
        Try

            If (int_A_Ajouter And TypeModule.MULTIDOC) = TypeModule.MULTIDOC Then
                If (int_Cle_Finale And TypeModule.MULTIDOC) <> TypeModule.MULTIDOC Then
                    int_Cle_Finale += TypeModule.MULTIDOC
                End If
            End If
            If (int_A_Ajouter And TypeModule.ESTIMATIF) = TypeModule.ESTIMATIF Then
                If (int_Cle_Finale And TypeModule.ESTIMATIF) <> TypeModule.ESTIMATIF Then
                    int_Cle_Finale += TypeModule.ESTIMATIF
                End If
            End If
            If (int_A_Ajouter And TypeModule.QUANTITATIF) = TypeModule.QUANTITATIF Then
                If (int_Cle_Finale And TypeModule.QUANTITATIF) <> TypeModule.QUANTITATIF Then
                    int_Cle_Finale += TypeModule.QUANTITATIF
                End If
            End If
            If (int_A_Ajouter And TypeModule.DIGITAL) = TypeModule.DIGITAL Then
                If (int_Cle_Finale And TypeModule.DIGITAL) <> TypeModule.DIGITAL Then
                    int_Cle_Finale += TypeModule.DIGITAL
                End If
            End If
            If (int_A_Ajouter And TypeModule.APPELOFFRE) = TypeModule.APPELOFFRE Then
                If (int_Cle_Finale And TypeModule.APPELOFFRE) <> TypeModule.APPELOFFRE Then
                    int_Cle_Finale += TypeModule.APPELOFFRE
                End If
            End If
            If (int_A_Ajouter And TypeModule.ECOBANQUE) = TypeModule.ECOBANQUE Then
                If (int_Cle_Finale And TypeModule.ECOBANQUE) <> TypeModule.ECOBANQUE Then
                    int_Cle_Finale += TypeModule.ECOBANQUE
                End If
            End If
            If (int_A_Ajouter And TypeModule.PLANNING) = TypeModule.PLANNING Then
                If (int_Cle_Finale And TypeModule.PLANNING) <> TypeModule.PLANNING Then
                    int_Cle_Finale += TypeModule.PLANNING
                End If
            End If
            If (int_A_Ajouter And TypeModule.OPTIGEST) = TypeModule.OPTIGEST Then
                If (int_Cle_Finale And TypeModule.OPTIGEST) <> TypeModule.OPTIGEST Then
                    int_Cle_Finale += TypeModule.OPTIGEST
                End If
            End If
            If (int_A_Ajouter And TypeModule.FACTURE) = TypeModule.FACTURE Then
                If (int_Cle_Finale And TypeModule.FACTURE) <> TypeModule.FACTURE Then
                    int_Cle_Finale += TypeModule.FACTURE
                End If
            End If
            If (int_A_Ajouter And TypeModule.GESTIONDETEMPS) = TypeModule.GESTIONDETEMPS Then
                If (int_Cle_Finale And TypeModule.GESTIONDETEMPS) <> TypeModule.GESTIONDETEMPS Then
                    int_Cle_Finale += TypeModule.GESTIONDETEMPS
                End If
            End If
            If (int_A_Ajouter And TypeModule.SUIVIDECHANTIER) = TypeModule.SUIVIDECHANTIER Then
                If (int_Cle_Finale And TypeModule.SUIVIDECHANTIER) <> TypeModule.SUIVIDECHANTIER Then
                    int_Cle_Finale += TypeModule.SUIVIDECHANTIER
                End If
            End If
            If (int_A_Ajouter And TypeModule.CRC) = TypeModule.CRC Then
                If (int_Cle_Finale And TypeModule.CRC) <> TypeModule.CRC Then
                    int_Cle_Finale += TypeModule.CRC
                End If
            End If
            If (int_A_Ajouter And TypeModule.BIM_ESTIM) = TypeModule.BIM_ESTIM Then
                If (int_Cle_Finale And TypeModule.BIM_ESTIM) <> TypeModule.BIM_ESTIM Then
                    int_Cle_Finale += TypeModule.BIM_ESTIM
                End If
            End If


        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Round-trips the structure through the library type: convert in, run the chosen action,
    ''' convert back. Lire uses True, which selects the LectureCleLogiciel action.
    ''' </summary>
    Public Function LireCleLogiciel(MesParametres As sParametresZenteLor, ByVal blnLectureSimple As Boolean) As sParametresZenteLor

        Dim Param As ObvoNex.Protection.sParametres = TransformerTypeZenteLor(MesParametres)


        Dim OBJprot As ObvoNex.Protection
        OBJprot = New ObvoNex.Protection()

        If blnLectureSimple = True Then
            Param = OBJprot.Executer(ObvoNex.Protection.TypeAction.LectureCleLogiciel, Param)

        Else
            Param = OBJprot.Executer(ObvoNex.Protection.TypeAction.LectureClePhysique, Param)

        End If


        OBJprot = Nothing

        Return TransformerTypeObvoNex(Param)


    End Function

    ''' <summary>
    ''' Copie champ par champ des paramètres ZenteLor vers ceux de la protection logicielle.
    ''' </summary>
    Private Function TransformerTypeZenteLor(MesParametres As sParametresZenteLor) As ObvoNex.Protection.sParametres

        ' Keep this function and TransformerTypeObvoNex in step with both structures; a field left
        ' out of either copy is silently dropped on the way through LireCleLogiciel.
        Dim Param As New ObvoNex.Protection.sParametres()

        With MesParametres
            Param.Nom = .Nom
            Param.Prenom = .Prenom
            Param.Entreprise = .Entreprise
            Param.Adresse1 = .Adresse1
            Param.Adresse2 = .Adresse2
            Param.CodePostal = .CodePostal
            Param.Ville = .Ville
            Param.Pays = .Pays
            Param.Tel = .Tel
            Param.Fax = .Fax
            Param.Mail = .Mail
            Param.Version = .Version
            Param.CodeProduit = .CodeProduit
            Param.NumSerie = .NumSerie
            Param.NumMAJ = .NumMAJ
            Param.DateLimite = .DateLimite
            Param.NbsJourRestant = .NbsJourRestant
            Param.NbsUtilisation = .NbsUtilisation
            Param.EtatJeton = .EtatJeton
            Param.JetonMaster = .JetonMaster
            Param.ModeFonctionnement = .ModeFonctionnement
            Param.PathDossierAppli = .PathDossierAppli
            Param.CodeModification = .CodeModification
            Param.Valeur = .Valeur
            Param.Message1 = .Message1
            Param.Message2 = .Message2
            Param.Message3 = .Message3
            Param.ErreurNum = .ErreurNum
            Param.ErreurDescription = .ErreurDescription
            Param.Modules_Presents = .Modules_Presents
            Param.Path = .Path
        End With

        Return Param

    End Function

    ''' <summary>
    ''' Copie champ par champ des paramètres de la protection logicielle vers ceux de ZenteLor.
    ''' </summary>
    Private Function TransformerTypeObvoNex(MesParametres As ObvoNex.Protection.sParametres) As sParametresZenteLor

        ' Starts from a fresh structure, so nothing from the caller's input survives unless the
        ' library returns it.
        Dim Param As New sParametresZenteLor()

        With MesParametres
            Param.Nom = .Nom
            Param.Prenom = .Prenom
            Param.Entreprise = .Entreprise
            Param.Adresse1 = .Adresse1
            Param.Adresse2 = .Adresse2
            Param.CodePostal = .CodePostal
            Param.Ville = .Ville
            Param.Pays = .Pays
            Param.Tel = .Tel
            Param.Fax = .Fax
            Param.Mail = .Mail
            Param.Version = .Version
            Param.CodeProduit = .CodeProduit
            Param.NumSerie = .NumSerie
            Param.NumMAJ = .NumMAJ
            Param.DateLimite = .DateLimite
            Param.NbsJourRestant = .NbsJourRestant
            Param.NbsUtilisation = .NbsUtilisation
            Param.EtatJeton = .EtatJeton
            Param.JetonMaster = .JetonMaster
            Param.ModeFonctionnement = .ModeFonctionnement
            Param.PathDossierAppli = .PathDossierAppli
            Param.CodeModification = .CodeModification
            Param.Valeur = .Valeur
            Param.Message1 = .Message1
            Param.Message2 = .Message2
            Param.Message3 = .Message3
            Param.ErreurNum = .ErreurNum
            Param.ErreurDescription = .ErreurDescription
            Param.Modules_Presents = .Modules_Presents
            Param.Path = .Path
        End With

        Return Param

    End Function

    ''' <summary>
    ''' Reads every single-seat UniKey reported by Chercher_Unikey and returns the merged module
    ''' mask with the dates of the last key read. The defaults describe a missing key: Valeur 0,
    ''' TypeClef -1 and DateLimite MaxValue, which is neither unlimited nor expired. An inactive
    ''' reader returns them unchanged. The exception path returns a default structure whose
    ''' DateLimite is DateTime.MinValue, which EstIllimitte reads as unlimited, with Valeur 0.
    ''' </summary>
    Public Function LireCleUNIKEYSTD() As RetourLectureClef


        'Gestion du module d'interéroperabilité avec les clés UNIKEY Standard
        m_o_unikey_std = New ReadUnikey.UnikeyStd

        Dim RetourCleReseau As New RetourLectureClef()
        RetourCleReseau.Valeur = 0
        RetourCleReseau.DateLimite = DateTime.MaxValue
        RetourCleReseau.DateNow = DateTime.MaxValue
        RetourCleReseau.NumSerie = ""
        RetourCleReseau.TypeClef = -1
        RetourCleReseau.NbClefConnected = 0

        If m_o_unikey_std.Actif = False Then
            Return RetourCleReseau
        End If


        Try
            Try
                ' The file is removed before the search, and a failed delete is ignored;
                ' LireCleUNIKEYPro writes it back through Vérifier_Presence_INI.
                System.IO.File.Delete(System.IO.Path.Combine(Application.StartupPath, "NetUniKey.ini"))
            Catch ex As Exception
            End Try

            Dim int_Identités_clé As UInteger = 0

            ' A sum of 0 tells the loop that no key has been accepted yet.
            m_o_unikey_std.Somme_Module = 0
            m_o_unikey_std.MonApplication = m_MonApplication

            'Logiquement, dans le cas STD, on aura un seul clé, car la fonction chercher_Unikey temporise.
            'Du coup, on ne devrait JAMAIS rentrer dans la boucle comme premier cas avec m_o_unikey_std.Chercher_Unikey_Next
            int_Identités_clé = m_o_unikey_std.Chercher_Unikey
            RetourCleReseau.NbClefConnected = int_Identités_clé
            ' The first key is already selected by Chercher_Unikey, so only later indexes call
            ' Chercher_Unikey_Next. A count of 0 skips the loop and leaves Valeur at 0.
            For int_Num_Clé As Integer = 0 To int_Identités_clé - 1

                If int_Num_Clé = 0 Then
                Else
                    m_o_unikey_std.Chercher_Unikey_Next()
                End If

                If m_o_unikey_std.Num_Erreur = -214 Then
                    'Plus d'unikey connectée. 
                    Exit For
                End If

                RetourCleReseau.NumSerie = m_o_unikey_std.IdHardware.ToString()
                m_o_unikey_std.Chercher_Type_Cle()
                RetourCleReseau.TypeClef = m_o_unikey_std.TypeClef

                ' The first accepted key sets the sum outright; later keys are merged through
                ' TraiterLicencesDejaPresentes in the Else branch.
                If m_o_unikey_std.Somme_Module = 0 Then
                    m_o_unikey_std.Somme_Module = m_o_unikey_std.Lire_Valeur
                    'Qu'on utilise la CMT ou m_o_unikey_std.TypeModuleTeste peu importe. Une clé TIME ne peut pas avoir une valeure différente de 8 dans un point !!!
                    If m_o_unikey_std.TypeClef = ReadUnikey.Unikey.tTypeCle.Time Then
                        'Faire les 2 modifications ici....car aussi utilisé dans CreationEcibatINI
                        RetourCleReseau.DateLimite = m_o_unikey_std.Lire_Date_limite
                        RetourCleReseau.DateNow = m_o_unikey_std.Lire_Date_Now_limite

                        ' Nothing assigned to the numeric sum gives 0, so the next key in the loop
                        ' is again handled as the first accepted one. A lone key keeps its value
                        ' even when demo or expired, and Lire then judges its dates.
                        If RetourCleReseau.DateLimite = DateTime.MaxValue Then
                            '20/09/2017 sur un système multi-user, il ne faut pas prendre en compte la validité d'un module de type DEMO
                            If int_Identités_clé > 1 Then
                                m_o_unikey_std.Somme_Module = Nothing
                            End If
                        End If

                        If RetourCleReseau.EstDepasse Then
                            If int_Identités_clé > 1 Then
                                m_o_unikey_std.Somme_Module = Nothing
                            End If
                        End If


                    ElseIf m_o_unikey_std.TypeClef = ReadUnikey.Unikey.tTypeCle.Monoposte Then
                        ' DateTime.MinValue marks the key as unlimited for EstIllimitte; DateNow
                        ' is today.
                        RetourCleReseau.DateLimite = DateTime.MinValue
                        RetourCleReseau.DateNow = Now.Date

                    End If
                Else

                    ' For later keys, Time keys with a MaxValue or past date add nothing, while
                    ' Monoposte and any other type add all their modules. The result's dates come
                    ' from whichever key was read last, so a Monoposte key read after a Time key
                    ' makes the whole result count as unlimited.
                    Dim int_Modules_CleSTD As Double = m_o_unikey_std.Lire_Valeur

                    If m_o_unikey_std.TypeClef = ReadUnikey.Unikey.tTypeCle.Time Then
                        'Faire les 2 modifications ici....car aussi utilisé dans CreationEcibatINI
                        RetourCleReseau.DateLimite = m_o_unikey_std.Lire_Date_limite
                        RetourCleReseau.DateNow = m_o_unikey_std.Lire_Date_Now_limite

                        If RetourCleReseau.DateLimite = DateTime.MaxValue Then
                            '20/09/2017 Il ne faut pas prendre en compte les modules de type DEMO
                        Else
                            If RetourCleReseau.EstDepasse Then
                                '20/09/2017 Il ne faut pas prendre en compte les modules de type TIME périmé
                            Else
                                TraiterLicencesDejaPresentes(int_Modules_CleSTD, m_o_unikey_std.Somme_Module)
                            End If
                        End If

                    ElseIf m_o_unikey_std.TypeClef = ReadUnikey.Unikey.tTypeCle.Monoposte Then
                        RetourCleReseau.DateLimite = DateTime.MinValue
                        RetourCleReseau.DateNow = Now.Date
                        TraiterLicencesDejaPresentes(int_Modules_CleSTD, m_o_unikey_std.Somme_Module)

                    Else
                        TraiterLicencesDejaPresentes(int_Modules_CleSTD, m_o_unikey_std.Somme_Module)

                    End If

                End If

            Next

            ' Valeur is taken from the reader's sum, which may have been reset to 0 in the
            ' multi-key Time cases above.
            RetourCleReseau.Valeur = m_o_unikey_std.Somme_Module

            Return RetourCleReseau
        Catch ex As Exception
            Return New RetourLectureClef()
        End Try



    End Function

    ''' <summary>
    ''' Returns -1 when RechercherCleEutron finds no key. Otherwise it merges the modules of each
    ''' slot flagged as found into Total_Modules, so a module present on two keys counts once, and
    ''' found keys carrying nothing give 0.
    ''' </summary>
    Public Function LireClePhysique_Eutron() As Integer

        Dim result As Boolean

        result = SmartKeyEutron.RechercherCleEutron()

        If result = False Then
            Return -1
        End If

        Dim Total_Modules As Double
        Dim Total_Modules1 As Double
        Dim Total_Modules2 As Double
        Dim Total_Modules3 As Double
        Dim Total_Modules4 As Double
        Dim Total_Modules5 As Double

        Total_Modules = 0
        Total_Modules1 = 0
        Total_Modules2 = 0
        Total_Modules3 = 0
        Total_Modules4 = 0
        Total_Modules5 = 0

        If SmartKeyEutron.mBlnClef1Trouvee = True Then
            Total_Modules1 += SmartKeyEutron.LectureCleEutron(SmartKeyEutron.key1, "ECIBAT1")
            TraiterLicencesDejaPresentes(Total_Modules1, Total_Modules)
        End If
        If SmartKeyEutron.mBlnClef2Trouvee = True Then
            Total_Modules2 += SmartKeyEutron.LectureCleEutron(SmartKeyEutron.key2, "ECIBAT2")
            TraiterLicencesDejaPresentes(Total_Modules2, Total_Modules)
        End If
        If SmartKeyEutron.mBlnClef3Trouvee = True Then
            Total_Modules3 += SmartKeyEutron.LectureCleEutron(SmartKeyEutron.key3, "ECIBAT3")
            TraiterLicencesDejaPresentes(Total_Modules3, Total_Modules)
        End If
        If SmartKeyEutron.mBlnClef4Trouvee = True Then
            Total_Modules4 += SmartKeyEutron.LectureCleEutron(SmartKeyEutron.key4, "ECIBAT4")
            TraiterLicencesDejaPresentes(Total_Modules4, Total_Modules)
        End If
        If SmartKeyEutron.mBlnClef5Trouvee = True Then
            Total_Modules5 += SmartKeyEutron.LectureCleEutron(SmartKeyEutron.key5, "ECIBAT5")
            TraiterLicencesDejaPresentes(Total_Modules5, Total_Modules)
        End If

        Return Total_Modules


    End Function

    Public Function LireClePhysique_Rainbow() As Integer
        ' A 64-bit process always gets -1, the same value as a missing key, so callers treat the
        ' key as absent.
        If Environment.Is64BitProcess Then 'Appel d'un environnement 64bits
            Return -1
        Else ' Appel d'un environnement 32 bits
            Return LectureCleRainbow()
        End If

    End Function

    ''' <summary>
    ''' Reads one module level directly, with no merging or error handling here.
    ''' </summary>
    Public Function LireModuleCleReseau(ByRef MonModule As TypeModule, ByRef Descriptif_Erreur As String) As Short
        Return LireCleSmartKey_NET(MonModule, Descriptif_Erreur)
    End Function

    ''' <summary>
    ''' Queries each module of listeModule that is in ModuleTeste and sums those reporting a
    ''' positive level with no error text; a negative level stops the loop and becomes the return
    ''' value with a numbered description. Example: with ModuleTeste = MULTIDOC Or PLANNING and both
    ''' levels positive, the result is MULTIDOC + PLANNING. The default mask leaves out BIM_ESTIM,
    ''' so it is only queried when the caller includes it.
    ''' </summary>
    Public Function LireCleReseau(ByRef Descriptif_Erreur As String, Optional ByVal ModuleTeste As TypeModule = TypeModule.MULTIDOC Or TypeModule.ESTIMATIF Or TypeModule.QUANTITATIF Or TypeModule.DIGITAL Or TypeModule.APPELOFFRE Or TypeModule.ECOBANQUE Or TypeModule.OPTIGEST Or TypeModule.GESTIONDETEMPS Or TypeModule.SUIVIDECHANTIER Or TypeModule.FACTURE Or TypeModule.PLANNING Or TypeModule.CRC) As Short

        Dim niveau_clé_admin As Short
        Dim erreur As String = ""

        On Error GoTo Erreur

        Dim listeModule() = {TypeModule.MULTIDOC, TypeModule.ESTIMATIF, TypeModule.DIGITAL, TypeModule.QUANTITATIF, TypeModule.APPELOFFRE,
                             TypeModule.ECOBANQUE, TypeModule.OPTIGEST, TypeModule.GESTIONDETEMPS, TypeModule.SUIVIDECHANTIER, TypeModule.FACTURE, TypeModule.PLANNING, TypeModule.CRC, TypeModule.BIM_ESTIM}

        Dim Lng_Module, Indice As Short
        Dim Total_Niveau As Short

        For Each Lng_Module In listeModule

            If (ModuleTeste And Lng_Module) = Lng_Module Then
                niveau_clé_admin = LireCleSmartKey_NET(CType(Lng_Module, TypeModule), erreur)
                If niveau_clé_admin < 0 Then
                    Exit For
                ElseIf erreur = "" And niveau_clé_admin > 0 Then
                    Total_Niveau += Lng_Module
                End If
            End If

        Next

        ' niveau_clé_admin holds the level of the last module queried; when nothing matched
        ' ModuleTeste it is still 0, giving a result of 0 and an empty description.
        If niveau_clé_admin >= 0 Then
            LireCleReseau = Total_Niveau
            Descriptif_Erreur = ""
        Else
            LireCleReseau = niveau_clé_admin
            Descriptif_Erreur = "Problème n°" & CStr(niveau_clé_admin) & " lors de la lecture de la clé réseau." & vbCrLf & erreur & vbCrLf & vbCrLf
        End If

        Exit Function

' Any runtime error gives -1 and a numbered description, and this path shows a message box itself
' instead of raising MessageShow.
Erreur:

        LireCleReseau = -1
        Descriptif_Erreur = "Problème n°" & Err.Number & " dans LireCleReseau" & vbNewLine & vbNewLine & "Description :" & Err.Description

        MsgBox(Descriptif_Erreur, MsgBoxStyle.Critical)

    End Function

    ''' <summary>
    ''' Opens the network UniKey reader, writes NetUniKey.ini first, then walks the found keys until
    ''' one reads without error; that reader's Somme_Module is the result. A non-zero
    ''' _ApplicationPourLicence replaces m_MonApplication for this read and later ones. An inactive
    ''' reader, no key, or an exception gives 0. The default mask includes BIM_ESTIM but not CRC.
    ''' </summary>
    Public Function LireCleUNIKEYPro(Optional ByRef ModuleTeste As Integer = TypeModule.MULTIDOC Or TypeModule.ESTIMATIF Or TypeModule.QUANTITATIF Or TypeModule.DIGITAL Or TypeModule.APPELOFFRE Or TypeModule.ECOBANQUE Or TypeModule.OPTIGEST Or TypeModule.GESTIONDETEMPS Or TypeModule.SUIVIDECHANTIER Or TypeModule.FACTURE Or TypeModule.PLANNING Or TypeModule.BIM_ESTIM, Optional ByVal _ApplicationPourLicence As tApplication = 0) As Integer

        If _ApplicationPourLicence <> 0 Then
            m_MonApplication = _ApplicationPourLicence
        End If

        'Gestion du module d'interéroperabilité avec les clés UNIKEY RESEAU
        m_o_unikey_pro = New ReadUnikey.UnikeyPro

        If m_o_unikey_pro.Actif = False Then
            Return 0
        End If

        Try
            'Création du fichier unikey.ini
            Vérifier_Presence_INI(Application.StartupPath, False)

            Dim int_Identités_clé As UInteger = 0
            m_o_unikey_pro.Somme_Module = 0
            m_o_unikey_pro.MonApplication = m_MonApplication

            int_Identités_clé = m_o_unikey_pro.Chercher_Unikey()
            For int_Num_Clé As Integer = 0 To int_Identités_clé - 1

                If int_Num_Clé = 0 Then
                Else
                    m_o_unikey_pro.Chercher_Unikey_Next()
                End If


                '005369
                '-214 an open error that no unikey USB is detected on this machine.( in hexadecimal, is 0xFFFF FF2A, it is the same of -214 in decimal)
                If m_o_unikey_pro.Num_Erreur = -214 Then
                    Exit For
                End If

                m_o_unikey_pro.ModuleTeste = ModuleTeste

                m_o_unikey_pro.Lire_Valeur()

                ' Num_Erreur 0 after the read ends the search, so the first key that reads cleanly
                ' supplies the result, and keys that fail keep the loop going.
                If m_o_unikey_pro.Num_Erreur = 0 Then
                    Exit For
                End If


            Next

            Return m_o_unikey_pro.Somme_Module

        Catch ex As Exception
            Return 0
        End Try


    End Function

    ''' <summary>
    ''' Overwrites str_Fichier with the network UniKey client settings. An empty server or port is
    ''' replaced by the value stored under REGISTRE_LICENCE, which may itself be empty. TimeOut is
    ''' always written as 5 and AutoStart as 0, whatever the arguments.
    ''' </summary>
    Public Sub Creer_Fichier_Unikey_INI(str_Fichier As String, Optional str_Serveur As String = "", Optional str_Port As String = "")

        If str_Serveur = "" Then
            str_Serveur = REGISTRE_UNIKEY_PRO_IP
        End If
        If str_Port = "" Then
            str_Port = REGISTRE_UNIKEY_PRO_PORT

        End If

        Using objSw As New IO.StreamWriter(str_Fichier, False)
            objSw.WriteLine("[Header]")
            objSw.WriteLine("FileType" & vbTab & "=NetUniKey.ini")
            objSw.WriteLine("FileVersion " & vbTab & "=1")
            objSw.WriteLine("[General]")
            objSw.WriteLine("WorkingMode " & vbTab & "=2")
            objSw.WriteLine(vbTab & vbTab & vbTab & vbTab & "# 1 local UniKey")
            objSw.WriteLine(vbTab & vbTab & vbTab & vbTab & "# 2 Network UniKey")
            objSw.WriteLine(vbTab & vbTab & vbTab & vbTab & "# 3 local UniKey -> Network UniKey (default)")
            objSw.WriteLine(vbTab & vbTab & vbTab & vbTab & "# 4 Network UniKey -> local UniKey")
            objSw.WriteLine("AccessMode" & vbTab & "=2")
            objSw.WriteLine(vbTab & vbTab & vbTab & vbTab & "# 0 Access NetUniKey per IP address (default)")
            objSw.WriteLine(vbTab & vbTab & vbTab & vbTab & "# 1 Access NetUniKey per process")
            objSw.WriteLine(vbTab & vbTab & vbTab & vbTab & "# 2 Access NetUniKey per thread")
            objSw.WriteLine(vbTab & vbTab & vbTab & vbTab & "# 3 Access NetUniKey per shared IP mode")
            objSw.WriteLine("[ServerSetting]")
            objSw.WriteLine("SearchingMode " & vbTab & "=1")
            objSw.WriteLine(vbTab & vbTab & vbTab & vbTab & "# 0 direct connect, no broadcast")
            objSw.WriteLine(vbTab & vbTab & vbTab & vbTab & "# 1 direct connect, then broadcast (default)")
            objSw.WriteLine(vbTab & vbTab & vbTab & vbTab & "# 2 broadcast first, then direct connect")
            objSw.WriteLine("ServerIP" & vbTab & "=" & str_Serveur)
            objSw.WriteLine("Port" & vbTab & vbTab & "=" & str_Port)
            objSw.WriteLine("TimeOut" & vbTab & vbTab & "=5")
            objSw.WriteLine(vbTab & vbTab & vbTab & vbTab & "# send/receive time out value in second")
            objSw.WriteLine("AutoStart" & vbTab & "=0")
            objSw.WriteLine(vbTab & vbTab & vbTab & vbTab & "# 1 auto start server when system starts")
            objSw.WriteLine(vbTab & vbTab & vbTab & vbTab & "# 0 disable auto start function (default)")
        End Using

    End Sub

    ''' <summary>
    ''' Vérifie systématiquement tous les chemins par lesquels l'application peut aller chercher le fichier NetUnikey.INI
    ''' S'il ne le trouve pas, il le créer à l'endroit voulu (Exécutable, Data ou Licence)
    ''' </summary>
    Public Function Vérifier_Presence_INI(str_Path_Appli As String, ByVal bln_Pour_Licence As Boolean) As Boolean

        ' The file is rewritten on every call, not only when it is missing; bln_Pour_Licence is
        ' only passed along, and any write error returns False.
        Try

            'Créer le fichier NetUnikey.ini dans l'Appli
            Dim str_File As String = Path.Combine(str_Path_Appli, "NetUniKey.ini")
            Creer_Fichier_Unikey_INI(str_File)

            If File.Exists(str_File) Then
                Return True
            Else
                Return Vérifier_Presence_INI(str_Path_Appli, bln_Pour_Licence)
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' int_Valeur_CleForcee is taken by value and returned with the modules of each requested
    ''' family merged in; int_TypeCle is an ePhysical_Key mask choosing those families. A reader
    ''' returning -1 is skipped, for example Rainbow in a 64-bit process, and an expired UniKey adds
    ''' nothing. Any other exception returns 0, dropping the starting value.
    ''' </summary>
    Public Function Lire_Cle_Physique(int_Valeur_CleForcee As Integer, int_TypeCle As Integer) As Integer

        Try

            Dim dlb_Valeur As Double

            If (int_TypeCle And ePhysical_Key.RAINBOW) = ePhysical_Key.RAINBOW Then
                dlb_Valeur = LireClePhysique_Rainbow()
                If dlb_Valeur <> -1 Then
                    TraiterLicencesDejaPresentes(dlb_Valeur, int_Valeur_CleForcee)
                End If
            End If

            If (int_TypeCle And ePhysical_Key.SMARTKEY) = ePhysical_Key.SMARTKEY Then
                dlb_Valeur = LireClePhysique_Eutron()
                If dlb_Valeur <> -1 Then
                    TraiterLicencesDejaPresentes(dlb_Valeur, int_Valeur_CleForcee)
                End If
            End If

            If (int_TypeCle And ePhysical_Key.UNIKEY) = ePhysical_Key.UNIKEY Then
                Dim Retour_Unikey As RetourLectureClef = LireCleUNIKEYSTD()
                If Retour_Unikey.EstDepasse = False Then
                    TraiterLicencesDejaPresentes(Retour_Unikey.Valeur, int_Valeur_CleForcee)
                End If
            End If

            Return int_Valeur_CleForcee


        Catch ex As System.Threading.ThreadAbortException

        Catch ex As Exception
            Return 0

        End Try


    End Function

    ''' <summary>
    ''' Reads the number stored under the application's name. A missing value falls back to "0",
    ''' which is tCLE_LOGICIEL, and a read or conversion failure also gives tCLE_LOGICIEL; any other
    ''' number is returned as is, even one with no enum member.
    ''' </summary>
    Private Function SortirTypeProtection(str_Application As String) As TypeCleProtection

        Try
            Return CInt(g_o_Registre.Lire(REGISTRE_LICENCE & "\TypeProtection", str_Application, CStr(0)))
        Catch ex As Exception
            Return TypeCleProtection.tCLE_LOGICIEL
        End Try

    End Function

    ''' <summary>
    ''' Returns the stored flag converted to Boolean, "False" when absent; a failed read or a value
    ''' that does not convert gives False.
    ''' </summary>
    Public Function ForcerLectureClefUsb(ByRef strCodeProduit As String) As Boolean

        'Lecture de l'indicateur à True qui force la lecture de clé USB
        'Utilisables pour que les partenaires puissent lancer l'outil licence

        Try
            'Cette clé est retirée via l'outil licence
            Return g_o_Registre.Lire(REGISTRE_LICENCE & "\ForcerClefUsb", strCodeProduit, CStr(False))

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Writes the enum's number as text, the form SortirTypeProtection converts back with CInt.
    ''' </summary>
    Public Sub EnregistrerTypeProtection(strCodeProduit As String, LeTypeDeProtection As TypeCleProtection)

        g_o_Registre.Ecrire(REGISTRE_LICENCE & "\TypeProtection", strCodeProduit, CStr(LeTypeDeProtection))

    End Sub

    ''' <summary>
    '''Cette fonction sert à Créer un proxy
    ''' </summary>
    Public Function CreateProxy() As System.Net.WebProxy
        ' The proxy address is the name and port joined by a colon, and a value Uri cannot parse
        ' makes it throw, so the function returns Nothing. With both user name and password empty,
        ' default credentials are used; if either is set, both are passed as explicit credentials.
        Try
            Dim objNewProxy As System.Net.WebProxy = Nothing
            objNewProxy = New System.Net.WebProxy
            Dim newUri As New Uri(m_InfosConnexion.str_Proxy_Name & ":" & m_InfosConnexion.str_Proxy_Port)
            objNewProxy.Address = newUri

            If (m_InfosConnexion.str_Proxy_UserName = "" And m_InfosConnexion.str_Proxy_PassWord = "") Then
                objNewProxy.UseDefaultCredentials = True
            Else
                objNewProxy.UseDefaultCredentials = False
                objNewProxy.Credentials = New System.Net.NetworkCredential(m_InfosConnexion.str_Proxy_UserName, m_InfosConnexion.str_Proxy_PassWord)
            End If

            Return objNewProxy

        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Fills m_InfosConnexion field by field from the updater's connection settings, and the first
    ''' failing read stops the rest, which keep their previous values. UseProxy defaults to "False"
    ''' before CBool converts it.
    ''' </summary>
    Friend Sub Lire_REG_Connexion()

        Try
            With m_InfosConnexion
                .str_Login = g_o_Registre.Lire("SOFTWARE\PRIVILIX-BAT\Updater\\ConnexionInternet", "Login", "").ToString
                .str_Mdp = g_o_Registre.Lire("SOFTWARE\PRIVILIX-BAT\Updater\\ConnexionInternet", "MotDePasse", "").ToString
                .bln_Use_Proxy = CBool(g_o_Registre.Lire("SOFTWARE\PRIVILIX-BAT\Updater\\ConnexionInternet", "UseProxy", "False"))
                .str_Proxy_Name = g_o_Registre.Lire("SOFTWARE\PRIVILIX-BAT\Updater\\ConnexionInternet", "ProxyName", "").ToString
                .str_Proxy_Port = g_o_Registre.Lire("SOFTWARE\PRIVILIX-BAT\Updater\\ConnexionInternet", "ProxyPort", "").ToString
                .str_Proxy_UserName = g_o_Registre.Lire("SOFTWARE\PRIVILIX-BAT\Updater\\ConnexionInternet", "ProxyUserName", "").ToString
                .str_Proxy_PassWord = g_o_Registre.Lire("SOFTWARE\PRIVILIX-BAT\Updater\\ConnexionInternet", "ProxyPassword", "").ToString
            End With
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Registry root for the protection type, the forced USB flag and the network UniKey settings.
    ''' </summary>
    Public ReadOnly Property REGISTRE_LICENCE() As String
        Get
            Return "SOFTWARE\PRIVILIX-BAT\Licence6"
        End Get
    End Property

    Public ReadOnly Property REGISTRE_LICENCE_OLD() As String
        Get
            Return "SOFTWARE\PRIVILIX-BAT\Licence5"
        End Get
    End Property

    Public ReadOnly Property Liste_Nom_Modules() As Dictionary(Of Integer, String)
        Get
            Return m_tbl_Module_Intitule
        End Get
    End Property

    ''' <summary>
    ''' Read through g_o_Registre on every access; Creer_Fichier_Unikey_INI falls back to it when no
    ''' server is given.
    ''' </summary>
    Public Property REGISTRE_UNIKEY_PRO_IP() As String
        Get
            Return g_o_Registre.Lire(REGISTRE_LICENCE & "\Reseau\UNIKEY", "IP", "")
        End Get
        Set(value As String)
            g_o_Registre.Ecrire(REGISTRE_LICENCE & "\Reseau\UNIKEY", "IP", value)
        End Set
    End Property

    Public Property REGISTRE_UNIKEY_PRO_PORT() As String
        Get
            Return g_o_Registre.Lire(REGISTRE_LICENCE & "\Reseau\UNIKEY", "PORT", "")
        End Get
        Set(value As String)
            g_o_Registre.Ecrire(REGISTRE_LICENCE & "\Reseau\UNIKEY", "PORT", value)
        End Set
    End Property


    ''' <summary>
    ''' Reads and writes the first protocol entry of the network SmartKey client's registry settings
    ''' directly.
    ''' </summary>
    Public Property REGISTRE_SMARTKEY_NET() As String
        Get
            Return g_o_Registre.Lire("SOFTWARE\Eutron\Smartkey Multilan Client", "Protocol1", "")
        End Get
        Set(value As String)
            g_o_Registre.Ecrire("SOFTWARE\Eutron\Smartkey Multilan Client", "Protocol1", value)
        End Set
    End Property

    Public ReadOnly Property InfosConnexion() As tInfosConnexion
        Get
            Return m_InfosConnexion
        End Get
    End Property

    ''' <summary>
    ''' Same value as Resultat_Lecture: the merged module mask from the last Lire pass.
    ''' </summary>
    Public ReadOnly Property CodeLicence() As Integer
        Get
            Return m_int_Resultat
        End Get
    End Property

    ''' <summary>
    ''' From the last Lire pass; only the software-key read fills it from the library, while other
    ''' protection types leave the fresh structure's value.
    ''' </summary>
    Public ReadOnly Property EtatJeton() As ObvoNex.Protection.TypeEtatJeton
        Get
            Return m_mesParametres.EtatJeton
        End Get
    End Property

    Public ReadOnly Property TypeProtection() As TypeCleProtection
        Get
            Return m_TypeProtection
        End Get
    End Property

    ''' <summary>
    ''' Reads the registry on each access, independently of the last Lire call and without the
    ''' Planning and Digit redirection.
    ''' </summary>
    Public ReadOnly Property TypeProtection(str_Application As String) As TypeCleProtection
        Get
            Return SortirTypeProtection(str_Application)
        End Get
    End Property

    ''' <summary>
    ''' True suppresses the routine rental notices in Lire; the near-expiry and expired messages
    ''' still appear.
    ''' </summary>
    Public WriteOnly Property MessageLocation() As Boolean
        Set(value As Boolean)
            m_bln_MessageLocation = value

        End Set
    End Property

    ''' <summary>
    ''' Gives 0 until LireCleUNIKEYPro has created the network reader.
    ''' </summary>
    Public ReadOnly Property Nb_User() As Integer
        Get
            If Not m_o_unikey_pro Is Nothing AndAlso Not m_o_unikey_pro Is DBNull.Value Then
                Return m_o_unikey_pro.Nb_User
            Else
                Return 0
            End If


        End Get
    End Property

    Public ReadOnly Property Resultat_Lecture() As Integer
        Get
            Return m_int_Resultat
        End Get
    End Property

    ''' <summary>
    ''' Reports the reader for the given key type; other types, or a reader not yet created, give an
    ''' empty string.
    ''' </summary>
    Public ReadOnly Property Erreur(_Type As TypeCleProtection) As String
        Get
            Select Case _Type
                Case TypeCleProtection.tCLE_PHYSIQUE_UNIKEY_MONOPOSTE, TypeCleProtection.tCLE_PHYSIQUE_UNIKEY_MONOPOSTE_TIME
                    If Not m_o_unikey_std Is Nothing AndAlso Not m_o_unikey_std Is DBNull.Value Then
                        Return m_o_unikey_std.Erreur
                    End If

                Case TypeCleProtection.tCLE_PHYSIQUE_UNIKEY_RESEAU
                    If Not m_o_unikey_pro Is Nothing AndAlso Not m_o_unikey_pro Is DBNull.Value Then
                        Return m_o_unikey_pro.Erreur
                    End If

            End Select

            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Same dispatch as Erreur, giving 0 for other types or a reader not yet created.
    ''' </summary>
    Public ReadOnly Property Num_Erreur(_Type As TypeCleProtection) As Integer
        Get
            Select Case _Type
                Case TypeCleProtection.tCLE_PHYSIQUE_UNIKEY_MONOPOSTE, TypeCleProtection.tCLE_PHYSIQUE_UNIKEY_MONOPOSTE_TIME
                    If Not m_o_unikey_std Is Nothing AndAlso Not m_o_unikey_std Is DBNull.Value Then
                        Return m_o_unikey_std.Num_Erreur
                    End If

                Case TypeCleProtection.tCLE_PHYSIQUE_UNIKEY_RESEAU
                    If Not m_o_unikey_pro Is Nothing AndAlso Not m_o_unikey_pro Is DBNull.Value Then
                        Return m_o_unikey_pro.Num_Erreur
                    End If

            End Select

            Return 0
        End Get
    End Property

    ''' <summary>
    ''' The numbers are stored in the registry by EnregistrerTypeProtection and read back by
    ''' SortirTypeProtection, so existing members must keep their values.
    ''' </summary>
    Public Enum TypeCleProtection As Integer
        tCLE_LOGICIEL = 0
        tCLE_PHYSIQUE_SMARTKEY_MONOPOSTE = 1
        tCLE_PHYSIQUE_RAINBOW_MONOPOSTE = 2
        tCLE_PHYSIQUE_SMARTKEY_RESEAU = 3
        tCLE_PHYSIQUE_UNIKEY_MONOPOSTE = 4
        tCLE_PHYSIQUE_UNIKEY_RESEAU = 5
        tCLE_PHYSIQUE_UNIKEY_MONOPOSTE_TIME = 6
        ' Read by the callers for a 10 s re-check interval. Lire does not handle it: a registry
        ' value of 7 gets the "n'est pas prévu" refusal.
        RD = 7

    End Enum

    ''' <summary>
    ''' Cette structure contient les informations vitales à connaître sur une clé logiciel
    ''' </summary>
    Public Structure sParametresZenteLor

        ' information utilisateur codées dans la clé

        Public Nom As String
        Public Prenom As String
        Public Entreprise As String
        Public Adresse1 As String
        Public Adresse2 As String
        Public CodePostal As String
        Public Ville As String
        Public Pays As String

        Public Tel As String
        Public Fax As String
        Public Mail As String

        Public Version As String
        Public CodeProduit As String
        Public NumSerie As String
        Public NumMAJ As Short

        ' date limite dans le cas d'une clé en location
        Public DateLimite As Date
        ' nombre de jours restant pour la lecture ou l'enregistrement
        Public NbsJourRestant As Double

        Public NbsUtilisation As Double

        ' état de validité de la clé
        Public EtatJeton As ObvoNex.Protection.TypeEtatJeton
        ' propriété indiquant si la clé est une clé maitresse

        Public JetonMaster As Boolean

        ' propriété lecture seule retournant le mode de fonctionnement actif
        Public ModeFonctionnement As Short

        ' chemin d'accès du DLL ZenteLor
        Public PathDossierAppli As String

        Public CodeModification As String

        ''' <summary>
        ''' Module mask returned by the software read; Lire starts m_int_Resultat from it.
        ''' </summary>
        Public Valeur As Integer

        Public Message1 As String
        Public Message2 As String
        Public Message3 As String

        ''' <summary>
        ''' Lire treats 8 in demo state as an ended rental.
        ''' </summary>
        Public ErreurNum As Double
        ''' <summary>
        ''' Also set by Lire's hardware branches and shown first in the final failure message.
        ''' </summary>
        Public ErreurDescription As String

        Public Modules_Presents As Integer


        Public Path As String


    End Structure

    ''' <summary>
    ''' Connection and proxy settings read by Lire_REG_Connexion; CreateProxy uses the name, port,
    ''' user name and password fields.
    ''' </summary>
    Public Structure tInfosConnexion
        Public str_Login As String
        Public str_Mdp As String
        Public bln_Use_Proxy As Boolean
        Public str_Proxy_Name As String
        Public str_Proxy_Port As String
        Public str_Proxy_UserName As String
        Public str_Proxy_PassWord As String
    End Structure

    ''' <summary>
    ''' Result of one LireCleUNIKEYSTD call: the merged module mask, the dates of the last key read,
    ''' its serial number and type, and how many keys the search reported.
    ''' </summary>
    Public Structure RetourLectureClef
        Public Valeur As Integer
        Public DateLimite As DateTime
        Public DateNow As DateTime
        Public NumSerie As String
        Public TypeClef As Integer
        Public NbClefConnected As Integer
        ''' <summary>
        ''' DateTime.MinValue, which is also the value in a default-constructed structure, means no
        ''' limit.
        ''' </summary>
        Public ReadOnly Property EstIllimitte() As Boolean
            Get
                If DateLimite = DateTime.MinValue Then
                    Return True
                Else
                    Return False
                End If
            End Get
        End Property
        ''' <summary>
        ''' Expired once DateNow falls on a later calendar day than DateLimite. A limit on day 10
        ''' with DateNow on day 11 gives a difference of 1, so expired; the same day gives 0 and is
        ''' still valid. Times of day are ignored.
        ''' </summary>
        Public ReadOnly Property EstDepasse() As Boolean
            Get
                If EstIllimitte Then
                    Return False
                Else
                    If DateDiff(DateInterval.Day, DateLimite.Date, DateNow.Date) > 0 Then
                        Return True
                    Else
                        Return False
                    End If
                End If

            End Get
        End Property

    End Structure


#Region "Constantes"

    Friend Enum tTypeVraie As Integer
        STD = 103
        PRO = 102

    End Enum
    ''' <summary>
    ''' Powers of two, so several key families can be combined with Or.
    ''' </summary>
    Public Enum tTypeCle As Integer
        SMARTKEY = 1
        UNIKEY = 2
        RAINBOW = 4

    End Enum
    Public Enum tMarqueCle As Integer
        INCONNU = -1
        STD = 0
        PRO = 1
    End Enum

#End Region

End Class

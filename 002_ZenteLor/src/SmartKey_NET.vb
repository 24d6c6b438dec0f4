' Talks to a network SmartKey dongle through smartlink in SKEYLINK.dll, using the module-level
' Short array SKEY as both request and reply buffer. Each call fills fixed slots (network command,
' key command, label, password, data), passes SKEY(INI_NET_COM) by reference, then reads the
' outcome from SKEY(SKEY_STATUS) and, for reads, from the data slots. TesterModule opens the key
' for one product's application number and caches the status. LireCleSmartKey_NET turns that
' status into a maximum user count or French error text, decoding the count from the key's data
' area through Key_Array_To_String_Perso, Asc_To_Hex and BaseX. Because every call shares SKEY,
' the label and password written by one call remain for the next, and two calls running at once
' would overwrite each other's request.
Imports PRIVILIXApp.Declarations
Imports ZenteLor.SMARTKEY

Module SmartKey_NET

#Region " Constante Serveur SKEY "
  Const MAX_LEN_LABEL As Short = 16          ' max length of label 
  Const MAX_LEN_PASSWORD As Short = 16       ' max length of password
  Const MAX_LEN_DATA As Short = 64           ' max length of data
  Const MAX_LEN_EXTENDED As Short = 352      ' max length of extended data
  Const MAX_LEN_SCRAMBLE As Short = 8        ' max length of scrambling key
#End Region

#Region " Position dans le tableau SKEY "
  ''' <summary>
  ''' Each index addresses one Short of SKEY, and each Short packs two bytes. Label 6–13 is 8 Shorts
  ''' (16 bytes) and password 14–21 is 16 bytes. Data 22–53 is 32 Shorts (64 bytes) and extended
  ''' 56–231 is 176 Shorts (352 bytes), matching the MAX_LEN constants above.
  ''' </summary>
  Const INI_NET_COM As Short = 1             ' address of command for network
  Const END_NET_COM As Short = 1             ' address of command for network
  Const INI_NET_PSW As Short = 2             ' address of password for network
  Const END_NET_PSW As Short = 3             ' address of password for network
  Const INI_LPT As Short = 4                 ' address of lpt to send (LPT1,LPT2,LPT3)
  Const END_LPT As Short = 4                 ' address of lpt to send (LPT1,LPT2,LPT3)
  Const INI_COMMAND As Short = 5             ' address of command to send
  Const END_COMMAND As Short = 5             ' address of command to send
  Const INI_LABEL As Short = 6               ' label to send or return
  Const END_LABEL As Short = 13              ' label to send or return
  Const INI_PASSWORD As Short = 14           ' password to send
  Const END_PASSWORD As Short = 21           ' password to send
  Const INI_DATA As Short = 22               ' data to send or return
  Const END_DATA As Short = 53               ' data to send or return
  Const SKEY_FAIL As Short = 54              ' status item
  Const SKEY_STATUS As Short = 55            ' communications status for interactive mode
  Const INI_EXTENDED As Short = 56           ' extended data to send or return
  Const END_EXTENDED As Short = 231          ' extended data to send or return
#End Region

#Region " Statuts retournés "
  Const ST_OK As Short = 0                   ' Command O.K.
  Const ST_KEY_NONE As Short = -1            ' SMARTKEY is not present
  Const ST_SYNT_ERR As Short = -2            ' A syntax error 
  Const ST_LABEL_FAILED As Short = -3        ' A nonexistent label is specified 
  Const ST_PW_DATA_FAILED As Short = -4      ' A wrong password is specified 
  Const ST_NET_ERROR As Short = -5           ' Network problem
  Const ST_CLOSE_ERROR As Short = -6         ' Error closing connection   
  Const ST_ACCESS_ERROR As Short = -7        ' Read or write access is requested 
  Const ST_USER_ERROR As Short = -8          ' User error
  Const ST_NET_PWD_ERROR As Short = -9       ' Invalid Network password
  Const ST_TSR_NOT_INST As Short = -10       ' TSR is not installed
  Const ST_INIT_ERROR As Short = -11         ' Init/Initex was not specified correctly
  Const ST_HW_FAILUR As Short = -20          ' Program error 
#End Region

#Region " Type de SKEY "
  Const SKEY_NONE As Short = 0
  Const SKEY_FX As Short = 1
  Const SKEY_PR As Short = 2
  Const SKEY_EP As Short = 3
  Const SKEY_NET_5 As Short = 4
  Const SKEY_NET_10 As Short = 5
  Const SKEY_NET_25 As Short = 6
  Const SKEY_NET_50 As Short = 7
  Const SKEY_NET_NL As Short = 8
  Const SKEY_SP As Short = 9
  Const SKEY_NET As Short = 10
#End Region

  ''' <summary>
  ''' Shared request/reply buffer indexed 0..END_EXTENDED; element 0 is never written here, since
  ''' every exchange starts at INI_NET_COM.
  ''' </summary>
  Dim SKEY(END_EXTENDED) As Short
  Dim KeyLabel As String             ' label to send
  Dim KeyPassword As String          ' password to send
  Dim KeyData As String              ' data to send
  Dim KeyPas As String               ' data to send
  ''' <summary>
  ''' Text of the last status seen by status_error; OuvertureCleReseau first stores the numeric
  ''' status here.
  ''' </summary>
  Dim mstrErreur As String
  Dim mblnCleOuverte As Boolean  ' Variable permet de savoir si une clé est branchée (Net Smartkey)
  Dim mintSommeModulProtege As Short ' Variable contient la somme des modules protégés de la clé réseau

  Const CLE_LABEL = "ECIBAT1"
  Const CLE_PASSWORD = "<DONGLE_PASSWORD>"

  ''' <summary>
  ''' Takes one Short by reference. Passing an element of SKEY lets the library read the request and
  ''' write the reply across the following slots, which is why status and data are read back from
  ''' SKEY afterwards.
  ''' </summary>
  Private Declare Ansi Function smartlink Lib "SKEYLINK.dll" (ByRef SKEY As Short) As Short

  ''' <summary>
  ''' Opens the network link with the fixed label and password and records the result in
  ''' mblnCleOuverte; any runtime error jumps to L0 and returns the default False.
  ''' </summary>
  Public Function OuvertureCleReseau() As Boolean
    On Error GoTo L0
    Dim retval As Short

    ' translate the label into equivalent small integer 
    ' number for transmission and send it to SMARTKEY
    string_to_key_array(INI_LABEL, CLE_LABEL)
    string_to_key_array(INI_PASSWORD, CLE_PASSWORD)
    SKEY(INI_NET_COM) = SK_NET_COMMANDS.NET_KEY_OPEN ' command to OPEN
    ' now send and receive interactively
    retval = smartlink(SKEY(INI_NET_COM))

    ' verify the status of the channel in order to see
    ' that everything worked 
    mstrErreur = Str(SKEY(SKEY_STATUS))
    ' status_error returns the status unchanged, and comparing it with False means comparing with
    ' 0, so only ST_OK counts as success.
    If status_error(SKEY(SKEY_STATUS)) = False Then
      OuvertureCleReseau = True
      mblnCleOuverte = True
    Else
      OuvertureCleReseau = False
      mblnCleOuverte = False
      ' The message shows the numeric status, e.g. "=>-9" for a wrong network password, not the
      ' text status_error stored in mstrErreur.
      MsgBox("=>" & status_error(SKEY(SKEY_STATUS)), MsgBoxStyle.Information)
    End If
    Exit Function
L0:
  End Function

  Public Function FermetureCleReseau() As Boolean
    On Error GoTo L0
    ' Static, so the close-failure box is shown once per process; later failures just return
    ' False.
    Static blnErreurFermetureAffichee As Boolean

    Dim retval As Short

    ' Only the command is set here: label and password are whatever an earlier open left in SKEY.
    SKEY(INI_NET_COM) = SK_NET_COMMANDS.NET_KEY_CLOSE
    retval = smartlink(SKEY(INI_NET_COM))

    ' verify the status of the channel in order to see
    ' that everything worked 
    If status_error(SKEY(SKEY_STATUS)) = False Then
      FermetureCleReseau = True
      mblnCleOuverte = False
    Else
      If blnErreurFermetureAffichee = False Then
        MsgBox("Il y a eu un problème lors de la déconnexion de l'utilisateur à la clé de protection réseau !", MsgBoxStyle.Information)
        blnErreurFermetureAffichee = True
      Else

      End If
      FermetureCleReseau = False
    End If
    Exit Function
L0:
  End Function

  ''' <summary>
  ''' Returns the licensed user count minus one when the key accepts the module, 0 when no licence
  ''' is left, or the negative status otherwise, with French text in Descriptif_Erreur for the
  ''' caller.
  ''' </summary>
  Public Function LireCleSmartKey_NET(ByRef MonModule As TypeModule, ByRef Descriptif_Erreur As String) As Short
    On Error GoTo L0
    Dim retval As Short

    ' CShort builds a converted copy, so TesterModule's ByRef parameter cannot change the caller's
    ' MonModule.
    retval = TesterModule(CShort(MonModule), Descriptif_Erreur)
    LireCleSmartKey_NET = retval
    Select Case retval
      Case ST_OK
        LireCleSmartKey_NET = LireNbsUtilisateurMax(CShort(MonModule))
        Descriptif_Erreur = ""
      Case ST_USER_ERROR
        LireCleSmartKey_NET = 0
        Descriptif_Erreur = "Plus de licence"
      Case ST_KEY_NONE
        Descriptif_Erreur = "(-1) Clé introuvable (label) ou invalide !"
      Case ST_PW_DATA_FAILED
        Descriptif_Erreur = "(-4) Données ou password erronés"
      Case ST_NET_ERROR
        Descriptif_Erreur = "(-5) Problème réseaux"
      Case SK_NET_ERRORS.ST_PATH_ERR
        Descriptif_Erreur = "(-12) SkeySrv.exe non chargé"
      Case SK_NET_ERRORS.ST_DRIVER_NOT_INST
        Descriptif_Erreur = "(-13) Skeytsr.exe non installé"
      Case SK_NET_ERRORS.ST_EXEC_ERROR ' Quand accès module ou user
        Descriptif_Erreur = "(-16) Nombre maximum d'exécution déjà atteint"
      Case Else
        ' Descriptif_Erreur may already hold an exception description from TesterModule, which is
        ' kept inside this message.
        Descriptif_Erreur = "Problème n°" & retval & vbCrLf & vbCrLf & Descriptif_Erreur & vbCrLf & vbCrLf & " Voir la notice SmartKey NET"
    End Select
    Exit Function
L0:
    ' -123 marks an exception raised in this function rather than a key status.
    LireCleSmartKey_NET = -123
    Descriptif_Erreur = "Problème n°" & Err.Number & " dans ""LireCleSmartKey_NET""" & vbCrLf & Err.Description
  End Function

  Private Function LireCleSmartKey_NET2() As Double
    Dim SmartKeyComm As String = ""
    On Error GoTo L0
    Dim strRetour As String
    Dim retval As Short

    SKEY(INI_NET_COM) = SK_NET_COMMANDS.NET_KEY_ACCESS
    ' Command 82 (ASCII "R") is the same read request LireNbsUtilisateurMax sends.
    SKEY(INI_COMMAND) = 82

    ' now send and receive interactively
    retval = smartlink(SKEY(INI_NET_COM))

    If status_error(SKEY(SKEY_STATUS)) = False Then
      key_array_to_string(INI_DATA, SmartKeyComm)
      strRetour = SmartKeyComm
    Else
      strRetour = CStr(retval)
    End If
    ' Val parses only the leading numeric part of the data string; on a failed status the
    ' smartlink return value is parsed instead.
    LireCleSmartKey_NET2 = Val(strRetour)
    Exit Function
L0:
    Exit Function
    Resume
  End Function

  ''' <summary>
  ''' Only clears mintSommeModulProtege; no command is sent to the key.
  ''' </summary>
  Public Function SortirModuleSmartKey_NET() As Short
    mintSommeModulProtege = 0
    Return 0
  End Function


  ''' <summary>
  ''' Asks the key for its user number and returns the raw status word: non-negative values pass
  ''' straight through, negative values are error codes.
  ''' </summary>
  Public Function NbsUtilisateurConnecte() As Short
    Dim SmartKeyComm As String = ""
    On Error GoTo L2
    Dim intValeurModule As Short
    Dim retval As Short

    SKEY(INI_NET_COM) = SK_NET_COMMANDS.NET_KEY_ACCESS
    SKEY(INI_COMMAND) = SK_NET_COMMANDS.USER_NUMBER_MODE

    ' now send and receive interactively
    retval = smartlink(SKEY(INI_NET_COM))
    intValeurModule = SKEY(SKEY_STATUS)
    If intValeurModule >= 0 Then
    Else
      Select Case intValeurModule
        Case ST_NET_ERROR           ' -5 Problème de connexion avec la Clé réseau ?
          SmartKeyComm = "Problème de connexion réseau => " & intValeurModule
        Case ST_ACCESS_ERROR        ' -7
          SmartKeyComm = "Accès erroné sans commande OPEN préalable => " & intValeurModule
        Case ST_NET_PWD_ERROR       ' -9
          SmartKeyComm = "Erreur : mauvais mot de passe réseau => " & intValeurModule
        Case ST_TSR_NOT_INST        ' -10
          SmartKeyComm = "Serveur clé éteint ou programme NSKEYDRV.NLM non chargé => " & intValeurModule
        Case ST_SYNT_ERR            '-2
          SmartKeyComm = "Erreur de syntaxe => " & intValeurModule
        Case SK_NET_ERRORS.ST_PATH_ERR            ' -12
          SmartKeyComm = "Erreur de syntaxe dans le path ou SKEYSRV.EXE (ANP) non activé => " & intValeurModule
        Case SK_NET_ERRORS.ST_NET_PASS_INVALID    ' -15
          SmartKeyComm = "Mot de passe réseau non valide => " & intValeurModule
        Case ST_HW_FAILUR           ' -20
          SmartKeyComm = "Opération d'écriture non réalisée => " & intValeurModule
        Case Else
          SmartKeyComm = "Problème inconnue lors de la lecture du nombre d'utilisateur déjà connecté ! => " & intValeurModule

      End Select
    End If
    Return intValeurModule

L2:

  End Function
  ''' <summary>
  ''' Stores a message for the status in mstrErreur and returns the status unchanged, so callers
  ''' test it against 0; ST_OK leaves mstrErreur as it was.
  ''' </summary>
  Private Function status_error(ByRef StS As Short) As Short
    On Error GoTo L0
    Select Case StS
      Case ST_OK
      Case ST_KEY_NONE
        mstrErreur = "SMARTKEY is not present"
      Case ST_SYNT_ERR
        mstrErreur = "Syntax error"
      Case ST_PW_DATA_FAILED
        mstrErreur = "Bad Password or data"
      Case Else
        mstrErreur = "Error Number " & Str(StS) & ". Please, check the documentation"
    End Select
    Return StS
L0:
  End Function

  ''' <summary>
  ''' Opens the key once per module and process, returning its status; results are cached in a
  ''' static string so later calls for the same module skip the key.
  ''' </summary>
  Private Function TesterModule(ByRef intModule As Short, ByRef Descriptif_Erreur As String) As Short
    On Error GoTo L0
    Static mstrSkeyTestModule As String
    Dim mpos As Short
    Dim retval As Short
    Dim Status As Short

    ' Cache format is ";module#status;" repeated, starting from a lone ";" so every entry is both
    ' preceded and followed by ";".
    If mstrSkeyTestModule = "" Then
      mstrSkeyTestModule = ";"
    End If

    ' For cache ";1#0;3#-8;" and module 3, mpos is 5 and the next ";" is at 10. Mid takes "3#-8"
    ' and the split returns -8.
    mpos = InStr(1, mstrSkeyTestModule, ";" & intModule & "#", CompareMethod.Text)

    If mpos <> 0 Then
      Dim Position2 As Short
      Dim StatusRecupere As String
      Dim TabStatus() As String

      Position2 = InStr(mpos + 1, mstrSkeyTestModule, ";", CompareMethod.Text)
      StatusRecupere = Mid(mstrSkeyTestModule, mpos + 1, Position2 - mpos - 1)

      TabStatus = Split(StatusRecupere, "#")
      Return CShort(TabStatus(1))
    Else

      string_to_key_array(INI_LABEL, CLE_LABEL)
      string_to_key_array(INI_PASSWORD, CLE_PASSWORD)
      SKEY(INI_NET_COM) = SK_NET_COMMANDS.NET_KEY_OPEN ' command to OPEN
      ' "MA" is packed into SKEY(22) as 65*256+77 = 16717, and the rest of the data slot is zero.
      ' SKEY(23) is then overwritten with the application number.
      string_to_key_array(INI_DATA, "MA")
      SKEY(INI_DATA + 1) = NumeroApplication(intModule)
      retval = smartlink(SKEY(INI_NET_COM))
      Status = SKEY(SKEY_STATUS)
      ' Failed statuses are cached too, so a module that failed once is not retried until the
      ' process restarts.
      mstrSkeyTestModule = mstrSkeyTestModule & intModule & "#" & Status & ";"

      Return Status

    End If
L0:
    ' Runtime errors come back as the negated error number, with its description in
    ' Descriptif_Erreur.
    TesterModule = Err.Number * -1
    Descriptif_Erreur = Err.Description
  End Function

  ''' <summary>
  ''' Sends CLOSE with the same "MA" plus application number request. It leaves the module's entry
  ''' in TesterModule's cache, so a later TesterModule call returns the cached status without
  ''' reopening.
  ''' </summary>
  Public Function FermetureTestModule(ByRef intModule As Short) As Boolean
    On Error GoTo L0
    Dim retval As Short
    string_to_key_array(INI_LABEL, CLE_LABEL)
    string_to_key_array(INI_PASSWORD, CLE_PASSWORD)
    SKEY(INI_NET_COM) = SK_NET_COMMANDS.NET_KEY_CLOSE ' command to CLOSE
    string_to_key_array(INI_DATA, "MA")
    SKEY(INI_DATA + 1) = NumeroApplication(intModule)
    retval = smartlink(SKEY(INI_NET_COM))

    If status_error(SKEY(SKEY_STATUS)) = False Then
      Return True
    Else
      MsgBox("Il y a eu un problème lors de la déconnexion de l'utilisateur à la clé de protection réseau !", MsgBoxStyle.Information)
      Return False
    End If
L0:
  End Function

  ''' <summary>
  ''' Reads the key's 64-byte data area and takes the byte at offset (application number − 1) × 3 +
  ''' 2 as the licensed user count, returning it minus one; a failed read gives 1 − 1 = 0.
  ''' </summary>
  Public Function LireNbsUtilisateurMax(ByRef intModule As Short) As Short
    On Error GoTo L0
    Dim retval As Short
    Dim objStatus As System.Object
    Dim intPositionTabulation As Short
    Dim Rep As String
    LireNbsUtilisateurMax = 0
    SKEY(INI_NET_COM) = SK_NET_COMMANDS.NET_KEY_ACCESS
    SKEY(INI_COMMAND) = 82
    retval = smartlink(SKEY(INI_NET_COM))
    If status_error(SKEY(SKEY_STATUS)) = False Then
      Rep = Key_Array_To_String_Perso(INI_DATA)
      Rep = Asc_To_Hex(Rep, Len(Rep))
      objStatus = Split(Rep, "  ")
      If IsArray(objStatus) Then
        intPositionTabulation = NumeroApplication(intModule)
        ' Three bytes per application: application 1 uses byte 2, application 2 byte 5 and
        ' application 3 byte 8 of the hex list built by Asc_To_Hex.
        intPositionTabulation = (intPositionTabulation - 1) * 3 + 2
        Rep = objStatus(intPositionTabulation)
        ' BaseX turns the two hex digits into decimal text, e.g. "0A" → "10", so the function
        ' returns 9. A "00" byte gives an empty string, whose conversion raises an error and
        ' leaves the initial 0.
        LireNbsUtilisateurMax = BaseX(Rep, 16, 10)
      End If
    Else
      LireNbsUtilisateurMax = 1
    End If
    Return LireNbsUtilisateurMax - 1
L0:
  End Function

  ''' <summary>
  ''' Maps a TypeModule value to the application number 1–13 stored in the key's data; an unlisted
  ''' value falls through to L0 and returns 0.
  ''' </summary>
  Public Function NumeroApplication(ByRef intValeurModule As Short) As Short
    On Error GoTo L0

    Select Case intValeurModule
      Case TypeModule.PRIVILIX_BAT
        Return 1
      Case TypeModule.PRIVILIX_CLIM
        Return 2
      Case TypeModule.PRIVILIXBureau
        Return 3
      Case TypeModule.PRIVILIXRulesEdit
        Return 4
      Case TypeModule.PRIVILIXViewer
        Return 5
      Case TypeModule.PRIVILIXFraisChauf
        Return 6
      Case TypeModule.PRIVILIXBase
        Return 7
      Case TypeModule.ECIBAO
        Return 8
      Case TypeModule.PRIVILIXBatimentExistant
        Return 9
      Case TypeModule.ECIDPE
        Return 10
      Case TypeModule.ECIBATLycee
        Return 11
      Case TypeModule.PRIVILIXCoupeBati
        Return 12
      Case TypeModule.ECICOCH
        Return 13
    End Select
L0:
    Return 0
  End Function

  ''' <summary>
  ''' Unpacks SKEY slots into characters, low byte then high byte per Short, so the data slot gives
  ''' 64 characters; an unlisted start leaves intFin at 0 and returns an empty string.
  ''' </summary>
  Private Function Key_Array_To_String_Perso(ByRef intDebut As Short) As String
    Dim intFin As Short
    On Error GoTo L0
    Select Case intDebut
      Case INI_LABEL
        intFin = END_LABEL
      Case INI_PASSWORD
        intFin = END_PASSWORD
      Case INI_DATA
        intFin = END_DATA
      Case INI_NET_PSW
        intFin = END_NET_PSW
    End Select
    Dim strResultat As String = ""
    Dim i As Short
    For i = intDebut To intFin
      strResultat = strResultat & Chr(SKEY(i) And 255)
      If SKEY(i) < 0 Then
        ' For a negative Short, \ truncates toward zero, so 1 is subtracted to get the high byte:
        ' -2 (&HFFFE) gives 254, then (0 − 1) And 255 = 255.
        strResultat = strResultat & Chr((SKEY(i) \ 256 - 1) And 255)
      Else
        strResultat = strResultat & Chr((SKEY(i) \ 256) And 255)
      End If
    Next
    Return strResultat
L0:
  End Function

  ''' <summary>
  ''' Writes each character as two uppercase hex digits followed by two spaces, e.g. Chr(10) → "0A
  ''' ". Splitting on two spaces then yields one entry per byte plus a trailing empty one.
  ''' </summary>
  Private Function Asc_To_Hex(ByRef mess As String, ByRef count As Short) As String
    On Error GoTo L0
    If count > Len(mess) Then
      count = Len(mess)
    End If
    Dim strHex As String = ""
    Dim i As Short
    For i = 1 To count
      ' A literal "X" is written as "00" instead of its code.
      If Mid(mess, i, 1) <> "X" Then
        strHex = strHex & Hex(Asc(Mid(mess, i, 1)) \ 16)
        strHex = strHex & Hex(Asc(Mid(mess, i, 1)) And 15)
      Else
        strHex = strHex & "00"
      End If
      strHex = strHex & "  "
    Next
    Return strHex
L0:
  End Function

  ''' <summary>
  ''' Converts Number from FromBase to ToBase as text using digits 0–9 then A–Z; FromBase 10 goes
  ''' through CInt and ToBase 0 returns plain decimal text.
  ''' </summary>
  Private Function BaseX(ByVal Number As String, ByVal FromBase As Short, ByVal ToBase As Short) As String
    Dim lngValeur As Integer
    On Error GoTo L0
    Dim intPuissance As Short
    Dim i As Short
    Dim intChiffre As Short
    Dim strResultat As String = ""
    If FromBase <> 10 Then
      intPuissance = Len(Number) - 1
      For i = 1 To Len(Number)
        ' InStr is 1-based, hence the −1; a character outside the table becomes digit −1. "1F" in
        ' base 16 sums 1×16 + 15 = 31.
        intChiffre = InStr("0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ", Mid(Number, i, 1)) - 1
        lngValeur = lngValeur + intChiffre * FromBase ^ intPuissance
        intPuissance = intPuissance - 1
      Next
    Else
      lngValeur = CInt(Number)
    End If
    If ToBase <> 0 Then
      intPuissance = 0
      ' A value of 0 never enters the loop, so the result is an empty string rather than "0".
      Do While lngValeur > 0
        intChiffre = lngValeur Mod ToBase
        strResultat = Mid("0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ", intChiffre + 1, 1) & strResultat
        lngValeur = (lngValeur - intChiffre) / ToBase
      Loop
    Else
      strResultat = CStr(lngValeur)
    End If
    Return strResultat
L0:
  End Function

  ''' <summary>
  ''' Packs text into a slot two characters per Short, first character in the low byte and second in
  ''' the high byte. Text longer than the slot is cut off, and an unlisted start index writes
  ''' nothing.
  ''' </summary>
  Private Sub string_to_key_array(ByRef iarr As Short, ByRef mess As String)
    Dim iFin As Short
    Select Case iarr
      Case INI_LABEL
        iFin = END_LABEL
      Case INI_PASSWORD
        iFin = END_PASSWORD
      Case INI_DATA
        iFin = END_DATA
    End Select
    Dim j As Short
    Dim i As Short
    Dim valeur As Short
    Dim bas As Short
    Dim haut As Short
    ' Padding with 64 NULs fills the rest of the slot with zeros instead of Mid running past the
    ' end of short text. mess is ByRef, so the padding is appended to the caller's variable.
    Dim strComplement As String = New String(Chr(0), MAX_LEN_DATA)
    mess = mess & strComplement
    j = 0
    Dim sngValeur As Single
    For i = iarr To iFin
      j = j + 1
      bas = Asc(Mid(mess, j, 1))
      j = j + 1
      haut = Asc(Mid(mess, j, 1))
      ' Single avoids Short overflow while combining: "MA" gives 65*256+77 = 16717.
      sngValeur = haut * 256 + bas
      ' Values above 32767 are wrapped to their two's-complement Short, e.g. high byte 128 with
      ' low byte 0 is 32768 → -32768.
      If sngValeur > 32767 Then
        valeur = sngValeur - 65536
      Else
        valeur = sngValeur
      End If
      SKEY(i) = valeur
    Next
  End Sub

  ''' <summary>
  ''' Inverse of string_to_key_array: returns each Short as its low byte then its high byte, so the
  ''' data slot yields 64 characters.
  ''' </summary>
  Private Sub key_array_to_string(ByRef iarr As Short, ByRef mess As String)
    Dim iFin As Short
    Select Case iarr
      Case INI_LABEL
        iFin = END_LABEL
      Case INI_PASSWORD
        iFin = END_PASSWORD
      Case INI_DATA
        iFin = END_DATA
    End Select
    mess = ""
    Dim i As Short
    Dim valeur As Integer
    Dim strHex As String
    Dim strOctet As String
    Dim haut As Short
    For i = iarr To iFin
      valeur = SKEY(i)
      mess = mess & Chr(valeur And 255)
      ' Clearing the low byte and reading the first two hex digits gives the high byte: &H4142 →
      ' "4100" → 65, and &H0341 → "300", padded to "0300" → 3. A value under 256 gives "0" → 0.
      strHex = Hex(valeur And &HFFFFFF00)
      If Len(strHex) = 3 Then strHex = "0" & strHex
      strOctet = Mid(strHex, 1, 2)
      haut = Val("&H" & strOctet)
      mess = mess & Chr(haut)
    Next
  End Sub

End Module

' Wraps calls to the Unikey dongle library for one device handle and keeps the outcome of the last
' call in shared protected fields. Each helper calls one library function and then stores either
' SUCCESS with an empty message, or the numeric code with the enum name. It then returns a value
' or a neutral default (0, Nothing, Date.MinValue), so callers must check Num_Erreur afterwards.
' The Erreur property later turns a positive code into a French message. Derived classes supply
' key discovery and reading: they choose passwords with Attribuer_Password and log on with
' Ouvrir_Module before they read modules, memory or the seed.
Imports PRIVILIXApp.Declarations

Public MustInherit Class Unikey
    '-- Password par défaut Unikey standart
    Private Const PWD_MULTIDOC_1 As Integer = &H98CC
    Private Const PWD_MULTIDOC_2 As Integer = &HF75F

    Private Const PWD_OPTIGEST_1 As Integer = &HF597
    Private Const PWD_OPTIGEST_2 As Integer = &H6AE

    Private Const PWD_BIMESTIM_1 As Integer = &H4D9D
    Private Const PWD_BIMESTIM_2 As Integer = &H99DA

    ''' <summary>
    ''' Status codes returned by the dongle library, where 0 is success and 200–252 are device
    ''' errors. A code with no member here still converts through CType, and its ToString is then
    ''' just the number, for example "206".
    ''' </summary>
    Protected Enum tErreurCode
        SUCCESS = 0
        ERROR_UNIKEY_NOT_FOUND = 200
        ERROR_UNIKEY_INVALID_PASSWORD = 201
        ERROR_UNIKEY_INVALID_PASSWORD_OR_ID = 202
        ERROR_UNIKEY_SET_SOFTID_FAILED = 203
        ERROR_INVALID_ADDR_OR_SIZE = 204
        ERROR_UNIKEY_UNKNOWN_COMMAND = 205
        ERROR_UNIKEY_READ_MEMORY = 207
        ERROR_UNIKEY_WRITE_MEMORY = 208
        ERROR_UNIKEY_RANDOM = 209
        ERROR_UNIKEY_SEED = 210
        ERROR_UNIKEY_CALCULATE = 211
        ERROR_UNIKEY_NEED_OPEN = 212
        ERROR_UNIKEY_OPEN_OVERFLOW = 213
        ERROR_UNIKEY_NOMORE = 214
        ERROR_UNIKEY_NEED_FIND = 215
        ERROR_UNIKEY_MODULE = 216
        ERROR_UNIKEY_AR_BAD_COMMAND = 217
        ERROR_UNIKEY_AR_UNKNOWN_OPCODE = 218
        ERROR_UNIKEY_AR_WRON_GBEGIN = 219
        ERROR_UNIKEY_AR_WRONG_END = 220
        ERROR_UNIKEY_AR_VALUE_OVERFLOW = 221
        ERROR_UNIKEY_INVALID_KEY = 222
        ERROR_UNIKEY_VERIFY_ADV_PASSWORD = 223
        ERROR_UNIKEY_INVALID_KEY_STORE = 224
        ERROR_UNIKEY_GENERATE_NEW_PASSWORD = 225
        ERROR_UNIKEY_READ_UPDATETAG = 226
        ERROR_UNIKEY_WRITE_UPDATETAG = 227
        ERROR_UNIKEY_ENCRYPT_FAILED = 228
        ERROR_UNIKEY_DECRYPT_FAILED = 229
        ERROR_UNIKEY_READ_TIME = 230
        ERROR_UNIKEY_WRITE_TIME = 231
        ERROR_UNIKEY_WRITE_TIME_MODULE = 232
        ERROR_UNIKEY_COMPARE_TIME_MODULE = 233
        ERROR_UNIKEY_TIME_MODULE_NOT_NULL = 234
        ERROR_UNIKEY_TIME_MODULE_OVERDUR = 235
        ERROR_UNIKEY_ALREADY_LOCKED = 236
        ERROR_UNIKEY_MAX_USERS = 237
        ERROR_UNIKEY_MAX_KEYS = 238
        ERROR_UNIKEY_KEY_INDEX = 239
        ERROR_UNIKEY_FS_FILE_NAME = 240
        ERROR_UNIKEY_FS_NO_FILE = 241
        ERROR_UNIKEY_FS_FILE_OFFSET = 242
        ERROR_UNIKEY_FS_UNKONW = 243
        ERROR_UNIKEY_FS_NO_MEMORY = 244
        ERROR_UNIKEY_FS_FILE_EXIST = 245
        ERROR_UNIKEY_FS_ERR_SYS_UNINIT = 246
        ERROR_UNIKEY_FS_ERR_OPEN_FILE = 247
        ERROR_NO_ENCRYPT = 248
        ERROR_PASSWORD = 249
        ERROR_USERLOCK = 250
        ERROR_LOGOUT = 251
        ERROR_UNKNOW = 252

        ''' <summary>
        ''' The members after this one take consecutive values, so NET_UNIKEY_MEMORY_ERROR is 101
        ''' and NET_UNIKEY_DISCARD_BY_SERVER is 118. Inserting a member would shift every later
        ''' code.
        ''' </summary>
        NET_UNIKEY_ERROR_BASE = 100
        NET_UNIKEY_MEMORY_ERROR
        NET_UNIKEY_SEND_ERROR
        NET_UNIKEY_RECEIVE_ERROR
        NET_UNIKEY_MESSAGE_WRONG
        NET_UNIKEY_SETUP_SOCKET_ERROR
        NET_UNIKEY_CLIENT_EXSIT
        NET_UNIKEY_TOO_MANY_CLIENT
        NET_UNIKEY_IN_BLACKLIST
        NET_UNIKEY_OUT_WHITELIST
        NET_UNIKEY_MESSAGE_CHANGE
        NET_UNIKEY_AREADY_START
        NET_UNIKEY_SOCKET_INIT_FAILED
        NET_UNIKEY_SOCKET_BIND_FAILED
        NET_UNIKEY_SOCKET_LISTEN_FAILED
        NET_UNIKEY_START_UDP_SERVER_FAILED
        NET_UNIKEY_TOO_LONG_MESSAGE
        NET_UNIKEY_NOT_WORKING
        NET_UNIKEY_DISCARD_BY_SERVER

    End Enum
    ''' <summary>
    ''' Key kinds as reported by UniKey_Get_Type. Chercher_Type_Cle casts the raw type straight to
    ''' this enum, and Indefini (-1) marks a failed query. Generer_Seed and UnikeyPro.Lire_Valeur
    ''' branch on these values.
    ''' </summary>
    Public Enum tTypeCle
        Indefini = -1
        Time = 101
        Reseau = 102
        Monoposte = 103
    End Enum

    ''' <summary>
    ''' Equal to the negative of ERROR_UNIKEY_NOMORE (214).
    ''' </summary>
    Public Const PAS_AUTRE_UNIKEY As Integer = -214

    ''' <summary>
    ''' Logon password pair, filled by Attribuer_Password and read by Ouvrir_Module. It stays 0
    ''' until a pair is assigned.
    ''' </summary>
    Protected m_password1_key As Integer, m_password2_key As Integer
    ''' <summary>
    ''' Sum of the enabled module keys, computed by UnikeyPro.Lire_Valeur.
    ''' </summary>
    Protected m_int_Somme_Module As Integer
    Protected m_TypeApplication As PRIVILIXApp.Declarations.tApplication
    Protected m_TypeCle As tTypeCle
    Protected m_int_Nb_User_Max As Integer
    ''' <summary>
    ''' Code of the last operation: 0 for success, a positive library code, or -1 for an exception
    ''' or a failed check. Erreur translates only positive values.
    ''' </summary>
    Protected m_int_Erreur As Integer
    ''' <summary>
    ''' Message of the last operation: empty on success, otherwise the enum name, an exception
    ''' message or a custom text.
    ''' </summary>
    Protected m_str_Erreur As String

    Public Property MonApplication() As PRIVILIXApp.Declarations.tApplication
        Get
            Return m_TypeApplication
        End Get
        Set(ByVal value As PRIVILIXApp.Declarations.tApplication)
            m_TypeApplication = value
        End Set
    End Property

    Public ReadOnly Property TypeClef() As tTypeCle
        Get
            Return m_TypeCle
        End Get
    End Property

    ''' <summary>
    ''' Device handle passed to every library call; it defaults to 0.
    ''' </summary>
    Private _Handle As UShort
    Public Property Handle() As UShort
        Get
            Return _Handle
        End Get
        Set(ByVal value As UShort)
            _Handle = value
        End Set
    End Property

    ''' <summary>
    ''' Hardware identifier of the found key, set by Chercher_Unikey. The value 0 means no key is
    ''' identified, and Erreur appends the identifier to messages only when it is non-zero.
    ''' </summary>
    Private _IdHardware As UInteger
    Public Property IdHardware() As UInteger
        Get
            Return _IdHardware
        End Get
        Set(ByVal value As UInteger)
            _IdHardware = value
        End Set
    End Property

    ''' <summary>
    ''' Builds the message when read. For a positive code it picks a French text, but it stores that
    ''' text in m_str_Erreur only when IdHardware is non-zero, so reading the property can change
    ''' the stored message. For example, code 200 with IdHardware 5 gives "Aucune clé UNIKEY trouvée
    ''' sur la clé [5]". With IdHardware 0 it returns "ERROR_UNIKEY_NOT_FOUND", the text left by the
    ''' failing call.
    ''' </summary>
    Public ReadOnly Property Erreur() As String
        Get
            ' Codes 0 and -1 skip translation, so the text stored by the DLL check or by an
            ' exception handler comes back unchanged.
            If m_int_Erreur > 0 Then
                Dim s_Err As String
                Select Case m_int_Erreur
                    Case tErreurCode.ERROR_UNIKEY_NOT_FOUND
                        s_Err = "Aucune clé UNIKEY trouvée"
                    Case tErreurCode.ERROR_UNIKEY_INVALID_PASSWORD
                        s_Err = "La clé UNIKEY a été trouvé, mais le mot de passe est faux"
                    Case tErreurCode.ERROR_UNIKEY_INVALID_PASSWORD_OR_ID
                        s_Err = "Mot de passe ou identifiant matériel (HID) erronés"
                    Case tErreurCode.ERROR_UNIKEY_SET_SOFTID_FAILED
                        s_Err = "Erreur de paramétrage de l'identifiant logiciel (Soft ID)"
                    Case tErreurCode.ERROR_INVALID_ADDR_OR_SIZE
                        s_Err = "Erreur de Lecture/écriture ou de la longueur"
                    Case tErreurCode.ERROR_UNIKEY_UNKNOWN_COMMAND
                        s_Err = "Commande inconnue"
                    Case tErreurCode.ERROR_UNIKEY_READ_MEMORY
                        s_Err = "Erreur de lecture"
                    Case tErreurCode.ERROR_UNIKEY_WRITE_MEMORY
                        s_Err = "Erreur d'écriture"
                    Case tErreurCode.ERROR_UNIKEY_RANDOM
                        s_Err = "Nombre aléatoire erroné"
                    Case tErreurCode.ERROR_UNIKEY_SEED
                        s_Err = "Erreur code Seed"
                    Case tErreurCode.ERROR_UNIKEY_CALCULATE
                        s_Err = "Erreur de calcul"
                    Case tErreurCode.ERROR_UNIKEY_NEED_OPEN
                        s_Err = "Action sur le dongle impossible car aucun dongle connecté"
                    Case tErreurCode.ERROR_UNIKEY_OPEN_OVERFLOW
                        s_Err = "Trop de dongles ouverts (>16)"
                    Case tErreurCode.ERROR_UNIKEY_NOMORE
                        s_Err = "Il n'y a pas plus de dongle"
                    Case tErreurCode.ERROR_UNIKEY_NEED_FIND
                        s_Err = "Aucun dongle supplémentaire trouvé avant l'appel à FindNext"
                    Case tErreurCode.ERROR_UNIKEY_MODULE
                        s_Err = "Erreur de module licence"
                    Case tErreurCode.ERROR_UNIKEY_AR_BAD_COMMAND
                        s_Err = "Erreur dans les instructions arithmétiques"
                    Case tErreurCode.ERROR_UNIKEY_AR_UNKNOWN_OPCODE
                        s_Err = "Erreur dans l'opérateur arithmétique"
                    Case tErreurCode.ERROR_UNIKEY_AR_WRON_GBEGIN
                        s_Err = "Une constante ne peut être utilisée en première instruction"
                    Case tErreurCode.ERROR_UNIKEY_AR_WRONG_END
                        s_Err = "Une constante ne peut être utilisée en dernière instruction"
                    Case tErreurCode.ERROR_UNIKEY_AR_VALUE_OVERFLOW
                        s_Err = "Constante > 63"
                    Case tErreurCode.ERROR_UNIKEY_INVALID_KEY
                        s_Err = "La clé contenue dans la mémoire de la clé est fausse"
                    Case tErreurCode.ERROR_UNIKEY_VERIFY_ADV_PASSWORD
                        s_Err = "Les mots de passe avancés (password3 and passowrd4) ne sont pas vérifiés"
                    Case tErreurCode.ERROR_UNIKEY_INVALID_KEY_STORE
                        s_Err = "Numéro de mémoire de la clé erroné"
                    Case tErreurCode.ERROR_UNIKEY_GENERATE_NEW_PASSWORD
                        s_Err = "Erreur dans la génération des nouveaux mots de passe"
                    Case tErreurCode.ERROR_UNIKEY_READ_UPDATETAG
                        s_Err = "Erreur de lecture UpdateTag"
                    Case tErreurCode.ERROR_UNIKEY_WRITE_UPDATETAG
                        s_Err = "Erreur d'écriture UpdateTag"
                    Case tErreurCode.ERROR_UNIKEY_ENCRYPT_FAILED
                        s_Err = "Erreur de chiffrage des données"
                    Case tErreurCode.ERROR_UNIKEY_DECRYPT_FAILED
                        s_Err = "Erreur de déchiffrage des données"
                    Case tErreurCode.ERROR_UNIKEY_READ_TIME
                        s_Err = "Erreur d'obtention de temps UniKey"
                    Case tErreurCode.ERROR_UNIKEY_WRITE_TIME
                        s_Err = "Erreur d'écriture de temps UniKey"
                    Case tErreurCode.ERROR_UNIKEY_WRITE_TIME_MODULE
                        s_Err = "Erreur dans l'écriture du module time"
                    Case tErreurCode.ERROR_UNIKEY_COMPARE_TIME_MODULE
                        s_Err = "L'heure spécifique est antérieure à la date de début du module"
                    Case tErreurCode.ERROR_UNIKEY_TIME_MODULE_NOT_NULL
                        s_Err = "Le module temps réel n'est pas nul. Cette erreur est renvoyée quand le flag d'écriture unique est activé"
                    Case tErreurCode.ERROR_UNIKEY_TIME_MODULE_OVERDUR
                        s_Err = "L'heure spécifique est postérieure à la date de fin du module ou le module a expiré"
                    Case tErreurCode.ERROR_UNIKEY_ALREADY_LOCKED
                        s_Err = "Dongle déjà verrouillé (lors d'un second verrouillage ou de l'ouverture après verrouillage)"
                    Case tErreurCode.ERROR_UNIKEY_MAX_USERS
                        s_Err = "Nombre maximum d'utilisateurs déjà connectés"
                    Case tErreurCode.ERROR_UNIKEY_MAX_KEYS
                        s_Err = "Nombre de clés maximum atteint. Nécessite la suppression de clés et la regénération"
                    Case tErreurCode.ERROR_UNIKEY_KEY_INDEX
                        s_Err = "Index de clé dépassé, aucune clé à supprimer"
                    Case tErreurCode.ERROR_UNIKEY_FS_FILE_NAME
                        s_Err = "Nom de fichier faux ou invalide"
                    Case tErreurCode.ERROR_UNIKEY_FS_NO_FILE
                        s_Err = "Fichier non trouvé"
                    Case tErreurCode.ERROR_UNIKEY_FS_FILE_OFFSET
                        s_Err = "Offset de l'erreur fichier"
                    Case tErreurCode.ERROR_UNIKEY_FS_UNKONW
                        s_Err = "Erreur inconnue"
                    Case tErreurCode.ERROR_UNIKEY_FS_NO_MEMORY
                        s_Err = "Pas assez de mémoire disponible"
                    Case tErreurCode.ERROR_UNIKEY_FS_FILE_EXIST
                        s_Err = "Fichier déjà existant"
                    Case tErreurCode.ERROR_UNIKEY_FS_ERR_SYS_UNINIT
                        s_Err = "Le système de fichiers n'est pas initialisé"
                    Case tErreurCode.ERROR_UNIKEY_FS_ERR_OPEN_FILE
                        s_Err = "Echec d'ouverture du fichier"
                    Case tErreurCode.ERROR_NO_ENCRYPT
                        s_Err = "Pas de Secu Drive"
                    Case tErreurCode.ERROR_PASSWORD
                        s_Err = "Erreur de mot de passe"
                    Case tErreurCode.ERROR_USERLOCK
                        s_Err = "L'utilisateur a été verrouillé"
                    Case tErreurCode.ERROR_LOGOUT
                        s_Err = "Erreur de déconnexion"
                    Case tErreurCode.ERROR_UNKNOW
                        s_Err = "Erreur inconnue"

                    Case tErreurCode.NET_UNIKEY_ERROR_BASE
                        s_Err = "Erreur réseau UniKey"
                    Case tErreurCode.NET_UNIKEY_MEMORY_ERROR
                        s_Err = "Erreur d'allocation mémoire"
                    Case tErreurCode.NET_UNIKEY_SEND_ERROR
                        s_Err = "Erreur d'envoi"
                    Case tErreurCode.NET_UNIKEY_RECEIVE_ERROR
                        s_Err = "Erreur de réception"
                    Case tErreurCode.NET_UNIKEY_MESSAGE_WRONG
                        s_Err = "Le message de communication a été modifié"
                    Case tErreurCode.NET_UNIKEY_SETUP_SOCKET_ERROR
                        s_Err = "Erreur d'ouverture de Socket"
                    Case tErreurCode.NET_UNIKEY_CLIENT_EXSIT
                        s_Err = "Le client existe déjà par cet accès"
                    Case tErreurCode.NET_UNIKEY_TOO_MANY_CLIENT
                        s_Err = "Le nombre d'utilisateurs max est atteint"
                    Case tErreurCode.NET_UNIKEY_IN_BLACKLIST
                        s_Err = "Le client est en liste noire"
                    Case tErreurCode.NET_UNIKEY_OUT_WHITELIST
                        s_Err = "Le client n'est pas dans la liste blanche"
                    Case tErreurCode.NET_UNIKEY_MESSAGE_CHANGE
                        s_Err = "Le message du paquet a été changé"
                    Case tErreurCode.NET_UNIKEY_AREADY_START
                        s_Err = "Le serveur est déjà démarré"
                    Case tErreurCode.NET_UNIKEY_SOCKET_INIT_FAILED
                        s_Err = "Impossible d'ouvrir le socket"
                    Case tErreurCode.NET_UNIKEY_SOCKET_BIND_FAILED
                        s_Err = "Impossible de rattacher le port au socket"
                    Case tErreurCode.NET_UNIKEY_SOCKET_LISTEN_FAILED
                        s_Err = "Impossible de commencer l'écoute du socket"
                    Case tErreurCode.NET_UNIKEY_START_UDP_SERVER_FAILED
                        s_Err = "Le lancement du serveur UDP a échoué"
                    Case tErreurCode.NET_UNIKEY_TOO_LONG_MESSAGE
                        s_Err = "Message trop long"
                    Case tErreurCode.NET_UNIKEY_NOT_WORKING
                        s_Err = "Impossible de se connecter à distance sur le serveur NetUniKey"
                    Case tErreurCode.NET_UNIKEY_DISCARD_BY_SERVER
                        s_Err = "Le client a été désactivé par le serveur"

                    ' Any other positive code lands here, for example 206, which has no enum
                    ' member.
                    Case Else
                        s_Err = "Erreur inconnue"

                End Select
                ' When no key has been identified, s_Err is discarded and the previously stored
                ' message is returned.
                If Not IdHardware = 0 Then
                    m_str_Erreur = s_Err & " sur la clé [" & IdHardware & "]"
                End If
                Return m_str_Erreur
            Else
                Return m_str_Erreur
            End If
        End Get
    End Property


    Public ReadOnly Property Num_Erreur() As Integer
        Get
            Return m_int_Erreur
        End Get
    End Property
    Public Property Somme_Module() As Integer
        Get
            Return m_int_Somme_Module
        End Get
        Set(ByVal value As Integer)
            m_int_Somme_Module = value
        End Set
    End Property
    ''' <summary>
    ''' Only checks that NetUnikey.DLL exists in the application folder; it does not contact a key.
    ''' On failure it also sets m_str_Erreur.
    ''' </summary>
    Public ReadOnly Property Actif() As Boolean
        Get
            Return Verifier_Presense_Unikey_DLL()
        End Get
    End Property


    Public Sub New()
    End Sub

    ''' <summary>
    ''' Asks the library for the key type of Handle and stores it in m_TypeCle. Any failure,
    ''' including an exception from the call, leaves Indefini, so UnikeyPro.Lire_Valeur rejects the
    ''' key. A raw type outside 101–103 is kept as an unnamed tTypeCle value.
    ''' </summary>
    Public Sub Chercher_Type_Cle()
        Dim [Type] As UInteger
        Dim q As tErreurCode

        Try
            q = CType(UniKey_Get_Type(Handle, [Type]), tErreurCode)

            If q = tErreurCode.SUCCESS Then
                m_TypeCle = CType([Type], tTypeCle)
                m_str_Erreur = ""
                m_int_Erreur = q
            Else
                m_TypeCle = tTypeCle.Indefini
                m_str_Erreur = q.ToString
                m_int_Erreur = q
            End If
        Catch ex As Exception
            m_TypeCle = tTypeCle.Indefini
            m_str_Erreur = ex.Message
            ' -1 marks an exception rather than a library code, so Erreur returns ex.Message as it
            ' is.
            m_int_Erreur = -1
        End Try


    End Sub
    ''' <summary>
    ''' Logs off the session opened by Ouvrir_Module on the same Handle and records the result the
    ''' same way as the other helpers.
    ''' </summary>
    Friend Sub FermerModule()
        Dim q As tErreurCode
        q = CType(UniKey_Logoff(Handle), tErreurCode)
        If q = tErreurCode.SUCCESS Then
            m_str_Erreur = ""
            m_int_Erreur = q
        Else
            m_str_Erreur = q.ToString
            m_int_Erreur = q
        End If
    End Sub
    ''' <summary>
    ''' Returns True when the soft ID can be read. The ID itself is discarded, so this only tests
    ''' that the key answers.
    ''' </summary>
    Public Function Read() As Boolean
        Dim SoftID As UInteger
        Dim q As UInteger

        q = UniKey_Read_SoftID(Handle, SoftID)


        If q = 0 Then
            m_int_Erreur = 0
            m_str_Erreur = ""
            Return True
        Else
            m_int_Erreur = q
            m_str_Erreur = q.ToString
            Return False
        End If
    End Function

    ''' <summary>
    ''' Chooses the logon password pair and must run before Ouvrir_Module. The standard flag forces
    ''' the MULTIDOC pair whatever the application. Otherwise the pair follows m_TypeApplication,
    ''' and an application not listed here leaves both fields as they were.
    ''' </summary>
    Protected Sub Attribuer_Password(ByVal _IsUnikeyStd As Boolean)

        If _IsUnikeyStd Then
            Me.m_password1_key = Unikey.PWD_MULTIDOC_1
            Me.m_password2_key = Unikey.PWD_MULTIDOC_2
            Exit Sub
        End If

        Select Case m_TypeApplication
            Case tApplication.MULTIDOC, tApplication.TARIFEC, tApplication.ECIDOC
                Me.m_password1_key = Unikey.PWD_MULTIDOC_1
                Me.m_password2_key = Unikey.PWD_MULTIDOC_2
            Case tApplication.OPTIGEST
                Me.m_password1_key = Unikey.PWD_OPTIGEST_1
                Me.m_password2_key = Unikey.PWD_OPTIGEST_2
            Case tApplication.BIMESTIM
                Me.m_password1_key = Unikey.PWD_BIMESTIM_1
                Me.m_password2_key = Unikey.PWD_BIMESTIM_2
        End Select
    End Sub

    ''' <summary>
    ''' Logs on with the stored password pair. Narrowing each Integer to UShort succeeds because
    ''' every constant is below 65536. The result goes to m_int_Erreur, which callers test before
    ''' reading modules.
    ''' </summary>
    Protected Sub Ouvrir_Module(ByVal int_Module As UInteger)
        Dim password1 As UShort = CType(Me.m_password1_key, UShort)
        Dim password2 As UShort = CType(Me.m_password2_key, UShort)
        Dim q As tErreurCode
        q = CType(UniKey_User_Logon(Handle, password1, password2), tErreurCode)
        If q = tErreurCode.SUCCESS Then
            m_str_Erreur = ""
            m_int_Erreur = q
        Else
            m_str_Erreur = q.ToString
            m_int_Erreur = q
        End If
    End Sub

    ''' <summary>
    ''' Returns the 16-bit value of a module, or 0 on failure. A 0 result is therefore ambiguous,
    ''' and only Num_Erreur tells the two cases apart. UnikeyPro counts a module as enabled only
    ''' when this returns 1.
    ''' </summary>
    Protected Function Lire_Module(ByVal int_Module As UShort) As UShort
        Dim MonUShort As UShort, q As tErreurCode
        q = CType(UniKey_Get_Module(Handle, int_Module, MonUShort), tErreurCode)
        If q = tErreurCode.SUCCESS Then
            m_str_Erreur = ""
            m_int_Erreur = q
            Return MonUShort
        Else
            m_str_Erreur = q.ToString
            m_int_Erreur = q
            Return 0
        End If
    End Function


    ''' <summary>
    ''' Reads a module's end date and returns it at 23:59:59 of that day. The library reports the
    ''' year as an offset from 2000, so 2000 is added. A raw day/month/year of 1/1/1 means no date
    ''' and becomes Date.MinValue, the same value returned on failure. Month or day values out of
    ''' range make the Date constructor throw, and this method does not catch that.
    ''' </summary>
    Protected Function Lire_Time_Module(ByVal int_Module As UShort) As Date

        Dim mDate As Date = Date.MaxValue
        Dim year As Short, month As Short, mDay As Short
        Dim q As tErreurCode

        q = CType(UniKey_Get_Module_End_Time(Handle, int_Module,
        year, month, mDay, 23), tErreurCode)

        If q = tErreurCode.SUCCESS Then
            If (year = 1 And month = 1 And mDay = 1) Then
                mDate = Date.MinValue
            Else
                year = CType(CShort(year + 2000), Short)
                mDate = New Date(year, month, mDay, 23, 59, 59)
            End If
            m_str_Erreur = ""
            m_int_Erreur = q
            Return mDate
        Else
            m_str_Erreur = q.ToString
            m_int_Erreur = q
            Return Date.MinValue
        End If
    End Function

    ''' <summary>
    ''' Same conversion as Lire_Time_Module, applied to the key's current clock and keeping the
    ''' reported hour, minute and second.
    ''' </summary>
    Protected Function Lire_TimeNow_Module() As Date

        Dim mDate As Date = Date.MaxValue
        Dim year As Short, month As Short, mDay As Short
        Dim hour, minute, second As Short
        Dim q As tErreurCode

        q = CType(UniKey_Get_Time(Handle, year, month, mDay, hour, minute, second), tErreurCode)

        If q = tErreurCode.SUCCESS Then
            If (year = 1 And month = 1 And mDay = 1) Then
                mDate = Date.MinValue
            Else
                year = CType(CShort(year + 2000), Short)
                mDate = New Date(year, month, mDay, hour, minute, second)
            End If
            m_str_Erreur = ""
            m_int_Erreur = q
            Return mDate
        Else
            m_str_Erreur = q.ToString
            m_int_Erreur = q
            Return Date.MinValue
        End If
    End Function

    ''' <summary>
    ''' Reads the first 200 bytes of key memory and decodes them with the system default code page.
    ''' It strips trailing NUL padding and splits on "|", dropping empty fields, so bytes spelling
    ''' "A||B" followed by zeros give {"A","B"}. Returns Nothing when no field remains or on any
    ''' error. A failed read makes LireMemoryByte return Nothing, GetString then throws, and the
    ''' Catch sets code -1.
    ''' </summary>
    Protected Function Lire_Memoire(ByVal s_Module As UShort) As String()
        Try
            Dim b_Seed_Key() As Byte = Me.LireMemoryByte(s_Module, 0, 200)
            Dim SeedKey() As String = System.Text.Encoding.Default.GetString(b_Seed_Key).ToString.TrimEnd(Chr(0)).Split(New Char() {"|"c}, StringSplitOptions.RemoveEmptyEntries)

            If SeedKey.GetLength(0) > 0 Then
                Return (SeedKey)
            Else
                Return Nothing
            End If
        Catch ex As Exception
            m_int_Erreur = -1
            m_str_Erreur = "Lire_Memoire - " & ex.Message
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Fills a buffer of the requested size from offset 0 of key memory. The length argument passed
    ''' to the library is the count minus one (199 for 200), so a count of 0 makes CUShort(-1) throw
    ''' OverflowException. Returns Nothing when the library reports an error.
    ''' </summary>
    Private Function LireMemoryByte(ByVal sModule As UShort, ByVal int_DebutLecture As Integer, ByVal int_Nb_Byte_A_Lire As Integer) As Byte()

        Dim Buffer(int_Nb_Byte_A_Lire - 1) As Byte
        Dim q As tErreurCode
        q = CType(UniKey_Read_Memory(Handle, 0, CUShort(int_Nb_Byte_A_Lire - 1), Buffer), tErreurCode) ' Lis les 200 bytes de la mémoire

        If q = tErreurCode.SUCCESS Then
            m_str_Erreur = ""
            m_int_Erreur = q
            Return Buffer
        Else
            m_str_Erreur = q.ToString
            m_int_Erreur = q
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Gets four seed outputs for IdHardware from the key and returns five strings. Entry 0 is a
    ''' key-kind marker taken from the current m_TypeCle ("0" Monoposte, "1" Reseau, "-1"
    ''' otherwise), followed by seconds, minutes, hours and day. UnikeyPro compares entries 1 to 4
    ''' with the same positions from Lire_Memoire, so key memory must store them in that order.
    ''' Returns Nothing on failure.
    ''' </summary>
    Protected Function Generer_Seed() As String()
        Dim sec As UShort, min As UShort, hou As UShort, day As UShort
        Dim q As tErreurCode
        Dim SeedKey As String
        q = CType(UniKey_Seed(Handle, IdHardware, sec, min, hou, day), tErreurCode)

        If q = tErreurCode.SUCCESS Then
            m_str_Erreur = ""
            m_int_Erreur = q
        Else
            m_str_Erreur = q.ToString
            m_int_Erreur = q
            Return Nothing
        End If
        If m_TypeCle = tTypeCle.Monoposte Then
            SeedKey = "0"
        ElseIf m_TypeCle = tTypeCle.Reseau Then
            SeedKey = "1"
        Else
            SeedKey = "-1"
        End If
        Return {SeedKey, sec.ToString, min.ToString, hou.ToString, day.ToString}

    End Function
    ''' <summary>
    ''' Returns False and sets a message when NetUnikey.DLL is missing from the application folder.
    ''' The code is left at 0 so that Erreur does not translate it and returns this text as it is.
    ''' </summary>
    Private Function Verifier_Presense_Unikey_DLL() As Boolean

        Try

            If Not (System.IO.File.Exists(System.IO.Path.Combine(My.Application.Info.DirectoryPath, "NetUnikey.DLL"))) Then
                m_str_Erreur = "Impossible de charger [NetUniKey.dll]." & vbNewLine & _
                               "Vérifier que ce fichier est présent à la racine de l'application."
                m_int_Erreur = 0
                Return False
            End If

            Return True

        Catch ex As Exception
            m_str_Erreur = "Impossible de charger [NetUniKey.dll]." & vbNewLine & _
                           "Vérifier que ce fichier est présent à la racine de l'application."
            m_int_Erreur = 0
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Derived classes implement key discovery (Chercher_Unikey, then Chercher_Unikey_Next) and the
    ''' reads built on the protected helpers above.
    ''' </summary>
    Public MustOverride Function Chercher_Unikey() As UInteger
    Public MustOverride Sub Chercher_Unikey_Next()
    Public MustOverride Function Lire_Valeur() As Integer
    Public MustOverride Function Lire_Date_limite() As Date
    Public MustOverride Function Lire_Date_Now_limite() As Date


End Class

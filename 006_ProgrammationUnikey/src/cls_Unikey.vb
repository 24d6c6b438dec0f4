' Reads and programs a UniKey USB dongle through the native NetUniKey library, so that a key
' carries an application identity, a key type and a set of licensed modules. The constructor fills
' the module-to-slot table and then calls Rafraichir, which finds the key, works out which
' application's passwords open it, reads its type and then reads its modules back into the fields.
' Those steps must run in that order, because Handle, IdHardware and the four stored passwords are
' set as side effects and every later native call depends on them. Initialiser and Ecrire reuse
' that state to log on as vendor and write to the key, and both end in Ecrire_Memoire, which
' stores a seed-derived record in the key's memory. Failures are reported to the user in a message
' box and surface to callers only as a False or zero result.
Imports System.Runtime.InteropServices
Imports System.Text
Imports ECIApp.Declarations

Public Class cls_Unikey

    ''' <summary>
    ''' Window caption passed to every MessageErreur call, so all error boxes from this class share
    ''' one title prefix.
    ''' </summary>
    Const MSG_TITLE As String = "CLASSE UNIKEY"

#Region "Mot de passe utilisateur par defaut "
    ''' <summary>
    ''' Default password set of a key that no application has claimed yet;
    ''' Determiner_Application_Cle tries it first and, on success, treats the key as not
    ''' initialised.
    ''' </summary>
    Const PWD_DEFAULT_1 As Integer = 1234
    Const PWD_DEFAULT_2 As Integer = 1234
    Const PWD_DEFAULT_3 As Integer = 1234
    Const PWD_DEFAULT_4 As Integer = 1234
#End Region

#Region "Clé ECIMULTIDOC"

    ''' <summary>
    ''' Each application region holds one soft ID, used as the seed for UniKey_Generate_New_Password
    ''' in Initialiser, plus four passwords: user logon uses the first two, vendor logon uses all
    ''' four.
    ''' </summary>
    Const KEY_MULTIDOC As Integer = 5392120
    Const PWD_MULTIDOC_1 As Integer = 39116
    Const PWD_MULTIDOC_2 As Integer = 63327
    Const PWD_MULTIDOC_3 As Integer = 61921
    Const PWD_MULTIDOC_4 As Integer = 16057
#End Region

#Region "Clé OPTIGEST"

    Const KEY_OPTIGEST As Integer = 1516209
    Const PWD_OPTIGEST_1 As Integer = 62871
    Const PWD_OPTIGEST_2 As Integer = 1710
    Const PWD_OPTIGEST_3 As Integer = 42876
    Const PWD_OPTIGEST_4 As Integer = 16655
#End Region

#Region "Clé BIMESTIM"

    Const KEY_BIMESTIM As Integer = 51920913
    Const PWD_BIMESTIM_1 As Integer = 19869
    Const PWD_BIMESTIM_2 As Integer = 39386
    Const PWD_BIMESTIM_3 As Integer = 18310
    Const PWD_BIMESTIM_4 As Integer = 41824
#End Region

#Region "Methode de déclaration"
    ''' <summary>
    ''' Key model as reported by UniKey_Get_Type; it decides how Ecrire lays out modules and which
    ''' branch Rafraichir reads.
    ''' </summary>
    Private m_TypeCle As tTypeCle
    ''' <summary>
    ''' Maps each module flag to the module slot that holds its on/off value on a network key; slot
    ''' 0 is never in this table because it holds either the module sum or the user count.
    ''' </summary>
    Private m_tbl_Module_Emplacement As Dictionary(Of TypeModule, UInteger)
    ''' <summary>
    ''' Set from the return value of Determiner_Application_Cle, so it is True only when an
    ''' application password pair opened the key.
    ''' </summary>
    Private m_bln_Init As Boolean
    ''' <summary>
    ''' On single-seat and time keys this is the value of module 0; on network keys it is rebuilt by
    ''' adding the flags of every slot read as 1.
    ''' </summary>
    Private m_int_Somme_Module As Integer
    ''' <summary>
    ''' Number of licence groups found in the module sum, counted in Rafraichir for single-seat and
    ''' time keys only.
    ''' </summary>
    Private m_int_NB_Licence As Integer
    Private m_Libelle As String
    ''' <summary>
    ''' On network keys this is the value stored in module 0; Ecrire writes it back into that slot.
    ''' </summary>
    Private m_int_Nb_User_Max As Integer
    ''' <summary>
    ''' Expiry date of a time key; it holds Nothing (01/01/0001) when the key stores no limit.
    ''' </summary>
    Private m_dat_Date_Limit_Max As DateTime
    ''' <summary>
    ''' Application recognised from the user passwords that opened the key; it is 0 for a blank key
    ''' that still uses the default passwords.
    ''' </summary>
    Private m_TypeApplication As tApplication
    ''' <summary>
    ''' Update counter read from the key in the Finally block of Determiner_Application_Cle;
    ''' Initialiser writes it back plus one.
    ''' </summary>
    Private m_UpdateTag As UInteger
    ''' <summary>
    ''' Set when a network key stores 100 in module 0, which Rafraichir treats as a key programmed
    ''' by the older scheme.
    ''' </summary>
    Private m_bln_old_programmation As Boolean
#End Region

#Region "Déclaration Handle et IDHard"
    ''' <summary>
    ''' Dongle handle filled in by UniKey_Find during Chercher and then passed to every other native
    ''' call.
    ''' </summary>
    Private _Handle As Integer
    ''' <summary>
    ''' Renvoi et definit le handle de la clé
    ''' </summary>
    Public Property Handle As Integer
        Get
            Return _Handle
        End Get
        Set(value As Integer)
            _Handle = value
        End Set
    End Property

    ''' <summary>
    ''' Value returned in the first password slot of UniKey_Find; Ecrire_Memoire uses it as the seed
    ''' input.
    ''' </summary>
    Private _IdHardware As Integer
    ''' <summary>
    ''' Renvoi et definit le IDHard de la clé
    ''' </summary>
    Public Property IdHardware As Integer
        Get
            Return _IdHardware
        End Get
        Set(value As Integer)
            _IdHardware = value
        End Set
    End Property

#End Region

#Region "Déclaration Mot de Passe clé"
    ''' <summary>
    ''' Active password set, copied from one constant group by Determiner_Application_Cle;
    ''' Ouvrir_Cle_Utilisateur uses the first two and vendor logon uses all four.
    ''' </summary>
    Private m_password1_key As Integer
    Private m_password2_key As Integer
    Private m_password3_key As Integer
    Private m_password4_key As Integer
#End Region

#Region "Déclaration des fonctions NetUniKey"
    ''' <summary>
    ''' Native entry points of the NetUniKey library. Each call returns a status that the class
    ''' casts to tErrorCode and compares with SUCCESS, and the ByRef parameters are passed as
    ''' pointers so the library can write results back.
    ''' </summary>
    <DllImport("NetUniKey", EntryPoint:="UniKey_Find")> Public Shared Function UniKey_Find(ByRef pHandle As UShort, ByRef pPassword1 As UInteger, ByRef pPassword2 As UInteger) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Find_Next")> Public Shared Function UniKey_Find_Next(ByRef pHandle As UShort, ByRef pPassword1 As UInteger, ByRef pPassword2 As UInteger) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Lock")> Public Shared Function UniKey_Lock(ByRef pHandle As UShort) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_UnLock")> Public Shared Function UniKey_UnLock(ByRef pHandle As UShort) As UInteger
    End Function
    ''' <summary>
    ''' User logon opens the key for reading with two passwords; Determiner_Application_Cle uses its
    ''' success or failure to tell which application the key belongs to.
    ''' </summary>
    <DllImport("NetUniKey", EntryPoint:="UniKey_User_Logon")> Public Shared Function UniKey_User_Logon(ByRef pHandle As UShort, ByRef pPassword1 As UShort, ByRef pPassword2 As UShort) As UInteger
    End Function
    ''' <summary>
    ''' Vendor logon needs all four passwords and is required before any write, such as modules,
    ''' memory, update tag or new passwords.
    ''' </summary>
    <DllImport("NetUniKey", EntryPoint:="UniKey_Vender_Logon")> Public Shared Function UniKey_Vender_Logon(ByRef pHandle As UShort, ByRef pPassword1 As UShort, ByRef pPassword2 As UShort, ByRef pPassword3 As UShort, ByRef pPassword4 As UShort) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Get_Cli_Num")> Public Shared Function UniKey_Get_Cli_Num(ByRef pHandle As UShort, ByRef pPassword1 As UInteger) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Get_Max_Num")> Public Shared Function UniKey_Get_Max_Num(ByRef pHandle As UShort, ByRef pPassword1 As UInteger) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Logoff")> Public Shared Function UniKey_Logoff(ByRef pHandle As UShort) As UInteger
    End Function
    ''' <summary>
    ''' Reads pBufferLength bytes from pStartAddress into pBuffer; the caller must supply a buffer
    ''' at least that large.
    ''' </summary>
    <DllImport("NetUniKey", EntryPoint:="UniKey_Read_Memory")> Public Shared Function UniKey_Read_Memory(ByRef pHandle As UShort, ByRef pStartAddress As UShort, ByRef pBufferLength As UShort, ByVal pBuffer() As Byte) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Write_Memory")> Public Shared Function UniKey_Write_Memory(ByRef pHandle As UShort, ByRef pStartAddress As UShort, ByRef pBufferLength As UShort, ByVal pBuffer() As Byte) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Random")> Public Shared Function UniKey_Random(ByRef pHandle As UShort, ByRef pReturn1 As UShort, ByRef pReturn2 As UShort, ByRef pReturn3 As UShort, ByRef pReturn4 As UShort) As UInteger
    End Function
    ''' <summary>
    ''' Derives four 16-bit values from a 32-bit seed inside the dongle; Ecrire_Memoire stores those
    ''' values in key memory.
    ''' </summary>
    <DllImport("NetUniKey", EntryPoint:="UniKey_Seed")> Public Shared Function UniKey_Seed(ByRef pHandle As UShort, ByRef pSeed As UInteger, ByRef pReturn1 As UShort, ByRef pReturn2 As UShort, ByRef pReturn3 As UShort, ByRef pReturn4 As UShort) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Write_SoftID")> Public Shared Function UniKey_Write_SoftID(ByRef pHandle As UShort, ByRef pSoftID As UInteger) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Read_SoftID")> Public Shared Function UniKey_Read_SoftID(ByRef pHandle As UShort, ByRef pSoftID As UInteger) As UInteger
    End Function
    ''' <summary>
    ''' Writes the 16-bit value of one module slot; a pDecrease of 0 is what this class passes
    ''' everywhere it calls it.
    ''' </summary>
    <DllImport("NetUniKey", EntryPoint:="UniKey_Set_Module")> Public Shared Function UniKey_Set_Module(ByRef pHandle As UShort, ByRef pModule As UShort, ByRef pValue As UShort, ByRef pDecrease As UShort) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Get_Module")> Public Shared Function UniKey_Get_Module(ByRef pHandle As UShort, ByRef pModule As UShort, ByRef pValue As UShort) As UInteger
    End Function
    ''' <summary>
    ''' Reports in pValue whether a module slot is present; Lire_Module reads a slot only when this
    ''' returns 1.
    ''' </summary>
    <DllImport("NetUniKey", EntryPoint:="UniKey_Check_Module")> Public Shared Function UniKey_Check_Module(ByRef pHandle As UShort, ByRef pModule As UShort, ByRef pValue As UShort, ByRef pDecrease As UShort) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Write_Arithmetic")> Public Shared Function UniKey_Write_Arithmetic(ByRef pHandle As UShort, ByRef pStartAddress As UShort, ByVal pBuffer() As Byte) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Calculate1")> Public Shared Function UniKey_Calculate1(ByRef pHandle As UShort, ByRef lp1 As UInteger, ByRef lp2 As UInteger, ByRef p1 As UShort, ByRef p2 As UShort, ByRef p3 As UShort, ByRef p4 As UShort) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Calculate2")> Public Shared Function UniKey_Calculate2(ByRef pHandle As UShort, ByRef lp1 As UInteger, ByRef lp2 As UInteger, ByRef p1 As UShort, ByRef p2 As UShort, ByRef p3 As UShort, ByRef p4 As UShort) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Calculate3")> Public Shared Function UniKey_Calculate3(ByRef pHandle As UShort, ByRef lp1 As UInteger, ByRef lp2 As UInteger, ByRef p1 As UShort, ByRef p2 As UShort, ByRef p3 As UShort, ByRef p4 As UShort) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Module_Decrase")> Public Shared Function UniKey_Module_Decrase(ByRef pHandle As UShort, ByRef p1 As UShort) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Generate_New_Password")> Public Shared Function UniKey_Generate_New_Password(ByRef pHandle As UShort, ByRef pSeed1 As UInteger, ByRef pPassword1 As UShort, ByRef pPassword2 As UShort, ByRef pPassword3 As UShort, ByRef pPassword4 As UShort) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Generate_Key")> Public Shared Function UniKey_Generate_Key(ByRef pHandle As UShort, ByRef pKeyNumber As UInteger) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Encrypt")> Public Shared Function UniKey_Encrypt(ByRef pHandle As UShort, ByRef pKeyNumber As UInteger, ByRef pBufferLength As UInteger, ByVal pBuffer() As Byte) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Decrypt")> Public Shared Function UniKey_Decrypt(ByRef pHandle As UShort, ByRef pKeyNumber As UInteger, ByRef pBufferLength As UInteger, ByVal pBuffer() As Byte) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_MD5")> Public Shared Function UniKey_MD5(ByRef pHandle As UShort, ByRef pBufferLength As UInteger, ByVal pBuffer() As Byte) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Write_UpdateTag")> Public Shared Function UniKey_Write_UpdateTag(ByRef pHandle As UShort, ByRef pUpdateTag As UInteger) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Read_UpdateTag")> Public Shared Function UniKey_Read_UpdateTag(ByRef pHandle As UShort, ByRef pUpdateTag As UInteger) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Set_Time")> Public Shared Function UniKey_Set_Time(ByRef pHandle As UShort, ByRef pYear As UInteger, ByRef pMonth As UInteger, ByRef pDay As UShort, ByRef pHour As UShort, ByRef pMinute As UShort, ByRef pSecond As UShort) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Set_Time_Now")> Public Shared Function UniKey_Set_Time_Now(ByRef pHandle As UShort) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Get_Time")> Public Shared Function UniKey_Get_Time(ByRef pHandle As UShort, ByRef pYear As UInteger, ByRef pMonth As UInteger, ByRef pDay As UShort, ByRef pHour As UShort, ByRef pMinute As UShort, ByRef pSecond As UShort) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Erase_Time_Module")> Public Shared Function UniKey_Erase_Time_Module(ByRef pHandle As UShort, ByRef pModule As UInteger) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Set_Time_Module_Start_Time")> Public Shared Function UniKey_Set_Time_Module_Start_Time(ByRef pHandle As UShort, ByRef pModule As UInteger, ByRef pYear As UShort, ByRef pMonth As UShort, ByRef pDay As UShort, ByRef pHour As UShort) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Set_Time_Module_Start_Time_Now")> Public Shared Function UniKey_Set_Time_Module_Start_Time_Now(ByRef pHandle As UShort, ByRef pModule As UInteger) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Set_Time_Module_Start_Time_Now_PC")> Public Shared Function UniKey_Set_Time_Module_Start_Time_Now_PC(ByRef pHandle As UShort, ByRef pModule As UInteger) As UInteger
    End Function
    ''' <summary>
    ''' Sets the expiry of a time-module slot as year, month, day and hour; Ecrire_Module passes the
    ''' year as two digits.
    ''' </summary>
    <DllImport("NetUniKey", EntryPoint:="UniKey_Set_Time_Module_End_Time")> Public Shared Function UniKey_Set_Time_Module_End_Time(ByRef pHandle As UShort, ByRef pModule As UInteger, ByRef pYear As UShort, ByRef pMonth As UShort, ByRef pDay As UShort, ByRef pHour As UShort) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Set_Time_Module_Duration")> Public Shared Function UniKey_Set_Time_Module_Duration(ByRef pHandle As UShort, ByRef pModule As UInteger, ByRef pDays As UInteger, ByRef pHours As UShort) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Check_Time_Module")> Public Shared Function UniKey_Check_Time_Module(ByRef pHandle As UShort, ByRef pModule As UInteger, ByRef lp2 As UInteger, ByRef pYear As UShort, ByRef pMonth As UShort, ByRef pDay As UShort, ByRef pHour As UShort) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Get_Module_End_Time")> Public Shared Function UniKey_Get_Module_End_Time(ByRef pHandle As UShort, ByRef pModule As UInteger, ByRef pYear As UShort, ByRef pMonth As UShort, ByRef pDay As UShort, ByRef pHour As UShort) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Check_Time_Module_Now")> Public Shared Function UniKey_Check_Time_Module_Now(ByRef pHandle As UShort, ByRef pModule As UInteger, ByRef lp2 As UInteger, ByRef p1 As UShort) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Check_Time_Module_Now_PC")> Public Shared Function UniKey_Check_Time_Module_Now_PC(ByRef pHandle As UShort, ByRef pModule As UInteger, ByRef lp2 As UInteger, ByRef p1 As UShort) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Get_Version")> Public Shared Function UniKey_Get_Version(ByRef pHandle As UShort, ByRef lp1 As UInteger) As UInteger
    End Function
    <DllImport("NetUniKey", EntryPoint:="UniKey_Get_Dongle_Location")> Public Shared Function UniKey_Get_Dongle_Location(ByRef pHandle As UShort, ByRef lp1 As UInteger) As UInteger
    End Function
    ''' <summary>
    ''' Returns the key model as a number that this class stores directly into tTypeCle.
    ''' </summary>
    <DllImport("NetUniKey", EntryPoint:="UniKey_Get_Type")> Public Shared Function UniKey_Get_Type(ByRef pHandle As UShort, ByRef [type] As UInteger) As UInteger
    End Function
#End Region

#Region "Méthode Export"

    ''' <summary>
    ''' Renvoi le TypeApplication (CliniSoft, ECIMultiDoc ou Optigest) de la clé
    ''' </summary>
    ReadOnly Property TypeApplication As tApplication
        Get
            ' Module flags returned here were decoded by Rafraichir when the object was built;
            ' writes made through Ecrire do not update this value.
            Return Me.m_TypeApplication
        End Get
    End Property

    ''' <summary>
    ''' Renvoi la somme totale des modules sur la clé
    ''' </summary>
    ReadOnly Property Somme_Module As Integer
        Get
            Return Me.m_int_Somme_Module
        End Get
    End Property

    ''' <summary>
    ''' Renvoi si la cle et initialisée
    ''' </summary>
    ReadOnly Property Initialized As Boolean
        Get
            Return Me.m_bln_Init
        End Get
    End Property
    ''' <summary>
    ''' Renvoi le nombre d'initialisation
    ''' </summary>
    ReadOnly Property Nb_Initialisation As Integer
        Get
            ' The UInteger counter is narrowed to Integer on return.
            Return Me.m_UpdateTag
        End Get
    End Property
    ''' <summary>
    ''' Renvoi si la clé a été faite depuis l'ancien systeme
    ''' </summary>
    ReadOnly Property OLD_Programmation As Boolean
        Get
            Return Me.m_bln_old_programmation
        End Get
    End Property

    ''' <summary>
    ''' Renvoi ou définit le TypeCle(TIME= 101; RESEAU = 102; MONOPOSTE = 103) de la clé
    ''' </summary>
    Property TypeCle As tTypeCle
        Get
            Return Me.m_TypeCle
        End Get
        Set(ByVal value As tTypeCle)
            Me.m_TypeCle = value
        End Set
    End Property

    ''' <summary>
    ''' Renvoi le libelle(Monoposte, reseau ou time) de la clé
    ''' </summary>
    ReadOnly Property Libelle As String
        Get
            ' The label depends only on the current key type, so it follows any value assigned
            ' through TypeCle.
            Select Case Me.m_TypeCle
                Case tTypeCle.Monoposte
                    Return "CLE UNIKEY STD - MONOPOSTE"
                Case tTypeCle.Reseau
                    Return "CLE UNIKEY PRO - RESEAU"
                Case tTypeCle.Time
                    Return "CLE UNIKEY TIME"
                Case Else
                    Return "TYPE CLE INCONNU"
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Renvoi ou définit le nombre d'utilisteur maximum sur la cle
    ''' </summary>
    Friend Property Nb_User_Max As Integer
        Get
            Return Me.m_int_Nb_User_Max
        End Get
        Set(ByVal value As Integer)
            Me.m_int_Nb_User_Max = value
        End Set
    End Property

    ''' <summary>
    ''' Renvoi ou défini la date limit si la clé et de type time
    ''' </summary>
    Property Date_Limit_Max As Date
        Get
            Return Me.m_dat_Date_Limit_Max
        End Get
        Set(ByVal value As Date)
            Me.m_dat_Date_Limit_Max = value
        End Set
    End Property

#End Region


#Region "Constructeur"

    ''' <summary>
    ''' Instancie la classe Unikey
    ''' </summary>
    Public Sub New()
        ' Slot numbers run from 1 to 13, so module 0 stays free for the sum or the user count.
        ' Both Ecrire and Rafraichir iterate this table, so a new module needs both an enum flag
        ' and a slot here.
        Me.m_tbl_Module_Emplacement = New Dictionary(Of TypeModule, UInteger)
        With Me.m_tbl_Module_Emplacement
            .Add(TypeModule.DEVELLOPEMENT, 1)
            .Add(TypeModule.CONCHOLOGIE, 2)
            .Add(TypeModule.MICOPARA, 3)
            .Add(TypeModule.SCALOLOGIE, 4)
            .Add(TypeModule.MARQUETTE, 5)
            .Add(TypeModule.PECHE, 6)
            .Add(TypeModule.EDUCATION, 11)
            .Add(TypeModule.HIPSURF32, 7)
            .Add(TypeModule.HIPSURF64, 8)
            .Add(TypeModule.HIPSURF64gold, 9)
            .Add(TypeModule.HIPSURF128, 10)
            .Add(TypeModule.C_PEC, 12)
            .Add(TypeModule.HIPSURF128gold, 13)
        End With
        ' Reads the plugged-in key immediately, so a new instance already reflects the dongle; if
        ' no key is found, the fields keep their defaults.
        Me.Rafraichir()
    End Sub

#End Region

#Region "Methode Publique"

    ''' <summary>
    ''' Initialise la Cle USB(Ecrit le mot de passe vendeur et le softId)
    ''' </summary>
    ''' <param name="_Application">Application(CLINISOFT; ECIMULTIDOC; OPTIGEST ou BIMESTIM) sur laquelle on veut initialiser la cle</param>
    ''' <returns>Boolean TRUE si tous s'est bien passé, False pour tout autre cas</returns>
    Public Function Initialiser(ByVal _Application As tApplication) As Boolean
        ' Loads the passwords and the update counter of the key as it is now; the vendor logon
        ' below depends on them.
        Try
            Determiner_Application_Cle()
            Dim ec_Code As tErrorCode
            If Me.Chercher Then
                ' A key that already belongs to the requested application is left untouched and
                ' reported as a success.
                If Me.m_TypeApplication = _Application Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Cette clé est déjà initialisée pour cette application")
                    Return True
                Else
                    ' Logs on with whatever set Determiner_Application_Cle found: the default set
                    ' for a blank key, or the passwords of the application that currently owns the
                    ' key.
                    ec_Code = UniKey_Vender_Logon(Me.Handle, Me.m_password1_key, Me.m_password2_key, Me.m_password3_key, Me.m_password4_key)
                    If ec_Code <> tErrorCode.SUCCESS Then
                        GoTo Message_Erreur
                    Else
                        Dim SoftId As UInteger
                        Dim New_Password1 As UInteger
                        Dim New_Password2 As UInteger
                        Dim New_Password3 As UInteger
                        Dim New_Password4 As UInteger

                        ' Picks the soft ID used as the seed for the new passwords; any
                        ' application without a case here leaves SoftId at 0.
                        Select Case _Application
                            Case tApplication.CLINISOFT
                                SoftId = KEY_MULTIDOC
                            Case tApplication.OPTIGEST
                                SoftId = KEY_OPTIGEST
                            Case tApplication.BIMESTIM
                                SoftId = KEY_BIMESTIM
                        End Select

                        ' The dongle regenerates its passwords from the seed. The four outputs are
                        ' not stored, so this object keeps the old passwords until a new instance
                        ' reads the key again.
                        ec_Code = UniKey_Generate_New_Password(Me.Handle, SoftId, New_Password1, New_Password2, New_Password3, New_Password4)
                        If ec_Code <> tErrorCode.SUCCESS Then
                            GoTo Message_Erreur
                        Else
                            ' Bumps the counter read earlier, for example 3 becomes 4. The status
                            ' of this write is overwritten without being checked, so the function
                            ' still returns True if only this step fails.
                            ec_Code = UniKey_Write_UpdateTag(Me.Handle, Me.m_UpdateTag + 1)
                            Initialiser = True
                        End If
                    End If
                End If
            Else
                ' No key is plugged in; this path returns False without showing any message.
                Initialiser = False
            End If

            Exit Function

' Reached only by GoTo after a failed native call; the error code name is shown in the message
' before the function returns False.
Message_Erreur:
            MessageErreur(ec_Code.ToString, MSG_TITLE, "Initialiser")
            Initialiser = False
            Exit Function

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Initialiser")
            Initialiser = False
        End Try
    End Function

    ''' <summary>
    ''' Ecrit les modules sur la cle (SOMME DES VALEUR NUMERIQUE)
    ''' </summary>
    ''' <param name="int_Somme_Module">Somme des valeurs numeriques des differents modules a ecrire</param>
    ''' <returns>Boolean TRUE si tous s'est bien passé, False pour tout autre cas</returns>
    Public Function Ecrire(ByVal int_Somme_Module As Integer) As Boolean
        Try
            ' Single-seat and time keys store the whole module sum in slot 0. Network keys store
            ' the user count in slot 0 and one 0/1 flag per module slot. Any other key type
            ' returns False.
            Select Case Me.m_TypeCle
                Case tTypeCle.Monoposte, tTypeCle.Time
                    ' A negative sum is refused before the vendor logon, so nothing is written in
                    ' that case.
                    If int_Somme_Module >= 0 Then
                        If Not Me.Ouvrir_Cle_Vendeur Then
                            Return False
                        End If
                        ' For a time key, Ecrire_Module also writes the expiry from Date_Limit_Max
                        ' on slot 0 before it writes the value.
                        If Not Me.Ecrire_Module(0, int_Somme_Module, Me.m_dat_Date_Limit_Max) Then
                            Return False
                        End If
                        ' Refreshes the seed record in memory after the modules are written; a
                        ' failure there makes the whole call return False even though the modules
                        ' were already written.
                        If Not Me.Ecrire_Memoire(0) Then
                            Return False
                        End If
                        Return True
                    Else
                        Return False
                    End If

                Case tTypeCle.Reseau
                    If int_Somme_Module >= 0 Then
                        If Not Me.Ouvrir_Cle_Vendeur Then
                            Return False
                        End If
                        If Not Me.Ecrire_Module(0, Me.m_int_Nb_User_Max) Then
                            Return False
                        End If
                        ' Stored before the writes, so a failure part-way leaves this field out of
                        ' step with the key.
                        Me.m_int_Somme_Module = int_Somme_Module
                        For Each Emplacement As KeyValuePair(Of TypeModule, UInteger) In Me.m_tbl_Module_Emplacement
                            ' A module is enabled when every bit of its flag is present in the
                            ' sum. For example, if the PECHE flag is included, slot 6 gets 1, and
                            ' every slot whose flag is missing gets 0, so earlier flags are
                            ' cleared.
                            If (int_Somme_Module And CInt(Emplacement.Key)) = CInt(Emplacement.Key) Then
                                If Not Me.Ecrire_Module(Emplacement.Value, 1) Then
                                    Return False
                                End If
                            Else
                                If Not Me.Ecrire_Module(Emplacement.Value, 0) Then
                                    Return False
                                End If
                            End If
                        Next
                        If Not Me.Ecrire_Memoire(0) Then
                            Return False
                        End If
                        Return True
                    Else
                        Return False
                    End If

                Case Else
                    Return False
            End Select

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Ecrire_Cle_STD")
            Return False
        End Try
    End Function

#End Region

#Region "Methode Interne"

    ''' <summary>
    ''' Teste si la clé UNIKEY et branchée
    ''' </summary>
    ''' <returns>Boolean True si la clé est branchée. False dans tout les autres cas.</returns>
    Friend Function Chercher() As Boolean
        Try
            Dim IdHardware As UInteger
            Dim unused As UInteger
            Dim cod As tErrorCode

            ' Handle and IdHardware are passed ByRef through properties, so Visual Basic copies
            ' the found handle and ID back into them after the call; the second output is
            ' discarded.
            cod = UniKey_Find(Me.Handle, IdHardware, unused)

            If cod = tErrorCode.SUCCESS Then
                ' The UInteger ID passes through a string and is converted back to Integer by the
                ' property setter.
                Me.IdHardware = IdHardware.ToString
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Chercher")
            Return False
        End Try
    End Function

    Private Function Chercher_Type_Cle() As Boolean
        Try
            Dim Type As UInteger
            Dim ec_Code As tErrorCode

            ' A successful status stores the raw type number directly, so a number outside 101–103
            ' leaves TypeCle on a value that Libelle reports as unknown.
            ec_Code = UniKey_Get_Type(Me.Handle, Type)
            If ec_Code = tErrorCode.SUCCESS Then
                m_TypeCle = Type
                Return True
            Else
                m_TypeCle = tTypeCle.Indefini
                Return False
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Chercher")
            Me.m_TypeCle = tTypeCle.Indefini
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Tries user logon with each password pair in a fixed order: default, then each application's
    ''' pair. The first success decides TypeApplication and copies that group's four passwords into
    ''' the active set. The function returns True only for an application match; the default set and
    ''' a total failure both return False.
    ''' </summary>
    Private Function Determiner_Application_Cle() As Boolean
        Try
            Dim ec_Code As tErrorCode
            Dim str_Mot_De_Passe_1 As UShort
            Dim str_Mot_De_Passe_2 As UShort

            str_Mot_De_Passe_1 = PWD_DEFAULT_1
            str_Mot_De_Passe_2 = PWD_DEFAULT_2
            ' If the default pair still opens the key, no application has claimed it; the defaults
            ' stay active so that Initialiser can log on as vendor.
            ec_Code = UniKey_User_Logon(Me.Handle, str_Mot_De_Passe_1, str_Mot_De_Passe_2)
            If ec_Code = tErrorCode.SUCCESS Then
                Me.m_TypeApplication = 0
                Me.m_password1_key = PWD_DEFAULT_1
                Me.m_password2_key = PWD_DEFAULT_2
                Me.m_password3_key = PWD_DEFAULT_3
                Me.m_password4_key = PWD_DEFAULT_4
                Return False
            End If


            ' The variables are filled crosswise but passed as (2, 1), so the logon still receives
            ' the group's first password and then its second.
            str_Mot_De_Passe_2 = PWD_MULTIDOC_1
            str_Mot_De_Passe_1 = PWD_MULTIDOC_2
            ec_Code = UniKey_User_Logon(Me.Handle, str_Mot_De_Passe_2, str_Mot_De_Passe_1)
            If ec_Code <> tErrorCode.SUCCESS Then
                str_Mot_De_Passe_1 = PWD_OPTIGEST_1
                str_Mot_De_Passe_2 = PWD_OPTIGEST_2
                ec_Code = UniKey_User_Logon(Me.Handle, str_Mot_De_Passe_1, str_Mot_De_Passe_2)
                If ec_Code <> tErrorCode.SUCCESS Then
                    str_Mot_De_Passe_2 = PWD_BIMESTIM_1
                    str_Mot_De_Passe_1 = PWD_BIMESTIM_2
                    ec_Code = UniKey_User_Logon(Me.Handle, str_Mot_De_Passe_2, str_Mot_De_Passe_1)
                    If ec_Code <> tErrorCode.SUCCESS Then
                        ' No known pair opened the key; the active passwords keep their previous
                        ' values, which are the defaults on a new instance.
                        Return False
                    Else
                        Me.m_TypeApplication = tApplication.BIMESTIM
                        Me.m_password1_key = PWD_BIMESTIM_1
                        Me.m_password2_key = PWD_BIMESTIM_2
                        Me.m_password3_key = PWD_BIMESTIM_3
                        Me.m_password4_key = PWD_BIMESTIM_4
                        Return True
                    End If
                Else
                    Me.m_TypeApplication = tApplication.OPTIGEST
                    Me.m_password1_key = PWD_OPTIGEST_1
                    Me.m_password2_key = PWD_OPTIGEST_2
                    Me.m_password3_key = PWD_OPTIGEST_3
                    Me.m_password4_key = PWD_OPTIGEST_4
                    Return True
                End If
            Else
                Me.m_TypeApplication = tApplication.CLINISOFT
                Me.m_password1_key = PWD_MULTIDOC_1
                Me.m_password2_key = PWD_MULTIDOC_2
                Me.m_password3_key = PWD_MULTIDOC_3
                Me.m_password4_key = PWD_MULTIDOC_4
                Return True
            End If
        Catch ex As Exception
            Return False
        Finally
            ' Runs on every exit, including the early returns, so m_UpdateTag always holds the
            ' key's counter after this method; the read status is ignored.
            UniKey_Read_UpdateTag(Me.Handle, m_UpdateTag)
        End Try
    End Function

    ''' <summary>
    ''' Returns a slot's 16-bit value, with False (0) standing for every failure, so a missing slot,
    ''' a failed logon and a stored 0 all read as 0. On time keys it also loads Date_Limit_Max from
    ''' the slot's expiry.
    ''' </summary>
    Private Function Lire_Module(ByVal int_Module As UShort) As Integer
        Try
            ' User logon with the active pair, which Determiner_Application_Cle must have set.
            If Me.Ouvrir_Cle_Utilisateur Then
                Dim useless As UShort
                Dim Existance_Presence_Module As UShort
                Dim ec_Code As tErrorCode

                ec_Code = UniKey_Check_Module(Me.Handle, int_Module, Existance_Presence_Module, useless)
                If ec_Code <> tErrorCode.SUCCESS Then
                    Return False
                ElseIf Existance_Presence_Module <> 1 Then
                    Return False
                End If

                ec_Code = UniKey_Get_Module(Me.Handle, int_Module, Existance_Presence_Module)
                If ec_Code <> tErrorCode.SUCCESS Then
                    Return False
                Else
                    If Me.TypeCle = tTypeCle.Time Then
                        Dim int_Annee As Short
                        Dim int_Mois As Short
                        Dim int_Jour As Short

                        ' The hour is passed as the literal 23, so the hour value read back is not
                        ' kept in any variable.
                        ec_Code = UniKey_Get_Module_End_Time(Me.Handle, int_Module, int_Annee, int_Mois, int_Jour, 23)
                        If ec_Code <> tErrorCode.SUCCESS Then
                            Return False
                        End If
                        ' Year, month and day of 1 is the form Ecrire_Module writes for "no limit"
                        ' (year 1 from a Nothing date, plus its month 1 and day 1), so it maps
                        ' back to Nothing.
                        If int_Annee = 1 And int_Mois = 1 And int_Jour = 1 Then
                            Me.Date_Limit_Max = Nothing
                        Else
                            ' The key stores a two-digit year; for example 25 becomes 2025, and
                            ' the limit is set to 23:59:59 on that day.
                            int_Annee += 2000
                            Me.Date_Limit_Max = New DateTime(int_Annee, int_Mois, int_Jour, 23, 59, 59)
                        End If
                        Return Existance_Presence_Module
                    Else
                        Return Existance_Presence_Module
                    End If
                End If
            Else
                Return False
            End If


        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "LireModule")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' For time keys the expiry is written before the value, so a failed date write leaves the slot
    ''' value unchanged. The value is narrowed to UShort, and a value outside 0–65535 throws, which
    ''' the Catch reports.
    ''' </summary>
    Private Function Ecrire_Module(ByVal int_Module As UInteger, ByVal int_Valeur As Integer, Optional ByVal dateLimit As Date = Nothing) As Boolean
        Try
            Dim ec_Code As tErrorCode
            If Me.TypeCle = tTypeCle.Time Then
                Dim int_Annee As Short = 1
                If Date.Compare(dateLimit, Nothing) = 0 Then
                    int_Annee = 1
                Else
                    ' Keeps the last two digits of the four-digit year; for example 2025 gives
                    ' "25", which becomes 25 and matches the +2000 added in Lire_Module.
                    int_Annee = CShort(dateLimit.Year.ToString.Substring(2, 2))
                End If

                ec_Code = UniKey_Set_Time_Module_End_Time(Me.Handle, int_Module, int_Annee, CShort(dateLimit.Month), CShort(dateLimit.Day), 23)
                If ec_Code <> tErrorCode.SUCCESS Then
                    MessageErreur("Impossible d'écrire la date limitte sur la clé" & vbCrLf.ToString & vbCrLf.ToString & ec_Code.ToString, MSG_TITLE, "Ecrire_Module")
                    Return False
                End If
            End If
            ' A decrease value of 0 is passed for every slot this class writes.
            ec_Code = UniKey_Set_Module(Me.Handle, CUShort(int_Module), CUShort(int_Valeur), 0)

            If ec_Code = tErrorCode.SUCCESS Then
                Return True
            Else
                MessageErreur("Impossible d'écrire la clé" & vbCrLf.ToString & vbCrLf.ToString & ec_Code.ToString, MSG_TITLE, "Ecrire_Module")
                Return False
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Ecrire_Module")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads one byte from address 0 into a two-byte buffer and returns Nothing on failure;
    ''' s_Module plays no part in the call.
    ''' </summary>
    Private Function Lire_Memory(ByVal s_Module As UShort) As Byte()
        Try
            Dim int_Buff_Octets(1) As Byte
            Dim ec_Code As tErrorCode

            ec_Code = UniKey_Read_Memory(Me.Handle, 0, 1, int_Buff_Octets)
            If ec_Code = tErrorCode.SUCCESS Then
                Return int_Buff_Octets
            Else
                MessageErreur("Impossible de lire la mémoire" & vbCrLf.ToString & vbCrLf.ToString & ec_Code.ToString, MSG_TITLE, "Lire_Memory")
                Return Nothing
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Lire_memory")
            Return Nothing
        End Try
    End Function

    Private Function Ecrire_Memory(ByVal s_Module As UShort, ByVal tbl_Byte() As Byte) As Boolean
        Try
            Dim ec_Code As tErrorCode

            ' Always writes from address 0, with the array length as the byte count; s_Module
            ' plays no part in the call.
            ec_Code = UniKey_Write_Memory(Me.Handle, 0, tbl_Byte.GetLength(0), tbl_Byte)

            If ec_Code = tErrorCode.SUCCESS Then
                Return True
            Else
                MessageErreur("Impossible d'écrire la mémoire" & vbCrLf.ToString & vbCrLf.ToString & ec_Code.ToString, MSG_TITLE, "Ecrire_Memory")
                Return False
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Ecrire_Memory")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Unlike the other helpers, its Catch shows no message and returns False silently.
    ''' </summary>
    Private Function Ecrire_Tag_MiseAJOur(ByVal int_Num_Tag_MAJ As UInteger) As Boolean
        Try
            Dim ec_Code As tErrorCode

            ec_Code = UniKey_Write_UpdateTag(Me.Handle, int_Num_Tag_MAJ)

            If ec_Code = tErrorCode.SUCCESS Then
                Return True
            Else
                MessageErreur("Impossible d'écrire la clé" & vbCrLf.ToString & vbCrLf.ToString & ec_Code.ToString, MSG_TITLE, "Ecrire_Tag_MiseAJOur")
                Return False
            End If

        Catch ex As Exception

            Return False
        End Try
    End Function

    Private Function Ouvrir_Cle_Vendeur() As Boolean
        Try
            Dim ec_Code As tErrorCode

            ' Needs the four active passwords, so Determiner_Application_Cle must have run first;
            ' Rafraichir from the constructor or Initialiser ensures that.
            ec_Code = UniKey_Vender_Logon(Me.Handle, Me.m_password1_key, Me.m_password2_key, Me.m_password3_key, Me.m_password4_key)
            If ec_Code = tErrorCode.SUCCESS Then
                Return True
            Else
                MessageErreur("Impossible de se connecter à la clé" & vbCrLf.ToString & vbCrLf.ToString & ec_Code.ToString, MSG_TITLE, "Ouvrir_Cle_Vendeur")
                Return False
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Ouvrir_cle_Vendeur")
            Return False
        End Try
    End Function

    Private Function Ouvrir_Cle_Utilisateur() As Boolean
        Try
            Dim ec_Code As tErrorCode

            ' Opens the key for reading with the first two active passwords.
            ec_Code = UniKey_User_Logon(Me.Handle, Me.m_password1_key, Me.m_password2_key)
            If ec_Code = tErrorCode.SUCCESS Then
                Return True
            Else
                MessageErreur("Impossible de se connecter à la clé" & vbCrLf.ToString & vbCrLf.ToString & ec_Code.ToString, MSG_TITLE, "Ouvrir_Cle_Utilisateur")
                Return False
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Ouvrir_Cle_Utilisateur")
            Return False
        End Try
    End Function

#End Region

#Region "Methode Privée"

    ''' <summary>
    ''' Writes a record "type|r1|r2|r3|r4" at the start of key memory, where the r values come from
    ''' seeding the dongle with IdHardware and the type is 0 for single-seat and time keys, 1 for
    ''' network keys and -1 otherwise. For example, a network key whose seed gives 12, 34, 56 and 78
    ''' stores "1|12|34|56|78".
    ''' </summary>
    Private Function Ecrire_Memoire(ByVal s_Module As UShort) As Boolean
        Try
            Dim result1 As UShort
            Dim result2 As UShort
            Dim result3 As UShort
            Dim result4 As UShort
            Dim ec_Code As tErrorCode

            ' Chercher must have set IdHardware earlier, because it is the seed passed here.
            ec_Code = UniKey_Seed(Me.Handle, CUInt(Me.IdHardware), result1, result2, result3, result4)
            If ec_Code <> tErrorCode.SUCCESS Then
                MessageErreur("Calcul du Seed impossible" & vbCrLf.ToString & vbCrLf.ToString & ec_Code.ToString, MSG_TITLE, "Ecrire_Memoire")
                Return False
            End If

            Dim ecriture_type As Integer

            If Me.m_TypeCle = tTypeCle.Monoposte Or Me.m_TypeCle = tTypeCle.Time Then
                ecriture_type = 0
            ElseIf Me.m_TypeCle = tTypeCle.Reseau Then
                ecriture_type = 1
            Else
                ecriture_type = -1
            End If

            ' Size of the blank area written before the record.
            Dim maxSize As Integer = 150

            'on efface tout ce qu il y avait avant
            Ecrire_Memory(s_Module, Encoding.Default.GetBytes(" ".ToString.PadLeft(maxSize)))

            ' The record is shorter than the blank area, so the trailing spaces written just
            ' before stay after it.
            Dim myStr As String = ecriture_type & "|" & result1 & "|" & result2 & "|" & result3 & "|" & result4
            Dim myByte = Encoding.Default.GetBytes(myStr)
            If Not Ecrire_Memory(s_Module, myByte) Then
                Return False
            End If

            Return True
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Ecrire_Memoire")
            Return False
        End Try
    End Function

#End Region

#Region "Utilitaire Methode"
    Private Sub Rafraichir()
        Try
            ' Without a key, nothing is read and every field keeps its previous value.
            If Me.Chercher Then
                ' Must run before any module read, because it loads the passwords that
                ' Ouvrir_Cle_Utilisateur uses.
                Me.m_bln_Init = Me.Determiner_Application_Cle()
                Me.Chercher_Type_Cle()
                Select Case Me.m_TypeCle
                    Case tTypeCle.Monoposte, tTypeCle.Time
                        If Me.m_bln_Init Then

                            Me.m_dat_Date_Limit_Max = Nothing
                            ' Lire_Module on a time key also sets Date_Limit_Max, which was
                            ' cleared on the line above so a key without a limit keeps Nothing.
                            Me.m_int_Somme_Module = Me.Lire_Module(0)

                            ' Each group below adds at most one licence, however many of its flags
                            ' are set; for example, two flags from the first group together with
                            ' SCALOLOGIE count as 2.
                            Me.m_int_NB_Licence = 0
                            'Recherche licence ECIMultidoc
                            If (Me.m_int_Somme_Module And TypeModule.DEVELLOPEMENT) = TypeModule.DEVELLOPEMENT OrElse
                                (Me.m_int_Somme_Module And TypeModule.CONCHOLOGIE) = TypeModule.CONCHOLOGIE OrElse
                                (Me.m_int_Somme_Module And TypeModule.MICOPARA) = TypeModule.MICOPARA Then
                                Me.m_int_NB_Licence += 1
                            End If

                            'Recherche licence Optigest
                            If (Me.m_int_Somme_Module And TypeModule.SCALOLOGIE) = TypeModule.SCALOLOGIE Then
                                Me.m_int_NB_Licence += 1
                            End If

                            'Recherche licence Education
                            If (Me.m_int_Somme_Module And TypeModule.EDUCATION) = TypeModule.EDUCATION Then
                                Me.m_int_NB_Licence += 1
                            End If

                            'Recherche licence Peche
                            If (Me.m_int_Somme_Module And TypeModule.PECHE) = TypeModule.PECHE Then
                                Me.m_int_NB_Licence += 1
                            End If

                            'Recherche licence C_PEC
                            If (Me.m_int_Somme_Module And TypeModule.C_PEC) = TypeModule.C_PEC Then
                                Me.m_int_NB_Licence += 1
                            End If

                            'Recherche licence Hipsurf
                            If (Me.m_int_Somme_Module And TypeModule.HIPSURF32) = TypeModule.HIPSURF32 OrElse
                                (Me.m_int_Somme_Module And TypeModule.HIPSURF128) = TypeModule.HIPSURF128 OrElse
                                (Me.m_int_Somme_Module And TypeModule.HIPSURF64) = TypeModule.HIPSURF64 OrElse
                                (Me.m_int_Somme_Module And TypeModule.HIPSURF64gold) = TypeModule.HIPSURF64gold Then
                                Me.m_int_NB_Licence += 1
                            End If
                        End If

                    Case tTypeCle.Reseau
                        If Me.m_bln_Init Then
                            Me.m_int_NB_Licence = 0
                            ' Slot 0 of a network key holds the user count rather than a module
                            ' sum.
                            Me.m_int_Nb_User_Max = Me.Lire_Module(0)

                            'TEST ANCIEN SYSTEME
                            If Me.m_int_Nb_User_Max = 100 Then
                                ' Keys from the older scheme skip the per-slot read, so
                                ' Somme_Module keeps its earlier value and the counter is forced
                                ' to 1.
                                Me.m_UpdateTag = 1
                                Me.m_bln_old_programmation = True
                            Else
                                Me.m_int_Somme_Module = 0
                                For Each Emplacement As KeyValuePair(Of TypeModule, UInteger) In Me.m_tbl_Module_Emplacement
                                    ' Adds a module's flag value only when its slot reads exactly
                                    ' 1, rebuilding the same sum that Ecrire split into slots.
                                    If Me.Lire_Module(Emplacement.Value) = 1 Then
                                        Me.m_int_Somme_Module += Emplacement.Key
                                    End If
                                Next
                                Me.m_bln_old_programmation = False
                            End If

                        End If
                End Select
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Rafraichir")
        End Try
    End Sub

    ''' <summary>
    ''' Status values returned by the native calls. Members without an explicit value follow the one
    ''' above them, so ERROR_UNIKEY_INVALID_PASSWORD is 201 and NET_UNIKEY_DISCARD_BY_SERVER is 118.
    ''' A status not listed here prints as its number in error messages.
    ''' </summary>
    Private Enum tErrorCode
        SUCCESS = 0
        ERROR_UNIKEY_NOT_FOUND = 200
        ERROR_UNIKEY_INVALID_PASSWORD
        ERROR_UNIKEY_INVALID_PASSWORD_OR_ID
        ERROR_UNIKEY_SET_SOFTID_FAILED
        ERROR_INVALID_ADDR_OR_SIZE
        ERROR_UNIKEY_UNKNOWN_COMMAND
        ERROR_UNIKEY_READ_MEMORY = 207
        ERROR_UNIKEY_WRITE_MEMORY
        ERROR_UNIKEY_RANDOM
        ERROR_UNIKEY_SEED
        ERROR_UNIKEY_CALCULATE
        ERROR_UNIKEY_NEED_OPEN
        ERROR_UNIKEY_OPEN_OVERFLOW
        ERROR_UNIKEY_NOMORE
        ERROR_UNIKEY_NEED_FIND
        ERROR_UNIKEY_MODULE
        ERROR_UNIKEY_AR_BAD_COMMAND
        ERROR_UNIKEY_AR_UNKNOWN_OPCODE
        ERROR_UNIKEY_AR_WRON_GBEGIN
        ERROR_UNIKEY_AR_WRONG_END
        ERROR_UNIKEY_AR_VALUE_OVERFLOW
        ERROR_UNIKEY_INVALID_KEY
        ERROR_UNIKEY_VERIFY_ADV_PASSWORD
        ERROR_UNIKEY_INVALID_KEY_STORE
        ERROR_UNIKEY_GENERATE_NEW_PASSWORD
        ERROR_UNIKEY_READ_UPDATETAG
        ERROR_UNIKEY_WRITE_UPDATETAG
        ERROR_UNIKEY_ENCRYPT_FAILED
        ERROR_UNIKEY_DECRYPT_FAILED
        ERROR_UNIKEY_READ_TIME
        ERROR_UNIKEY_WRITE_TIME
        ERROR_UNIKEY_WRITE_TIME_MODULE
        ERROR_UNIKEY_COMPARE_TIME_MODULE
        ERROR_UNIKEY_TIME_MODULE_NOT_NULL
        ERROR_UNIKEY_TIME_MODULE_OVERDUR
        ERROR_UNIKEY_ALREADY_LOCKED

        'error code for netunikey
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

        ERROR_UNIKEY_INCONNU = -1
    End Enum

    ''' <summary>
    ''' Numbering matches what UniKey_Get_Type returns, which lets Chercher_Type_Cle assign the raw
    ''' number directly; Indefini marks a type that could not be read.
    ''' </summary>
    Enum tTypeCle
        Indefini = -1
        Time = 101
        Reseau = 102
        Monoposte = 103
    End Enum

    ''' <summary>
    ''' Shows a DevExpress message box whose caption is "window [title]", with the message after a
    ''' fixed introduction; every error path in this class goes through it.
    ''' </summary>
    Public Sub MessageErreur(ByVal str_Message As String, ByVal str_Fenetre As String, ByVal str_Titre As String, Optional ByVal Type_Icone As MessageBoxIcon = MessageBoxIcon.Error)
        DevExpress.XtraEditors.XtraMessageBox.Show("Un problème a été rencontré, en voici un descriptif : " & vbCrLf.ToString & vbCrLf.ToString & str_Message, str_Fenetre & " [" & str_Titre & "]", MessageBoxButtons.OK, Type_Icone)
    End Sub
#End Region


End Class

''' <summary>
''' Queries a UniKey hardware key through the native NetUniKey library declared in Api, overriding
''' the Unikey base. Chercher_Unikey and Chercher_Unikey_Next locate a key and record its hardware
''' id in IdHardware. The three readers share one chain of inherited steps: set the password, open
''' module 0, read memory, check the key type, read module 0, then read the value. The error fields
''' m_str_Erreur and m_int_Erreur carry each status. A nonzero Num_Erreur ends the chain early with
''' a fallback: Date.MaxValue for dates and 0 for Lire_Valeur.
''' </summary>
Public Class UnikeyStd
    Inherits Unikey
    Public Overrides Function Chercher_Unikey() As uInt32
        Try
            Dim ret As uInt32
            Dim Password_1 As uInt32 = 1
            Dim Password_2 As UInt32 = 2
            Dim Erreur As tErreurCode
            ' Handle and both passwords go by reference, so on SUCCESS the library has overwritten
            ' them: Password_1 then holds the hardware id and Password_2 becomes the return value.
            Erreur = API.UniKey_Find(Handle, Password_1, Password_2)
            If (Erreur = tErreurCode.SUCCESS) Then
                IdHardware = Password_1
                m_str_Erreur = ""
                m_int_Erreur = Erreur
                ret = Password_2
            Else
                m_str_Erreur = Erreur.ToString()
                m_int_Erreur = Erreur
                ' 0 is the failure result; the cause stays in m_str_Erreur, as the enum name, and
                ' in m_int_Erreur.
                ret = 0
            End If
            Return ret
        Catch ex As Exception
            m_str_Erreur = ex.Message
            ' -1 marks an exception, such as the native library failing to load, as distinct from
            ' a status code reported by the key.
            m_int_Erreur = -1
            Return 0
        End Try
    End Function
    Public Overrides Sub Chercher_Unikey_Next()
        Try
            Dim Password_1 As uInt32 = 1
            Dim Password_2 As UInt32 = 2
            Dim Erreur As tErreurCode
            ' Reuses the Handle filled by the earlier search; unlike Chercher_Unikey nothing is
            ' returned, so only IdHardware and the error fields change.
            Erreur = API.UniKey_Find_Next(Handle, Password_1, Password_2)
            If (Erreur = tErreurCode.SUCCESS) Then
                IdHardware = Password_1
                m_str_Erreur = ""
                m_int_Erreur = Erreur
            Else
                m_str_Erreur = Erreur.ToString()
                m_int_Erreur = Erreur
            End If
        Catch ex As Exception
            m_str_Erreur = ex.Message
            m_int_Erreur = -1
        End Try
    End Sub
    ''' <summary>
    ''' Returns the key's current time from Lire_TimeNow_Module, or Date.MaxValue when any step
    ''' fails or the key is not of Time type.
    ''' </summary>
    Public Overrides Function Lire_Date_Now_limite() As Date
        Attribuer_Password(True)
        Ouvrir_Module(0)
        If Not Num_Erreur = 0 Then
            Return Date.MaxValue
        End If
        Dim InfoKey As String() = Lire_Memoire(0)
        If InfoKey Is Nothing OrElse InfoKey Is DBNull.Value OrElse InfoKey.GetLength(0) <= 0 Then
            Return Date.MaxValue
        End If
        Chercher_Type_Cle()
        If Not m_TypeCle = tTypeCle.Time Then
            Return Date.MaxValue
        End If
        Lire_Module(0)
        If Not Num_Erreur = 0 Then
            Return Date.MaxValue
        End If
        Dim DateLimite = Lire_TimeNow_Module()
        If Not Num_Erreur = 0 Then
            Return Date.MaxValue
        End If
        Return DateLimite
    End Function
    ''' <summary>
    ''' Runs the same chain as Lire_Date_Now_limite, but the last call is Lire_Time_Module(0)
    ''' instead of the current-time read.
    ''' </summary>
    Public Overrides Function Lire_Date_limite() As Date
        Attribuer_Password(True)
        Ouvrir_Module(0)
        If Not Num_Erreur = 0 Then
            Return Date.MaxValue
        End If
        Dim InfoKey As String() = Lire_Memoire(0)
        If InfoKey Is Nothing OrElse InfoKey Is DBNull.Value OrElse InfoKey.GetLength(0) <= 0 Then
            Return Date.MaxValue
        End If
        Chercher_Type_Cle()
        If Not m_TypeCle = tTypeCle.Time Then
            Return Date.MaxValue
        End If
        Lire_Module(0)
        If Not Num_Erreur = 0 Then
            Return Date.MaxValue
        End If
        Dim DateLimite = Lire_Time_Module(0)
        If Not Num_Erreur = 0 Then
            Return Date.MaxValue
        End If
        Return DateLimite
    End Function
    Public Overrides Function Lire_Valeur() As Integer
        Attribuer_Password(True)
        Ouvrir_Module(0)
        If Not Num_Erreur = 0 Then
            Return 0
        End If
        Dim InfoKey As String() = Lire_Memoire(0)
        If InfoKey Is Nothing OrElse InfoKey Is DBNull.Value OrElse InfoKey.GetLength(0) <= 0 Then
            Return 0
        End If
        Chercher_Type_Cle()
        ' Only Monoposte and Time keys go on to read module 0; any other type yields 0.
        If Not (m_TypeCle = tTypeCle.Monoposte Or m_TypeCle = tTypeCle.Time) Then
            Return 0
        End If
        Dim Value_UniKey As uInt16 = Lire_Module(0)
        If Not Num_Erreur = 0 Then
            Return 0
        End If
        ' The UInt16 widens to Integer, so results fall in 0 to 65535, and 0 is also the failure
        ' value.
        Return Value_UniKey
    End Function
End Class
''' <summary>
''' Declares the native NetUniKey entry points; each returns a UInt32 status that callers compare
''' with tErreurCode.SUCCESS, and the ByRef arguments let the library both read and overwrite the
''' caller's variables.
''' </summary>
Friend Module Api
    Public Declare Function UniKey_Find Lib "NetUniKey" (ByRef pHandle As UInt16, ByRef pPassword1 As UInt32, ByRef pPassword2 As UInt32) As UInt32
    Declare Function UniKey_Find_Next Lib "NetUniKey" (ByRef pHandle As UInt16, ByRef pPassword1 As UInt32, ByRef pPassword2 As UInt32) As UInt32
    Public Declare Function UniKey_User_Logon Lib "NetUniKey" (ByRef pHandle As UInt16, ByRef pPassword1 As UInt16, ByRef pPassword2 As UInt16) As UInt32
    Public Declare Function UniKey_Get_Module Lib "NetUniKey" (ByRef pHandle As UInt16, ByRef pModule As UInt16, ByRef pValue As UInt16) As UInt32
    Public Declare Function UniKey_Get_Module_End_Time Lib "NetUniKey" (ByRef pHandle As UInt16, ByRef pModule As UInt32, ByRef pYear As UInt16, ByRef pMonth As UInt16, ByRef pDay As UInt16, ByRef pHour As UInt16) As UInt32
    Public Declare Function UniKey_Get_Time Lib "NetUniKey" (ByRef pHandle As UInt16, ByRef pYear As UInt16, ByRef pMonth As UInt16, ByRef pDay As UInt16, ByRef pHour As UInt16, ByRef pMinute As UInt16, ByRef pSecond As UInt16) As UInt32
    Public Declare Function UniKey_Check_Module Lib "NetUniKey" (ByRef pHandle As UInt16, ByRef pModule As UInt16, ByRef pValue As UInt16, ByRef pDecrease As UInt16) As UInt32
    Public Declare Function UniKey_Logoff Lib "NetUniKey" (ByRef pHandle As UInt16) As UInt32
    ''' <summary>
    ''' pBuffer is passed ByVal as an array, so the library writes into the caller's own byte array
    ''' rather than a copy returned by reference.
    ''' </summary>
    Public Declare Function UniKey_Read_Memory Lib "NetUniKey" (ByRef pHandle As UInt16, ByRef pStartAddress As UInt16, ByRef pBufferLength As UInt16, ByVal pBuffer As Byte()) As UInt32
    Public Declare Function UniKey_Seed Lib "NetUniKey" (ByRef pHandle As UInt16, ByRef pSeed As UInt32, ByRef pReturn1 As UInt16, ByRef pReturn2 As UInt16, ByRef pReturn3 As UInt16, ByRef pReturn4 As UInt16) As UInt32
    Public Declare Function UniKey_Get_Type Lib "NetUniKey" (ByRef pHandle As UInt16, ByRef type As UInt32) As UInt32
    Public Declare Function UniKey_Read_SoftID Lib "NetUniKey" (ByRef pHandle As UInt16, ByRef pSoftID As UInt32) As UInt32
End Module

Namespace Registre

    ''' <summary>
    ''' Reads and writes the settings under one registry root (under Mono, kept in files).
    ''' </summary>
    Public Class Registre

        Private m_Racine As RegistryKey

        ''' <summary>
        ''' True works under HKEY_CURRENT_USER, False under HKEY_LOCAL_MACHINE.
        ''' </summary>
        Public Sub New(bln_Utilisateur As Boolean)
            If bln_Utilisateur Then
                m_Racine = Registry.CurrentUser
            Else
                m_Racine = Registry.LocalMachine
            End If
        End Sub

        ''' <summary>
        ''' The root key; its ToString gives the hive name, e.g. "HKEY_CURRENT_USER".
        ''' </summary>
        Public ReadOnly Property REGISTRE() As RegistryKey
            Get
                Return m_Racine
            End Get
        End Property

        ''' <summary>
        ''' Returns the value, or obj_Defaut when the key or the value is absent.
        ''' </summary>
        Public Function Lire(str_Cle As String, str_Nom As String, obj_Defaut As Object, Optional obj_Option As Object = Nothing) As Object
            Using Cle As RegistryKey = m_Racine.OpenSubKey(str_Cle)
                If Cle Is Nothing Then Return obj_Defaut
                Return Cle.GetValue(str_Nom, obj_Defaut)
            End Using
        End Function

        ''' <summary>
        ''' Writes the value, creating the key when it is absent.
        ''' </summary>
        Public Sub Ecrire(str_Cle As String, str_Nom As String, obj_Valeur As Object, Optional obj_Option As Object = Nothing)
            Using Cle As RegistryKey = m_Racine.CreateSubKey(str_Cle)
                Cle.SetValue(str_Nom, obj_Valeur)
            End Using
        End Sub

    End Class

End Namespace

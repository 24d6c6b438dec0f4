' Checks a network Unikey and works out which licensed modules it enables. Chercher_Unikey locates
' a key and records its hardware id. Lire_Valeur then logs on with the application's passwords,
' reads the user limit and checks stored memory against the key's seed. It requires a network key
' type and sums the keys of tested modules whose flag reads 1. ModuleTeste must be set before
' Lire_Valeur, and Nb_User is meaningful only after it runs.
Imports PRIVILIXApp.Declarations

Public Class UnikeyPro
    Inherits Unikey
    ''' <summary>
    ''' Maps each module key to the module index that Lire_Module reads. Index 0 is absent because
    ''' Lire_Valeur reads it separately as the user limit.
    ''' </summary>
    Private m_tbl_Module_Emplacement As New Dictionary(Of TypeModule, UInteger)
    ''' <summary>
    ''' Mask of modules to check. A map entry is tested only when every bit of its key is also set
    ''' here.
    ''' </summary>
    Private m_Module_Teste As Integer

    Public WriteOnly Property ModuleTeste() As Integer
        Set(ByVal value As Integer)
            m_Module_Teste = value
        End Set
    End Property


    Public ReadOnly Property Nb_User() As Integer
        Get
            Return m_int_Nb_User_Max
        End Get
    End Property

    Public Sub New()
        ' -- BDD Emplacements modules
        With m_tbl_Module_Emplacement
            .Add(TypeModule.MULTIDOC_FICHE_SUIVI, 1)
            .Add(TypeModule.MULTIDOC_CIBLAGE, 2)
            .Add(TypeModule.MULTIDOC_DEQUANTIFICATION, 3)
            .Add(TypeModule.MULTIDOC_PERFECTION, 4)
            .Add(TypeModule.MULTIDOC_CREATION_STRUCTURE_PRODUIT, 5)
            .Add(TypeModule.MULTIDOC_CREATION_DOSSIER_REPORT_LOT, 6)
            .Add(TypeModule.MULTIDOC_EMBALLAGE, 11)

            .Add(TypeModule.OPTIGEST_HISTORIQUE_PRODUIT, 7)
            .Add(TypeModule.OPTIGEST_STATISTIQUES, 8)
            .Add(TypeModule.OPTIGEST_TABLEAU_BORD, 9)
            .Add(TypeModule.OPTIGEST_OPTITEC, 10)

            .Add(TypeModule.BIMESTIM_METRE_LINEAIRE, 12)
            .Add(TypeModule.BIMESTIM_GAGE, 13)
        End With

    End Sub

    ''' <summary>
    ''' Finds a key. The first output becomes IdHardware and the second is returned; 0 is returned
    ''' on failure or exception, with the code in Num_Erreur.
    ''' </summary>
    Public Overrides Function Chercher_Unikey() As UInteger
        Try
            Dim NbKey As UInteger = 2, iKeyId As UInteger = 2, q As tErreurCode
            q = UniKey_Find(Handle, NbKey, iKeyId)
            If q = tErreurCode.SUCCESS Then
                IdHardware = NbKey
                m_str_Erreur = ""
                m_int_Erreur = q
                Return iKeyId
            Else
                m_str_Erreur = q.ToString()
                m_int_Erreur = q
                Return 0
            End If
        Catch ex As Exception
            m_str_Erreur = ex.Message
            m_int_Erreur = -1
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Same as Chercher_Unikey for the next key, updating IdHardware but returning nothing.
    ''' </summary>
    Public Overrides Sub Chercher_Unikey_Next()
        Try
            Dim NbKey As UInteger = 2, iKeyId As UInteger = 2, q As tErreurCode
            q = UniKey_Find_Next(Handle, NbKey, iKeyId)
            If q = tErreurCode.SUCCESS Then
                IdHardware = NbKey
                m_str_Erreur = ""
                m_int_Erreur = q
            Else
                m_str_Erreur = q.ToString()
                m_int_Erreur = q
            End If
        Catch ex As Exception
            m_str_Erreur = ex.Message
            m_int_Erreur = -1
        End Try
    End Sub
    Public Overrides Function Lire_Date_limite() As Date

    End Function
    Public Overrides Function Lire_Date_Now_limite() As Date

    End Function
    ''' <summary>
    ''' Returns the module sum, or 0 when the memory or type check fails. If logon fails, every step
    ''' is skipped and the previous m_int_Somme_Module is returned, with the logon code in
    ''' Num_Erreur.
    ''' </summary>
    Public Overrides Function Lire_Valeur() As Integer
        Dim MonUShort As UShort, q As UInteger
        Attribuer_Password(False)
        Ouvrir_Module(0)
        If [Num_Erreur] = tErreurCode.SUCCESS Then
            q = UniKey_Get_Module(Handle, 0, MonUShort)
            If q = tErreurCode.SUCCESS Then
                m_str_Erreur = ""
                m_int_Erreur = q
            Else
                m_str_Erreur = "Impossible de récupérer le nombre d'utilisateurs max sur la clé [" & IdHardware & "]"
                m_int_Erreur = q
            End If
            ' Stored even when the read failed, in which case MonUShort is still 0.
            m_int_Nb_User_Max = MonUShort

            Dim s_m_ExMem As String() = Lire_Memoire(0)
            Dim s_m_Seed As String() = Generer_Seed()
            If s_m_ExMem IsNot Nothing AndAlso s_m_Seed IsNot Nothing Then
                For i = 1 To 4
                    ' Entry 0, the key-kind marker, is not compared. Memory with fewer than five
                    ' fields makes s_m_ExMem(i) throw, and nothing here catches it.
                    If s_m_ExMem(i).Trim <> s_m_Seed(i).Trim Then
                        m_int_Erreur = -1
                        m_str_Erreur = "Impossible de vérifier la mémoire de la clé [" & IdHardware & "]"
                        Return 0
                    End If
                Next
            Else
                m_int_Erreur = -1
                m_str_Erreur = "Impossible de vérifier la mémoire de la clé [" & IdHardware & "]"
                Return 0
            End If

            ' The type is read after Generer_Seed, so the seed's marker reflects whatever
            ' m_TypeCle held before this call.
            Chercher_Type_Cle()
            If m_TypeCle = tTypeCle.Reseau Then
                If [Num_Erreur] = tErreurCode.SUCCESS Then
                    m_int_Somme_Module = 0

                    For Each m In m_tbl_Module_Emplacement
                        ' For example, when m_Module_Teste contains all bits of a key and that
                        ' module reads 1, the key's value is added. A failed read returns 0 and is
                        ' simply not counted, although Num_Erreur keeps the code of the last read.
                        If (m.Key And m_Module_Teste) = m.Key Then
                            If Lire_Module(m.Value) = 1 Then
                                m_int_Somme_Module += m.Key
                            End If
                        End If
                    Next
                End If
            Else
                m_int_Erreur = -1
                m_str_Erreur = "La clé [" & IdHardware & "] n'est pas une clé réseau"
                Return 0
            End If

        End If
        Return m_int_Somme_Module

    End Function

End Class

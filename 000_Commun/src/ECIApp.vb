Namespace ECIApp

    Public Module Declarations

        ''' <summary>
        ''' Products a Unikey is bound to (cls_Unikey). 0 is a key still on the default passwords.
        ''' CLINISOFT is bound with the Multidoc passwords, so it has PRIVILIXApp's MULTIDOC value.
        ''' </summary>
        Public Enum tApplication As Integer
            CLINISOFT = 1
            OPTIGEST = 4
            BIMESTIM = 5
        End Enum

        ''' <summary>
        ''' Module bits written to the key slots 1 to 13, the same bits as PRIVILIXApp.TypeModule
        ''' for the same slots.
        ''' </summary>
        <Flags()>
        Public Enum TypeModule As Integer
            DEVELLOPEMENT = 1
            CONCHOLOGIE = 2
            MICOPARA = 4
            SCALOLOGIE = 8
            MARQUETTE = 16
            PECHE = 32
            HIPSURF32 = 128
            HIPSURF64 = 256
            HIPSURF64gold = 512
            HIPSURF128 = 1024
            EDUCATION = 2048
            C_PEC = 4096
            HIPSURF128gold = 16384
        End Enum

    End Module

End Namespace

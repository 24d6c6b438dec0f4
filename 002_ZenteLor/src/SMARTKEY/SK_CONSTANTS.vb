Namespace SMARTKEY

#Region " CONSTANTS "

''' <summary>
''' Sizes in bytes, equal to the MAX_LEN_ constants in SmartKey_NET. Halve them for SKEY entries: 64
''' bytes is 32 entries.
''' </summary>
Public Enum SK_CONSTANTS As Integer

    ''' <summary>
    ''' Max length of label 
    ''' </summary>
    LABEL_LENGTH = 16   ' 16 dec
    ''' <summary>
    ''' Max length of password
    ''' </summary>
    PASSWORD_LENGTH = 16   ' 16 dec
    ''' <summary>
    ''' Max length of data
    ''' </summary>
    DATA_LENGTH = 64   ' 64 dec  
    ''' <summary>
    ''' Max length of extended data
    ''' </summary>
    EXTENDED_DATA_LENGTH = 352  ' 352 dec 
    ''' <summary>
    ''' Max length of scrambling key
    ''' </summary>
    SCRAMBLE_LENGTH = 8    ' 8 dec  
End Enum

#End Region

End Namespace

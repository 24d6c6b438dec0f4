Namespace SMARTKEY

#Region " TYPES "

#Region " --> SmartKey_NET "

''' <summary>
''' Values are character codes of the letters in the comments, 114 being "r". Two-letter codes put
''' the first letter in the high byte: "rb" is 114*256 + 98 = 29282, the reverse of how
''' string_to_key_array packs text.
''' </summary>
Public Enum SK_COMMANDS As Short
    ''' <summary>
    ''' Scrambling key ( NoAftermath )
    ''' </summary>
    SCRAMBLING_MODE = 115
    ''' <summary>
    ''' Normal reading mode ( NoAftermath )
    ''' </summary>
    READING_MODE = 114
    ''' <summary>
    ''' Normal writing Mode ( NoAftermath )
    ''' </summary>
    WRITING_MODE = 119
    ''' <summary>
    ''' Fixing Mode ( FixedReading/FixedWriting )
    ''' </summary>
    FIXING_MODE = 102
    ''' <summary>
    ''' Locating Mode
    ''' </summary>
    LOCATING_MODE = 108
    ''' <summary>
    ''' Comparison Mode ( NoAftermath )
    ''' </summary>
    COMPARING_MODE = 99
    ''' <summary>
    ''' Normal Writing Mode ( FixedWriting )
    ''' </summary>
    PROGRAMMING_MODE = 112
    ''' <summary>
    ''' Normal Model Reading Mode
    ''' </summary>
    MODEL_READING_MODE = 109
    ''' <summary>
    ''' Crypting Mode ( NoAftermath )
    ''' </summary>
    ENCRYPTING_MODE = 101

    ''' <summary>
    ''' Reading System block
    ''' </summary>
    BLOCK_READING_MODE = 29282   ' rb
    ''' <summary>
    ''' Writing system Block
    ''' </summary>
    BLOCK_WRITING_MODE = 30562   ' wb

    ' -----------------------
    ' Added for SmartKeyNET
    ' -----------------------

    ''' <summary>
    ''' Reading Serial Number
    ''' </summary>
    SERIAL_NUMBER_READING_MODE = 110      ' n 
    ''' <summary>
    ''' Fixing Reading Model
    ''' </summary>
    FIX_READING_MODE = 120    ' x
    ''' <summary>
    ''' Extended Model Reading Mode ( Interactive )
    ''' </summary>
    EXT_MODEL_READING_MODE = 104  ' h
    ''' <summary>
    ''' Fail Counter Reading Mode
    ''' </summary>
    FAIL_COUNTER_READING_MODE = 97     ' a
    ''' <summary>
    ''' Deactivate Access Mode ( Interactive )
    ''' </summary>
    DEACTIVATE_ACCESS_MODE = 25700    '  dd
    ''' <summary>
    ''' Activate Access Mode ( Interactive )
    ''' </summary>
    ACTIVATE_ACCESS_MODE = 24932      '  aa
    ''' <summary>
    ''' Antihacker mode
    ''' </summary>
    ANTIHACKER_MODE = 116              ' t
    ' --------------------------------------
    ' End added for SmartKeyNET
    ' --------------------------------------
End Enum

''' <summary>
''' Character codes written to SKEY(INI_NET_COM): "O" 79, "A" 65, "C" 67. USER_NUMBER_MODE (85) is
''' written instead to SKEY(INI_COMMAND), alongside NET_KEY_ACCESS.
''' </summary>
Public Enum SK_NET_COMMANDS As Short
    ''' <summary>
    ''' Open the NET Link
    ''' </summary>
    NET_KEY_OPEN = Asc("O")   ' open the network link  
    ''' <summary>
    ''' Access to the Network SmartKey
    ''' </summary>
    NET_KEY_ACCESS = Asc("A") ' open ACCESS  network link 
    ''' <summary>
    ''' Close the network link
    ''' </summary>
    NET_KEY_CLOSE = Asc("C")  ' close the network link 
    ''' <summary>
    ''' Read user number
    ''' </summary>
    USER_NUMBER_MODE = Asc("U")  ' read user number
End Enum

''' <summary>
''' Codes are the characters "0".."9" then "A".."C". &amp;H39 is followed by &amp;H41, not &amp;H3A,
''' so the values are not consecutive. The first eleven match SKEY_NONE..SKEY_NET (0..10) in
''' SmartKey_NET.
''' </summary>
Public Enum SK_MODELS As Byte
    ''' <summary>
    ''' No model ( 0dec ) 
    ''' </summary>
    SKEY_NONE = &H30        '0    '/* type of skeys */
    ''' <summary>
    ''' SKEY FX DOS ( 1dec )  
    ''' </summary>
    SKEY_FX = &H31        '1
    ''' <summary>
    ''' SKEY PR WIN ( 2dec )
    ''' </summary>
    SKEY_PR = &H32        '2
    ''' <summary>
    ''' SKEY EP WIN ( 3dec )
    ''' </summary>
    SKEY_EP = &H33        '3
    ''' <summary>
    ''' SKEY NET 5 ( 4dec )
    ''' </summary>
    SKEY_NET_5 = &H34        '4
    ''' <summary>
    ''' SkeyNet 10 ( 5dec )
    ''' </summary>
    SKEY_NET_10 = &H35       '5
    ''' <summary>
    ''' SkeyNet 25 ( 6dec )
    ''' </summary>
    SKEY_NET_25 = &H36       '6
    ''' <summary>
    ''' SkeyNet 50 ( 7dec )
    ''' </summary>
    SKEY_NET_50 = &H37       '7
    ''' <summary>
    ''' SkeyNet * ( 8dec )
    ''' </summary>
    SKEY_NET_NL = &H38       '8
    ''' <summary>
    ''' SkeySP ( * dec )
    ''' </summary>
    SKEY_SP = &H39           '9
    ''' <summary>
    ''' new SkeyNet ( 10dec )
    ''' </summary>
    SKEY_NET = &H41          'A 
    SKEY_SB = &H42          'B
    SKEY_WI = &H43          'C
End Enum

Public Enum SK_NET_TYPES As Byte
    NET_TYPE_LOCAL = 0
    NET_TYPE_IPX = 1
    NET_TYPE_ANP = 2
    NET_TYPE_TCPIP = 3
End Enum

#End Region

#End Region


End Namespace

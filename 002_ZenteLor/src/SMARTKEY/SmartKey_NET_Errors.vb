Namespace SMARTKEY

#Region " ERROR CODES "

#Region " --> SmartKey_NET "

''' <summary>
''' Same values as the matching names in SK_NET_ERRORS.
''' </summary>
Public Enum SK_ERRORS As Short
    ''' <summary>
    ''' Command O.K.
    ''' </summary>
    ST_OK = 0   ' 0 dec
    ''' <summary>
    ''' SmartKey is not present
    ''' </summary>
    ST_NONE_KEY = -1  ' -1 dec
    ''' <summary>
    ''' A syntax error - Thrown exception 
    ''' </summary>
    ST_SYNT_ERR = -2  ' -2 dec
    ''' <summary>
    ''' A nonexistent label is specified
    ''' </summary>
    ST_LABEL_FAILED = -3  ' -3 dec
    ''' <summary>
    ''' A wrong password is specified
    ''' </summary>
    ST_PW_DATA_FAILED = -4  ' -4 dec
    '-16 execution counter reached  
    ST_EXEC_ERROR = -16
    ''' <summary>
    ''' Program error 
    ''' </summary>
    ST_HW_FAILURE = -20  ' -20 dec
End Enum

''' <summary>
''' Statuses read from SKEY(SKEY_STATUS). SmartKey_NET matches them through this enum and through
''' its own ST_ constants, and its messages print the numbers literally, e.g. "(-12)". A changed
''' value must therefore be changed in all three places. Declaration order is not numeric order. -17
''' to -19 have no name here, so Case Else reports them by number.
''' </summary>
Public Enum SK_NET_ERRORS As Short
    ''' <summary>
    ''' Command O.K.
    ''' </summary>
    ST_OK = 0   ' 0 dec
    ''' <summary>
    ''' SmartKey is not present
    ''' </summary>
    ST_NONE_KEY = -1  ' -1 dec
    ''' <summary>
    ''' A syntax error - Thrown exception 
    ''' </summary>
    ST_SYNT_ERR = -2  ' -2 dec
    ''' <summary>
    ''' A nonexistent label is specified
    ''' </summary>
    ST_LABEL_FAILED = -3  ' -3 dec
    ''' <summary>
    ''' A wrong password is specified
    ''' </summary>
    ST_PW_DATA_FAILED = -4  ' -4 dec
    '-16 execution counter reached  
    ST_EXEC_ERROR = -16
    ''' <summary>
    ''' Program error 
    ''' </summary>
    ST_HW_FAILURE = -20  ' -20 dec
    ''' <summary>
    ''' Network problem
    ''' </summary>
    ST_NET_ERROR = -5  ' -5 dec  
    ''' <summary>
    ''' Error closing connection
    ''' </summary>
    ST_CLOSE_ERROR = -6  ' -6 dec    
    ''' <summary>
    ''' Read or write access is requested
    ''' </summary>
    ST_ACCESS_ERROR = -7  ' -7 dec 
    ''' <summary>
    ''' User error
    ''' </summary>
    ST_USER_ERROR = -8  ' -8 dec 
    ''' <summary>
    ''' Invalid Network password
    ''' </summary>
    ST_NET_PWD_ERR = -9  ' -9 dec    
    ''' <summary>
    ''' TSR is not installed
    ''' </summary>
    ST_TSR_NOT_INST = -10  ' -10 dec  
    ''' <summary>
    ''' Initialization failed
    ''' </summary>
    ST_INIT_ERROR = -11  ' -11 dec  
    ''' <summary>
    ''' Path error or NLM or driver at NT not loaded
    ''' </summary>
    ST_PATH_ERR = -12  ' -12 dec   
    ''' <summary>
    ''' Driver is not installed on NT server
    ''' </summary>
    ST_DRIVER_NOT_INST = -13  ' -13 dec 
    ''' <summary>
    ''' Too many keys are open Network password
    ''' </summary>
    ST_TOO_MANY_OPEN_KEY = -14  ' -14 dec  
    ''' <summary>
    ''' Network password is not valid
    ''' </summary>
    ST_NET_PASS_INVALID = -15  ' -15 dec    
    ' ---------------------
    ' Errors added for SmartKey NET
    ' --------------------------------
    ''' <summary>
    ''' Network configuration file error
    ''' </summary>
    ST_NET_CONF_ERROR = -21  ' -21 dec
    ''' <summary>
    ''' ANP Initialization error
    ''' </summary>
    ST_NET_ANP_INIT_ERROR = -22  ' -22 dec
    ''' <summary>
    ''' TCP/IP Initialization error
    ''' </summary>
    ST_NET_TCPIP_INIT_ERROR = -23  ' -23 dec
    ''' <summary>
    ''' NOVELL Initialization error
    ''' </summary>
    ST_NET_NOVELL_INIT_ERROR = -24  ' -24 dec
    ''' <summary>
    ''' Local Initialization error
    ''' </summary>
    ST_NET_LOCAL_INIT_ERROR = -25  ' -25 dec
    ''' <summary>
    ''' Local Initialization error
    ''' </summary>
    ST_NET_KEY_NOT_MAP = -26  ' -26 dec

End Enum


#End Region

#End Region

End Namespace

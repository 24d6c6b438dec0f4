' Declares the record exchanged with the msclink export of skeydrv.dll and two bindings to that
' export; callers set command and label, call msclink, then check status.
Imports System.Runtime.InteropServices

Namespace SMARTKEY
Public Class SKEYDRV


    ''' <summary>
    ''' Pack:=1 places the fields back to back with no padding, so field order and the SizeConst
    ''' array sizes fix every offset the driver sees.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Public Structure SKEY_DATA
        Public lpt As Short
        Public command As SK_COMMANDS
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=16)> _
        Public label() As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=16)> _
        Public password() As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=64)> _
        Public data() As Byte
        Public fail_counter As Short
        Public status As SK_ERRORS
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=352)> _
        Public ext_data() As Byte
    End Structure

    Declare Sub msclink Lib "skeydrv.dll" (ByRef key As SKEY_DATA)

    ''' <summary>
    ''' Reaches the same msclink export as the Declare above, with the record by reference; this
    ''' empty body never runs.
    ''' </summary>
    <DllImport("skeydrv.dll", EntryPoint:="msclink", CallingConvention:=CallingConvention.StdCall)> _
    Public Shared Sub msclink2(ByRef key As SKEY_DATA)
    End Sub
End Class
End Namespace

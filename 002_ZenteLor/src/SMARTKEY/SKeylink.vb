' Declares the record exchanged with the smartlink export of skeylink.dll and two bindings to that
' export, each returning a Short.
Imports System.Runtime.InteropServices

Namespace SMARTKEY
Public Class SKEYLINK

    ''' <summary>
    ''' Same field sequence as SMARTKEY.SKEYDRV.SKEY_DATA with net_command and net_password placed
    ''' in front. Pack:=1 keeps the fields adjacent with no padding, so order and array sizes fix
    ''' the offsets.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Public Structure KEY_NET
        Public net_command As SK_NET_COMMANDS
        Public net_password As Integer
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

    Declare Function smartlink Lib "skeylink.dll" (ByRef key As KEY_NET) As Short

    ''' <summary>
    ''' Binds the same smartlink export as the Declare above; the empty body never runs.
    ''' </summary>
    <DllImport("skeylink.dll", EntryPoint:="smartlink", CallingConvention:=CallingConvention.StdCall)> _
    Public Shared Function smartlink2(ByRef key As KEY_NET) As Short
    End Function
End Class
End Namespace

' Reads a hardware key through the Sx32w.dll driver and folds the state of a dozen key registers
' into one numeric flag set. LectureCleRainbow formats and initializes the shared packet ApiPack.
' It then finds the first unit carrying the developer ID, reads each register, and adds its own
' value whenever the register holds a non-zero word. Register addresses and the developer ID are
' kept as hex strings ending in "h". ConvertionBase16VersBase10 turns them into Short values just
' before each driver call.
Imports System.Runtime.InteropServices

Module RainBow


    ''' <summary>
    ''' Size in bytes of the driver packet; RNBOsproFormatPacket is given this same value, and the
    ''' marshaled Data array is fixed to it.
    ''' </summary>
    Private Const Apisize As Short = 4096 '(2^12)

    ''' <summary>
    ''' Pack:=1 with a ByValArray of Apisize bytes makes the packet one flat byte block with no
    ''' padding, which each driver call receives by reference.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1, CharSet:=CharSet.Ansi)> _
    Private Structure APIPACKET
        Public Sub Initialize()
            ReDim Data(Apisize)
        End Sub
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=Apisize), VBFixedArray(Apisize)> Public Data() As Byte
    End Structure

    ''' <summary>
    ''' One packet shared by every driver call; LectureCleRainbow passes it through format,
    ''' initialize, find and the register reads, in that order.
    ''' </summary>
    Private ApiPack As APIPACKET

    ''' <summary>
    ''' Register addresses as hex text with a trailing h; each is parsed by
    ''' ConvertionBase16VersBase10, e.g. "24h" gives 2*16+4 = 36.
    ''' </summary>
    Private Const RegRainbowMultidoc As String = "20h"
    Private Const RegRainbowEstimatif As String = "24h"
    Private Const RegRainbowDigit As String = "22h"
    Private Const RegRainbowQuantitatif As String = "21h"
    Private Const RegRainbowVerifao As String = "23h"
    Private Const RegRainbowEcoBanque As String = "08h"

    Private Const RegRainbowOptiGest As String = "25h"
    Private Const RegRainbowGestiondoc As String = "26h"
    Private Const RegRainbowEditiondoc As String = "27h"
    Private Const RegRainbowfacture As String = "28h"
    Private Const RegRainbowOpenStim As String = "29h"
    Private Const RegRainbowOptigestCRC As String = "30h"
    ''' <summary>
    ''' Developer ID passed to RNBOsproFindFirstUnit; "75BEh" parses to 7*4096 + 5*256 + 11*16 + 14
    ''' = 30142, which still fits in a Short.
    ''' </summary>
    Private Const devID As String = "75BEh"

    ''' <summary>
    ''' Never assigned here, so it keeps the Short default 0 and every status check compares the
    ''' driver's return with zero.
    ''' </summary>
    Private SPSUCCESS As Short

    Private Declare Function RNBOsproFormatPacket Lib "Sx32w.dll" (ByRef ApiPack As APIPACKET, ByVal ApiPackSize As Short) As Short
    Private Declare Function RNBOsproInitialize Lib "Sx32w.dll" (ByRef ApiPack As APIPACKET) As Short
    Private Declare Function RNBOsproFindFirstUnit Lib "Sx32w.dll" (ByRef ApiPack As APIPACKET, ByVal developerID As Short) As Short
    Private Declare Function RNBOsproRead Lib "Sx32w.dll" (ByRef ApiPack As APIPACKET, ByVal address As Short, ByRef datum As Short) As Short


    ''' <summary>
    ''' Returns -1 when the packet cannot be formatted or initialized, or when no unit with devID is
    ''' found. Otherwise it starts at 0 and adds one flag value for each non-zero register. If
    ''' anything throws, a message box is shown and the value built so far is returned.
    ''' </summary>
    Function LectureCleRainbow() As Double
        Dim ValeurRegistre As Short
        LectureCleRainbow = -1
        Try
            If RNBOsproFormatPacket(ApiPack, Apisize) = SPSUCCESS Then
                If RNBOsproInitialize(ApiPack) = SPSUCCESS Then
                    If RNBOsproFindFirstUnit(ApiPack, ConvertionBase16VersBase10(devID)) = SPSUCCESS Then

                        ' From here on the result is a sum of flags; the return status of each
                        ' RNBOsproRead is ignored, so only the word left in ValeurRegistre decides
                        ' each flag.
                        LectureCleRainbow = 0

                        'estimatif
                        RNBOsproRead(ApiPack, ConvertionBase16VersBase10(RegRainbowEstimatif), ValeurRegistre)
                        If ValeurRegistre <> 0 Then LectureCleRainbow += 2

                        'quantitatif
                        RNBOsproRead(ApiPack, ConvertionBase16VersBase10(RegRainbowQuantitatif), ValeurRegistre)
                        ' Quantitatif alone adds 4 + 2 = 6, turning on the same 2 flag that
                        ' Estimatif sets.
                        If ValeurRegistre <> 0 Then
                            LectureCleRainbow += 4
                            LectureCleRainbow += 2
                        End If

                        'Multidoc
                        RNBOsproRead(ApiPack, ConvertionBase16VersBase10(RegRainbowMultidoc), ValeurRegistre)
                        If ValeurRegistre <> 0 Then
                            LectureCleRainbow += 1
                        Else

                            ' Flag 1 is also granted when flag 2 or 4 is already on: with only
                            ' Quantitatif set the value is 6, 6 And 2 = 2, so it becomes 7.
                            If (LectureCleRainbow And 2) = 2 Or (LectureCleRainbow And 4) = 4 Then
                                LectureCleRainbow += 1
                            End If
                        End If

                        'Digit
                        RNBOsproRead(ApiPack, ConvertionBase16VersBase10(RegRainbowDigit), ValeurRegistre)
                        If ValeurRegistre <> 0 Then LectureCleRainbow += 8

                        'Verifao
                        RNBOsproRead(ApiPack, ConvertionBase16VersBase10(RegRainbowVerifao), ValeurRegistre)
                        If ValeurRegistre <> 0 Then LectureCleRainbow += 16

                        'EcoBanque
                        RNBOsproRead(ApiPack, ConvertionBase16VersBase10(RegRainbowEcoBanque), ValeurRegistre)
                        If ValeurRegistre <> 0 Then LectureCleRainbow += 32

                        'OptiGest
                        RNBOsproRead(ApiPack, ConvertionBase16VersBase10(RegRainbowOptiGest), ValeurRegistre)
                        If ValeurRegistre <> 0 Then LectureCleRainbow += 128

                        'OpenStim
                        RNBOsproRead(ApiPack, ConvertionBase16VersBase10(RegRainbowOpenStim), ValeurRegistre)
                        If ValeurRegistre <> 0 Then LectureCleRainbow += 16384

                        'Facture
                        RNBOsproRead(ApiPack, ConvertionBase16VersBase10(RegRainbowfacture), ValeurRegistre)
                        If ValeurRegistre <> 0 Then LectureCleRainbow += 1024

                        'Gestiondoc
                        RNBOsproRead(ApiPack, ConvertionBase16VersBase10(RegRainbowGestiondoc), ValeurRegistre)
                        If ValeurRegistre <> 0 Then LectureCleRainbow += 256

                        'Editiondoc
                        RNBOsproRead(ApiPack, ConvertionBase16VersBase10(RegRainbowEditiondoc), ValeurRegistre)
                        If ValeurRegistre <> 0 Then LectureCleRainbow += 512

                        'OptigestCRC
                        RNBOsproRead(ApiPack, ConvertionBase16VersBase10(RegRainbowOptigestCRC), ValeurRegistre)
                        If ValeurRegistre <> 0 Then LectureCleRainbow += 4096


                    Else
                        ' Reached when no unit matches devID; the result is still the -1 set at
                        ' entry, and this line restates it.
                        LectureCleRainbow = -1
                    End If
                End If
            End If


        Catch ex As Exception
            ' The error is reported to the user and the function then returns whatever was
            ' accumulated before the failure, either -1 or a partial flag sum.
            MessageBox.Show("Problème : " & vbCrLf & ex.Message, "LectureCleRainbow", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Function

    ''' <summary>
    ''' Returns the high byte of a word as a one-character string. The hex text is left-padded to
    ''' four digits and its first two digits become the character code. For example, &amp;H1A2B
    ''' gives Chr(&amp;H1A) and &amp;H2B gives Chr(0).
    ''' </summary>
    Private Function HiByte(ByRef intWord As Short) As String
        Dim strHexaIntWord As String

        strHexaIntWord = Hex(intWord)
        If Len(strHexaIntWord) < 4 Then
            strHexaIntWord = New String("0"c, 4 - Len(strHexaIntWord)) + strHexaIntWord
        End If
        HiByte = Chr(Val("&H" & Left(strHexaIntWord, 2)))
    End Function

    ''' <summary>
    ''' Returns the low byte as a character built from the last two hex digits of the word, e.g.
    ''' &amp;H1A2B gives Chr(&amp;H2B); a single-digit word such as 5 gives Chr(5).
    ''' </summary>
    Private Function LoByte(ByRef intWord As Short) As String
        Dim strHexaIntWord As String

        strHexaIntWord = Hex(intWord)
        If Len(strHexaIntWord) < 4 Then
            strHexaIntWord = New String("0"c, 4 - Len(strHexaIntWord)) + strHexaIntWord
        End If
        LoByte = Chr(Val("&H" & Right(Hex(intWord), 2)))
    End Function

    ''' <summary>
    ''' Rebuilds a word from a high and a low character: the high code is shifted up by appending
    ''' "00" to its hex text, e.g. Chr(&amp;H12) and Chr(&amp;H34) give &amp;H1200 + &amp;H34 =
    ''' 4660.
    ''' </summary>
    Private Function AddBytes(ByRef strHiByte As String, ByRef strLoByte As String) As Short
        ' Initialisations
        AddBytes = Val("&H" & Hex(Asc(strHiByte)) & "00") + Asc(strLoByte)
    End Function

    ''' <summary>
    ''' Parses a hex string, in any letter case and with an optional trailing H, into a Short. Any
    ''' other character, or an H before the end, makes the result 0, and so does an empty string.
    ''' </summary>
    Private Function ConvertionBase16VersBase10(ByVal strHexa As String) As Short
        Dim strErreur As String
        Dim Longueur As Short
        Dim Compteur As Short
        Dim positionHexa As Short
        Dim valeurBase10 As Short

        strErreur = ""
        ConvertionBase16VersBase10 = 0
        strHexa = UCase(strHexa)
        Longueur = Len(strHexa)

        Compteur = 1
        Do While Compteur <= Longueur And strErreur <> "erreur" And strErreur <> "fin"
            ' InStr yields the digit value directly: 1 to 15 for 1..F, and 0 for "0" because it is
            ' absent from the list.
            positionHexa = InStr("123456789ABCDEF", Mid(strHexa, Compteur, 1))
            If (positionHexa > 0 And positionHexa < 16) Or (Mid(strHexa, Compteur, 1) = "0") Then
                ' Accumulates most significant digit first: "24h" gives 2, then 2*16+4 = 36, then
                ' stops at H. With default overflow checking, input above 7FFF throws instead of
                ' wrapping.
                valeurBase10 = (valeurBase10 * 16) + positionHexa
                Compteur = Compteur + 1
            Else
                ' H is accepted only as the last character and ends the loop with "fin", keeping
                ' the value; anywhere else it counts as an error.
                If Compteur = Longueur And Mid(strHexa, Compteur, 1) = "H" Then
                    strErreur = "fin"
                Else
                    strErreur = "erreur"
                End If
            End If
        Loop
        If strErreur = "erreur" Then
            ConvertionBase16VersBase10 = 0
        Else
            ConvertionBase16VersBase10 = valeurBase10
        End If
    End Function

End Module

''' <summary>
''' Detects hardware keys by label through the SMARTKEY.SKEYDRV binding and reads back a number from
''' a key. RechercherCleEutron gives key1 to key5 the shared buffers, sends each a locating command
''' with one of five labels, and records success in the matching mBlnClef flag. LectureCleEutron
''' then takes one of those records and a label, sends a read command with the password, and turns
''' the returned data bytes into a number. A record must pass through RechercherCleEutron first,
''' because that is where its arrays are assigned.
''' </summary>
Module SmartKeyEutron
    Public Const CLE_LABEL1 As String = "ECIBAT1"

    Public Const CLE_LABEL2 As String = "ECIBAT2"

    Public Const CLE_LABEL3 As String = "ECIBAT3"

    Public Const CLE_LABEL4 As String = "ECIBAT4"

    Public Const CLE_LABEL5 As String = "ECIBAT5"

    Private Const CLE_PASSWORD As String = "<PASSWORD>"

    ''' <summary>
    ''' These four buffers form one set of arrays shared by all five key records. Assigning an array
    ''' copies only its reference, so writing one record's label also changes the others'.
    ''' </summary>
    Private label(16) As Byte

    Private password(16) As Byte

    Private data(64) As Byte

    Private ext_data(352) As Byte

    Public key1 As SMARTKEY.SKEYDRV.SKEY_DATA

    Public key2 As SMARTKEY.SKEYDRV.SKEY_DATA

    Public key3 As SMARTKEY.SKEYDRV.SKEY_DATA

    Public key4 As SMARTKEY.SKEYDRV.SKEY_DATA

    Public key5 As SMARTKEY.SKEYDRV.SKEY_DATA

    ''' <summary>
    ''' Within this module these flags are only ever set to True, so a key found by an earlier
    ''' search stays marked found.
    ''' </summary>
    Public mBlnClef1Trouvee As Boolean = False

    Public mBlnClef2Trouvee As Boolean = False

    Public mBlnClef3Trouvee As Boolean = False

    Public mBlnClef4Trouvee As Boolean = False

    Public mBlnClef5Trouvee As Boolean = False

    ''' <summary>
    ''' Returns True when any of the five labels was located, counting flags left True by earlier
    ''' calls; any exception shows the error number and returns False.
    ''' </summary>
    Public Function RechercherCleEutron() As Boolean

        Try
            Dim intCptEutron As Integer

            key1.label = label
            key1.password = password
            key1.data = data
            key1.ext_data = ext_data

            key1.command = SMARTKEY.SK_COMMANDS.LOCATING_MODE
            ' Writes the label's character codes into the shared label buffer, and bytes past it
            ' keep their previous contents. All five labels have seven characters, so each one
            ' fully overwrites the one before.
            For intCptEutron = 0 To CLE_LABEL1.Length - 1S
                key1.label(intCptEutron) = AscW(CLE_LABEL1.Chars(intCptEutron))
            Next
            SMARTKEY.SKEYDRV.msclink(key1)
            ' Only an ST_OK status marks the key found; any other status leaves the flag as it
            ' was.
            If key1.status = SMARTKEY.SK_ERRORS.ST_OK Then
                mBlnClef1Trouvee = True
            End If

            key2.label = label
            key2.password = password
            key2.data = data
            key2.ext_data = ext_data

            key2.command = SMARTKEY.SK_COMMANDS.LOCATING_MODE
            For intCptEutron = 0 To CLE_LABEL2.Length - 1S
                key2.label(intCptEutron) = AscW(CLE_LABEL2.Chars(intCptEutron))
            Next
            SMARTKEY.SKEYDRV.msclink(key2)
            If key2.status = SMARTKEY.SK_ERRORS.ST_OK Then
                mBlnClef2Trouvee = True
            End If

            key3.label = label
            key3.password = password
            key3.data = data
            key3.ext_data = ext_data

            key3.command = SMARTKEY.SK_COMMANDS.LOCATING_MODE
            For intCptEutron = 0 To CLE_LABEL3.Length - 1S
                key3.label(intCptEutron) = AscW(CLE_LABEL3.Chars(intCptEutron))
            Next
            SMARTKEY.SKEYDRV.msclink(key3)
            If key3.status = SMARTKEY.SK_ERRORS.ST_OK Then
                mBlnClef3Trouvee = True
            End If


            key4.label = label
            key4.password = password
            key4.data = data
            key4.ext_data = ext_data

            key4.command = SMARTKEY.SK_COMMANDS.LOCATING_MODE
            For intCptEutron = 0 To CLE_LABEL4.Length - 1S
                key4.label(intCptEutron) = AscW(CLE_LABEL4.Chars(intCptEutron))
            Next
            SMARTKEY.SKEYDRV.msclink(key4)
            If key4.status = SMARTKEY.SK_ERRORS.ST_OK Then
                mBlnClef4Trouvee = True
            End If


            key5.label = label
            key5.password = password
            key5.data = data
            key5.ext_data = ext_data

            key5.command = SMARTKEY.SK_COMMANDS.LOCATING_MODE
            For intCptEutron = 0 To CLE_LABEL5.Length - 1S
                key5.label(intCptEutron) = AscW(CLE_LABEL5.Chars(intCptEutron))
            Next
            SMARTKEY.SKEYDRV.msclink(key5)
            If key5.status = SMARTKEY.SK_ERRORS.ST_OK Then
                mBlnClef5Trouvee = True
            End If

            RechercherCleEutron = mBlnClef1Trouvee Or mBlnClef2Trouvee Or mBlnClef3Trouvee Or mBlnClef4Trouvee Or mBlnClef5Trouvee

        Catch ex As Exception
            MsgBox("Problème n°" & Err.Number & vbCrLf & vbCrLf & Err.Description & "", MsgBoxStyle.Exclamation, "Recherche Cle Eutron")
            RechercherCleEutron = False

        End Try

    End Function

    ''' <summary>
    ''' Sends a read command for StrLABEL with the module password and returns the data bytes parsed
    ''' by Val; for example, bytes "1","2","3" followed by zeros give 123. The status is not checked
    ''' after the call. Any exception, such as a record whose arrays were never assigned, returns
    ''' -1.
    ''' </summary>
    Public Function LectureCleEutron(ByVal mykey As SMARTKEY.SKEYDRV.SKEY_DATA, ByVal StrLABEL As String) As Double

        Dim intPosition As Integer
        Dim StrCle As String = String.Empty
        Try
            ' mykey is a copy of the caller's record, so command and status changes stay local.
            ' Its arrays, however, are the shared module buffers, so the label and password
            ' written below remain in them afterwards.
            mykey.command = SMARTKEY.SK_COMMANDS.READING_MODE
            For intPosition = 0 To StrLABEL.Length - 1S
                mykey.label(intPosition) = AscW(StrLABEL.Chars(intPosition))
            Next
            For intPosition = 0 To CLE_PASSWORD.Length - 1S
                mykey.password(intPosition) = AscW(CLE_PASSWORD.Chars(intPosition))
            Next
            SMARTKEY.SKEYDRV.msclink(mykey)
            ' Each byte, zeros included, becomes one character; Val reads the leading number and
            ' stops at the first character it cannot use, so an empty or non-digit start yields 0.
            For Each intPosition In mykey.data
                StrCle = StrCle & ChrW(intPosition)
            Next
            Return Val(StrCle)
        Catch ex As Exception
            Return -1
        End Try


    End Function


    ''' <summary>
    ''' Maps driver status codes -1 to -4 to French messages; any other code gives an empty string.
    ''' </summary>
    Private Function status_error(ByRef intValeurRegistreStatus As Short) As String
        Dim strResult As String
        strResult = ""
        Select Case intValeurRegistreStatus
            Case -1
                strResult = "Clé ""SMARTKEY"" absente !"
            Case -2
                strResult = "Erreur de syntaxe durant l'appel au driver."
            Case -3
                strResult = "Mauvaise valeur du label."
            Case -4
                strResult = "Mauvaise valeur du label ou du password."
        End Select
        status_error = strResult
    End Function


End Module

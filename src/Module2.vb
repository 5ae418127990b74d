' Converts number text between decimal, binary and hex, and uses those conversions to pack a date
' into an 8-hex-digit code and unpack it again. It also decodes binary ticket records held as
' strings with one character per byte. setBase does the conversions for everything else: the date
' functions and the tag readers pass multi-bit or multi-byte numbers through it, usually after
' String2Hex has turned raw bytes into hex text. Each TAG_..._Verarbeiten function reads one
' record from index 0, skips its tag and length bytes, adds named values to the dictionary it is
' given and returns that same dictionary. cr141Aufprieseln splits a ticket string into per-entry
' keys that all end with a common tail.
Imports System.Text
Imports System.Convert
Imports System.Math
Imports System.Collections.Specialized
Public Module Module2
    Friend tabSeite As TabPage

    ''' <summary>
    ''' lMode names the base of dummy and bMode the base wanted, each one of "dec", "bin" or "hex".
    ''' A pair that is not handled, including two equal modes, returns "". Any runtime error shows a
    ''' message box with the error number and description, and the function then returns "".
    ''' </summary>
    Public Function setBase(ByVal dummy As String, ByVal bMode As String, ByVal lMode As String) As String
        On Error GoTo ErrorHandler
        setBase = ""

        Dim i As Integer
        Dim Kap1 As Object
        Dim Kap2 As String
        Dim Kap3 As Object
        Dim Summe As Object
        Dim dummy2 As String

        Kap2 = "" : dummy2 = ""
        'Wählt eine Umrechnung von HEX/BIN/DEC zu irgendwas
        If lMode = "dec" Then
            If bMode = "bin" Then
                'DEC zu BIN
                Kap1 = CDec(dummy)
                Kap3 = Kap1
                Do While Not Kap1 <= 0
                    Kap1 = Kap1 / 2
                    For i = 1 To Len(Kap1)
                        If Mid(Kap1, i, 1) = "," Xor Mid(Kap1, i, 1) = "." Then
                            Kap1 = Left(Kap1, i - 1)
                            Exit For
                        End If
                    Next
                    Kap3 = Kap3 - Kap1 * 2
                    Kap2 = Kap3 & Kap2
                    Kap3 = Kap1
                Loop
                Return Kap2
            ElseIf bMode = "hex" Then
                'DEC zu HEX
                Kap1 = CDec(dummy)
                Kap3 = Kap1
                Do While Not Kap1 <= 0
                    Kap1 = Kap1 / 16
                    For i = 1 To Len(Kap1)
                        If Mid(Kap1, i, 1) = "," Xor Mid(Kap1, i, 1) = "." Then
                            Kap1 = Left(Kap1, i - 1)
                            Exit For
                        End If
                    Next
                    Kap3 = Kap3 - Kap1 * 16
                    Kap2 = Dec2Hex(Kap3) & Kap2
                    Kap3 = Kap1
                Loop
                Return Kap2
            End If
        ElseIf lMode = "bin" Then
            If bMode = "dec" Then
                'BIN zu DEC
                Kap1 = dummy
                ' Kap3 is the digit's position counted from the right, and each digit times
                ' 2^position is added to Summe, which starts as Nothing and so counts as 0. "101"
                ' gives 1 + 0 + 4 = 5. Empty input returns Nothing.
                Kap3 = 0
                For i = Len(dummy) To 1 Step -1
                    Kap1 = Mid(dummy, i, 1) * (2 ^ Kap3)
                    Kap3 += 1
                    Summe += Kap1
                Next
                Return Summe
            ElseIf bMode = "hex" Then ' Aufruf von bin2hex
                dummy2 = ""
                ' Left-pads with zeros to whole nibbles so that each group of four maps to one hex
                ' digit: "101" becomes "0101" and gives "5".
                If (Len(dummy) Mod 4 <> 0) Then
                    Do While Len(dummy) Mod 4 <> 0
                        dummy = "0" & dummy
                    Loop
                End If
                For i = 1 To Len(dummy) Step 4
                    Kap2 = Mid(dummy, i, 4)
                    dummy2 &= Bin2Hex(Kap2)
                Next
                Return dummy2
            End If
        ElseIf lMode = "hex" Then
            If bMode = "bin" Then
                dummy2 = ""
                ' Each hex digit, in either case, becomes exactly four bits, so leading zeros are
                ' kept: "5" gives "0101". An unknown character adds nothing.
                For i = 1 To Len(dummy)
                    Kap2 = Mid(dummy, i, 1)
                    dummy2 &= Hex2Bin(Kap2)
                Next
                Return dummy2
            ElseIf bMode = "dec" Then
                'HEX zu DEC
                Kap1 = dummy
                ' Uses the same positional sum as the binary case with base 16, taking digit
                ' values from Hex2Dec: "FF" gives 15 + 15*16 = 255.
                Kap3 = 0
                For i = Len(dummy) To 1 Step -1
                    Kap1 = Hex2Dec(Mid(dummy, i, 1)) * (16 ^ Kap3)
                    Kap3 += 1
                    Summe += Kap1
                Next
                Return Summe
            End If
        End If
        Exit Function

ErrorHandler:
        MsgBox("Fehler-Nr.: " & Err.Number & ", " &
               vbCrLf & "Beschreibung : " & Err.Description, MsgBoxStyle.Critical, "Fehler")
        Exit Function
    End Function

    ''' <summary>
    ''' Maps one 4-character group of binary digits to its hex digit. Any other input gives an empty
    ''' string.
    ''' </summary>
    Private Function Bin2Hex(ByVal bx As String) As String
        Dim hx As String

        hx = ""
        Select Case bx
            Case "0000" : hx = "0"
            Case "0001" : hx = "1"
            Case "0010" : hx = "2"
            Case "0011" : hx = "3"
            Case "0100" : hx = "4"
            Case "0101" : hx = "5"
            Case "0110" : hx = "6"
            Case "0111" : hx = "7"
            Case "1000" : hx = "8"
            Case "1001" : hx = "9"
            Case "1010" : hx = "A"
            Case "1011" : hx = "B"
            Case "1100" : hx = "C"
            Case "1101" : hx = "D"
            Case "1110" : hx = "E"
            Case "1111" : hx = "F"
        End Select
        Return hx
    End Function

    ''' <summary>
    ''' Does the reverse of Bin2Hex for a single hex digit, ignoring case. Any other input gives "".
    ''' </summary>
    Private Function Hex2Bin(ByVal hx As String) As String
        Dim bx As String

        bx = ""
        Select Case UCase(hx)
            Case "0" : bx = "0000"
            Case "1" : bx = "0001"
            Case "2" : bx = "0010"
            Case "3" : bx = "0011"
            Case "4" : bx = "0100"
            Case "5" : bx = "0101"
            Case "6" : bx = "0110"
            Case "7" : bx = "0111"
            Case "8" : bx = "1000"
            Case "9" : bx = "1001"
            Case "A" : bx = "1010"
            Case "B" : bx = "1011"
            Case "C" : bx = "1100"
            Case "D" : bx = "1101"
            Case "E" : bx = "1110"
            Case "F" : bx = "1111"
        End Select
        Return bx
    End Function

    ''' <summary>
    ''' Turns a remainder's text, "0" to "15", into one hex digit. It matches exact text, so
    ''' anything else gives "".
    ''' </summary>
    Private Function Dec2Hex(ByVal rest As String) As String
        Dec2Hex = ""
        Select Case rest
            Case "0" : Dec2Hex = "0"
            Case "1" : Dec2Hex = "1"
            Case "2" : Dec2Hex = "2"
            Case "3" : Dec2Hex = "3"
            Case "4" : Dec2Hex = "4"
            Case "5" : Dec2Hex = "5"
            Case "6" : Dec2Hex = "6"
            Case "7" : Dec2Hex = "7"
            Case "8" : Dec2Hex = "8"
            Case "9" : Dec2Hex = "9"
            Case "10" : Dec2Hex = "A"
            Case "11" : Dec2Hex = "B"
            Case "12" : Dec2Hex = "C"
            Case "13" : Dec2Hex = "D"
            Case "14" : Dec2Hex = "E"
            Case "15" : Dec2Hex = "F"
        End Select
    End Function

    ''' <summary>
    ''' Gives the decimal value, as text, of one hex digit, ignoring case. setBase multiplies that
    ''' text by a power of 16, which turns it back into a number. A non-digit gives "", which fails
    ''' that multiplication and ends in setBase's error handler.
    ''' </summary>
    Private Function Hex2Dec(ByVal zH As String) As String
        'Umrechnung HEX -> DEZ
        '======================
        Hex2Dec = ""

        Select Case zH.ToUpper
            Case "0" : Hex2Dec = "0"
            Case "1" : Hex2Dec = "1"
            Case "2" : Hex2Dec = "2"
            Case "3" : Hex2Dec = "3"
            Case "4" : Hex2Dec = "4"
            Case "5" : Hex2Dec = "5"
            Case "6" : Hex2Dec = "6"
            Case "7" : Hex2Dec = "7"
            Case "8" : Hex2Dec = "8"
            Case "9" : Hex2Dec = "9"
            Case "A" : Hex2Dec = "10"
            Case "B" : Hex2Dec = "11"
            Case "C" : Hex2Dec = "12"
            Case "D" : Hex2Dec = "13"
            Case "E" : Hex2Dec = "14"
            Case "F" : Hex2Dec = "15"
        End Select
    End Function

    Function Datum2Compact(Datum As DateTime) As String
        ' The year is stored as an offset from 1990 in a 7-bit field, which holds offsets 0 to
        ' 127.
        Dim Jahr As System.Int64 = Datum.Year - 1990
        Dim Monat As Integer = Datum.Month
        Dim Tag As Integer = Datum.Day
        Dim Stunde As Integer = Datum.Hour
        Dim Minute As Integer = Datum.Minute
        Dim Sekunden As Integer
        ' The seconds field stores half seconds, so odd seconds are rounded down: 59 is stored as
        ' 29 and decodes as 58.
        If Datum.Second Mod 2 <> 0 Then
            Sekunden = Datum.Second - 1
        Else
            Sekunden = Datum.Second
        End If
        ' Packs 7 bits of year offset, 4 of month, 5 of day, 5 of hour, 6 of minute and 5 of
        ' half seconds into 32 bits, which is 8 hex digits. Val reads each binary string as a
        ' number, and Format$ pads it with leading zeros to its field width. Offset 34, month 3,
        ' day 15, hour 10, minute 30 and seconds 20 give "446F53CA".
        Return setBase(Format$(Val(setBase(Str(Jahr), "bin", "dec")), Zeichen(7, AscW("0"))) & Format$(Val(setBase(Str(Monat), "bin", "dec")), Zeichen(4, AscW("0"))) &
                               Format$(Val(setBase(Str(Tag), "bin", "dec")), Zeichen(5, AscW("0"))) &
                               Format$(Val(setBase(Str(Stunde), "bin", "dec")), Zeichen(5, AscW("0"))) & Format$(Val(setBase(Str(Minute), "bin", "dec")), Zeichen(6, AscW("0"))) &
                               Format$(Val(setBase(Str(Sekunden \ 2), "bin", "dec")), Zeichen(5, AscW("0"))), "hex", "bin")
    End Function

    Function Compact2Datum(Str As String) As DateTime
        ' Expands the 8 hex digits into 32 bits, then reads the fields at the widths Datum2Compact
        ' writes: 7, 4, 5, 5, 6 and 5 bits, starting at positions 1, 8, 12, 17, 22 and 28. For
        ' example, a first seven bits of "0100010" give offset 34.
        Dim Daten As String = setBase(Str, "bin", "hex")
        Dim Jahr As Int64 = setBase(Mid(Daten, 1, 7), "dec", "bin")
        Jahr += 1990
        Dim Monat As Integer = setBase(Mid(Daten, 8, 4), "dec", "bin")
        Dim Tag As Integer = setBase(Mid(Daten, 12, 5), "dec", "bin")
        Dim Stunde As Integer = setBase(Mid(Daten, 17, 5), "dec", "bin")
        Dim Minute As Integer = setBase(Mid(Daten, 22, 6), "dec", "bin")
        ' The stored half seconds are doubled back, so decoded seconds are always even.
        Dim Sekunden As Integer = setBase(Mid(Daten, 28, 5), "dec", "bin") * 2
        ' CDate parses the assembled "year.month.day hour:minute:second" text, so how it is read
        ' follows the current culture's date settings.
        Return CDate(Jahr & "." & Monat & "." & Tag & " " & Stunde & ":" & Minute & ":" & Sekunden)

    End Function

    ''' <summary>
    ''' Repeats the character with code Z Anzahl times. Datum2Compact uses it to build zero masks
    ''' such as "0000000" for Format$.
    ''' </summary>
    Function Zeichen(Anzahl As Integer, Z As Byte) As String
        Dim Ketsch As String = ""
        Dim i As Integer
        For i = 1 To Anzahl
            Ketsch &= Chr(Z)
        Next
        Return Ketsch
    End Function

    ''' <summary>
    ''' Writes each character's Asc code as two hex digits, so that byte strings become hex text
    ''' setBase can read: a character with code 5 becomes "05", and "A" becomes "41".
    ''' </summary>
    Function String2Hex(ByVal Str As String) As String
        Dim HStr As String = ""

        For i As Integer = 0 To Str.Length - 1
            HStr &= FillHex(Hex(Asc(Str.Substring(i, 1))))
        Next
        Return HStr
    End Function

    ''' <summary>
    ''' Left-pads an odd-length hex string with one zero: "5" becomes "05" and "ABC" becomes "0ABC".
    ''' </summary>
    Function FillHex(ByVal HStr As String) As String
        If Len(HStr) Mod 2 <> 0 Then
            Return "0" + HStr
        End If
        Return HStr
    End Function

    ''' <summary>
    ''' Offsets are zero-based. The byte at index 1 is read with its top bit flipped by Xor
    ''' &amp;H80, so 0x82 gives 2, and the entry count then sits at index 1 + 2 + 3 = 6.
    ''' </summary>
    Function cr141Aufprieseln(Ticketdaten As String) As String()
        Dim TagLaenge As Int64 = 0
        Dim TLnr As Integer = 1
        Dim AnzLokDatenTLV As Integer = 0
        TagLaenge = Asc(Ticketdaten.Substring(TLnr, 1)) Xor &H80
        TLnr += TagLaenge
        TLnr += 3
        AnzLokDatenTLV = Asc(Ticketdaten.Substring(TLnr, 1))

        Dim Key(AnzLokDatenTLV - 1) As String
        For i As Integer = 0 To AnzLokDatenTLV - 1
            ' Each entry is 131 characters followed by an element whose second character is its
            ' length byte. That value plus 2 is the element's full size.
            Dim Tag11a As Byte() = System.Text.Encoding.Default.GetBytes(Ticketdaten.Substring(TLnr + 1, 131))
            TLnr += 131
            TagLaenge = Asc(Ticketdaten.Substring(TLnr + 2, 1)) + 2
            Dim Tag11b As Byte() = System.Text.Encoding.Default.GetBytes(Ticketdaten.Substring(TLnr + 1, TagLaenge))
            TLnr += TagLaenge
            Key(i) = System.Text.Encoding.Default.GetString(Tag11a)
            Key(i) &= System.Text.Encoding.Default.GetString(Tag11b)
        Next
        ' Whatever follows the last entry is appended to every key, so all keys share the same
        ' tail. A count of 0 yields an empty array.
        For i As Integer = 0 To AnzLokDatenTLV - 1
            Key(i) += Ticketdaten.Substring(TLnr + 1)
        Next

        Return Key
    End Function

    ''' <summary>
    ''' Returns Zahl in uppercase hex with at least Laenge bytes, never cutting digits and always
    ''' with an even digit count. 255 with Laenge 2 gives "00FF", and 256 with Laenge 1 gives "100",
    ''' which is padded to "0100".
    ''' </summary>
    Public Function Zahl2Hex(ByVal Zahl As Integer, ByVal Laenge As Integer) As String
        Dim hex As String
        Dim len_zahl As Integer
        Dim len_ges As Integer

        hex = Zahl.ToString("X")
        len_zahl = hex.Length
        len_ges = Laenge * 2
        If len_zahl > len_ges Then len_ges = len_zahl
        hex = Zahl.ToString("X" + len_ges.ToString)
        If hex.Length Mod 2 <> 0 Then hex = "0" + hex
        Return hex
    End Function

    ''' <summary>
    ''' The tag and length bytes at indices 0 and 1 are read but not stored. Single-byte codes fill
    ''' indices 2 to 9, and big-endian numbers of 3, 2, 1 and 3 bytes end at index 18, so Daten
    ''' needs at least 19 characters or Substring throws. StringDictionary.Add throws on a key that
    ''' is already present, so a dictionary can take only one TAG_DA record.
    ''' </summary>
    Function TAG_DA_Verarbeiten(ByVal Daten As String, sdTagDA As StringDictionary) As StringDictionary
        Dim Zeiger As Integer = 0
        Dim tmp_byte As Byte
        Dim tmp_int As Integer

        tmp_byte = Asc(Daten.Substring(Zeiger, 1))
        sdTagDA.Add("TAG_DA", "J")
        Zeiger += 1
        tmp_int = Asc(Daten.Substring(Zeiger, 1))
        Zeiger += 1
        tmp_byte = Asc(Daten.Substring(Zeiger, 1))
        sdTagDA.Add("berBezahlart.code", tmp_byte.ToString)
        Zeiger += 1
        tmp_byte = Asc(Daten.Substring(Zeiger, 1))
        sdTagDA.Add("efsFahrgasttyp.code", tmp_byte.ToString)
        Zeiger += 1

        tmp_int = Asc(Daten.Substring(Zeiger, 1))
        sdTagDA.Add("efsMitnahme1.Mitnahmetyp", tmp_int.ToString)
        Zeiger += 1
        tmp_int = Asc(Daten.Substring(Zeiger, 1))
        sdTagDA.Add("efsMitnahme1.MitnahmeAnzahl", tmp_int.ToString)
        Zeiger += 1
        tmp_int = Asc(Daten.Substring(Zeiger, 1))
        sdTagDA.Add("efsMitnahme2.Mitnahmetyp", tmp_int.ToString)
        Zeiger += 1
        tmp_int = Asc(Daten.Substring(Zeiger, 1))
        sdTagDA.Add("efsMitnahme2.MitnahmeAnzahl", tmp_int.ToString)
        Zeiger += 1

        tmp_byte = Asc(Daten.Substring(Zeiger, 1))
        sdTagDA.Add("efsVerkehrsmittelKategorie.code", tmp_byte.ToString)
        Zeiger += 1
        tmp_byte = Asc(Daten.Substring(Zeiger, 1))
        sdTagDA.Add("efsServiceKlasse.code", tmp_byte.ToString)
        Zeiger += 1

        ' A multi-byte value goes from bytes to hex text to decimal: bytes 01 02 03 become
        ' "010203" and then 66051.
        tmp_int = setBase(String2Hex(Daten.Substring(Zeiger, 3)), "dec", "hex")
        sdTagDA.Add("efsPreisLang", tmp_int.ToString)
        Zeiger += 3
        tmp_int = setBase(String2Hex(Daten.Substring(Zeiger, 2)), "dec", "hex")
        sdTagDA.Add("efsMehrwertsteuer", tmp_int.ToString)
        Zeiger += 2
        tmp_int = Asc(Daten.Substring(Zeiger, 1))
        sdTagDA.Add("efsPreisstufe", tmp_int)
        Zeiger += 1
        tmp_int = setBase(String2Hex(Daten.Substring(Zeiger, 3)), "dec", "hex")
        sdTagDA.Add("VerkaufsProduktNummer", tmp_int.ToString)
        Return sdTagDA

    End Function

    ''' <summary>
    ''' Handles the header as TAG_DA_Verarbeiten does. Index 2 holds the gender code, indices 3 to 6
    ''' the birth date, and everything after index 6 the name as raw text.
    ''' </summary>
    Function TAG_DB_Verarbeiten(ByVal Daten As String, sdTagDA As StringDictionary) As StringDictionary
        Dim Zeiger As Integer = 0
        Dim tmp_byte As Byte
        Dim tmp_int As Integer
        Dim tmp_string As String

        tmp_byte = Asc(Daten.Substring(Zeiger, 1))
        sdTagDA.Add("TAG_DB", "J")
        Zeiger += 1
        tmp_int = Asc(Daten.Substring(Zeiger, 1))
        Zeiger += 1
        tmp_byte = Asc(Daten.Substring(Zeiger, 1))
        sdTagDA.Add("efsFahrgastGeschlecht", tmp_byte.ToString)
        Zeiger += 1
        ' The date bytes are printed as hex digits rather than converted to decimal, in the order
        ' byte 6, byte 5, then bytes 3 and 4. Only the last two are zero-padded, so 05 at index 6
        ' and 07 at index 5 print as "5.7." before the four-digit part.
        tmp_string = Hex(Asc(Daten.Substring(Zeiger + 3, 1))) & "." & Hex(Asc(Daten.Substring(Zeiger + 2, 1))) & "." & FillHex(Hex(Asc(Daten.Substring(Zeiger, 1)))) & FillHex(Hex(Asc(Daten.Substring(Zeiger + 1, 1))))
        sdTagDA.Add("efsFahrgastGeburtsdatum", tmp_string)
        Zeiger += 4
        sdTagDA.Add("efsFahrgastName", Daten.Substring(Zeiger))

        Return sdTagDA

    End Function

    ''' <summary>
    ''' Index 2 is stored as the raw character, not its code, and the rest of Daten is stored
    ''' unchanged as the medium number.
    ''' </summary>
    Function TAG_E0_Verarbeiten(ByVal Daten As String, sdTagDA As StringDictionary) As StringDictionary
        Dim Zeiger As Integer = 0
        Dim tmp_byte As Byte
        Dim tmp_int As Integer
        Dim tmp_string As String = ""

        tmp_byte = Asc(Daten.Substring(Zeiger, 1))
        sdTagDA.Add("TAG_E0", "J")
        Zeiger += 1 ' Identifier
        tmp_int = Asc(Daten.Substring(Zeiger, 1))
        Zeiger += 1 ' Anzahl Daten
        tmp_string = Daten.Substring(Zeiger, 1)
        sdTagDA.Add("efsIdentifikationsMediumTyp", tmp_string)
        Zeiger += 1
        sdTagDA.Add("efsIdentifikationsMediumNummer", Daten.Substring(Zeiger))
        Return sdTagDA

    End Function

    Function TAG_DC_Verarbeiten(ByVal Daten As String, sdTagDA As StringDictionary) As StringDictionary
        Dim Zeiger As Integer = 0
        Dim tmp_byte As Byte
        Dim tmp_int As Integer
        Dim tmp_string As String = ""
        Dim tmp_type As String
        Dim laenge As Integer = 0
        Dim anz_raum As Integer = 0
        Dim Raumnummer As String
        Dim rn As Integer

        tmp_byte = Asc(Daten.Substring(Zeiger, 1))
        sdTagDA.Add("TAG_DC", "J")
        Zeiger += 1
        ' The length byte counts the type byte, the 2-byte organisation ID and the zone list, so
        ' the list is length minus 3 bytes long and starts at index 5.
        laenge = Asc(Daten.Substring(Zeiger, 1))
        anz_raum = laenge - 3
        Zeiger += 1
        ' The type byte is kept as two hex digits such as "01", the form the Select Case below
        ' matches.
        tmp_string = String2Hex(Daten.Substring(Zeiger, 1))
        sdTagDA.Add("Typ-Definition", tmp_string)
        tmp_type = tmp_string
        Zeiger += 1
        tmp_int = setBase(String2Hex(Daten.Substring(Zeiger, 2)), "dec", "hex")
        sdTagDA.Add("Liste-OrgID", tmp_int.ToString)
        Zeiger += 2
        ' The type byte sets the width of each zone number: 3 or 2 bytes, or else the whole list
        ' is read as one number, at least one byte wide so that an empty list gives no zone.
        ' Type 01 with length 9 gives two 3-byte zones.
        Select Case tmp_type
            Case "01", "05", "09", "0D", "11", "15", "19", "1D", "21", "29"
                laenge = 3
            Case "04", "08", "0C", "10", "14", "18", "1C", "20", "24", "2C"
                laenge = 2
            Case Else
                laenge = Math.Max(anz_raum, 1)
        End Select

        Raumnummer = ""
        ' Each zone number is read big-endian, and the numbers are joined with commas: with type
        ' 01, zone bytes 00 00 10 and 00 01 00 give "16,256".
        For rn = 1 To anz_raum / laenge
            If rn > 1 Then
                Raumnummer &= ","
            End If
            Raumnummer &= setBase(String2Hex(Daten.Substring(Zeiger, laenge)), "dec", "hex").ToString

            Zeiger += laenge
        Next
        ' When no zone is read, "0" is stored, so the key is always present.
        If Raumnummer.Length > 0 Then
            sdTagDA.Add("Raumnummer", Raumnummer)
        Else
            sdTagDA.Add("Raumnummer", "0")
        End If

        Return sdTagDA

    End Function
End Module

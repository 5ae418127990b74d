' Verifies and decodes a signed ticket barcode. It first gets an RSA public key, either from an
' encrypted key file per card or from a certificate inside the barcode that is checked against
' sub-CA keys loaded when the object is built. It then recovers the message from the 128-byte
' signature with raw RSA, checks a SHA-1 hash over the recovered text plus the unsigned rest, and
' parses the bytes into the sEFS structure. Both constructors run Read_Certificates, whose result
' gates every later Convert call. Callers read the outcome through Pruefung, Fehlertext and
' KA_EFS. On success Convert writes the ticket as XML and, when the settings enable it, a control
' record that advances a sequence number stored in the settings file.
Imports System.Text
Imports System.Security.Cryptography

Imports Org.BouncyCastle.Crypto
Imports Org.BouncyCastle.Crypto.Engines
Imports Org.BouncyCastle.Math
Imports Org.BouncyCastle.Crypto.Parameters

Imports System.IO

Imports System.Xml
Imports System.Xml.Serialization
Imports System.Collections.Specialized


Public Class BarcodeConvert

    ''' <summary>
    ''' Directory prefix for the root, sub-CA, card and key files. File names are appended to it
    ''' directly, so it needs its trailing path separator.
    ''' </summary>
    Private KeyPfad As String
    ''' <summary>
    ''' Convert passes this through Path.GetDirectoryName, which drops the last path component, so a
    ''' plain folder needs a trailing separator. KontrNachweis instead appends its file name
    ''' straight to the value.
    ''' </summary>
    Private LogPfad As String

    ''' <summary>
    ''' Outcome of the latest Convert call. It is not reset when Convert returns early because
    ''' Verarbeiten is False, so in that case it keeps the previous call's value.
    ''' </summary>
    Private ergebnis As PruefErgebnis
    Private sFehlertext As String

    ''' <summary>
    ''' Set through the Log property. Only the values "bin" and "hex" produce the raw per-ticket log
    ''' in Convert; any other value, including Nothing, writes none.
    ''' </summary>
    Private cLog As String

    ''' <summary>
    ''' Replaced with a fresh structure at the start of each Convert. When Convert stops part way,
    ''' the fields parsed before the stop stay filled and the rest keep their defaults.
    ''' </summary>
    Private EFS As sEFS

    ''' <summary>
    ''' Root key material filled by Read_Certificates from the root file: 248 modulus bytes from
    ''' offset 51 and 4 exponent bytes from offset 299. Both are used to recover the sub-CA
    ''' certificates signed by the root.
    ''' </summary>
    Private RootModulus(247) As Byte
    Private RootExponent(3) As Byte
    ''' <summary>
    ''' Sub-CA keys keyed by their 8-character identifier, read through Encoding.Default. Convert
    ''' looks up the 8 characters that follow the barcode's certificate. A second file with the same
    ''' identifier makes Add throw, which ends Read_Certificates with False.
    ''' </summary>
    Private dictCert As Dictionary(Of String, strctSubCA) = New Dictionary(Of String, strctSubCA)

    ''' <summary>
    ''' Result of Read_Certificates. While it is False, Convert returns False at once without
    ''' touching ergebnis.
    ''' </summary>
    Private Verarbeiten As Boolean = True

    ''' <summary>
    ''' Flat name/value table filled by TLV_EFS_Aufprieseln and the TAG_* helpers. Convert reads it
    ''' by fixed key names, and a flag key with the value "J" marks each group that is present.
    ''' </summary>
    Private sdTag85 As StringDictionary = New StringDictionary
    ''' <summary>
    ''' Stays loaded after construction so that KontrNachweis and TransDatenErstellen can read the
    ''' transaction settings and KontrNachweis can write back the incremented TransLfdNr.
    ''' </summary>
    Private xmlSettings As XmlDocument = New XmlDocument

    Private KontrNachweisAusgeben As Boolean = False
    ''' <summary>
    ''' Path the settings document is saved back to after each control record. It is set only by the
    ''' settings-file constructor.
    ''' </summary>
    Private SettingFile As String

#Region "Properties"
    Public Structure Mitnahme_id
        Dim MitnahmeTyp As Integer
        Dim MitnahmeAnzahl As Integer
    End Structure
    Public Structure Ort_id
        Dim OrtTypCode As Integer
        Dim OrtNummer As Integer
        Dim OrganisationsID As Integer
    End Structure
    Public Structure Terminal_id
        Dim TerminalTypCode As Integer
        Dim TerminalNr As Integer
        Dim OrganisationsNr As Integer
    End Structure
    ''' <summary>
    ''' Holds the decoded ticket. XmlSerializer writes its public fields to
    ''' Ticket_&lt;instance&gt;.xml, so renaming a field changes that file's element names. Fields a
    ''' barcode variant does not carry keep their default values.
    ''' </summary>
    <Serializable()> Public Structure sEFS
        Dim berKVP As Integer
        Dim berInstancenr As Long
        Dim berServiceKnz As Integer
        Dim berPv As Integer
        Dim berGueltigAb As Date
        Dim berGueltigBis As Date
        Dim TagSepDaten As String
        Dim LaengeSepDaten As Integer
        Dim berBezahlartCode As Byte
        Dim efsFahrgasttypCode As Byte
        Dim efsFahrgastNameVorname As String
        Dim efsFahrgastGeschlecht As Integer
        Dim efsFahrgastGeburtsdatum As Date
        Dim efsKontrollmediumtyp As String
        Dim efsKontrollmediumNummer As String
        Dim efsMitnahme1 As Mitnahme_id
        Dim efsMitnahme2 As Mitnahme_id
        Dim efsVerkehrsmittelKategorie As Byte
        Dim efsServiceKlaseCode As Byte
        Dim efsStartort_Id As String
        Dim efsZielort_Id As String
        Dim efsViaOrte_Id1 As String
        Dim efsViaOrte_Id2 As String
        Dim efsViaOrte_Id3 As String
        Dim efsPreis As Integer
        Dim efsMehrwertsteuer As Integer
        Dim logTransaktionOperatorId As Integer
        Dim logTerminalId As Terminal_id
        Dim logTransaktionsZeitpunkt As Date
        Dim TransaktionsOrtId As Ort_id
        Dim TagTransaktionProdTeil As String
        Dim TransaktionsProdTeilLaenge As Integer
        Dim efsVerkehrsmittelKategorieCode As Integer
        Dim PrdLogSamSeqNr As Long
        Dim VersionMkPvKmMac As Integer
        Dim SamSequNr As Long
        Dim SamID As Long
        Dim Kennung As String
        Dim Version As String
        Dim CHR_OrgID As Integer
        Dim CAR As String
    End Structure
    ''' <summary>
    ''' One usable sub-CA key. Datum is the expiry date that Convert compares against Now, and
    ''' subChr is the 8-byte identifier also used as the dictionary key.
    ''' </summary>
    Private Structure strctSubCA
        Dim Datum As Date
        Dim Modulus() As Byte
        Dim Exponent() As Byte
        Dim Dateiname As String
        Dim subChr() As Byte
    End Structure

    ''' <summary>
    ''' Meaningful only after Convert has run. Until then it holds the enum's first member.
    ''' </summary>
    ReadOnly Property Pruefung() As PruefErgebnis
        Get
            Return ergebnis
        End Get
    End Property

    ReadOnly Property Fehlertext() As String
        Get
            Return sFehlertext
        End Get
    End Property
    ReadOnly Property KA_EFS() As sEFS
        Get
            Return EFS
        End Get
    End Property

    ''' <summary>
    ''' Write-only switch for the raw log; see cLog for the values that take effect.
    ''' </summary>
    WriteOnly Property Log() As String
        Set(ByVal value As String)
            cLog = value
        End Set
    End Property

#End Region

#Region "Enumeration"
    ''' <summary>
    ''' KeyNotFound is also reported when an XmlException occurs in Convert, for example while
    ''' reading a per-card key file. isErrror covers I/O and all other exceptions.
    ''' </summary>
    Public Enum PruefErgebnis
        SigOK
        SigNotOk
        KeyNotFound
        BarcodeEmpty
        isErrror
        StructLenError
        NoSignatur
        WrongBarcodeLength
        VarianteNotSupport
        WrongCATag
        HashNotOK
    End Enum
#End Region

#Region "Konstruktor"
    ''' <summary>
    ''' Takes both folders directly and reads no settings file, so KontrNachweisAusgeben stays False
    ''' and Convert never writes a control record through this constructor.
    ''' </summary>
    Sub New(ByVal KeyOrdner As String, ByVal LogOrdner As String)
        KeyPfad = KeyOrdner
        LogPfad = LogOrdner
        Verarbeiten = Read_Certificates(KeyPfad)
    End Sub

    ''' <summary>
    ''' Reads VerzZert, VerzProt and Kontrollnachweis below /SETTINGS. If any of them is missing or
    ''' the file cannot load, the catch shows a message and turns control records off. The
    ''' certificates are still read afterwards with whatever KeyPfad holds at that point.
    ''' </summary>
    Sub New(ByVal SettingDatei As String)

        Try
            SettingFile = SettingDatei
            ' With no resolver, external DTDs or entities referenced by the settings file are not
            ' fetched while it loads.
            xmlSettings.XmlResolver = Nothing
            xmlSettings.Load(SettingDatei)
            Dim xmlHead As XmlNode = xmlSettings.SelectSingleNode("/SETTINGS")
            KeyPfad = xmlHead.SelectSingleNode("VerzZert").InnerText
            LogPfad = xmlHead.SelectSingleNode("VerzProt").InnerText

            ' Only the exact text "True" enables control records; "true" or "1" leave them off.
            If xmlHead.SelectSingleNode("Kontrollnachweis").InnerText = "True" Then
                KontrNachweisAusgeben = True
            Else
                KontrNachweisAusgeben = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Log und Kontrolnachweis nicht möglich", MsgBoxStyle.Critical, "Settings")
            KontrNachweisAusgeben = False
        End Try

        Verarbeiten = Read_Certificates(KeyPfad)
    End Sub
#End Region

    ''' <summary>
    ''' Returns True only when the signature hash matches and the whole ticket has been parsed and
    ''' written. Every False return sets ergebnis, and exceptions also set sFehlertext. The steps
    ''' are: trim the line ending, choose a mode from the length, get the verification key, recover
    ''' and hash-check the signature, parse the signed bytes into EFS, then write the outputs.
    ''' </summary>
    Public Function Convert(ByVal Barcode As String) As Boolean
        Dim sCAR As String
        Dim KeyFileName As String
        Dim PointerKey As Integer = 0
        Dim baTextDaten() As Byte

        Dim UID As String
        Dim IsoLaenge As Integer = 0
        Dim sTicket As String = ""
        Dim baModulus(127) As Byte
        Dim baExponent(3) As Byte

        Dim baISO9796() As Byte

        Dim SubCA As strctSubCA = New strctSubCA

        sFehlertext = ""
        EFS = New sEFS

        If Verarbeiten = False Then Return False

        ' Removes at most two trailing line-break characters, so a value ending in CR LF loses
        ' both.
        If Right(Barcode, 1) = vbLf Or Right(Barcode, 1) = vbCr Then
            Barcode = Barcode.Substring(0, Barcode.Length - 1)
        End If
        If Right(Barcode, 1) = vbLf Or Right(Barcode, 1) = vbCr Then
            Barcode = Barcode.Substring(0, Barcode.Length - 1)
        End If
        Dim LaengeBarcode As Integer = Barcode.Length

        If LaengeBarcode = 0 Then
            ergebnis = PruefErgebnis.BarcodeEmpty
            Return False
        End If

        '1. Version des Barcodes checken
        Dim modus As Integer
        ' A 163-character barcode carries a 15-character card number at 148. When a matching .cv
        ' file exists in KeyPfad, the barcode is rebuilt from its first 148 characters, the file's
        ' bytes and a fixed 10-byte tail, and it then takes the certificate path (modus 2).
        ' Otherwise the per-card key file path (modus 1) is used.
        If LaengeBarcode = 163 Then
            modus = 1
            ' BarcodeKartennummer in Barcode aufnehmen
            ' Kartenverzeichnis --> kv-file lesen --> String in Barcode aufnehmen
            Dim sFingerPrint As String = "ZSAM-"
            Dim sKartenNummer As String = Barcode.Substring(148, 15)
            ' The file name is "ZSAM-", then card-number characters 3–4 read as a number and
            ' written as five decimal digits with a dash, then characters 5–14 as two hex digits
            ' each, giving 20 hex characters.
            sFingerPrint &= CInt(setBase(String2Hex(sKartenNummer.Substring(3, 2)), "dec", "hex")).ToString("00000") & "-"
            For i As Integer = 5 To 14
                sFingerPrint &= FillHex(Hex(Asc(sKartenNummer.Substring(i, 1))))
            Next
            Dim KVP As String = KeyPfad & sFingerPrint & ".cv"
            If File.Exists(KVP) Then
                Dim fsKVP As FileStream = New FileStream(KVP, FileMode.Open, FileAccess.Read)
                ' The buffer is sized to the whole file, and a single Read call is expected to
                ' fill it.
                Dim baKVP(fsKVP.Length - 1) As Byte

                fsKVP.Read(baKVP, 0, baKVP.Length)
                Dim baISO_Head(9) As Byte

                baISO_Head(0) = 66
                baISO_Head(1) = 8
                baISO_Head(2) = 68
                baISO_Head(3) = 69
                baISO_Head(4) = 86
                baISO_Head(5) = 68
                baISO_Head(6) = 86
                baISO_Head(7) = 17
                baISO_Head(8) = 4
                baISO_Head(9) = 6
                fsKVP.Close()
                Barcode = Barcode.Substring(0, 148) & ArrayToString(baKVP) & ArrayToString(baISO_Head)
                modus = 2
            End If
        ElseIf LaengeBarcode >= 352 AndAlso LaengeBarcode <= 621 Then
            modus = 2
        Else
            ergebnis = PruefErgebnis.WrongBarcodeLength
            Return False
        End If
        Try
            ' The character at 132 gives the length TagL of the unsigned block that starts at 133.
            ' After the shift, TagBeg points at the two-byte tag that follows that block. For
            ' example, a length of 30 moves TagBeg to 163.
            Dim TagBeg As Integer = 132
            Dim TagL As Integer = Asc(Barcode.Substring(TagBeg, 1))
            TagBeg += TagL + 1
            ' The tag bytes come from turning characters back into bytes with Encoding.Default.
            ' This gives the original bytes only if the barcode text was decoded with the same
            ' single-byte code page.
            Dim TagCA As Byte() = Encoding.Default.GetBytes(Barcode.ToCharArray, TagBeg, 2)

            '2. Key nach Kartendaten aufsuchen, bzw. Daten aufnehmen
            ' Check auf Chr
            Select Case modus
                Case 1
                    ' The UID is the 12 characters that begin three characters after the tag. Its
                    ' hex form names the encrypted key file in KeyPfad.
                    If TagCA(0) = &H5F And TagCA(1) = &H20 Then
                        UID = Barcode.Substring(TagBeg + 3, 12)
                        KeyFileName = KeyPfad & String2Hex(UID) & ".key"

                        Dim myDoc As XmlDocument = New XmlDocument

                        ' The lines are joined without line breaks before the text is handed to
                        ' KeyDecrypt.Decrypt. Its OutXML is then used as the RSA key XML.
                        Using sr As StreamReader = New StreamReader(KeyFileName)
                            Dim ts As String = ""
                            Do While sr.Peek <> -1
                                ts &= sr.ReadLine
                            Loop
                            Dim myCrypt As KeyDecrypt.Decrypt = New KeyDecrypt.Decrypt(ts)
                            myCrypt.Decode()
                            myDoc = myCrypt.OutXML
                        End Using
                        ' FromXmlString replaces the generated 1024-bit key with the one from the
                        ' file. Only the public modulus and exponent are exported, and these
                        ' replace the preset 128-byte and 4-byte arrays.
                        Dim rsa As RSACryptoServiceProvider = New RSACryptoServiceProvider(1024)
                        rsa.FromXmlString(myDoc.InnerXml)
                        Dim key As RSAParameters = rsa.ExportParameters(False)
                        baModulus = key.Modulus
                        baExponent = key.Exponent

                    Else
                        ergebnis = PruefErgebnis.WrongCATag
                        Return False
                    End If
                Case 2
                    ' The certificate body is 200 bytes from TagBeg+4. After two more bytes
                    ' comes the 8-character CAR. It must match a CHR key loaded by
                    ' Read_Certificates, otherwise the result is KeyNotFound.
                    If TagCA(0) = &H7F And TagCA(1) = &H21 Then
                        sTicket = Barcode.Substring(TagBeg + 4, 200)
                        baTextDaten = Encoding.Default.GetBytes(sTicket)

                        If dictCert.ContainsKey(Barcode.Substring(TagBeg + 4 + 200 + 2, 8)) = False Then
                            ergebnis = PruefErgebnis.KeyNotFound
                            Return False
                        End If
                        SubCA = dictCert(Barcode.Substring(TagBeg + 4 + 200 + 2, 8))
                        sCAR = Barcode.Substring(TagBeg + 4 + 200 + 2, 8)
                        ' Byte 3 of the certificate body gives how many bytes from offset 4 form
                        ' the RSA block that the sub-CA key recovers.
                        IsoLaenge = baTextDaten(3)
                        Dim TextIsoWithRand(IsoLaenge - 1) As Byte
                        Array.Copy(baTextDaten, 4, TextIsoWithRand, 0, IsoLaenge) ' Textdaten ISO ermitteln

                        ' SigISO9796 throws instead of returning when the recovered block lacks
                        ' its header or trailer byte. The general catch then reports isErrror, not
                        ' HashNotOK.
                        Dim KeyIso As Byte() = SigISO9796(SubCA.Modulus, SubCA.Exponent, TextIsoWithRand)

                        ' The recovered block holds 128 modulus bytes at 40–167 and three
                        ' exponent bytes at 168–170. The fourth exponent byte is the last,
                        ' unsigned byte (199) of the certificate body. The block's last 21 bytes
                        ' are the SHA-1 of its data from offset 1 followed by that byte, and 0xBC.
                        Array.Copy(KeyIso, 40, baModulus, 0, baModulus.Length)
                        Array.Copy(KeyIso, 168, baExponent, 0, 3)

                        Array.Copy(baTextDaten, 199, baExponent, 3, 1)

                        ' For a 192-byte recovered block, this copies 170 bytes from offsets 1–170
                        ' and appends body byte 199, giving 171 hashed bytes. The stored hash is
                        ' at offsets 171–190.
                        Dim baZertSigned(KeyIso.Length - 22) As Byte
                        Array.Copy(KeyIso, 1, baZertSigned, 0, KeyIso.Length - 22)
                        baZertSigned(KeyIso.Length - 22) = baTextDaten(199)
                        Dim baZertHash(19) As Byte
                        Array.Copy(KeyIso, KeyIso.Length - 21, baZertHash, 0, 20)
                        If IstGleich(New SHA1Managed().ComputeHash(baZertSigned), baZertHash) = False Then
                            ergebnis = PruefErgebnis.HashNotOK
                            Return False
                        End If

                        ' The hex digits of bytes 29–32 are read as decimal digits, giving text of
                        ' the form yyyy.MM.dd that is converted to Date implicitly. A byte with
                        ' hex letters, or a culture that rejects this form, throws and ends as
                        ' isErrror.
                        Dim GueltigBis As Date = FillHex(Hex(KeyIso(29))) & FillHex(Hex(KeyIso(30))) & "." _
                                                  & FillHex(Hex(KeyIso(31))) & "." & FillHex(Hex(KeyIso(32)))
                        ' As with the root, the certificate and its sub-CA count as expired from
                        ' the start of their stated date.
                        If GueltigBis < Now Or SubCA.Datum < Now Then
                            ergebnis = PruefErgebnis.SigNotOk
                            Return False
                        End If
                    Else
                        ergebnis = PruefErgebnis.WrongCATag
                        Return False
                    End If

                Case 3 'Barcode ab Version 2.1
                    If TagCA(0) = &H7F And TagCA(1) = &H21 Then
                        sTicket = Barcode.Substring(150, 373)
                    Else
                        ergebnis = PruefErgebnis.WrongCATag
                        Return False
                    End If

            End Select

            '4. Kundensignatur von Barcode in Byte umwandeln
            Dim baTextHash() As Byte = Encoding.Default.GetBytes(Barcode.ToCharArray, 3, 128)
            baISO9796 = SigISO9796(baModulus, baExponent, baTextHash)
            If baISO9796(0) <> &H6A Then
                ergebnis = PruefErgebnis.SigNotOk
                Return False
            End If
            If baISO9796(baISO9796.Length - 1) <> &HBC Then
                ergebnis = PruefErgebnis.SigNotOk
                Return False
            End If

            ' In a 128-byte recovered block, byte 0 is the header, bytes 1–106 are signed ticket
            ' text, bytes 107–126 are the SHA-1 value, and byte 127 is the trailer.
            Dim baText(105) As Byte
            Dim baHash(19) As Byte
            ' The hash covers the 106 recovered text bytes followed by the TagL unsigned bytes
            ' from 133. With TagL 30, 136 bytes are hashed, and TextString below has that length
            ' too.
            Dim barcodeBytes As Byte() = Encoding.Default.GetBytes(Barcode.ToCharArray, 133, TagL)

            Array.Copy(baISO9796, 1, baText, 0, 106)
            Array.Copy(baISO9796, 107, baHash, 0, 20)

            Dim barcodeBytesSigned(barcodeBytes.Length + baText.Length - 1) As Byte
            Array.Copy(baText, barcodeBytesSigned, baText.Length)
            Array.Copy(barcodeBytes, 0, barcodeBytesSigned, baText.Length, barcodeBytes.Length)

            Dim sha1 As SHA1Managed = New SHA1Managed

            Dim baCheckHash() As Byte = sha1.ComputeHash(barcodeBytesSigned)

            If IstGleich(baCheckHash, baHash) = False Then
                ergebnis = PruefErgebnis.HashNotOK
                Return False
            End If

            ergebnis = PruefErgebnis.SigOK

            ' All field offsets below index this string of recovered text plus unsigned block. Chr
            ' maps each byte back to one character.
            Dim TextString As String = ArrayToString(barcodeBytesSigned)
            Dim sHex As String = ""
            Dim hextext As String = ""

            ' Two uppercase hex digits per byte, used only by the "hex" log.
            For PointerKey = 0 To barcodeBytesSigned.Length - 1
                sHex = Hex(barcodeBytesSigned(PointerKey))
                If sHex.Length = 1 Then sHex = "0" + sHex
                hextext = hextext + sHex
            Next

            Dim LogFilePfad As String
            If cLog = "bin" Or cLog = "hex" Then
                ' The log file is named after the first four bytes read as a number, placed in
                ' LogPfad's directory. It is overwritten on each call for the same instance
                ' number.
                LogFilePfad = "\HandyVDV_" & CLng(setBase(String2Hex(TextString.Substring(0, 4)), "dec", "hex")).ToString & ".log"
                Dim LogFile As StreamWriter = New StreamWriter(Path.GetDirectoryName(LogPfad) & LogFilePfad, False, System.Text.Encoding.Default)
                If cLog = "bin" Then
                    LogFile.Write(TextString)
                Else
                    LogFile.Write(hextext)
                End If
                LogFile.Flush()
                LogFile.Close()
            End If

            ' A fixed header of 4+2+2+2+4+4+1+1+1 bytes, which leaves Pointer at 21. The validity
            ' dates use Compact2Datum on four bytes each.
            Dim Pointer As Integer = 0
            EFS.berInstancenr = setBase(String2Hex(TextString.Substring(Pointer, 4)), "dec", "hex")                   'BER-Instanz Nummer
            Pointer += 4
            EFS.berKVP = setBase(String2Hex(TextString.Substring(Pointer, 2)), "dec", "hex")                          'kundenspezifische Vorfallfolge
            Pointer += 2
            EFS.berServiceKnz = setBase(String2Hex(TextString.Substring(Pointer, 2)), "dec", "hex")                   'kundenspezifische Vorfallfolge
            Pointer += 2
            EFS.berPv = setBase(String2Hex(TextString.Substring(Pointer, 2)), "dec", "hex")                           'kundenspezifische Vorfallfolge
            Pointer += 2
            EFS.berGueltigAb = Compact2Datum(String2Hex(TextString.Substring(Pointer, 4)))                            'BER Gültig ab
            Pointer += 4
            EFS.berGueltigBis = Compact2Datum(String2Hex(TextString.Substring(Pointer, 4)))                           'BER Gültig bis
            Pointer += 4
            EFS.TagSepDaten = Hex(Asc(TextString.Substring(Pointer, 1)))
            Pointer += 1
            EFS.LaengeSepDaten = setBase(String2Hex(TextString.Substring(Pointer, 1)), "dec", "hex")                  'Gesamt-Länge Transaktionsdaten
            Pointer += 1
            EFS.berBezahlartCode = Asc(TextString.Substring(Pointer, 1))                                              'Bezahlart-Code
            Pointer += 1

            ' EFS Aufprieseln
            If EFS.berBezahlartCode = &HDA Then
                sdTag85.Clear()
                ' If the block cannot be parsed, a message is shown and Pointer still skips the
                ' block. Parsing then continues, and those EFS fields keep their defaults.
                If TLV_EFS_Aufprieseln(TextString.Substring(Pointer - 3, EFS.LaengeSepDaten + 2)) = False Then
                    MsgBox("Fehler beim Auflösen TLV-EFS", MsgBoxStyle.Critical, "Fehler")
                    Pointer += EFS.LaengeSepDaten - 1
                Else

                    ' The dictionary values are strings converted implicitly to the numeric and
                    ' date fields. A value that does not convert throws and ends Convert as
                    ' isErrror.
                    If sdTag85.ContainsKey("TAG_DA") AndAlso sdTag85("TAG_DA").ToString = "J" Then
                        EFS.berBezahlartCode = sdTag85("berBezahlart.code").ToString
                        EFS.efsFahrgasttypCode = sdTag85("efsFahrgasttyp.code").ToString
                        EFS.efsMitnahme1.MitnahmeTyp = sdTag85("efsMitnahme1.Mitnahmetyp").ToString
                        EFS.efsMitnahme1.MitnahmeAnzahl = sdTag85("efsMitnahme1.Mitnahmeanzahl").ToString
                        EFS.efsMitnahme2.MitnahmeTyp = sdTag85("efsMitnahme2.Mitnahmetyp").ToString
                        EFS.efsMitnahme2.MitnahmeAnzahl = sdTag85("efsMitnahme2.Mitnahmeanzahl").ToString
                        EFS.efsVerkehrsmittelKategorieCode = sdTag85("efsVerkehrsmittelKategorie.code").ToString
                        EFS.efsServiceKlaseCode = sdTag85("efsServiceKlasse.code").ToString
                        EFS.efsPreis = sdTag85("efsPreisLang").ToString
                        EFS.efsMehrwertsteuer = sdTag85("efsMehrwertsteuer").ToString
                    End If
                    If sdTag85.ContainsKey("TAG_DB") AndAlso sdTag85("TAG_DB").ToString = "J" Then
                        EFS.efsFahrgastNameVorname = sdTag85("efsFahrgastName").ToString
                        EFS.efsFahrgastGeburtsdatum = sdTag85("efsFahrgastGeburtsdatum").ToString
                        EFS.efsFahrgastGeschlecht = sdTag85("efsFahrgastGeschlecht").ToString
                    End If


                    If sdTag85.ContainsKey("TAG_E0") AndAlso sdTag85("TAG_E0").ToString = "J" Then
                        EFS.efsKontrollmediumtyp = sdTag85("efsIdentifikationsMediumTyp")
                        ' Replaces zero characters in the medium number with dots; see
                        ' replaceNull.
                        EFS.efsKontrollmediumNummer = replaceNull(sdTag85("efsIdentifikationsMediumNummer").ToString)
                    End If

                    If sdTag85.ContainsKey("TAG_DC") AndAlso sdTag85("TAG_DC").ToString = "J" Then
                        ' Builds the start location as definition type, a dash, the list
                        ' organisation ID, a slash, then the room number. The other location
                        ' fields stay empty in the TLV case.
                        EFS.efsStartort_Id = sdTag85("Typ-Definition").ToString & "-" & sdTag85("Liste-OrgID").ToString & "/" & sdTag85("Raumnummer").ToString
                    End If

                    Pointer += EFS.LaengeSepDaten - 1
                End If

            Else ' kein EFS

                ' The fixed non-TLV layout takes 63 bytes in total, moving Pointer from 21 to 84.
                EFS.efsFahrgasttypCode = Asc(TextString.Substring(Pointer, 1))                                           'Fahrgastyp-Code
                Pointer += 1
                EFS.efsFahrgastNameVorname = TextString.Substring(Pointer, 17)                                           'Reisender Name
                Pointer += 17
                EFS.efsFahrgastGeschlecht = setBase(String2Hex(TextString.Substring(Pointer, 1)), "dec", "hex")          'Reisender Geschlechts-Code
                Pointer += 1

                ' The day is built from byte 3 and the month from byte 2, each as hex digits, and
                ' the year from bytes 0–1 as four hex digits. TryParse leaves the field at its
                ' default date instead of throwing when the text is not a valid date.
                DateTime.TryParse(Hex(Asc(TextString.Substring(Pointer + 3, 1))) & "." & Hex(Asc(TextString.Substring(Pointer + 2, 1))) & _
                                  "." & FillHex(Hex(Asc(TextString.Substring(Pointer, 1)))) & FillHex(Hex(Asc(TextString.Substring(Pointer + 1, 1)))), EFS.efsFahrgastGeburtsdatum)
                Pointer += 4

                EFS.efsMitnahme1.MitnahmeTyp = setBase(String2Hex(TextString.Substring(Pointer, 1)), "dec", "hex")       'Mitnahmetyp 1 z.B. Kinder oder  Fahrräder
                Pointer += 1
                EFS.efsMitnahme1.MitnahmeAnzahl = setBase(String2Hex(TextString.Substring(Pointer, 1)), "dec", "hex")    'Mitnahmeanzahl 1
                Pointer += 1

                EFS.efsMitnahme2.MitnahmeTyp = setBase(String2Hex(TextString.Substring(Pointer, 1)), "dec", "hex")       'Mitnahmetyp 2 
                Pointer += 1
                EFS.efsMitnahme2.MitnahmeAnzahl = setBase(String2Hex(TextString.Substring(Pointer, 1)), "dec", "hex")    'Mitnahmeanzahl 2
                Pointer += 1

                EFS.efsVerkehrsmittelKategorie = Asc(TextString.Substring(Pointer, 1))                                   'Verkehrsmittelkategorie
                Pointer += 1
                EFS.efsServiceKlaseCode = Asc(TextString.Substring(Pointer, 1))                                          'Verkehrsmittelkategorie
                Pointer += 1
                Dim sHelp As String = TextString.Substring(Pointer, 6)
                ' A first character "1" keeps the six raw characters with an "R" prefix. Any other
                ' value is split into numbers from 1, 3 and 2 bytes, separated by spaces. The same
                ' rule is repeated for the destination and the three via locations.
                If sHelp.Substring(0, 1) = "1" Then
                    EFS.efsStartort_Id = "R" & sHelp
                Else
                    EFS.efsStartort_Id = CInt(setBase(String2Hex(sHelp.Substring(0, 1)), "dec", "hex")).ToString & " " & _
                                         CInt(setBase(String2Hex(sHelp.Substring(1, 3)), "dec", "hex")).ToString & " " & _
                                         CInt(setBase(String2Hex(sHelp.Substring(4, 2)), "dec", "hex")).ToString
                End If
                Pointer += 6

                sHelp = TextString.Substring(Pointer, 6)
                If sHelp.Substring(0, 1) = "1" Then
                    EFS.efsZielort_Id = "R" & sHelp
                Else
                    EFS.efsZielort_Id = CInt(setBase(String2Hex(sHelp.Substring(0, 1)), "dec", "hex")).ToString & " " & _
                                         CInt(setBase(String2Hex(sHelp.Substring(1, 3)), "dec", "hex")).ToString & " " & _
                                         CInt(setBase(String2Hex(sHelp.Substring(4, 2)), "dec", "hex")).ToString
                End If
                Pointer += 6

                sHelp = TextString.Substring(Pointer, 6)
                If sHelp.Substring(0, 1) = "1" Then
                    EFS.efsViaOrte_Id1 = "R" & sHelp
                Else
                    EFS.efsViaOrte_Id1 = CInt(setBase(String2Hex(sHelp.Substring(0, 1)), "dec", "hex")).ToString & " " & _
                                         CInt(setBase(String2Hex(sHelp.Substring(1, 3)), "dec", "hex")).ToString & " " & _
                                         CInt(setBase(String2Hex(sHelp.Substring(4, 2)), "dec", "hex")).ToString
                End If
                Pointer += 6

                sHelp = TextString.Substring(Pointer, 6)
                If sHelp.Substring(0, 1) = "1" Then
                    EFS.efsViaOrte_Id2 = "R" & sHelp
                Else
                    EFS.efsViaOrte_Id2 = CInt(setBase(String2Hex(sHelp.Substring(0, 1)), "dec", "hex")).ToString & " " & _
                                         CInt(setBase(String2Hex(sHelp.Substring(1, 3)), "dec", "hex")).ToString & " " & _
                                         CInt(setBase(String2Hex(sHelp.Substring(4, 2)), "dec", "hex")).ToString
                End If
                Pointer += 6

                sHelp = TextString.Substring(Pointer, 6)
                If sHelp.Substring(0, 1) = "1" Then
                    EFS.efsViaOrte_Id3 = "R" & sHelp
                Else
                    EFS.efsViaOrte_Id3 = CInt(setBase(String2Hex(sHelp.Substring(0, 1)), "dec", "hex")).ToString & " " & _
                                         CInt(setBase(String2Hex(sHelp.Substring(1, 3)), "dec", "hex")).ToString & " " & _
                                         CInt(setBase(String2Hex(sHelp.Substring(4, 2)), "dec", "hex")).ToString
                End If
                Pointer += 6

                EFS.efsPreis = setBase(String2Hex(TextString.Substring(Pointer, 2)), "dec", "hex")                       'Fahrpreis
                Pointer += 2
                EFS.efsMehrwertsteuer = setBase(String2Hex(TextString.Substring(Pointer, 2)), "dec", "hex")              'Mehrwertsteuer
                Pointer += 2
            End If

            ' The transaction log part follows both layouts: operator, terminal, timestamp and
            ' location, then a tag byte and a length for optional product data.
            EFS.logTransaktionOperatorId = setBase(String2Hex(TextString.Substring(Pointer, 2)), "dec", "hex")           'log TransaktionOperator-ID   
            Pointer += 2
            EFS.logTerminalId.TerminalTypCode = setBase(String2Hex(TextString.Substring(Pointer, 1)), "dec", "hex")      'log TerminalTyp-Code
            Pointer += 1
            EFS.logTerminalId.TerminalNr = setBase(String2Hex(TextString.Substring(Pointer, 2)), "dec", "hex")           'log TerminalID
            Pointer += 2
            EFS.logTerminalId.OrganisationsNr = setBase(String2Hex(TextString.Substring(Pointer, 2)), "dec", "hex")      'OrganisationsID
            Pointer += 2
            EFS.logTransaktionsZeitpunkt = Compact2Datum(String2Hex(TextString.Substring(Pointer, 4)))                   'mtLogTransaktionsZeitpunkt-ID
            Pointer += 4
            EFS.TransaktionsOrtId.OrtTypCode = setBase(String2Hex(TextString.Substring(Pointer, 1)), "dec", "hex")      'TypCode TransaktionsOrt
            Pointer += 1
            EFS.TransaktionsOrtId.OrtNummer = setBase(String2Hex(TextString.Substring(Pointer, 3)), "dec", "hex")        'Ortnummer TransaktionsOrt
            Pointer += 3
            EFS.TransaktionsOrtId.OrganisationsID = setBase(String2Hex(TextString.Substring(Pointer, 2)), "dec", "hex") 'OrganisationsID TransaktionsOrt
            Pointer += 2
            EFS.TagTransaktionProdTeil = Hex(Asc(TextString.Substring(Pointer, 1)))                                  'Kontrollresultatliste 
            Pointer += 1
            EFS.TransaktionsProdTeilLaenge = setBase(String2Hex(TextString.Substring(Pointer, 1)), "dec", "hex")     'Länge Prod-Daten NW (ohne BER)
            Pointer += 1
            ' A product-part length of zero skips the field. Any other length is read as one
            ' number spanning that many bytes.
            If EFS.TransaktionsProdTeilLaenge > 0 Then
                EFS.efsVerkehrsmittelKategorieCode = setBase(String2Hex(TextString.Substring(Pointer, EFS.TransaktionsProdTeilLaenge)), "dec", "hex")      'efsVerkehrsmittelKategorie
                Pointer += EFS.TransaktionsProdTeilLaenge
            End If

            EFS.PrdLogSamSeqNr = setBase(String2Hex(TextString.Substring(Pointer, 4)), "dec", "hex")                  'SamTeilNehmer Prd/logSeq #
            Pointer += 4
            EFS.VersionMkPvKmMac = setBase(String2Hex(TextString.Substring(Pointer, 1)), "dec", "hex")                'Version / Masterkey / PvKm-Mac 
            Pointer += 1
            EFS.SamSequNr = setBase(String2Hex(TextString.Substring(Pointer, 4)), "dec", "hex")                      'SamTeilNehmer Sequenz #
            Pointer += 4
            EFS.SamID = setBase(String2Hex(TextString.Substring(Pointer, 3)), "dec", "hex")                          'SamTeilNehmer ID
            Pointer += 3

            ' Advances Pointer to the first "V" left in the text; the loop variable itself is not
            ' used. If no "V" follows, Pointer reaches the end, the next Substring throws, and the
            ' call ends as isErrror.
            For i As Integer = Pointer To TextString.Length - 1
                If TextString.Substring(Pointer, 1) = "V" Then
                    Exit For
                End If
                Pointer = Pointer + 1
            Next

            EFS.Kennung = TextString.Substring(Pointer, 3) '"VDV" 
            Pointer += 3
            ' Two bytes become four hex digits.
            EFS.Version = FillHex(Hex(Asc(TextString.Substring(Pointer, 1)))) & FillHex(Hex(Asc(TextString.Substring(Pointer + 1, 1))))
            Pointer += 2

            ' Modus 1 remains only for 163-character barcodes without a .cv file, and it is the
            ' only case in which UID was set. Every other barcode records the CAR in hex instead.
            If modus = 1 Then
                EFS.CHR_OrgID = setBase(String2Hex(UID.Substring(0, 2)), "dec", "hex")
            Else
                EFS.CAR = String2Hex(sCAR)
            End If

            Dim KopfSerialisierer As XmlSerializer = New XmlSerializer(GetType(sEFS))
            ' The file name uses the instance number. An existing file is replaced, and the XML is
            ' written as UTF-16.
            Dim fs As FileStream = New FileStream(Path.GetDirectoryName(LogPfad) & "\Ticket_" & EFS.berInstancenr & ".xml", FileMode.Create)
            Dim writer As XmlTextWriter = New XmlTextWriter(fs, Encoding.Unicode)
            KopfSerialisierer.Serialize(writer, EFS)
            writer.Flush()
            writer.Close()

            ' Runs only after parsing and the ticket file have both succeeded. Its own errors are
            ' caught inside and do not change the True result.
            If KontrNachweisAusgeben = True Then KontrNachweis(Barcode)
            Return True
        Catch ex As IOException
            ergebnis = PruefErgebnis.isErrror
            sFehlertext = ex.Message
            Return False
        Catch ex As XmlException
            ergebnis = PruefErgebnis.KeyNotFound
            sFehlertext = ex.Message
            Return False
        Catch ex As Exception
            ergebnis = PruefErgebnis.isErrror
            sFehlertext = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True only for arrays of equal length whose bytes all match at each index.
    ''' </summary>
    Private Function IstGleich(ByRef Array1() As Byte, ByRef Array2() As Byte) As Boolean
        If Array1.Length <> Array2.Length Then Return False
        For i As Integer = 0 To Array1.Length - 1
            If Array1(i) <> Array2(i) Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Builds a string with one Chr per byte, in order. This is the inverse used with the
    ''' Encoding.Default byte conversions elsewhere in the class.
    ''' </summary>
    Private Function ArrayToString(ByRef b() As Byte) As String
        Dim s As String = ""
        For i As Integer = 0 To b.Length - 1
            s = s & Chr(b(i))
        Next
        Return s
    End Function

    ''' <summary>
    ''' Walks a fixed chain: the root key from CA-ROOT.cv recovers the West CA block, whose key (187
    ''' recovered bytes plus 5 file bytes, and a 4-byte exponent) then recovers the given
    ''' certificate's signed part. The character at 3 gives the certificate length, and byte 3 of
    ''' that data gives the length of the signed part from offset 4. On any exception it shows a
    ''' message and returns Nothing.
    ''' </summary>
    Private Function KeyFromCertificate(ByVal Zertifikat As String) As Byte()
        Try

            Dim LengthKarte As Integer = Asc(Zertifikat.Substring(3, 1))
            Dim TagCA As Byte() = Encoding.Default.GetBytes(Zertifikat.ToCharArray, 4, LengthKarte)

            Dim Length1 As Byte = TagCA(3)

            Dim ModExponCA(Length1 - 1) As Byte
            Array.Copy(TagCA, 4, ModExponCA, 0, Length1)

            ' CA-Root einlesen
            Dim fsRootCert As FileStream = New FileStream("f:\KA_Schluessel" & "\CA-ROOT.cv", FileMode.Open, FileAccess.Read)
            Dim RootCert(fsRootCert.Length - 1) As Byte
            fsRootCert.Read(RootCert, 0, RootCert.Length)

            Dim ModulusRoot(247) As Byte
            Dim ExponentRoot(3) As Byte

            Array.Copy(RootCert, 51, ModulusRoot, 0, ModulusRoot.Length)
            Array.Copy(RootCert, 51 + ModulusRoot.Length, ExponentRoot, 0, 4)


            ' West-CA reinlesen (ISO9796)
            Dim fsPostCA As FileStream = New FileStream("f:\KA_Schluessel" & "\CA-West-iso9796.cv", FileMode.Open, FileAccess.Read)
            Dim PostCA(fsPostCA.Length - 1) As Byte
            fsPostCA.Read(PostCA, 0, PostCA.Length)
            Dim PostModulus(247) As Byte

            Array.Copy(PostCA, 9, PostModulus, 0, PostModulus.Length)
            Dim CA_ISO As Byte() = SigISO9796(ModulusRoot, ExponentRoot, PostModulus)

            ' EFS-Krypto-Key (ISO9796)

            Dim Modulus(191) As Byte
            Dim Exponent(3) As Byte

            Array.Copy(CA_ISO, 40, Modulus, 0, 187)
            Array.Copy(PostCA, 260, Modulus, 187, 5)
            Array.Copy(PostCA, 265, Exponent, 0, 4)

            Return SigISO9796(Modulus, Exponent, ModExponCA)
        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Raw RSA public operation with BouncyCastle. Both key arrays are read as unsigned big-endian
    ''' integers, and the signature block is raised to the exponent modulo the modulus. The result
    ''' is returned only when its first byte is 6A and its last is BC; otherwise a
    ''' CryptographicException is thrown, which callers rely on.
    ''' </summary>
    Private Function SigISO9796(ByVal Modulus() As Byte, ByVal Exponent() As Byte, ByVal Signatur() As Byte) As Byte()
        Dim rsa As RsaEngine = New RsaEngine()

        Dim mod_ As BigInteger = New BigInteger(1, Modulus)
        Dim exp_ As BigInteger = New BigInteger(1, Exponent)

        Dim kp As RsaKeyParameters = New RsaKeyParameters(False, mod_, exp_)

        rsa.Init(False, kp)

        Dim b As Byte() = rsa.ProcessBlock(Signatur, 0, Signatur.Length)
        If b(0) <> &H6A Or b(b.Length - 1) <> &HBC Then
            Throw New CryptographicException("ISO9796-2 MessageRecover failed")
        Else
            Return b
        End If
    End Function

    ''' <summary>
    ''' Returns True only when the root file has the expected 10-byte header, is not expired, and
    ''' every matching sub-CA file loads without error. Any exception shows a message and leaves the
    ''' return value False. Sub-CA expiry is not checked here; Convert checks it when a key is used.
    ''' </summary>
    Private Function Read_Certificates(ByVal Pfad As String) As Boolean
        Read_Certificates = False
        Dim fehler As CryptographicException = New CryptographicException("VDV-KA Root-CA Header invalid")

        dictCert.Clear()
        Try
            Dim FileCA As String = Pfad & "CA-ROOT.cv"
            Dim fs As FileStream = New FileStream(FileCA, FileMode.Open, FileAccess.Read)
            Dim RootCA(fs.Length - 1) As Byte
            fs.Read(RootCA, 0, RootCA.Length)
            fs.Close()
            If String2Hex(Encoding.Default.GetString(RootCA, 0, 10)) <> "7F218202265F4E820125" Then Throw fehler
            Array.Copy(RootCA, 51, RootModulus, 0, RootModulus.Length)
            Array.Copy(RootCA, 51 + RootModulus.Length, RootExponent, 0, 4)

            Dim Datum As Date = FillHex(Hex(RootCA(38))) & FillHex(Hex(RootCA(39))) & "." & _
                                FillHex(Hex(RootCA(40))) & "." & FillHex(Hex(RootCA(41)))

            ' Expiry counts from the start of the stated date, because that date has no time part
            ' and is compared against the current time.
            If Datum < Now Then
                MsgBox("Root-Zertifikat ist am " & Datum.ToString & " abgelaufen!!", MsgBoxStyle.Critical, "Bar2Convert")
                Exit Function
            End If

            ' Dir returns each file matching *iso9796.cv in turn; Dir() with no argument continues
            ' the same search. Files whose header matches neither form below are skipped.
            FileCA = Dir(Pfad & "*iso9796.cv", FileAttribute.Normal)
            Do While FileCA <> Nothing
                Dim fs1 As FileStream = New FileStream(Pfad & FileCA, FileMode.Open, FileAccess.Read)
                Dim Sub_CA(fs1.Length - 1) As Byte
                fs1.Read(Sub_CA, 0, Sub_CA.Length)
                fs1.Close()

                Dim CA_Header As String = String2Hex(Encoding.Default.GetString(Sub_CA, 0, 9))

                ' This form is signed by the root. The key is 187 modulus bytes from recovered
                ' offset 40 plus 5 bytes from file offset 260, with the exponent at 265. The
                ' identifier is recovered bytes 14–21, and the expiry is recovered bytes 29–32.
                If CA_Header = "7F218201085F3781F8" Then
                    Dim Signatur(247) As Byte
                    Dim baModulus(191) As Byte
                    Dim baExponent(3) As Byte
                    Dim subChr(7) As Byte
                    Array.Copy(Sub_CA, 9, Signatur, 0, Signatur.Length)
                    Dim ISOText As Byte() = SigISO9796(RootModulus, RootExponent, Signatur)

                    Array.Copy(ISOText, 40, baModulus, 0, 187)
                    Array.Copy(Sub_CA, 260, baModulus, 187, 5)
                    Array.Copy(Sub_CA, 265, baExponent, 0, 4)

                    Array.Copy(ISOText, 14, subChr, 0, subChr.Length)

                    Dim Datum1 As Date = FillHex(Hex(ISOText(29))) & FillHex(Hex(ISOText(30))) & "." & _
                                         FillHex(Hex(ISOText(31))) & "." & FillHex(Hex(ISOText(32)))
                    Dim hCert As strctSubCA = New strctSubCA
                    hCert.Datum = Datum1
                    hCert.Modulus = baModulus
                    hCert.Exponent = baExponent
                    hCert.Dateiname = FileCA
                    hCert.subChr = subChr
                    dictCert.Add(Encoding.Default.GetString(subChr), hCert)
                End If
                ' This form is stored in the clear. The 192 modulus bytes start at 50 and the
                ' exponent at 242, the identifier is at 22–29, and the expiry is at bytes 37–40,
                ' all read directly from the file.
                If CA_Header = "7F218201ED5F4E81ED" Then
                    Dim baModulus(191) As Byte
                    Dim baExponent(3) As Byte
                    Dim subChr(7) As Byte
                    Array.Copy(Sub_CA, 50, baModulus, 0, baModulus.Length)
                    Array.Copy(Sub_CA, 50 + baModulus.Length, baExponent, 0, 4)
                    Array.Copy(Sub_CA, 22, subChr, 0, subChr.Length)

                    Dim Datum2 As Date = FillHex(Hex(Sub_CA(37))) & FillHex(Hex(Sub_CA(38))) & "." & _
                                         FillHex(Hex(Sub_CA(39))) & "." & FillHex(Hex(Sub_CA(40)))

                    Dim strc As strctSubCA = New strctSubCA
                    strc.Datum = Datum2
                    strc.Modulus = baModulus
                    strc.Exponent = baExponent
                    strc.Dateiname = FileCA
                    strc.subChr = subChr
                    dictCert.Add(Encoding.Default.GetString(subChr), strc)
                End If
                FileCA = Dir()
            Loop
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Bar2Convert")
            Exit Function
        End Try
        Return True
    End Function

#Region "TLV-EFS auseinanderpflücken"
    ''' <summary>
    ''' Expects byte 0 to be 85 and byte 1 to be the total content length. It then walks child
    ''' entries of tag byte, length byte and value. For example, a total of 40 covers indices 2–41.
    ''' DE entries are skipped, D7 and E0 share one handler, and an unknown tag shows a message and
    ''' returns False. A length that runs past the string throws and also returns False.
    ''' </summary>
    Private Function TLV_EFS_Aufprieseln(ByVal str As String) As Boolean
        TLV_EFS_Aufprieseln = True
        If str.Length = 0 Then
            TLV_EFS_Aufprieseln = False
            Exit Function
        End If
        If Asc(str.Substring(0, 1)) <> &H85 Then
            TLV_EFS_Aufprieseln = False
            Exit Function
        End If

        Try
            sdTag85.Clear()
            Dim TagLaenge As Integer = Asc(str.Substring(1, 1))
            Dim i As Integer = 2
            Dim StrTagLaenge As Integer
            Dim Auswerten As String
            Dim Tag As Byte
            Do While i < TagLaenge + 2
                StrTagLaenge = Asc(str.Substring(i + 1, 1)) + 2
                Auswerten = str.Substring(i, StrTagLaenge)
                Tag = Asc(Auswerten.Substring(0, 1))
                Select Case Tag
                    Case &HDA
                        sdTag85 = TAG_DA_Verarbeiten(Auswerten, sdTag85)
                        i += StrTagLaenge
                    Case &HDB
                        sdTag85 = TAG_DB_Verarbeiten(Auswerten, sdTag85)
                        i += StrTagLaenge
                    Case &HD7, &HE0
                        sdTag85 = TAG_E0_Verarbeiten(Auswerten, sdTag85)
                        i += StrTagLaenge
                    Case &HDC
                        sdTag85 = TAG_DC_Verarbeiten(Auswerten, sdTag85)
                        i += StrTagLaenge
                    Case &HDE
                        i += StrTagLaenge
                    Case Else
                        MsgBox("Tag " & Hex(Tag) & " wird vom Prüfmodul nicht unterstützt!", MsgBoxStyle.Critical, "clsTicketCheck")
                        i = TagLaenge
                        TLV_EFS_Aufprieseln = False
                        Exit Function
                End Select
            Loop
        Catch ex As Exception
            TLV_EFS_Aufprieseln = False
            Exit Function
        End Try
        TLV_EFS_Aufprieseln = True
    End Function
#End Region

#Region "Kontrollnachweis"
    ''' <summary>
    ''' Builds the control record: a header from the settings, the transaction data, then the
    ''' signature, optional block, certificate and trailing reference taken from the barcode as hex.
    ''' The file is saved under the current sequence number before TransLfdNr is increased and the
    ''' settings saved. A failure before the save therefore leaves the number unchanged, and every
    ''' failure is shown in a message only.
    ''' </summary>
    Private Sub KontrNachweis(ByVal Barcode As String)
        Dim doc As XmlDocument = New XmlDocument
        Dim Namespace1 As String = "http://vdv/ka/statber/1"
        Dim Deklaration As XmlDeclaration = doc.CreateXmlDeclaration("1.0", "UTF-8", Nothing)

        Dim Kopf As XmlElement = doc.CreateElement("ns", "TXESTBER", Namespace1)
        Dim Knoten As XmlElement
        Dim KnotenName As XmlElement


        Dim index As Integer = 0

        doc.InsertBefore(Deklaration, doc.DocumentElement)
        doc.AppendChild(Kopf)
        Try

            Knoten = doc.CreateElement("txbase")
            Kopf.AppendChild(Knoten)

            KnotenName = doc.CreateElement("transAuftrag")
            KnotenName.InnerText = "Kontrolle KA-BarcodeTickets"
            Knoten.AppendChild(KnotenName)


            KnotenName = doc.CreateElement("transEmpfaenger_ID")
            KnotenName.InnerText = EFS.berPv
            Knoten.AppendChild(KnotenName)

            KnotenName = doc.CreateElement("transEmpfaengerRolle")
            KnotenName.InnerText = "3"
            Knoten.AppendChild(KnotenName)

            KnotenName = doc.CreateElement("transStatus")
            KnotenName.InnerText = "1"
            Knoten.AppendChild(KnotenName)

            KnotenName = doc.CreateElement("transTransaktion_ID")
            Knoten.AppendChild(KnotenName)

            Dim TransSeq As XmlElement
            TransSeq = doc.CreateElement("transSequenznummer")
            ' The sequence number is read as Long here but increased as Integer further down.
            Dim lSeq As Long = xmlSettings.SelectSingleNode("/SETTINGS/TransLfdNr").InnerText

            TransSeq.InnerText = lSeq.ToString
            KnotenName.AppendChild(TransSeq)

            TransSeq = doc.CreateElement("transSenderRolle")
            ' The setting is expected to look like "text_number". Without an underscore, index 1
            ' does not exist, and the resulting exception ends the record at the catch.
            Dim SendeRolle() As String = xmlSettings.SelectSingleNode("/SETTINGS/TransRolle").InnerText.Split("_")
            TransSeq.InnerText = SendeRolle(1)
            KnotenName.AppendChild(TransSeq)

            TransSeq = doc.CreateElement("transSender_ID")
            TransSeq.InnerText = xmlSettings.SelectSingleNode("/SETTINGS/TransOrgID").InnerText
            KnotenName.AppendChild(TransSeq)

            KnotenName = doc.CreateElement("transTransaktionsTyp")
            KnotenName.InnerText = "151"
            Knoten.AppendChild(KnotenName)

            KnotenName = doc.CreateElement("transTransaktionsZeitpunkt")
            ' The local time is written with its UTC offset.
            KnotenName.InnerText = XmlConvert.ToString(Date.Now, XmlDateTimeSerializationMode.Local)
            Knoten.AppendChild(KnotenName)

            KnotenName = doc.CreateElement("transVersion")
            KnotenName.InnerText = "0001000100001000"
            Knoten.AppendChild(KnotenName)

            Dim xFahrttransaktion As XmlElement = doc.CreateElement("ns", "fahrttransaktion", Namespace1)
            Kopf.AppendChild(xFahrttransaktion)

            KnotenName = doc.CreateElement("Transaktionsdaten")
            Dim TextTransdaten As String = TransDatenErstellen(Barcode)
            ' The prefix is F1 plus the data's byte count, which is half its hex-character count,
            ' passed to Zahl2Hex for one byte.
            TextTransdaten = "F1" & Zahl2Hex(CInt(TextTransdaten.Length / 2), 1) & TextTransdaten
            KnotenName.InnerText = TextTransdaten
            xFahrttransaktion.AppendChild(KnotenName)

            Dim xBerSTBSignatur As XmlElement = doc.CreateElement("ns", "berSTBSignatur", Namespace1)
            Kopf.AppendChild(xBerSTBSignatur)

            KnotenName = doc.CreateElement("ns", "berSignatur", Namespace1)
            ' The signature starts at index 3 and is 128 characters long. Index then sits at 131,
            ' the unsigned block's position.
            index = 3
            KnotenName.InnerText = String2Hex(Barcode.Substring(index, 128))
            index += 128
            xBerSTBSignatur.AppendChild(KnotenName)

            KnotenName = doc.CreateElement("ns", "berSignaturType", Namespace1)
            KnotenName.InnerText = "3"
            xBerSTBSignatur.AppendChild(KnotenName)

            KnotenName = doc.CreateElement("ns", "berRestdaten", Namespace1)
            ' When the byte at the current index is 9A, that byte, its length byte and the content
            ' are copied. Otherwise berRestdaten stays empty, though it is still added.
            If Asc(Barcode.Substring(index, 1)) = &H9A Then
                Dim Len As Integer = Asc(Barcode.Substring(index + 1, 1))

                KnotenName.InnerText = String2Hex(Barcode.Substring(index, Len + 2))
                index += Len + 2
            End If

            xBerSTBSignatur.AppendChild(KnotenName)

            Dim xBerSignaturZertifikat As XmlElement = doc.CreateElement("ns", "berSignaturZertifikat", Namespace1)
            xBerSTBSignatur.AppendChild(xBerSignaturZertifikat)

            KnotenName = doc.CreateElement("ns", "berZertifikat", Namespace1)
            ' A certificate adds its 200-byte body and moves index by 204. This covers the 4 bytes
            ' of tag and length before the body.
            If Asc(Barcode.Substring(index, 1)) = &H7F Then
                KnotenName.InnerText = String2Hex(Barcode.Substring(index + 4, 200))
                index += 204
                xBerSignaturZertifikat.AppendChild(KnotenName)
            End If

            ' Index passes 200 only when a certificate was present. In that case the text two
            ' characters further on is labelled as the CAR; otherwise it is labelled as the CHR.
            If index > 200 Then
                KnotenName = doc.CreateElement("ns", "berCAR", Namespace1)
                KnotenName.InnerText = String2Hex(Barcode.Substring(index + 2))
                xBerSignaturZertifikat.AppendChild(KnotenName)
            Else
                KnotenName = doc.CreateElement("ns", "berCHR", Namespace1)
                KnotenName.InnerText = String2Hex(Barcode.Substring(index + 2))
                xBerSignaturZertifikat.AppendChild(KnotenName)
            End If

            doc.Save(LogPfad & lSeq.ToString & "_reqTXESTBER.xml")

            TransSeq = xmlSettings.SelectSingleNode("/SETTINGS/TransLfdNr")
            Dim lSequence As Integer = CInt(TransSeq.InnerText) + 1
            TransSeq.InnerText = lSequence.ToString
            xmlSettings.Save(SettingFile)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Kontrollnachweis")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the transaction data as a hex string. It has fixed leading fields, then the owner,
    ''' terminal and location values from the settings, where TermTyp and OrtTyp are "text_number"
    ''' with the number part used. A current-time stamp follows, then fixed SAM fields, and finally
    ''' the ticket's instance, KVP, service and PV numbers followed by padding.
    ''' </summary>
    Private Function TransDatenErstellen(ByVal Barcode As String) As String
        Dim strDaten As String = ""

        'mit Ticketdaten
        strDaten = "89"
        'öStB-Transaktionsdaten Länge
        strDaten = strDaten & "1B"
        'ÖSTB-Transaktionsdaten
        'mtVersionsnummer
        strDaten = strDaten & "0000"
        'mtSTB-Nummer
        strDaten = strDaten & "00000000"
        'mtSTB-Instanznummer
        strDaten = strDaten & "000000"
        'mtSTBBesitcher_ID
        strDaten = strDaten & Zahl2Hex(CInt(xmlSettings.SelectSingleNode("/SETTINGS/TransOrgID").InnerText), 2)
        'mt Terminal_ID
        'mtTerminalTypCode
        Dim TermTyp() As String = xmlSettings.SelectSingleNode("/SETTINGS/TermTyp").InnerText.Split("_")
        ' CInt throws on a non-numeric part, and KontrNachweis's catch then abandons the whole
        ' record.
        strDaten = strDaten & Zahl2Hex(CInt(TermTyp(1)), 1)
        'mtTerminalNr
        strDaten = strDaten & Zahl2Hex(CInt(xmlSettings.SelectSingleNode("/SETTINGS/TermNr").InnerText), 2)
        'mtTerminalOrganisations-ID
        strDaten = strDaten & Zahl2Hex(CInt(xmlSettings.SelectSingleNode("/SETTINGS/TermOrgID").InnerText), 2)
        'mtAktuellerOrt_ID
        'mtAktuellerOrt_Zeit
        strDaten = strDaten & Datum2Compact(Date.Now)
        'mtAktuellerOrtID
        'mtOrtTypCode
        Dim OrtTyp() As String = xmlSettings.SelectSingleNode("/SETTINGS/OrtTyp").InnerText.Split("_")
        strDaten = strDaten & Zahl2Hex(CInt(OrtTyp(1)), 1)
        'mtOrtNummer
        strDaten = strDaten & Zahl2Hex(CInt(xmlSettings.SelectSingleNode("/SETTINGS/OrtNummer").InnerText), 3)
        'mtOrganisations-ID
        strDaten = strDaten & Zahl2Hex(CInt(xmlSettings.SelectSingleNode("/SETTINGS/OrtOrgID").InnerText), 2)
        'mtLogTransaktionsTeilLängeT
        strDaten = strDaten & Zahl2Hex(&H1B, 1)
        'mtSamTeilNehmerID
        strDaten = strDaten & "8A"
        ' These fixed bytes follow the 8A tag.
        strDaten = strDaten & "01"
        strDaten = strDaten & "00"
        'mtSamTeilNehmerSequenznummer
        strDaten = strDaten & "8B"
        ' These fixed bytes follow the 8B tag.
        strDaten = strDaten & "33"
        strDaten = strDaten & "00"
        strDaten = strDaten & "01"
        ' An instance number above Integer.MaxValue cannot go through CInt, so its hex digits are
        ' written without a fixed width.
        If EFS.berInstancenr > Integer.MaxValue Then
            strDaten = strDaten & Hex(EFS.berInstancenr)
        Else
            strDaten = strDaten & Zahl2Hex(CInt(EFS.berInstancenr), 4)
        End If
        strDaten = strDaten & Zahl2Hex(EFS.berKVP, 2)
        strDaten = strDaten & Zahl2Hex(EFS.berServiceKnz, 2)
        strDaten = strDaten & Zahl2Hex(EFS.berPv, 2)
        'Füllbytes vor den End-Tags
        strDaten = strDaten & Zahl2Hex(0, 38)

        Return strDaten
    End Function
#End Region

    ''' <summary>
    ''' Hex(Asc(c)) equals "0" only for character code 0, so only zero characters become "."; all
    ''' others are kept.
    ''' </summary>
    Private Function replaceNull(ByVal str As String) As String
        Dim s As String = ""

        For i As Integer = 0 To str.Length - 1
            If Hex(Asc(str.Substring(i, 1))) = "0" Then
                s &= "."
            Else
                s &= str.Substring(i, 1)
            End If
        Next
        Return s
    End Function
End Class

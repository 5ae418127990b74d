Imports System.Security.Cryptography
Imports Org.BouncyCastle.Crypto
Imports Org.BouncyCastle.Crypto.Generators
Imports Org.BouncyCastle.Crypto.Parameters
Imports Org.BouncyCastle.Math
Imports Org.BouncyCastle.Security

''' <summary>
''' Makes the certificates and barcodes that the program reads, in its byte layout: RSA keys of
''' the sizes it expects, CA-ROOT.cv, sub-CA files in both header forms and signed tickets. Each
''' signed block is 6A | data | hash or key | BC raised to the private exponent.
''' </summary>
Public Module Testdaten

    ''' <summary>The CHR of sub-CA A, also the CAR that a ZSAM file is checked against.</summary>
    Public ReadOnly CarA As Byte() = {&H44, &H45, &H56, &H44, &H56, &H11, &H4, &H6}
    Public ReadOnly CarB As Byte() = {&H44, &H45, &H56, &H44, &H56, &H12, &H4, &H6}
    Public ReadOnly RootKey As RsaPrivateCrtKeyParameters = NeuerKey(248)
    Public ReadOnly SubKeyA As RsaPrivateCrtKeyParameters = NeuerKey(192)
    Public ReadOnly SubKeyB As RsaPrivateCrtKeyParameters = NeuerKey(192)
    Public ReadOnly TicketKey As RsaPrivateCrtKeyParameters = NeuerKey(128)
    Private ReadOnly Exponent As Byte() = {0, 1, 0, 1}

    Private Function NeuerKey(Bytes As Integer) As RsaPrivateCrtKeyParameters
        Dim gen As New RsaKeyPairGenerator
        gen.Init(New RsaKeyGenerationParameters(BigInteger.ValueOf(65537), New SecureRandom, Bytes * 8, 25))
        Return gen.GenerateKeyPair().Private
    End Function

    Public Function Modulus(Key As RsaKeyParameters) As Byte()
        Return Key.Modulus.ToByteArrayUnsigned()
    End Function

    ''' <summary>A block of that length with 6A in front and BC at the end.</summary>
    Private Function Block(Laenge As Integer) As Byte()
        Dim b(Laenge - 1) As Byte
        b(0) = &H6A
        b(Laenge - 1) = &HBC
        Return b
    End Function

    Private Function Signieren(Key As RsaPrivateCrtKeyParameters, Block() As Byte) As Byte()
        Dim s = New BigInteger(1, Block).ModPow(Key.Exponent, Key.Modulus).ToByteArrayUnsigned()
        Dim b(Block.Length - 1) As Byte
        s.CopyTo(b, b.Length - s.Length)
        Return b
    End Function

    ''' <summary>Each pair of date digits as one byte: 2035-12-31 gives 20 35 12 31.</summary>
    Private Function Bcd(d As Date) As Byte()
        Dim s = d.ToString("yyyyMMdd")
        Return Enumerable.Range(0, 4).Select(Function(i) Convert.ToByte(s.Substring(2 * i, 2), 16)).ToArray()
    End Function

    Public Function HexBytes(Hex As String) As Byte()
        Return Enumerable.Range(0, Hex.Length \ 2).Select(Function(i) Convert.ToByte(Hex.Substring(2 * i, 2), 16)).ToArray()
    End Function

    ''' <summary>Big-endian, Laenge bytes.</summary>
    Public Function Zahl(Wert As Long, Laenge As Integer) As Byte()
        Return Enumerable.Range(0, Laenge).Select(Function(i) CByte((Wert >> (8 * (Laenge - 1 - i))) And &HFF)).ToArray()
    End Function

    ''' <summary>7 bits year since 1990, 4 month, 5 day, 5 hour, 6 minute, 5 half seconds.</summary>
    Public Function Kompakt(d As Date) As Byte()
        Return Zahl(CLng(d.Year - 1990) << 25 Or d.Month << 21 Or d.Day << 16 Or d.Hour << 11 Or d.Minute << 5 Or d.Second \ 2, 4)
    End Function

    Public Sub SchreibeRoot(Ordner As String, Ablauf As Date)
        Dim b(302) As Byte
        HexBytes("7F218202265F4E820125").CopyTo(b, 0)
        Bcd(Ablauf).CopyTo(b, 38)
        Modulus(RootKey).CopyTo(b, 51)
        Exponent.CopyTo(b, 299)
        File.WriteAllBytes(Ordner & "CA-ROOT.cv", b)
    End Sub

    ''' <summary>Header 7F218201085F3781F8: the key block is signed by the root.</summary>
    Public Sub SchreibeSubCaSigniert(Ordner As String, Name As String, Chr() As Byte, Key As RsaKeyParameters)
        Dim iso = Block(248)
        Chr.CopyTo(iso, 14)
        Bcd(Date.Today.AddYears(5)).CopyTo(iso, 29)
        Array.Copy(Modulus(Key), 0, iso, 40, 187)
        Dim b(268) As Byte
        HexBytes("7F218201085F3781F8").CopyTo(b, 0)
        Signieren(RootKey, iso).CopyTo(b, 9)
        Array.Copy(Modulus(Key), 187, b, 260, 5)
        Exponent.CopyTo(b, 265)
        File.WriteAllBytes(Ordner & Name, b)
    End Sub

    ''' <summary>Header 7F218201ED5F4E81ED: the key stands plain in the file.</summary>
    Public Sub SchreibeSubCaPlain(Ordner As String, Name As String, Chr() As Byte, Key As RsaKeyParameters, Optional Ablauf As Date = Nothing)
        Dim b(245) As Byte
        HexBytes("7F218201ED5F4E81ED").CopyTo(b, 0)
        Chr.CopyTo(b, 22)
        Bcd(If(Ablauf = Nothing, Date.Today.AddYears(5), Ablauf)).CopyTo(b, 37)
        Modulus(Key).CopyTo(b, 50)
        Exponent.CopyTo(b, 242)
        File.WriteAllBytes(Ordner & Name, b)
    End Sub

    ''' <summary>
    ''' 7F 21, length and the 200-byte body that certifies the ticket key. The signed block holds the
    ''' SHA-1 of its data 1-170 followed by the unsigned last byte of the exponent.
    ''' </summary>
    Public Function Zertifikat(SubKey As RsaPrivateCrtKeyParameters, Optional Ablauf As Date = Nothing) As Byte()
        Dim iso = Block(192)
        Bcd(If(Ablauf = Nothing, Date.Today.AddYears(2), Ablauf)).CopyTo(iso, 29)
        Modulus(TicketKey).CopyTo(iso, 40)
        Array.Copy(Exponent, 0, iso, 168, 3)
        SHA1.Create().ComputeHash(iso.Skip(1).Take(170).Concat({Exponent(3)}).ToArray()).CopyTo(iso, 171)
        Dim b(203) As Byte
        HexBytes("7F2181C85F3781C0").CopyTo(b, 0)
        Signieren(SubKey, iso).CopyTo(b, 8)
        b(203) = Exponent(3)
        Return b
    End Function

    ''' <summary>
    ''' One ticket's part of a barcode: 9E 81 80, the signature over the first 106 bytes of Daten
    ''' with the SHA-1 of all of Daten, then 9A with the rest of Daten unsigned.
    ''' </summary>
    Public Function Signiert(Daten() As Byte) As Byte()
        Dim iso = Block(128)
        Array.Copy(Daten, 0, iso, 1, 106)
        SHA1.Create().ComputeHash(Daten).CopyTo(iso, 107)
        Dim rest = Daten.Skip(106).ToArray()
        Return New Byte() {&H9E, &H81, &H80}.Concat(Signieren(TicketKey, iso)).Concat(New Byte() {&H9A, CByte(rest.Length)}).Concat(rest).ToArray()
    End Function

    ''' <summary>The certificate and 42 08 with the CAR of the sub-CA that signed it.</summary>
    Public Function Anhang(SubKey As RsaPrivateCrtKeyParameters, Car() As Byte, Optional Ablauf As Date = Nothing) As Byte()
        Return Zertifikat(SubKey, Ablauf).Concat(New Byte() {&H42, &H8}).Concat(Car).ToArray()
    End Function

    Public Function Barcode(t As Ticket, Optional SubKey As RsaPrivateCrtKeyParameters = Nothing, Optional Car() As Byte = Nothing, Optional Ablauf As Date = Nothing) As Byte()
        Return Signiert(t.Daten()).Concat(Anhang(If(SubKey, SubKeyA), If(Car, CarA), Ablauf)).ToArray()
    End Function

    ''' <summary>An 0xEF container of several tickets that share one certificate.</summary>
    Public Function Container(Tickets As IEnumerable(Of Ticket)) As Byte()
        Dim b As New List(Of Byte)(New Byte() {&HEF, &H82, 0, 0, 0, 0, CByte(Tickets.Count)})
        For Each t In Tickets
            b.AddRange(Signiert(t.Daten()))
        Next
        b.AddRange(Anhang(SubKeyA, CarA))
        Return b.ToArray()
    End Function

    Public Function Latin1(b() As Byte) As String
        Return Text.Encoding.GetEncoding(28591).GetString(b)
    End Function
End Module

''' <summary>The signed data of one ticket, in the fixed layout or TLV-coded.</summary>
Public Class Ticket
    Public Instanz As Long = 4711
    Public Name As String = "Mustermann Max"
    Public Preis As Integer = 1250
    Public Tlv As Boolean = False
    ''' <summary>Data is padded with zeros to at least this length.</summary>
    Public Laenge As Integer = 0

    Public Shared ReadOnly GueltigAb As Date = #3/1/2026 6:00:00 AM#
    Public Shared ReadOnly GueltigBis As Date = #3/31/2026 11:59:58 PM#
    Public Shared ReadOnly Verkauft As Date = #2/27/2026 2:15:36 PM#

    Public Function Daten() As Byte()
        Dim d As New List(Of Byte)
        d.AddRange(Zahl(Instanz, 4))
        d.AddRange(Zahl(57, 2))            ' KVP
        d.AddRange(Zahl(1001, 2))          ' Produkt
        d.AddRange(Zahl(102, 2))           ' PV
        d.AddRange(Kompakt(GueltigAb))
        d.AddRange(Kompakt(GueltigBis))
        If Tlv Then
            Dim name = Text.Encoding.GetEncoding(28591).GetBytes(Me.Name)
            Dim teile As New List(Of Byte)
            teile.AddRange(New Byte() {&HDA, 17, &HDA, 1, 3, 2, 0, 0, 2, 1})
            teile.AddRange(Zahl(Preis, 3))
            teile.AddRange(Zahl(0, 2))
            teile.Add(1)
            teile.AddRange(Zahl(4242, 3))
            teile.AddRange(New Byte() {&HDB, CByte(5 + name.Length), 2, &H19, &H85, &H7, &H14})
            teile.AddRange(name)
            teile.AddRange(New Byte() {&HE0, 6, &H41, &H31, &H32, 0, 0, &H33})
            teile.AddRange(New Byte() {&HDC, 9, 1, 0, 57})
            teile.AddRange(Zahl(1000, 3))
            teile.AddRange(Zahl(2000, 3))
            teile.AddRange(New Byte() {&HDE, 2, 0, 0})
            d.Add(&H85)
            d.Add(CByte(teile.Count))
            d.AddRange(teile)
        Else
            d.AddRange(New Byte() {&H85, 64, 1, 1})
            d.AddRange(Text.Encoding.GetEncoding(28591).GetBytes(Name.PadRight(17)))
            d.Add(1)                           ' männlich
            d.AddRange(New Byte() {&H19, &H85, &H7, &H14})
            d.AddRange(New Byte() {&H2, &H1, 0, 0, &H3, &H2})
            For Each ort In {1000, 2000, 0, 0, 0}
                d.Add(2)
                d.AddRange(Zahl(ort, 3))
                d.AddRange(Zahl(57, 2))
            Next
            d.AddRange(Zahl(Preis, 2))
            d.AddRange(Zahl(1900, 2))
        End If
        d.AddRange(Zahl(57, 2))                ' Operator
        d.Add(3)                               ' Terminaltyp
        d.AddRange(Zahl(815, 2))
        d.AddRange(Zahl(57, 2))
        d.AddRange(Kompakt(Verkauft))
        d.Add(2)
        d.AddRange(Zahl(1000, 3))
        d.AddRange(Zahl(57, 2))
        d.AddRange(New Byte() {&H8A, 0})
        d.AddRange(Zahl(1, 4))
        d.Add(1)
        d.AddRange(Zahl(77, 4))                ' SAM-Sequenz
        d.AddRange(Zahl(123456, 3))            ' SAM-ID
        d.AddRange(Text.Encoding.ASCII.GetBytes("VDV"))
        d.AddRange(New Byte() {&H1, &H10})
        Do While d.Count < Laenge
            d.Add(0)
        Loop
        Return d.ToArray()
    End Function
End Class

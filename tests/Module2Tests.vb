Imports System.Collections.Specialized

''' <summary>The conversion rules in Module2 that decoding a ticket rests on.</summary>
Public Class Module2Tests

    <Fact>
    Public Sub SetBaseRechnetZwischenDezHexUndBin()
        ' setBase takes the value first, then the target base, then the source base, so 255 from
        ' dec to hex gives FF.
        Assert.Equal("FF", setBase("255", "hex", "dec"))
        Assert.Equal("110", setBase("6", "bin", "dec"))
        Assert.Equal("31", setBase("1F", "dec", "hex"))
        ' FFFFFFFF gives 4294967295, which lies beyond the range of Int32.
        Assert.Equal("4294967295", setBase("FFFFFFFF", "dec", "hex"))
        Assert.Equal("5", setBase("101", "dec", "bin"))
        Assert.Equal("5", setBase("101", "hex", "bin"))
        ' Bin output is padded only in this case: 6 gives 110, but hex 0A gives eight digits, four
        ' for each hex digit.
        Assert.Equal("00001010", setBase("0A", "bin", "hex"))
        ' Zero and an unknown base such as oct both give an empty string rather than an error.
        Assert.Equal("", setBase("0", "hex", "dec"))
        Assert.Equal("", setBase("12", "oct", "dec"))
    End Sub

    <Fact>
    Public Sub KompaktesDatumHinUndZurueck()
        Assert.Equal("446F53CA", Datum2Compact(#3/15/2024 10:30:20 AM#))
        Assert.Equal(#3/15/2024 10:30:20 AM#, Compact2Datum("446F53CA"))
        ' Seconds from 32 on still fit, in 2-second steps; odd ones are rounded down.
        Dim packed = Datum2Compact(#12/31/2026 11:59:59 PM#)
        Assert.Equal(8, packed.Length)
        Assert.Equal(#12/31/2026 11:59:58 PM#, Compact2Datum(packed))
        ' Midnight at the start of 2000 survives the round trip exactly.
        Assert.Equal(#1/1/2000#, Compact2Datum(Datum2Compact(#1/1/2000#)))
    End Sub

    <Fact>
    Public Sub Zahl2HexFuelltAufGanzeBytes()
        Assert.Equal("00FF", Zahl2Hex(255, 2))
        ' The byte count is only a minimum. 4096 needs two bytes and gets them, while 4095 with
        ' one byte is padded to whole bytes as 0FFF.
        Assert.Equal("1000", Zahl2Hex(4096, 1))
        Assert.Equal("0FFF", Zahl2Hex(4095, 1))
    End Sub

    <Fact>
    Public Sub String2HexUndFillHex()
        ' Each character becomes its code as two hex digits, Chr(0) included.
        Assert.Equal("41429E00", String2Hex("AB" & Chr(&H9E) & Chr(0)))
        Assert.Equal("0F", FillHex("F"))
        Assert.Equal("1F", FillHex("1F"))
    End Sub

    <Fact>
    Public Sub ZonenlisteNachTypDefinition()
        Dim zonen = Function(Daten As Byte()) TAG_DC_Verarbeiten(Latin1(Daten), New StringDictionary)("Raumnummer")
        ' After DC comes the length byte, which counts the type byte, the org bytes 0 57 and the
        ' zone bytes (9 = 1 + 2 + 6). With type 1 the zones read as 3-byte numbers: 00 03 E8 =
        ' 1000.
        Assert.Equal("1000,2000", zonen({&HDC, 9, &H1, 0, 57, 0, &H3, &HE8, 0, &H7, &HD0}))
        ' With type 4 the same six bytes read as three 2-byte numbers: 03 E8, 07 D0, 00 03.
        Assert.Equal("1000,2000,3", zonen({&HDC, 9, &H4, 0, 57, &H3, &HE8, &H7, &HD0, 0, 3}))
        Assert.Equal("65536", zonen({&HDC, 6, &H2, 0, 57, 1, 0, 0}))
        ' A length of 3 leaves no zone bytes, and the list is 0.
        Assert.Equal("0", zonen({&HDC, 3, &H1, 0, 57}))
        Assert.Equal("0", zonen({&HDC, 3, &H2, 0, 57}))
    End Sub
End Class

''' <summary>
''' The MetaStock file facts that the jobs rest on: MBF numbers, dates, XMASTER and the symbol list.
''' </summary>
Public Class FormatTests

    <Fact>
    Public Sub MBFNumbersMatchTheFormatAndRoundTrip()
        Dim Bytes(3) As Byte
        ' The exponent sits in the fourth byte: 1 writes &H81 there with an all-zero mantissa, and
        ' -0.75 puts the sign bit and the mantissa's top bit together as &HC0 in the third byte
        ' under exponent &H80.
        writeMBF(1, Bytes, 0)
        Assert.Equal(New Byte() {0, 0, 0, &H81}, Bytes)
        writeMBF(-0.75, Bytes, 0)
        Assert.Equal(New Byte() {0, 0, &HC0, &H80}, Bytes)
        Assert.Equal(-0.75!, readMBF(Bytes, 0))
        writeMBF(0, Bytes, 0)
        Assert.Equal(New Byte() {0, 0, 0, 0}, Bytes)
        ' A zero exponent byte reads as zero, whatever the other three bytes hold.
        Assert.Equal(0!, readMBF(New Byte() {9, 9, 9, 0}, 0))
        For Each Value As Single In {123.45!, 4200000, 0.01!, -1510.5!}
            writeMBF(Value, Bytes, 0)
            Assert.Equal(Value, readMBF(Bytes, 0))
        Next
    End Sub

    <Fact>
    Public Sub DatesAreYearsSince1900InMASTERAndYyyymmddInXMASTER()
        Dim Bytes(3) As Byte
        ' MASTER dates store years since 1900 then month and day, so 5 Jan 2024 is 124 * 10000 +
        ' 0105 = 1240105.
        writeMBFDate(#1/5/2024#, Bytes, 0)
        Assert.Equal(1240105!, readMBF(Bytes, 0))
        writeMBFDate(#12/31/1999#, Bytes, 0)
        Assert.Equal(991231!, readMBF(Bytes, 0))
        Assert.Equal(#12/31/1999#, readMBFDate(Bytes, 0))
        Assert.Equal(Nothing, readMBFDate(New Byte(3) {}, 0))

        ' XMASTER dates are a four-byte integer in yyyymmdd form rather than an MBF number.
        Assert.Equal(#1/5/2024#, readDateCVSLng(BitConverter.GetBytes(20240105), 0))
        Assert.Equal(Nothing, readDateCVSLng(New Byte(3) {}, 0))
        ' A weekend goes back to Friday.
        Assert.InRange((Today - LastTradingDate()).Days, 0, 2)
        Assert.NotEqual(DayOfWeek.Saturday, LastTradingDate().DayOfWeek)
        Assert.NotEqual(DayOfWeek.Sunday, LastTradingDate().DayOfWeek)
    End Sub

    <Fact>
    Public Sub XMASTERSecuritiesFollowMASTERsAndCanBeDeleted()
        Dim Folder As String = NewFolder()
        ' The MASTER security takes index 0, so the XMASTER one must come after it as index 1.
        Call New Portfolio(Folder, False).NewSecurity("IBM", "IBM", Today)
        ' XMASTER: a 150-byte header with the count at 10, then a record with the symbol at 1,
        ' file number at 65 and first and last dates at 104 and 108.
        Dim XMaster(299) As Byte
        ' The record starts at byte 150, so symbol 1, file number 65 and dates 104 and 108 land at
        ' 151, 215, 254 and 258.
        writeShort(1, XMaster, 10)
        ' The symbol is read only up to the Chr(0), so "JUNK" must not reach the read symbol.
        writeString("XSYM" & Chr(0) & "JUNK", 14, XMaster, 151)
        writeShort(300, XMaster, 215)
        BitConverter.GetBytes(20240102).CopyTo(XMaster, 254)
        BitConverter.GetBytes(20240105).CopyTo(XMaster, 258)
        File.WriteAllBytes(Folder & "XMASTER", XMaster)
        Dim Data(55) As Byte
        ' The data file's record count at byte 2 counts the 28-byte header record, so 2 means one
        ' quote, whose date is at 28 and close at 28 + 16 = 44.
        writeShort(2, Data, 2)
        writeMBFDate(#1/5/2024#, Data, 28)
        writeMBF(42, Data, 44)
        File.WriteAllBytes(Folder & "F300.MWD", Data)

        Dim Group As New Portfolio(Folder)
        Assert.Equal(2, Group.SecurityCount)
        Dim XSecurity As Metafile = Group.Security(1)
        Assert.Equal("XSYM", XSecurity.Symbol)
        Assert.Equal(#1/5/2024#, XSecurity.LDate)
        XSecurity.LoadQuotes()
        Assert.Equal(42!, XSecurity.GetQuote(0).QClose)

        Group.Delete("XSYM")
        Assert.False(File.Exists(Folder & "F300.MWD"))
        Assert.Equal(0, readShort(File.ReadAllBytes(Folder & "XMASTER"), 10))
        Assert.Equal(1, New Portfolio(Folder).SecurityCount)
    End Sub

    <Fact>
    Public Sub SymbolListReadsEveryBlockButTheLastAndItsExchanges()
        Dim Folder As String = NewFolder()
        ' Each block is 128 bytes, with the name at 12, the symbol at 58 and the exchange at 73
        ' ending in Chr(0).
        Dim Data(4 * 128 - 1) As Byte
        Dim Rows(,) As String = {{"IBM CORP", "IBM", "NYSE"}, {"APPLE INC", "AA" & Chr(2) & "PL", "NASDAQ"}, {"GE CO", "GE", "NYSE"}, {"LAST", "LAST", "LSE"}}
        For i As Integer = 0 To 3
            writeString(Rows(i, 0), 17, Data, i * 128 + 12)
            writeString(Rows(i, 1), 9, Data, i * 128 + 58)
            writeString(Rows(i, 2) & Chr(0), Rows(i, 2).Length + 1, Data, i * 128 + 73)
        Next
        File.WriteAllBytes(Folder & "SymbolDatabase90.dta", Data)

        Dim List As New SymbolList(Folder)
        ' The fourth block is not read, so "LAST" and "LSE" appear in neither list, and the Chr(2)
        ' inside the second symbol is dropped to give "AAPL".
        Assert.Equal(3, List.GetSymbolList.Length)
        Assert.Equal("APPLE INC", List.GetSymbolList(1).issueName)
        Assert.Equal("AAPL", List.GetSymbolList(1).symbol)
        Assert.Equal({"NYSE", "NASDAQ"}, List.SExchangeList)
        Assert.Throws(Of Exception)(Function() New SymbolList(NewFolder()))
    End Sub
End Class

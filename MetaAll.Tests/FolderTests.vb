Imports Meta_All

''' <summary>
''' The folder jobs of the main window, through the library as MainForm calls it.
''' </summary>
Public Class FolderTests

    ''' <summary>
    ''' Writes a data file F1.DAT holding the given quotes, as the library writes one, and points
    ''' the folder's first security at it.
    ''' </summary>
    Private Shared Function FolderWithQuotes(ByVal ParamArray Quotes() As Quote) As String
        Dim Folder As String = NewFolder()
        ' With Existing False, the constructor writes a MASTER holding only its 53-byte header, so
        ' the folder starts with no securities.
        Dim Group As New Portfolio(Folder, False)
        ' MASTER is empty, so the lowest free file number is 1, and the empty F1.DAT it writes is
        ' replaced below.
        Group.NewSecurity("IBM", "INTL BUSINESS MACHINES", #1/2/2024#)
        ' There is one 28-byte header record plus one per quote, so two quotes give 84 bytes.
        Dim Data((Quotes.Length + 1) * 28 - 1) As Byte
        ' LoadQuotes reads records 1 up to this value minus 1, so the header holds the quote count
        ' plus one.
        writeShort(Quotes.Length + 1, Data, 2)
        For i As Integer = 0 To Quotes.Length - 1
            writeMBFDate(Quotes(i).QDate, Data, (i + 1) * 28)
            For f As Integer = 1 To 6
                ' The leading 0 only fills index 0, so field f lands at f * 4: open at 4, then
                ' high, low, close, volume at 20 and interest at 24, the order Save writes.
                writeMBF({0, Quotes(i).QOpen, Quotes(i).QHigh, Quotes(i).QLow, Quotes(i).QClose, Quotes(i).QVolume, Quotes(i).QInterest}(f), Data, (i + 1) * 28 + f * 4)
            Next
        Next
        File.WriteAllBytes(Folder & "F1.DAT", Data)
        Return Folder
    End Function

    <Fact>
    Public Sub CreatedFolderTakesNewSecuritiesInOrderAndReadsBack()
        Dim Folder As String = NewFolder()
        Dim Created As New Portfolio(Folder, False, True)
        Assert.Equal(0, Created.SecurityCount)
        ' The folder has no records yet, so MASTER is the 53-byte header alone.
        Assert.Equal(53, New FileInfo(Folder & "MASTER").Length)

        Created.NewSecurity("MSFT", "MICROSOFT CORP", #3/1/2024#)
        Created.NewSecurity("AAPL", "APPLE INC", #3/1/2024#)
        ' F1 is taken by MSFT, so AAPL gets the next free number.
        Assert.True(File.Exists(Folder & "F2.DAT"))

        Dim Added As New Portfolio(Folder)
        Assert.Equal(Folder, Added.Path)
        Assert.Equal({"MSFT", "AAPL"}, {Added.Security(0).Symbol, Added.Security(1).Symbol})
        ' The symbol lookup returns the same Metafile object that is held at index 1.
        Assert.Same(Added.Security(1), Added.Security("AAPL"))
        Assert.Null(Added.Security("IBM"))
        ' No quotes before the first update: red in the tree.
        Assert.Equal(Nothing, Added.Security(0).LDate)
        ' An empty LDate is earlier than any last trading date.
        Assert.False(Added.Security(0).IsUpToDate)
        Added.Security(0).LoadQuotes()
        ' The new data file's header count is 1, so the loop from 1 to 0 reads no records.
        Assert.Equal(0, Added.Security(0).CountQuotes)
    End Sub

    <Fact>
    Public Sub SymbolAlreadyInFolderIsRefused()
        Dim Folder As String = NewFolder()
        Dim Group As New Portfolio(Folder, False)
        Group.NewSecurity("MSFT", "MICROSOFT CORP", Today)

        ' The duplicate check runs before MASTER is read, so the file is left unchanged.
        Dim Refused As Exception = Assert.ThrowsAny(Of Exception)(Sub() Group.NewSecurity("MSFT", "AGAIN", Today))
        Assert.Contains("Symbol already in database", Refused.ToString())
        Assert.Equal(1, New Portfolio(Folder).SecurityCount)
    End Sub

    <Fact>
    Public Sub DeleteTakesTheRecordOutAndFreesItsFileNumber()
        Dim Folder As String = NewFolder()
        Dim Group As New Portfolio(Folder, False)
        For Each Symbol As String In {"A", "B", "C"}
            Group.NewSecurity(Symbol, Symbol, Today)
        Next

        ' C's record moves up into B's place, and the MASTER count drops from 3 to 2.
        Group.Delete("B")
        Assert.False(File.Exists(Folder & "F2.DAT"))
        Dim Reopened As New Portfolio(Folder)
        Assert.Equal({"A", "C"}, {Reopened.Security(0).Symbol, Reopened.Security(1).Symbol})
        Assert.Equal(2, Reopened.SecurityCount)

        ' After B is deleted, 2 is the lowest unused file number, and D's record is added after
        ' C's.
        Reopened.NewSecurity("D", "D", Today)
        Assert.True(File.Exists(Folder & "F2.DAT"))
        Assert.Equal("D", New Portfolio(Folder).Security(2).Symbol)
    End Sub

    <Fact>
    Public Sub QuotesLoadOldestFirstWithTheirSevenFields()
        ' Interest is 7 and volume is 15000, following the constructor's order.
        Dim Folder As String = FolderWithQuotes(New Quote(#1/2/2024#, 10.5, 12, 10, 11.25, 7, 15000), _
         New Quote(#1/3/2024#, 11.25, 13, 11, 12.5, 8, 16000))
        Dim Security As Metafile = New Portfolio(Folder).Security("IBM")

        Security.LoadQuotes()
        Assert.True(Security.QuotesAreLoaded)
        Assert.Equal(2, Security.CountQuotes)
        Dim First As Quote = Security.GetQuote(0)
        Assert.Equal({#1/2/2024#, #1/3/2024#}, {First.QDate, Security.GetQuote(1).QDate})
        ' The expected values list interest before volume, as the properties are declared.
        Assert.Equal({10.5!, 12, 10, 11.25!, 7, 15000}, {First.QOpen, First.QHigh, First.QLow, First.QClose, First.QInterest, First.QVolume})
        Security.UnloadQuotes()
        Assert.False(Security.QuotesAreLoaded)
        Assert.Equal(0, Security.CountQuotes)
    End Sub

    <Fact>
    Public Sub PathsFileKeepsEachFolderWithItsSourceUntilRemoved()
        ' As WritePaths, TreeViewLoad and RemovePath use paths.txt and the portfolio group.
        Dim PathsFile As String = NewFolder() & "paths.txt"
        Dim Second As String = NewFolder()
        ' A folder inside Second whose path also ends with Second's: each name matches only its
        ' own entry.
        Dim First As String = Second & Second.Substring(1)
        Directory.CreateDirectory(First)
        Dim Third As String = NewFolder()
        Dim Group As New PortfolioGroup
        Dim Paths As New NormalCSV(PathsFile)
        Paths.Write(First, "Yahoo EOD=True")
        Paths.Write(Second, "BSE EOD=False")
        Paths.Write(Third, "Yahoo EOD=False")
        Paths.Save()
        Group.add(New Portfolio(First, False))
        Group.add(New Portfolio(Second, False))
        Group.add(New Portfolio(Third, False))

        Dim Entries() As String = New NormalCSV(PathsFile).ReadAll()
        ' Each entry holds the path, the source and the flag, joined by "=".
        Assert.Equal({First, "Yahoo EOD", "True"}, Split(Entries(0), "="))
        Assert.Equal({Second, "BSE EOD", "False"}, Split(Entries(1), "="))
        Assert.Equal("BSE EOD=False", New NormalCSV(PathsFile).Read(Second))

        Paths = New NormalCSV(PathsFile)
        Paths.Delete(Group.Portfolio(1).Path)
        Paths.Save()
        ' Removing empties the slot, so Count stays at 3 and the third portfolio keeps index 2.
        Group.Remove(1)
        Entries = New NormalCSV(PathsFile).ReadAll()
        ' The read also yields an empty last entry after the final line.
        Assert.Equal({First & "=Yahoo EOD=True", Third & "=Yahoo EOD=False", ""}, Entries)
        ' The later path keeps its index, as its node's tag names it.
        Assert.Equal(Third, Group.Portfolio(2).Path)
        Assert.Equal(3, Group.Count)
    End Sub
End Class

Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

' Mono's loader has been seen to crash when several test classes start at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Where the tests keep their MetaStock folders, and the quote-service stand-in that they update
''' from.
''' </summary>
Public Module Folders
    ''' <summary>
    ''' A new empty folder, ending in a separator as the program's paths do.
    ''' </summary>
    Public Function NewFolder() As String
        NewFolder = Path.Combine(Path.GetTempPath(), "metaall-" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(NewFolder)
    End Function
End Module

''' <summary>
''' Starts the stand-in once for the run, on a free port of 127.0.0.1, serving the symbol files that
''' the tests write to Data. YahooEODQuote reaches it through http_proxy, as the program does.
''' </summary>
Public Class QuoteServiceFixture
    Public ReadOnly Data As String = NewFolder()

    Public Sub New()
        Dim Probe As New TcpListener(IPAddress.Loopback, 0)
        Probe.Start()
        Dim Port As Integer = CType(Probe.LocalEndpoint, IPEndPoint).Port
        Probe.Stop()
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & Port)
        Dim Runner As New Thread(Sub() QuoteService.Server.Serve(Port, Data))
        Runner.IsBackground = True
        Runner.Start()
        ' Waits until the stand-in answers: 404 for a symbol it holds nothing for.
        Do
            Try
                WebRequest.Create("http://quotes/table.csv?s=NONE").GetResponse()
            Catch ex As WebException When ex.Response Is Nothing
                Thread.Sleep(50)
                Continue Do
            Catch ex As WebException
            End Try
            Exit Do
        Loop
    End Sub

    ''' <summary>
    ''' Writes the symbol's last Count trading days, up to the last trading day, and returns them
    ''' oldest first. Day i closes at 10 + i.
    ''' </summary>
    Public Function WriteDays(ByVal Symbol As String, ByVal Count As Integer) As List(Of Date)
        Dim Days As New List(Of Date)
        Dim Day As Date = LastTradingDate()
        Dim Lines As New List(Of String) From {"Date,Open,High,Low,Close,Volume,Adj Close"}
        Do While Days.Count < Count
            If Day.DayOfWeek <> DayOfWeek.Saturday And Day.DayOfWeek <> DayOfWeek.Sunday Then Days.Insert(0, Day)
            Day = Day.AddDays(-1)
        Loop
        For i As Integer = 0 To Count - 1
            Lines.Add(Days(i).ToString("yyyy-MM-dd") & "," & (9.5 + i) & "," & (11 + i) & "," & (9 + i) & "," & (10 + i) & "," & (1000 * (i + 1)) & "," & (5 + i))
        Next
        File.WriteAllLines(Data & Symbol & ".csv", Lines)
        Return Days
    End Function
End Class

<CollectionDefinition("Quote service")>
Public Class QuoteServiceCollection
    Implements ICollectionFixture(Of QuoteServiceFixture)
End Class

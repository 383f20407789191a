' Stand-in for the end-of-day quote service that MFLib's YahooEODQuote calls, which can't be
' reached from here. It answers the two requests that YahooEODQuote makes, through http_proxy,
' from one CSV file per symbol (table.csv's columns) in the data folder.
Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

Public Module Server

    Sub Main()
        Serve(CInt(ConfigurationManager.AppSettings("Port")), _
         Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ConfigurationManager.AppSettings("DataFolder")))
    End Sub

    ''' <summary>
    ''' Answers requests on 127.0.0.1:Port, one at a time, until the process ends.
    ''' </summary>
    Public Sub Serve(ByVal Port As Integer, ByVal Folder As String)
        Dim Listener As New TcpListener(IPAddress.Loopback, Port)

        Listener.Start()
        Console.WriteLine("Quote service stand-in on 127.0.0.1:" & Port & ", data in " & Folder)
        Do
            Using Client As TcpClient = Listener.AcceptTcpClient()
                Answer(Client.GetStream(), Folder)
            End Using
        Loop
    End Sub

    Private Sub Answer(ByVal Stream As NetworkStream, ByVal Folder As String)
        Dim Reader As New StreamReader(Stream)
        ' A proxy request names the whole URL: GET http://host/table.csv?s=IBM&... HTTP/1.1
        Dim Url As New Uri(New Uri("http://localhost/"), Reader.ReadLine().Split(" "c)(1))
        Dim Args As New Dictionary(Of String, String)
        Dim Status As String = "200 OK"
        Dim Body As String = ""
        Dim Days As List(Of String())
        Dim Newest() As String

        Do Until String.IsNullOrEmpty(Reader.ReadLine())
        Loop
        For Each Pair As String In Url.Query.TrimStart("?"c).Split("&"c)
            Args(Pair.Split("="c)(0)) = Uri.UnescapeDataString(Pair.Substring(Pair.IndexOf("=") + 1))
        Next
        Days = ReadDays(Path.Combine(Folder, Args("s") & ".csv"))

        If Url.AbsolutePath = "/table.csv" And Days Is Nothing Then
            Status = "404 Not Found"
        ElseIf Url.AbsolutePath = "/table.csv" Then
            ' Months are zero-based: a/b/c is the first day, d/e/f the last.
            Dim First As New Date(CInt(Args("c")), CInt(Args("a")) + 1, CInt(Args("b")))
            Dim Last As New Date(CInt(Args("f")), CInt(Args("d")) + 1, CInt(Args("e")))
            Body = "Date,Open,High,Low,Close,Volume,Adj Close" & vbLf
            For i As Integer = Days.Count - 1 To 0 Step -1
                If DayOf(Days(i)) >= First And DayOf(Days(i)) <= Last Then Body &= Join(Days(i), ",") & vbLf
            Next
        ElseIf Url.AbsolutePath = "/d/quotes.csv" And Days Is Nothing Then
            Body = """" & Args("s") & """,N/A,""N/A"",""N/A"",N/A,N/A,N/A,N/A,N/A" & vbLf
        ElseIf Url.AbsolutePath = "/d/quotes.csv" Then
            ' The newest day: "SYM",close,"m/d/yyyy","4:00pm",change,open,high,low,volume
            Newest = Days(Days.Count - 1)
            Dim Change As Double = Val(Newest(4)) - Val(Days(Math.Max(Days.Count - 2, 0))(4))
            Body = """" & Args("s") & """," & Newest(4) & ",""" & DayOf(Newest).ToString("M/d/yyyy", CultureInfo.InvariantCulture) & _
             """,""4:00pm""," & Math.Round(Change, 2).ToString(CultureInfo.InvariantCulture) & "," & Newest(1) & "," & Newest(2) & "," & Newest(3) & "," & Newest(5) & vbLf
        Else
            Status = "404 Not Found"
        End If

        Dim Bytes() As Byte = Text.Encoding.ASCII.GetBytes("HTTP/1.1 " & Status & vbCrLf & "Content-Type: text/csv" & vbCrLf & _
         "Content-Length: " & Body.Length & vbCrLf & "Connection: close" & vbCrLf & "Proxy-Connection: close" & vbCrLf & vbCrLf & Body)
        Stream.Write(Bytes, 0, Bytes.Length)
    End Sub

    ''' <summary>
    ''' The days of a symbol's file, oldest first, each as its columns; Nothing when there is no
    ''' file.
    ''' </summary>
    Private Function ReadDays(ByVal FileName As String) As List(Of String())
        If Not File.Exists(FileName) Then Return Nothing
        Return File.ReadAllLines(FileName).Skip(1).Where(Function(Line) Line.Trim() <> "") _
         .Select(Function(Line) Line.Split(","c)).OrderBy(AddressOf DayOf).ToList()
    End Function

    Private Function DayOf(ByVal Columns() As String) As Date
        Return Date.ParseExact(Columns(0), "yyyy-MM-dd", CultureInfo.InvariantCulture)
    End Function
End Module

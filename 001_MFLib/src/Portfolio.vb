Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Threading

''' <summary>
''' One MetaStock folder: the securities of its MASTER, then those of its XMASTER, in the files'
''' order, and their update on several threads.
''' </summary>
Public Class Portfolio
    Private mPath As String
    Private Adjusted As Boolean
    Private Securities As New List(Of Metafile)
    Private Workers() As SecurityUpdateThread
    Private StopRequested As Boolean

    ''' <summary>
    ''' How many securities Update fetches at a time.
    ''' </summary>
    Public Property ThreadCount As Integer = 1
    Public Property Use20Min As Boolean

    ''' <summary>
    ''' Path must end with a separator. Existing is False for a folder without MASTER: an empty
    ''' MASTER is written there.
    ''' </summary>
    Public Sub New(ByVal Path As String, Optional ByVal Existing As Boolean = True, Optional ByVal Adjusted As Boolean = False)
        Dim data() As Byte
        Dim i As Integer

        mPath = Path
        Me.Adjusted = Adjusted
        If Not Existing Then File.WriteAllBytes(Path & "MASTER", New Byte(52) {})
        data = ReadFile(Path & "MASTER")
        For i = 1 To readShort(data, 0)
            Securities.Add(New Metafile(Path, "MASTER", "F" & data(i * 53) & ".DAT", data(i * 53), _
             readString(data, i * 53 + 36, 14), readMBFDate(data, i * 53 + 25), readMBFDate(data, i * 53 + 29)))
        Next
        If File.Exists(Path & "XMASTER") Then
            Dim xDescriptor As New XMasterFileDescriptor
            Dim xRecord As New XMasterFileRecord
            data = ReadFile(Path & "XMASTER")
            For i = 0 To readShort(data, xDescriptor.NUM_FILES_0) - 1
                xRecord.Initialize(data, i)
                Securities.Add(New Metafile(Path, "XMASTER", xRecord.getFileName(), xRecord.fileNum, xRecord.symbol, _
                 xRecord.firstDate, xRecord.lastDate))
            Next
        End If
    End Sub

    Public ReadOnly Property Path() As String
        Get
            Path = mPath
        End Get
    End Property

    Public ReadOnly Property SecurityCount() As Integer
        Get
            SecurityCount = Securities.Count
        End Get
    End Property

    Public ReadOnly Property Security(ByVal Index As Integer) As Metafile
        Get
            Security = Securities(Index)
        End Get
    End Property

    ''' <summary>
    ''' Nothing when the folder holds no such symbol.
    ''' </summary>
    Public ReadOnly Property Security(ByVal Symbol As String) As Metafile
        Get
            For Each Sec As Metafile In Securities
                If Sec.Symbol = Symbol Then Return Sec
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Adds a record to MASTER, under the lowest of F1 to F255 that no record uses, with an empty
    ''' data file. Its quotes start at StartDate on its first update.
    ''' </summary>
    Public Sub NewSecurity(ByVal Symbol As String, ByVal Name As String, ByVal StartDate As Date)
        Dim master() As Byte
        Dim data(27) As Byte
        Dim used As New List(Of Byte)
        Dim count, fileNum, offset, i As Integer

        If Not Security(Symbol) Is Nothing Then
            Throw New Exception("Symbol already in database: " & Symbol)
        End If
        SyncLock Metafile.MasterLock
            master = ReadFile(mPath & "MASTER")
            count = readShort(master, 0)
            For i = 1 To count
                used.Add(master(i * 53))
            Next
            fileNum = 1
            Do While used.Contains(fileNum)
                fileNum += 1
            Loop
            If fileNum > 255 Then
                Throw New Exception("MASTER is full: " & mPath)
            End If

            ReDim Preserve master((count + 2) * 53 - 1)
            offset = (count + 1) * 53
            Array.Clear(master, offset, 53)
            master(offset) = fileNum
            writeShort(101, master, offset + 1)
            master(offset + 3) = 28
            master(offset + 4) = 7
            writeString(Name, 16, master, offset + 7)
            master(offset + 24) = Asc("Y")
            writeMBFDate(StartDate, master, offset + 25)
            master(offset + 33) = Asc("D")
            writeString(Symbol, 14, master, offset + 36)
            master(offset + 51) = Asc(" ")
            writeShort(count + 1, master, 0)
            If fileNum > readShort(master, 2) Then writeShort(fileNum, master, 2)
            File.WriteAllBytes(mPath & "MASTER", master)
        End SyncLock
        ' An empty data file holds only its header record.
        writeShort(1, data, 2)
        File.WriteAllBytes(mPath & "F" & fileNum & ".DAT", data)
        Securities.Add(New Metafile(mPath, "MASTER", "F" & fileNum & ".DAT", fileNum, Symbol, StartDate, Nothing))
    End Sub

    ''' <summary>
    ''' Takes the security's record out of its master file, the later records moving up one place,
    ''' and deletes its data file.
    ''' </summary>
    Public Sub Delete(ByVal Symbol As String)
        Dim Sec As Metafile = Security(Symbol)
        Dim xDescriptor As New XMasterFileDescriptor
        Dim master As List(Of Byte)
        Dim data() As Byte
        Dim countAt As Integer = 0
        Dim length As Integer = 53

        If Sec.MasterName = "XMASTER" Then
            countAt = xDescriptor.NUM_FILES_0
            length = xDescriptor.MASTER_RECORD_LENGTH
        End If
        SyncLock Metafile.MasterLock
            master = New List(Of Byte)(ReadFile(mPath & Sec.MasterName))
            master.RemoveRange(Sec.RecordOffset(master.ToArray()), length)
            data = master.ToArray()
            writeShort(readShort(data, countAt) - 1, data, countAt)
            File.WriteAllBytes(mPath & Sec.MasterName, data)
        End SyncLock
        File.Delete(mPath & Sec.DataFileName)
        Securities.Remove(Sec)
    End Sub

    ''' <summary>
    ''' Returns at once. Every security is updated from Service through its own
    ''' SecurityUpdateThread, at most ThreadCount of them at a time, until StopUpdate.
    ''' </summary>
    Public Sub Update(ByVal Service As DataProviders.Service)
        Dim i As Integer

        StopRequested = False
        ReDim Workers(Securities.Count - 1)
        For i = 0 To Securities.Count - 1
            Workers(i) = New SecurityUpdateThread(Securities(i), Service, Adjusted, Use20Min)
        Next
        Dim Starter As New Thread(AddressOf StartWorkers)
        Starter.Start()
    End Sub

    Private Sub StartWorkers()
        Dim started As Integer = 0

        ' A started worker counts as running until it reports finished.
        Do While started < Workers.Length AndAlso Not StopRequested
            If started - CountFinished() < ThreadCount Then
                Workers(started).Thread.Start()
                started += 1
            Else
                Thread.Sleep(10)
            End If
        Loop
    End Sub

    ''' <summary>
    ''' No more securities are started; those running finish.
    ''' </summary>
    Public Sub StopUpdate()
        StopRequested = True
    End Sub

    Private Function CountFinished() As Integer
        For Each Worker As SecurityUpdateThread In Workers
            If Worker.UpdateState = 0 Then CountFinished += 1
        Next
    End Function

    ''' <summary>
    ''' The share of securities finished, 0 to 1; 1 also when there are none.
    ''' </summary>
    Public ReadOnly Property UpdatePercentage() As Double
        Get
            If Workers Is Nothing OrElse Workers.Length = 0 Then Return 1
            Return CountFinished() / Workers.Length
        End Get
    End Property

    Public ReadOnly Property QuotesUpdated() As Integer
        Get
            If Workers Is Nothing Then Return 0
            For Each Worker As SecurityUpdateThread In Workers
                If Worker.UpdateCount > 0 Then QuotesUpdated += Worker.UpdateCount
            Next
        End Get
    End Property

    ''' <summary>
    ''' The symbols of the securities being updated now.
    ''' </summary>
    Public ReadOnly Property UpdatingSecurities() As String()
        Get
            Dim symbols As New List(Of String)
            Dim i As Integer
            If Workers Is Nothing Then Return Nothing
            For i = 0 To Workers.Length - 1
                If Workers(i).UpdateState = 1 Then symbols.Add(Securities(i).Symbol)
            Next
            Return symbols.ToArray()
        End Get
    End Property
End Class

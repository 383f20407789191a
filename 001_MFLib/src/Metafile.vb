Option Strict Off
Option Explicit On
Imports System.IO

''' <summary>
''' One security of a MetaStock folder: its record in MASTER or XMASTER and the quotes of its data
''' file. The quotes are read only by LoadQuotes, and Update adds to them.
''' </summary>
Public Class Metafile
    ''' <summary>
    ''' Held while a master file is read and written back, as several threads save at once.
    ''' </summary>
    Friend Shared MasterLock As New Object

    Private Const QUOTE_LENGTH As Integer = 28

    Private Folder As String
    Friend MasterName As String
    Friend DataFileName As String
    Private FileNum As Integer
    Private mSymbol As String
    ' A new security keeps its start date as first date until its first quote.
    Private FirstDate As Date
    Private LastDate As Date
    Private Quotes As New List(Of Quote)
    Private Loaded As Boolean = False
    Private UpdateCount As Integer = 0

    Friend Sub New(ByVal Folder As String, ByVal MasterName As String, ByVal DataFileName As String, _
     ByVal FileNum As Integer, ByVal Symbol As String, ByVal FirstDate As Date, ByVal LastDate As Date)
        Me.Folder = Folder
        Me.MasterName = MasterName
        Me.DataFileName = DataFileName
        Me.FileNum = FileNum
        mSymbol = Symbol
        Me.FirstDate = FirstDate
        Me.LastDate = LastDate
    End Sub

    Public ReadOnly Property Symbol() As String
        Get
            Symbol = mSymbol
        End Get
    End Property

    ''' <summary>
    ''' The date of the last quote; empty before the first update.
    ''' </summary>
    Public ReadOnly Property LDate() As Date
        Get
            LDate = LastDate
        End Get
    End Property

    Public ReadOnly Property IsUpToDate() As Boolean
        Get
            IsUpToDate = LastDate >= LastTradingDate()
        End Get
    End Property

    Public ReadOnly Property QuotesAreLoaded() As Boolean
        Get
            QuotesAreLoaded = Loaded
        End Get
    End Property

    Public ReadOnly Property LastUpdateQuoteCount() As Integer
        Get
            LastUpdateQuoteCount = UpdateCount
        End Get
    End Property

    Public Function CountQuotes() As Integer
        CountQuotes = Quotes.Count
    End Function

    Public Function GetQuote(ByVal Index As Integer) As Quote
        GetQuote = Quotes(Index)
    End Function

    Public Sub LoadQuotes()
        Dim data() As Byte = ReadFile(Folder & DataFileName)
        Dim i, offset As Integer

        Quotes.Clear()
        ' Record 0 is the header; its bytes 2-3 hold the number of the last record.
        For i = 1 To readShort(data, 2) - 1
            offset = i * QUOTE_LENGTH
            Quotes.Add(New Quote(readMBFDate(data, offset), readMBF(data, offset + 4), readMBF(data, offset + 8), _
             readMBF(data, offset + 12), readMBF(data, offset + 16), readMBF(data, offset + 24), readMBF(data, offset + 20)))
        Next
        Loaded = True
    End Sub

    Public Sub UnloadQuotes()
        Quotes.Clear()
        Loaded = False
    End Sub

    ''' <summary>
    ''' Adds the quotes of the days after the last one held (from the start date for a new
    ''' security) up to today, and with Use20Min the delayed quote of today when it is newer.
    ''' Returns how many were added.
    ''' </summary>
    Public Function Update(ByVal Service As DataProviders.Service, ByVal AdjustSplits As Boolean, ByVal Use20Min As Boolean) As Integer
        Dim Source As New YahooEODQuote
        Dim Ticker As String = mSymbol
        Dim Range() As Quote
        Dim Delayed As Quote
        Dim i As Integer

        If Service = DataProviders.Service.BSE Then Ticker = mSymbol & ".BO"
        If Not Loaded Then LoadQuotes()
        UpdateCount = 0
        ' The range starts the day after the last quote held, or at a new security's start date.
        Range = Source.GetQuoteRange(Ticker, If(LastDate = Nothing, FirstDate, LastDate.AddDays(1)), Today, AdjustSplits)
        If Not Range Is Nothing Then
            ' The service answers newest first.
            For i = Range.Length - 1 To 0 Step -1
                Quotes.Add(Range(i))
            Next
            UpdateCount = Range.Length
        End If
        If Use20Min Then
            Delayed = Source.DelayedQuote(Ticker)
            If Not Delayed Is Nothing AndAlso (Quotes.Count = 0 OrElse Delayed.QDate > Quotes(Quotes.Count - 1).QDate) Then
                Quotes.Add(Delayed)
                UpdateCount += 1
            End If
        End If
        If Quotes.Count > 0 Then
            FirstDate = Quotes(0).QDate
            LastDate = Quotes(Quotes.Count - 1).QDate
        End If
        Update = UpdateCount
    End Function

    ''' <summary>
    ''' Writes the data file, its name followed by Suffix, and the first and last dates of the
    ''' master record. Unload frees the quotes once they are written.
    ''' </summary>
    Public Sub Save(Optional ByVal Unload As Boolean = False, Optional ByVal Suffix As String = "")
        Dim data((Quotes.Count + 1) * QUOTE_LENGTH - 1) As Byte
        Dim master() As Byte
        Dim i, offset As Integer

        writeShort(Quotes.Count + 1, data, 2)
        For i = 0 To Quotes.Count - 1
            offset = (i + 1) * QUOTE_LENGTH
            writeMBFDate(Quotes(i).QDate, data, offset)
            writeMBF(Quotes(i).QOpen, data, offset + 4)
            writeMBF(Quotes(i).QHigh, data, offset + 8)
            writeMBF(Quotes(i).QLow, data, offset + 12)
            writeMBF(Quotes(i).QClose, data, offset + 16)
            writeMBF(Quotes(i).QVolume, data, offset + 20)
            writeMBF(Quotes(i).QInterest, data, offset + 24)
        Next
        File.WriteAllBytes(Folder & DataFileName & Suffix, data)

        SyncLock MasterLock
            master = ReadFile(Folder & MasterName)
            offset = RecordOffset(master)
            If MasterName = "XMASTER" Then
                Dim xDescriptor As New XMasterFileDescriptor
                writeDateCVSLng(FirstDate, master, offset + xDescriptor.FIRST_DATE_0)
                writeDateCVSLng(LastDate, master, offset + xDescriptor.LAST_DATE_0)
            Else
                writeMBFDate(FirstDate, master, offset + 25)
                writeMBFDate(LastDate, master, offset + 29)
            End If
            File.WriteAllBytes(Folder & MasterName, master)
        End SyncLock
        If Unload Then UnloadQuotes()
    End Sub

    ''' <summary>
    ''' Where this security's record starts in its master file, found by its file number: MASTER
    ''' holds 53-byte records after a 53-byte header with the count at byte 0, XMASTER 150-byte
    ''' ones after a 150-byte header.
    ''' </summary>
    Friend Function RecordOffset(ByRef master() As Byte) As Integer
        Dim xDescriptor As New XMasterFileDescriptor
        Dim i As Integer

        If MasterName = "XMASTER" Then
            For i = 1 To readShort(master, xDescriptor.NUM_FILES_0)
                If readShort(master, i * xDescriptor.MASTER_RECORD_LENGTH + xDescriptor.FILE_NUM_0) = FileNum Then Return i * xDescriptor.MASTER_RECORD_LENGTH
            Next
        Else
            For i = 1 To readShort(master, 0)
                If master(i * 53) = FileNum Then Return i * 53
            Next
        End If
        Throw New Exception("No record for " & DataFileName & " in " & MasterName)
    End Function
End Class

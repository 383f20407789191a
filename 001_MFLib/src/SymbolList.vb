' Loads the records of SymbolDatabase90.dta from a folder into SymbolFileRecord objects, then
' collects the distinct exchange strings in order of first appearance. Both arrays are handed out
' as they are by the read-only properties.
Option Strict Off
Option Explicit On
Imports System.IO

Public Class SymbolList
    Private EntryList() As SymbolFileRecord
    Private ExchangeList() As String

    Public Sub New(ByVal Path As String)
        ' check path string
        If Not Path(Path.Length - 1) = "\" Then : Path += "\" : End If
        ' A trailing backslash is added first so the file name can be appended directly.
        If Not Directory.Exists(Path) Then
            Throw New Exception("Path does not exist: " + Path)
        End If

        If Not File.Exists(Path & "SymbolDatabase90.dta") Then
            Throw New Exception("SymbolDatabase90.dta does not exist at this path: " + Path)
        End If

        Dim data() As Byte
        Dim symDescriptor As New SymbolFileDescriptor
        data = MFLib.ReadFile(Path + "SymbolDatabase90.dta")
        ' The count is one less than the number of 128-byte blocks, so a 1280-byte file yields
        ' records 0 to 8.
        Dim NumRecords As Integer = data.Length / symDescriptor.SYMBOL_RECORD_LENGTH - 1
        ReDim EntryList(NumRecords - 1)
        Dim j As Long
        For j = 0 To NumRecords - 1
            EntryList(j) = New SymbolFileRecord
            EntryList(j).Initialize(data, j)
        Next
        Dim k As Long = 0
        For j = 0 To NumRecords - 1
            ' The first record seeds the list. With no records, ExchangeList stays Nothing and
            ' SExchangeList returns Nothing.
            If ExchangeList Is Nothing Then
                ReDim ExchangeList(0)
                ExchangeList(k) = EntryList(j).exchange
                k += 1
            Else
                Dim found As Boolean = False
                For i As Long = 0 To ExchangeList.Length - 1
                    If ExchangeList(i) = EntryList(j).exchange Then
                        found = True
                        ' Jumping i to the last index ends the search after this pass.
                        i = ExchangeList.Length - 1
                    End If
                Next
                If Not found Then
                    ' After growing by one, k equals the new last index, because k counts the
                    ' entries added.
                    ReDim Preserve ExchangeList(ExchangeList.Length)
                    ExchangeList(k) = EntryList(j).exchange
                    k += 1
                End If
            End If
        Next
    End Sub

    Public ReadOnly Property SExchangeList() As String()
        Get
            SExchangeList = ExchangeList
        End Get
    End Property


    Public ReadOnly Property GetSymbolList() As SymbolFileRecord()
        Get
            GetSymbolList = EntryList
        End Get
    End Property
End Class

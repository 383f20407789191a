''' <summary>
''' Keeps a file's text in memory as a flat run of name=value entries, each ending with a comma, and
''' writes it back only when Save is called. The constructor reads the file, creating it if it is
''' absent, and strips all line breaks. The state flag it sets gates every other method, and each of
''' them throws while the flag is 0. Read, ReadIgnore, Write and Delete find an entry through
''' EntryIndex, then bound the value by the next "=" and the next ",".
''' </summary>
Public Class NormalCSV
    Private FileN As String
    Private Data As String
    ''' <summary>
    ''' Set to 1 only after the file has been read, so a failed load leaves every later call
    ''' throwing.
    ''' </summary>
    Private state As Integer = 0

    Public Sub New(ByVal File As String)
        Dim F As System.IO.FileStream
        Dim Sr As System.IO.StreamReader
        Try
            FileN = File
            F = New System.IO.FileStream(FileN, IO.FileMode.OpenOrCreate)
            Sr = New System.IO.StreamReader(F)
            Data = Sr.ReadToEnd
            ' Removing line breaks joins the lines, so "a=1,\r\nb=2," becomes "a=1,b=2,".
            Data = Replace(Data, vbLf, "")
            Data = Replace(Data, vbCr, "")
            state = 1
        Catch ex As Exception
            MsgBox("CSV file not loaded: " + ex.Message)
        Finally
            If Not (F Is Nothing) Then
                Sr.Close()
                F.Close()
            End If
        End Try
    End Sub
    Public Sub Close()
        FileN = vbNullString
        Data = vbNullString
        Me.Finalize()
    End Sub
    Public Function Write(ByVal Name As String, ByVal value As String) As Integer
        Dim Index As Integer
        Dim DataIndex As Integer

        If state = 0 Then
            Throw New Exception("No CSV file loaded")
        End If
        ' A Nothing buffer cannot be searched, so the name is treated as new and appended.
        If (Data Is vbNullString) Then
            Index = -1
        Else
            Index = EntryIndex(Name)
        End If
        If (Index < 0) Then
            Data = Data & Name & "=" & value & ","
            Return 1
        Else
            ' Example: with "a=1,b=22," and Write("b","5"), the entry starts at 4 and DataIndex is
            ' 6; the two characters up to the next comma are replaced, giving "a=1,b=5,".
            DataIndex = Index + Data.Substring(Index).IndexOf("=") + 1
            Data = Data.Remove(DataIndex, Data.Substring(DataIndex).IndexOf(","))
            Data = Data.Insert(DataIndex, value)
            Return 1
        End If

    End Function
    ''' <summary>
    ''' The raw text is appended without a trailing comma. Its CR LF is kept until Save, but the
    ''' next load strips it.
    ''' </summary>
    Public Function WriteCSVLine(ByVal value As String) As Integer
        If state = 0 Then
            Throw New Exception("No CSV file loaded")
        End If
        'Line should be already formatted
        Data = Data & value & vbCrLf
        Return 1
    End Function
    Public Function Read(ByVal name As String) As String
        Dim DataIndex As Integer
        Dim Index As Integer
        If state = 0 Then
            Throw New Exception("CSV file not loaded")
        End If
        Index = EntryIndex(name)
        If (Index < 0) Then
            Throw New Exception("Name not found")
        Else
            DataIndex = Index + Data.Substring(Index).IndexOf("=") + 1
            ' The value runs from just after "=" to the next comma, so a stored value cannot
            ' itself contain a comma.
            Return Data.Substring(DataIndex, Data.Substring(DataIndex).IndexOf(","))
        End If
    End Function
    Public Function ReadAll() As String()
        If state = 0 Then
            Throw New Exception("CSV file not loaded")
        End If
        Try
            ' The final comma yields a trailing empty element, so "a=1,b=2," splits to
            ' {"a=1","b=2",""}.
            Return Split(Data, ",")
        Catch ex As Exception
            Throw New Exception("Could not Read Contents")
        End Try
    End Function
    ''' <summary>
    ''' Behaves like Read, except that a missing name returns "" instead of throwing.
    ''' </summary>
    Public Function ReadIgnore(ByVal name As String) As String
        Dim DataIndex As Integer
        Dim Index As Integer
        If state = 0 Then
            Throw New Exception("File not loaded")
        End If
        Index = EntryIndex(name)
        If (Index < 0) Then
            Return ""
        Else
            DataIndex = Index + Data.Substring(Index).IndexOf("=") + 1
            Return Data.Substring(DataIndex, Data.Substring(DataIndex).IndexOf(","))
        End If
    End Function
    Public Function Delete(ByVal name As String) As Integer
        Dim DataIndex As Integer
        Dim Deletecount As Integer
        If state = 0 Then
            Throw New Exception("CSV file not loaded")
        End If
        DataIndex = EntryIndex(name)
        If (DataIndex < 0) Then
            Throw New Exception("Name not found")
        Else
            ' The entry and its trailing comma are removed: in "a=1,b=2,", deleting a finds the
            ' comma at offset 3 and removes four characters, leaving "b=2,".
            Deletecount = Data.Substring(DataIndex).IndexOf(",")
            Data = Data.Remove(DataIndex, Deletecount + 1)
            Return 1
        End If

    End Function
    ''' <summary>
    ''' Where the entry of name starts, or -1: the name matches only a whole entry name, at the
    ''' start or after a comma and followed by "=", not the end or start of another name or value.
    ''' </summary>
    Private Function EntryIndex(ByVal name As String) As Integer
        ' The prepended comma shifts positions by one, so a match's start is exactly the name's
        ' index in Data: ",b=" is found at 4 in ",a=1,b=2,", and 4 is where b starts in
        ' "a=1,b=2,".
        Return ("," & Data).IndexOf("," & name & "=")
    End Function
    Public Function DeleteALL() As Integer
        If state = 0 Then
            Throw New Exception("CSV file not loaded")
        End If
        Data = ""
        Return 1
    End Function
    Public Function Save() As Integer
        If state = 0 Then
            Throw New Exception("No CSV loaded")
        End If
        Dim Savestate As Integer = 0
        Dim F As System.IO.FileStream
        Dim Sw As System.IO.StreamWriter
        Try
            ' Create truncates the file before writing. The line break that WriteLine adds is
            ' stripped on the next load. Returns 1 only if the write completed; otherwise it shows
            ' the error and returns 0.
            F = New System.IO.FileStream(FileN, IO.FileMode.Create)
            Sw = New System.IO.StreamWriter(F)
            Sw.WriteLine(Data)
            Savestate = 1
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If (Not F Is Nothing) Then
                Sw.Close()
                F.Close()
            End If

        End Try
        Return Savestate
    End Function
End Class

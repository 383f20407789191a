Option Strict Off
Option Explicit On
Imports System.IO

''' <summary>
''' Reads and writes the fields of MetaStock files: text, little-endian integers, dates and MBF
''' numbers.
''' </summary>
Public Module MSHelpers

    Public Function ReadFile(ByVal Path As String) As Byte()
        ReadFile = File.ReadAllBytes(Path)
    End Function

    ''' <summary>
    ''' Takes every byte of the field, then trims spaces.
    ''' </summary>
    Public Function readString(ByRef buffer() As Byte, ByVal offset As Integer, ByVal length As Integer) As String
        Dim i As Integer
        Dim output As String = ""

        For i = 0 To length - 1
            output += Chr(buffer(offset + i))
        Next
        readString = Trim(output)
    End Function

    ''' <summary>
    ''' Stops at the first zero byte; any later bytes in the field are ignored. Then trims spaces.
    ''' </summary>
    Public Function readXString(ByRef buffer() As Byte, ByRef offset As Integer, _
     ByRef length As Integer) As String
        Dim i As Integer
        Dim output As String
        Dim end_of_string As Boolean

        output = ""
        end_of_string = False

        For i = 0 To length - 1
            If buffer(offset + i) = 0 Then
                end_of_string = True
            End If

            If end_of_string = False Then
                output += Chr(buffer(offset + i))
            End If
        Next

        readXString = Trim(output)
    End Function

    ''' <summary>
    ''' Pads the text with spaces, or cuts it, to the field's length.
    ''' </summary>
    Public Sub writeString(ByVal value As String, ByVal length As Integer, ByRef buffer() As Byte, ByVal offset As Integer)
        System.Text.Encoding.ASCII.GetBytes(Left(value & Space(length), length)).CopyTo(buffer, offset)
    End Sub

    Public Function readShort(ByRef buffer() As Byte, ByVal offset As Integer) As Short
        readShort = BitConverter.ToInt16(buffer, offset)
    End Function

    Public Sub writeShort(ByVal value As Short, ByRef buffer() As Byte, ByVal offset As Integer)
        BitConverter.GetBytes(value).CopyTo(buffer, offset)
    End Sub

    ''' <summary>
    ''' XMASTER's dates: a 32-bit integer yyyymmdd. Zero gives an empty Date.
    ''' </summary>
    Public Function readDateCVSLng(ByRef buffer() As Byte, ByVal offset As Integer) As Date
        Dim n As Integer = BitConverter.ToInt32(buffer, offset)
        If n > 0 Then readDateCVSLng = New Date(n \ 10000, (n \ 100) Mod 100, n Mod 100)
    End Function

    Public Sub writeDateCVSLng(ByVal value As Date, ByRef buffer() As Byte, ByVal offset As Integer)
        BitConverter.GetBytes(value.Year * 10000 + value.Month * 100 + value.Day).CopyTo(buffer, offset)
    End Sub

    ''' <summary>
    ''' Four bytes m0 m1 m2 e in Microsoft Binary Format: e is the IEEE exponent plus 2, and bit 7
    ''' of m2 is the sign. e = 0 means 0.
    ''' </summary>
    Public Function readMBF(ByRef buffer() As Byte, ByVal offset As Integer) As Single
        Dim ieee(3) As Byte
        Dim exponent As Integer = buffer(offset + 3) - 2

        If buffer(offset + 3) = 0 Then Return 0
        ieee(0) = buffer(offset)
        ieee(1) = buffer(offset + 1)
        ieee(2) = (buffer(offset + 2) And &H7F) Or ((exponent And 1) << 7)
        ieee(3) = (buffer(offset + 2) And &H80) Or (exponent >> 1)
        readMBF = BitConverter.ToSingle(ieee, 0)
    End Function

    Public Sub writeMBF(ByVal value As Single, ByRef buffer() As Byte, ByVal offset As Integer)
        Dim ieee() As Byte = BitConverter.GetBytes(value)

        If value = 0 Then
            Array.Clear(buffer, offset, 4)
        Else
            buffer(offset) = ieee(0)
            buffer(offset + 1) = ieee(1)
            buffer(offset + 2) = (ieee(2) And &H7F) Or (ieee(3) And &H80)
            buffer(offset + 3) = (((ieee(3) And &H7F) << 1) Or (ieee(2) >> 7)) + 2
        End If
    End Sub

    ''' <summary>
    ''' The dates of MASTER and the data files: an MBF number (year - 1900) * 10000 + month * 100 +
    ''' day. Zero gives an empty Date.
    ''' </summary>
    Public Function readMBFDate(ByRef buffer() As Byte, ByVal offset As Integer) As Date
        Dim n As Integer = CInt(readMBF(buffer, offset))
        If n > 0 Then readMBFDate = New Date(1900 + n \ 10000, (n \ 100) Mod 100, n Mod 100)
    End Function

    Public Sub writeMBFDate(ByVal value As Date, ByRef buffer() As Byte, ByVal offset As Integer)
        If value <> Nothing Then writeMBF((value.Year - 1900) * 10000 + value.Month * 100 + value.Day, buffer, offset)
    End Sub

    ''' <summary>
    ''' Weekends are moved back to the Friday before: a Saturday goes back one day and a Sunday two.
    ''' Holidays are not considered.
    ''' </summary>
    Public Function LastTradingDate() As Date
        Dim timeSpan As TimeSpan
        Dim LTD As Date = New Date(Now.Year, Now.Month, Now.Day)
        If LTD.DayOfWeek = DayOfWeek.Sunday Then
            timeSpan = New TimeSpan(2, 0, 0, 0)
            LTD = LTD.Subtract(timeSpan)
        ElseIf LTD.DayOfWeek = DayOfWeek.Saturday Then
            timeSpan = New TimeSpan(1, 0, 0, 0)
            LTD = LTD.Subtract(timeSpan)
        End If
        Return LTD
    End Function
End Module

' Decodes one fixed-length record of the symbol database into three strings, using the offsets in
' SymbolFileDescriptor.
Option Strict Off
Option Explicit On
Public Class SymbolFileRecord
    Public issueName As String
    Public symbol As String
    Public exchange As String
    Public Function Initialize(ByRef data() As Byte, ByRef recNum As Long)
        Dim offset As Long
        Dim symDescriptor As New SymbolFileDescriptor

        ' initialize all the fields in this record

        offset = recNum * symDescriptor.SYMBOL_RECORD_LENGTH

        ' Records are zero-based, so record 3's issue name starts at byte 3*128+12 = 396.
        Me.issueName = readString(data, offset + symDescriptor.ISSUE_NAME_0, symDescriptor.ISSUE_NAME_LEN)
        Me.symbol = readString(data, offset + symDescriptor.SYMBOL_0, symDescriptor.SYMBOL_LEN)
        symbol = Replace(symbol, Chr(2), "")
        Me.exchange = readXString(data, offset + symDescriptor.EXCHANGE_0, symDescriptor.EXCHANGE_LEN)
    End Function
End Class

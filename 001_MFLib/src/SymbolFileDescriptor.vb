''' <summary>
''' Offsets and lengths of the issue name, symbol and exchange fields inside each 128-byte symbol
''' record.
''' </summary>
Friend Class SymbolFileDescriptor
    Public SYMBOL_RECORD_LENGTH As Short = 128
    Public ISSUE_NAME_0 As Short = 12
    Public ISSUE_NAME_LEN As Short = 17
    Public SYMBOL_0 As Short = 58
    Public SYMBOL_LEN As Short = 9
    Public EXCHANGE_0 As Short = 73
    Public EXCHANGE_LEN As Short = 7
End Class

' Decodes one master record into its fields and builds the name of its data file. Only fileNum,
' issueName, firstDate, lastDate, timeFrame and symbol come from the bytes; recordLength and
' recordCount are fixed at 28 and 7.
Option Strict Off
Option Explicit On
Class XMasterFileRecord
    Private Const FPREFIX As String = "F"
    Private Const FSUFFIX As String = ".MWD"

    Public fileNum As Short
    Public fileType As String
    Public recordLength As Short
    Public recordCount As Short
    Public issueName As String
    Public v28 As Boolean
    Public StartDate As String
    Public ShortStartDate As Date

    ' date
    Public firstDate As Date
    Public lastDate As Date

    Public timeFrame As String
    Public idaTime As Short

    Public symbol As String
    Public autorun As Boolean

    Public Function Initialize(ByRef data() As Byte, ByRef recNum As Short)
        Dim offset As Long
        Dim mfDescriptor As New XMasterFileDescriptor

        ' initialize all the fields in this record

        offset = (recNum + 1) * mfDescriptor.MASTER_RECORD_LENGTH

        ' With recNum 2 the offset is 3*150 = 450, so the file number is read from byte 515.
        fileNum = readShort(data, offset + mfDescriptor.FILE_NUM_0)

        recordLength = 28

        recordCount = 7

        issueName = readString(data, offset + mfDescriptor.ISSUE_NAME_0, mfDescriptor.ISSUE_NAME_LEN)

        firstDate = readDateCVSLng(data, offset + mfDescriptor.FIRST_DATE_0)
        lastDate = readDateCVSLng(data, offset + mfDescriptor.LAST_DATE_0)

        timeFrame = readChar(data, offset + mfDescriptor.TIME_FRAME)

        symbol = readXString(data, offset + mfDescriptor.SYMBOL_0, mfDescriptor.SYMBOL_LEN)

    End Function

    Public Function getFileName() As String
        ' A fileNum of 12 gives F12.MWD.
        getFileName = FPREFIX & fileNum & FSUFFIX
    End Function

    Private Function readChar(ByRef buffer() As Byte, ByRef offset As Integer) As String
        ' Chr maps the single byte to a one-character string.
        readChar = Chr(buffer(offset))
    End Function
End Class

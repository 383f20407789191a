' Byte offsets of the fields inside one 150-byte master record. Names ending _0 to _3 mark
' consecutive bytes of one multi-byte value, and _LEN gives a field's length.
Option Strict Off
Option Explicit On
Friend Class XMasterFileDescriptor
    ''' <summary>
    ''' XMasterFileRecord adds one to the record number before multiplying by this, so its record 0
    ''' starts at byte 150.
    ''' </summary>
    Public MASTER_RECORD_LENGTH As Short = 150


    Public NUM_FILES_0 As Short = 10
    Public NUM_FILES_1 As Short = 11

    Public NNUM_FILES_0 As Short = 14
    Public NNUM_FILES_1 As Short = 15

    Public NEXT_FILE_0 As Short = 18
    Public NEXT_FILE_1 As Short = 19

    ''' <summary>
    ''' Has no initializer, so it is 0.
    ''' </summary>
    Public ZEROES_49 As Short

    Public FILLER_1 As Short = 0
    Public SYMBOL_0 As Short = 1
    Public SYMBOL_LEN As Short = 14

    Public ISSUE_NAME_0 As Short = 16
    Public ISSUE_NAME_LEN As Short = 23

    Public FILLER_2 As Short = 40
    Public FILLER_3 As Short = 41
    Public FILLER_4 As Short = 42
    Public FILLER_4_LEN As Short = 3

    Public FILLER_5 As Short = 46
    Public FILLER_6 As Short = 47
    Public FILLER_6_LEN As Short = 13


    ''' <summary>
    ''' A single byte, read as one character into timeFrame.
    ''' </summary>
    Public TIME_FRAME As Short = 62

    Public FILLER_7 As Short = 63
    Public FILLER_7_LEN As Short = 1

    ''' <summary>
    ''' The file number spans bytes 65 and 66, but only FILE_NUM_0 is passed to readShort.
    ''' </summary>
    Public FILE_NUM_0 As Short = 65
    Public FILE_NUM_1 As Short = 66

    Public FILLER_8 As Short = 67
    Public FILLER_8_LEN As Short = 2
    Public FILLER_9 As Short = 70
    Public FILLER_10 As Short = 71
    Public FILLER_10_LEN As Short = 7

    Public START_DATE_0 As Short = 80
    Public START_DATE_1 As Short = 81
    Public START_DATE_2 As Short = 82
    Public START_DATE_3 As Short = 83
    Public SHORT_START_DATE_0 As Short = 84
    Public SHORT_START_DATE_1 As Short = 85
    Public SHORT_START_DATE_2 As Short = 86
    Public FILLER_11 As Short = 87
    Public FILLER_11_LEN As Short = 16

    ' new addition , first & last dates
    Public FIRST_DATE_0 As Short = 104
    Public FIRST_DATE_1 As Short = 105
    Public FIRST_DATE_2 As Short = 106
    Public FIRST_DATE_3 As Short = 107

    ''' <summary>
    ''' The first and last dates take four bytes each, at 104–107 and 108–111, and readDateCVSLng
    ''' reads each one from its _0 offset.
    ''' </summary>
    Public LAST_DATE_0 As Short = 108
    Public LAST_DATE_1 As Short = 109
    Public LAST_DATE_2 As Short = 110
    Public LAST_DATE_3 As Short = 111

    Public FILLER_12 As Short = 112
    Public FILLER_12_LEN As Short = 3

    Public LLAST_DATE_0 As Short = 116
    Public LLAST_DATE_1 As Short = 117
    Public LLAST_DATE_2 As Short = 118
    Public LLAST_DATE_3 As Short = 119

    Public FILLER_13 As Short = 120
    Public FILLER_13_LEN As Short = 29
End Class

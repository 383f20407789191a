''' <summary>
''' One day's quote of a security.
''' </summary>
Public Class Quote
    Public ReadOnly Property QDate As Date
    Public ReadOnly Property QOpen As Single
    Public ReadOnly Property QHigh As Single
    Public ReadOnly Property QLow As Single
    Public ReadOnly Property QClose As Single
    Public ReadOnly Property QInterest As Single
    Public ReadOnly Property QVolume As Single

    ''' <summary>
    ''' Interest comes before volume here, the reverse of the data file, where LoadQuotes reads
    ''' volume from bytes 20-23 of a record and interest from bytes 24-27; callers must pass them in
    ''' this order.
    ''' </summary>
    Public Sub New(ByVal QDate As Date, ByVal QOpen As Single, ByVal QHigh As Single, ByVal QLow As Single, _
     ByVal QClose As Single, ByVal QInterest As Single, ByVal QVolume As Single)
        Me.QDate = QDate
        Me.QOpen = QOpen
        Me.QHigh = QHigh
        Me.QLow = QLow
        Me.QClose = QClose
        Me.QInterest = QInterest
        Me.QVolume = QVolume
    End Sub
End Class

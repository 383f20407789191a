' Runs a security's update on its own thread. The constructor picks either the real update or a
' stub that reports an UpdateCount of 0. A caller starts Thread, then polls UpdateState and
' UpdateCount, which the worker writes with Interlocked.
Imports System.Threading

Friend Class SecurityUpdateThread

    Private State As Integer = -1 '-1/0/1   Thread state -> not started/finished/running
    Public Thread As Thread
    Private Sec As MFLib.Metafile
    Private Serv As DataProviders.Service
    Friend UpdateCount As Integer = -1
    Private AdjustSplits As Boolean = False
    Private Use20min As Boolean = False

    Public ReadOnly Property UpdateState() As Integer
        Get
            UpdateState = State
        End Get
    End Property

    Public Sub New(ByRef Security As Metafile, ByVal Service As DataProviders.Service, ByVal AdjustForSplits As Boolean, ByVal Use20Minutes As Boolean)
        Sec = Security
        Serv = Service
        AdjustSplits = AdjustForSplits
        Use20min = Use20Minutes
        ' A security that is already up to date skips Update, except in 20-minute mode, which
        ' always runs work.
        If Sec.IsUpToDate AndAlso Not Use20min Then
            Me.Thread = New Threading.Thread(AddressOf AlreadyUpToDate)
        Else
            Me.Thread = New Threading.Thread(AddressOf work)
        End If

    End Sub

    Private Sub work()
        Interlocked.Exchange(State, 1)
        Interlocked.Exchange(UpdateCount, Sec.Update(Serv, AdjustSplits, Use20min))
        ' State turns 0 only after Save returns, so a finished state means the file is saved.
        Sec.Save(True, "")
        Interlocked.Exchange(State, 0)
    End Sub

    Private Sub AlreadyUpToDate()
        Interlocked.Exchange(State, 1)
        Interlocked.Exchange(UpdateCount, 0)
        Interlocked.Exchange(State, 0)
    End Sub
End Class

Imports System.Threading

''' <summary>
''' Updating quotes from the quote-service stand-in, one security as UpdateSingle does and whole
''' folders on threads as UpdateAll does.
''' </summary>
<Collection("Quote service")>
Public Class UpdateTests
    Private ReadOnly Service As QuoteServiceFixture

    Public Sub New(ByVal Service As QuoteServiceFixture)
        Me.Service = Service
    End Sub

    ''' <summary>
    ''' A new folder whose securities start from the oldest of the days given.
    ''' </summary>
    Private Shared Function NewPortfolio(ByVal Days As List(Of Date), ByVal Adjusted As Boolean, ByVal ParamArray Symbols() As String) As Portfolio
        NewPortfolio = New Portfolio(NewFolder(), False, Adjusted)
        For Each Symbol As String In Symbols
            NewPortfolio.NewSecurity(Symbol, Symbol & " INC", Days(0))
        Next
    End Function

    ''' <summary>
    ''' Waits, as UpdateAll's timer does, until the folder's update reports done, for 30 seconds
    ''' at most.
    ''' </summary>
    Private Shared Sub WaitForUpdate(ByVal Group As Portfolio)
        Dim Waited As Integer = 0
        Do Until Group.UpdatePercentage = 1 Or Waited > 600
            Thread.Sleep(50)
            Waited += 1
        Loop
    End Sub

    <Fact>
    Public Sub UpdateSingleAddsTheDaysFromTheStartDateAndSavesThem()
        Dim Days As List(Of Date) = Service.WriteDays("YHOO1", 4)
        Dim Group As Portfolio = NewPortfolio(Days, True, "YHOO1")
        Dim Security As Metafile = Group.Security("YHOO1")

        Assert.Equal(4, Security.Update(DataProviders.Service.Yahoo, True, False))
        Security.Save()
        Assert.Equal(4, Security.LastUpdateQuoteCount)
        Assert.True(Security.IsUpToDate)

        Dim Saved As Metafile = New Portfolio(Group.Path).Security(0)
        Assert.Equal(Days(3), Saved.LDate)
        Saved.LoadQuotes()
        Assert.Equal(4, Saved.CountQuotes)
        Assert.Equal(Days(0), Saved.GetQuote(0).QDate)
        ' Adjusted for splits: the close is the Adj Close column, and open, high and low are scaled
        ' by Adj Close / Close.
        Assert.Equal({4.75!, 5.5!, 4.5!, 5, 1000}, {Saved.GetQuote(0).QOpen, Saved.GetQuote(0).QHigh, Saved.GetQuote(0).QLow, Saved.GetQuote(0).QClose, Saved.GetQuote(0).QVolume})
        Assert.Equal(8!, Saved.GetQuote(3).QClose)
    End Sub

    <Fact>
    Public Sub BSEPathAsksForTheSymbolWithItsSuffix()
        Dim Days As List(Of Date) = Service.WriteDays("RELI.BO", 3)
        Dim Security As Metafile = NewPortfolio(Days, False, "RELI").Security(0)

        Assert.Equal(3, Security.Update(DataProviders.Service.BSE, False, False))
        Security.Save()
        Security.LoadQuotes()
        Assert.Equal(12!, Security.GetQuote(2).QClose)
        Assert.Equal(0, Security.Update(DataProviders.Service.Yahoo, False, False))
    End Sub

    <Fact>
    Public Sub UpToDateOrUnknownSecuritiesGainNothingButTheDelayedQuote()
        Dim Days As List(Of Date) = Service.WriteDays("UPTO", 3)
        Dim Group As Portfolio = NewPortfolio(Days, False, "UPTO", "NOSUCH")
        Group.Security("UPTO").Update(DataProviders.Service.Yahoo, False, False)
        Group.Security("UPTO").Save(True, "")

        Assert.Equal(0, Group.Security("UPTO").Update(DataProviders.Service.Yahoo, False, True))
        Assert.Equal(3, Group.Security("UPTO").CountQuotes)
        Dim Unknown As Metafile = Group.Security("NOSUCH")
        Assert.Equal(0, Unknown.Update(DataProviders.Service.Yahoo, False, True))
        Unknown.Save()
        Assert.Equal(28, New FileInfo(Group.Path & "F2.DAT").Length)
        Assert.Equal(Nothing, New Portfolio(Group.Path).Security(1).LDate)

        ' The service's range answer of a single day is kept; the delayed quote of that day adds
        ' nothing.
        Dim OneDay As Metafile = NewPortfolio(Service.WriteDays("ONEDAY", 1), False, "ONEDAY").Security(0)
        Assert.Equal(1, OneDay.Update(DataProviders.Service.Yahoo, False, False))
        Assert.Equal(0, OneDay.Update(DataProviders.Service.Yahoo, False, True))
        Assert.Equal(Days(2), OneDay.LDate)
        Assert.Equal(10!, OneDay.GetQuote(0).QClose)
    End Sub

    <Fact>
    Public Sub UpdateAllFinishesEverySecurityOnThreads()
        Dim Symbols() As String = {"ALL1", "ALL2", "ALL3", "ALL4", "ALL5"}
        Dim Days As List(Of Date) = Nothing
        For Each Symbol As String In Symbols
            Days = Service.WriteDays(Symbol, 3)
        Next
        Dim Group As Portfolio = NewPortfolio(Days, True, Symbols)
        Group.ThreadCount = 2
        Assert.Equal(1, New Portfolio(NewFolder(), False).UpdatePercentage)

        Group.Update(DataProviders.Service.Yahoo)
        WaitForUpdate(Group)
        Assert.Equal(1, Group.UpdatePercentage)
        Assert.Equal(15, Group.QuotesUpdated)
        Assert.Empty(Group.UpdatingSecurities)
        ' Saved from several threads at once, every master record holds its dates.
        Dim Saved As New Portfolio(Group.Path)
        For i As Integer = 0 To Symbols.Length - 1
            Assert.Equal(Days(2), Saved.Security(i).LDate)
        Next

        ' Up to date now: each reports zero.
        Group.Update(DataProviders.Service.Yahoo)
        WaitForUpdate(Group)
        Assert.Equal(1, Group.UpdatePercentage)
        Assert.Equal(0, Group.QuotesUpdated)
    End Sub

    <Fact>
    Public Sub StopUpdateStartsNoMoreSecurities()
        Dim Symbols() As String = {"STOP1", "STOP2", "STOP3", "STOP4", "STOP5", "STOP6"}
        Dim Days As List(Of Date) = Nothing
        For Each Symbol As String In Symbols
            Days = Service.WriteDays(Symbol, 3)
        Next
        Dim Group As Portfolio = NewPortfolio(Days, True, Symbols)

        Group.Update(DataProviders.Service.Yahoo)
        Group.StopUpdate()
        Thread.Sleep(1500)
        Assert.InRange(Group.UpdatePercentage, 0, 0.5)
        Assert.Equal(Nothing, New Portfolio(Group.Path).Security(5).LDate)
    End Sub
End Class

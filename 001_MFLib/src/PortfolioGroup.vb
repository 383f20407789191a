''' <summary>
''' The folders of the main window, by index. Remove empties the slot, so the other portfolios keep
''' their indices.
''' </summary>
Public Class PortfolioGroup
    Private Portfolios As New List(Of Portfolio)

    Public Sub add(ByVal Item As Portfolio)
        Portfolios.Add(Item)
    End Sub

    Public ReadOnly Property Portfolio(ByVal Index As Integer) As Portfolio
        Get
            Portfolio = Portfolios(Index)
        End Get
    End Property

    ''' <summary>
    ''' The number of portfolios ever added, removed ones included: the index of the next one.
    ''' </summary>
    Public ReadOnly Property Count() As Integer
        Get
            Count = Portfolios.Count
        End Get
    End Property

    Public Sub Remove(ByVal Index As Integer)
        Portfolios(Index) = Nothing
    End Sub
End Class

Namespace DataProviders
    ''' <summary>
    ''' The quote services a folder is updated from. BSE is the same service as Yahoo, holding
    ''' Bombay Stock Exchange quotes under the symbol followed by ".BO".
    ''' </summary>
    Public Enum Service
        Yahoo
        BSE
    End Enum
End Namespace

''' <summary>
''' A search engine as the Bind subs describe it, and one query for one engine as Start Hunting
''' queues it.
''' </summary>
Public Class ClassSearches

    Public Class searchEngines
        Public Name As String = Nothing
        Public Description As String = Nothing
        Public Host As String = Nothing
        Public Params As String = Nothing
        Public RegexLink As New SearchRegex
        Public RegexNextPage As New SearchRegex
    End Class

    ''' <summary>
    ''' A pattern and the number of the group that holds the wanted text.
    ''' </summary>
    Public Class SearchRegex
        Public RegexString As String = Nothing
        Public RegexGroup As Integer = 0
    End Class

    Public Class QuerySearchEngine
        Public Query As String = Nothing
        Public SE As searchEngines = Nothing
        Public FootprintKeywords As String = Nothing
    End Class

End Class

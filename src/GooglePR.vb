Namespace GooglePR

    Public Class GetPR

        Public Shared Function MyPR(ByVal url As String) As Integer
            Return MyPR(url, "")
        End Function

        ''' <summary>
        ''' Asks Google's toolbar PageRank query for the url, through the proxy when one is given.
        ''' The reply holds the rank as Rank_1:1:N. With no rank in it, as when the query fails,
        ''' the answer is -1.
        ''' </summary>
        Public Shared Function MyPR(ByVal url As String, ByVal proxy As String) As Integer
            Dim reply As String = GetPageSource("http://toolbarqueries.google.com/tbr?client=navclient-auto&features=Rank&q=info:" & Uri.EscapeDataString(url), proxy)
            Dim rank As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(reply, "Rank_\d+:\d+:(\d+)")
            If rank.Success Then Return CInt(rank.Groups(1).Value)
            Return -1
        End Function

    End Class

End Namespace

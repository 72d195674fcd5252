''' <summary>
''' Jobs 8 and 9: the Search Engines tab and the hunt. Start Hunting asks the licence server first,
''' which refuses here, so the hunt is driven as Start queues it: one QuerySEWorker for a query and
''' engine, on the thread pool. Kit.Internet answers as Bing.
''' </summary>
Public Class HuntingTests
    ''' <summary>
    ''' Page1 holds two results, one of them with no scheme and a %20 in it, and a next-page link to
    ''' first=11. Page2 holds one result and no next link.
    ''' </summary>
    Const Page1 As String = "<h3><a href=""example.com/a%20b"" h=""ID=SERP,1"">A</a></h3><h3><a href=""http://site.org/x"" h=""ID=SERP,2"">X</a></h3><a href=""/search?q=inurl:blog+cats&first=11"" class=""sb_pagN"">Next</a>"
    Const Page2 As String = "<h3><a href=""http://site.org/y"" h=""ID=SERP,3"">Y</a></h3>"

    ''' <summary>
    ''' The first query, which carries go=, gets Page1, and its next link gets Page2. Any other URL
    ''' gets an empty page.
    ''' </summary>
    Private Shared Function Bing(ByVal line As String) As String
        If line = "http://www.bing.com/search?q=inurl:blog+cats&first=11" Then Return Page2
        If line.StartsWith("http://www.bing.com/search?q=inurl:blog+cats&go=") Then Return Page1
        Return ""
    End Function

    ''' <summary>Queues the worker for the query on Bing as Start Hunting does.</summary>
    Private Shared Function Hunt(ByVal form As XtraForm1) As Integer
        Dim se = XtraForm1.mySearchEngines("Bing")
        Dim q = ClassUtils.URLEncode("inurl:blog" & "+" & "cats")
        Dim query As New ClassSearches.QuerySearchEngine With {.Query = se.Params.Replace("{query}", q), .SE = se, .FootprintKeywords = q}
        XtraForm1.abortRun = False
        XtraForm1.useProxies = form.CheckEditUseProxies.Checked
        ' This is read before the worker is queued, so a caller waiting for queriesCompleted to
        ' pass it cannot miss a worker that ends at once.
        Dim done = XtraForm1.queriesCompleted
        Threading.ThreadPool.QueueUserWorkItem(Sub() form.QuerySEWorker(query))
        Return done
    End Function

    <Fact>
    Sub AQueryFollowsItsNextPagesUntilThreeMissesAndIsBackedUp()
        WriteConfig("Bing")
        Dim form = StartBehindLogin()
        Internet.Answer = AddressOf Bing
        Dim backup = Path.Combine(Application.StartupPath, "backup", "backup.txt")
        File.Delete(backup)

        Dim done = Hunt(form)
        Pump(Function() XtraForm1.queriesCompleted > done, 45)

        ' Page 2 has no next link, so it is read twice more as retries, three reads without a next
        ' page, and then the worker stops.
        Assert.Equal({"-|Bing|inurl:blog+cats|1|2", "-|Bing|inurl:blog+cats|2|1", "-|Bing|inurl:blog+cats|2 [Retry]|1", "-|Bing|inurl:blog+cats|2 [Retry]|1"}, Rows(form.ListViewRun))
        Assert.Equal({"http://example.com/a b|", "http://site.org/x|", "http://site.org/y|", "http://site.org/y|", "http://site.org/y|"}, Rows(form.ListViewResults))
        Assert.Equal("Results (5)", form.XtraTabPageResults.Text)

        ' Every ten minutes the rows added since the last backup are appended.
        form.TimerBackup.Interval = 50
        form.TimerBackup.Enabled = True
        ' The first tick writes the five rows. z is added after it, so the next tick has exactly
        ' one new row.
        Pump(Function() File.Exists(backup))
        form.InsertListviewResults("http://site.org/z")
        Pump(Function() File.ReadAllText(backup).Contains("z"))
        form.TimerBackup.Enabled = False
        ' Each row appears once, so the second tick appended only z rather than rewriting the
        ' earlier rows.
        Assert.Equal("http://example.com/a b|http://site.org/x|http://site.org/y|http://site.org/y|http://site.org/y|http://site.org/z|", File.ReadAllText(backup).Replace(vbCrLf, "|"))
        File.Delete(backup)
    End Sub

    <Fact>
    Sub StopHuntingEndsAWorkerThatReadsThroughAProxy()
        Dim proxy As New Site(AddressOf Bing)
        WriteConfig("Bing", useProxies:=True)
        WriteFile("proxies.txt", proxy.Address)
        Dim form = StartBehindLogin()
        ' The direct route answers nothing, so any result must come through the proxy.
        Internet.Answer = Function(line) ""
        ' StartBehindLogin leaves Stop disabled, and PerformClick on a disabled button raises no
        ' click.
        form.SimpleButtonStop.Enabled = True

        Dim done = Hunt(form)
        Pump(Function() form.ListViewRun.Items.Count > 0)
        Click(form.SimpleButtonStop)
        ' The two-second limit requires the worker to end soon after Stop.
        Pump(Function() XtraForm1.queriesCompleted > done, 2)

        Assert.True(XtraForm1.abortRun)
        Assert.Equal({proxy.Address & "|Bing|inurl:blog+cats|1|2"}, Rows(form.ListViewRun))
        ' A proxied request's line is the absolute URL, which shows that the first query went
        ' through the proxy.
        Assert.Contains(proxy.Asked, Function(line) line.StartsWith("http://www.bing.com/search?q=inurl:blog+cats&go="))
    End Sub

    <Fact>
    Sub EnginesCountOnTheTabAndAColumnClickSortsUpThenDown()
        WriteConfig("Google")
        Dim form = StartBehindLogin()
        Dim engines = form.ListViewSearchEngines

        ' Only Google starts checked, so checking item 0 makes two, and unchecking item 3, which
        ' is Google, leaves one.
        engines.Items(0).Checked = True
        Assert.Equal("Search Engines (2)", form.XtraTabPageSearchEngines.Text)
        engines.Items(3).Checked = False
        Assert.Equal("Search Engines (1)", form.XtraTabPageSearchEngines.Text)

        ClickColumn(engines, 1)
        Assert.Equal({"Baidu", "Google", "Bing", "Ask", "Yahoo", "Mamma"}, engines.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        ClickColumn(engines, 1)
        Assert.Equal({"Mamma", "Yahoo", "Ask", "Bing", "Google", "Baidu"}, engines.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))

        ' The sorter is shared: another list's other column starts ascending.
        For Each url In {"http://b.org", "http://c.org", "http://a.org"}
            form.InsertListviewResults(url)
        Next
        ClickColumn(form.ListViewResults, 0)
        Assert.Equal({"http://a.org|", "http://b.org|", "http://c.org|"}, Rows(form.ListViewResults))
    End Sub

End Class

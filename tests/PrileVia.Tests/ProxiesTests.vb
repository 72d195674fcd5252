''' <summary>
''' Jobs 4 to 7: the Proxies, Keywords and Footprints tabs. The proxies under test are sites of the
''' tests' own: one whose ip check answers its own address, one whose check answers another, and a
''' closed port.
''' </summary>
Public Class ProxiesTests
    ''' <summary>
    ''' The address every proxy check fetches. Each Site below answers it with the address a proxy
    ''' reports.
    ''' </summary>
    Const IpCheck As String = "http://ipcheck.example/whatismyip/justip.php"
    Private Shared ReadOnly good As New Site(Function(line) If(line = IpCheck, "127.0.0.1", ""))
    ''' <summary>
    ''' Answers another address, so it fails the check even though it is reached.
    ''' </summary>
    Private Shared ReadOnly other As New Site(Function(line) If(line = IpCheck, "10.9.8.7", ""))
    ''' <summary>
    ''' Port 1 on the loopback, where the connect fails.
    ''' </summary>
    Private Const closed As String = "127.0.0.1:1"

    ''' <summary>
    ''' Presses the button drawn inside the ButtonEdit. Single fails the test unless there is
    ''' exactly one.
    ''' </summary>
    Private Shared Sub Browse(ByVal edit As DevExpress.XtraEditors.ButtonEdit)
        Click(edit.Controls.OfType(Of Button).Single())
    End Sub

    <Fact>
    Sub UseProxiesEnablesTheGroupAndBrowseLoadsAFile()
        WriteConfig()
        WriteFile("proxies.txt", " 127.0.0.1:3128 " & vbCrLf & "x" & vbCrLf & vbCrLf & "127.0.0.2:8080")
        WriteFile("more.txt", "127.0.0.5:80" & vbCrLf & "127.0.0.6:80")
        Dim form = StartBehindLogin()
        ' Proxies are off in config, so the group is disabled and the tab shows 0.
        Assert.False(form.GroupControlProxies.Enabled)
        Assert.Equal("Proxies (0)", form.XtraTabPageProxies.Text)

        form.CheckEditUseProxies.Checked = True

        Assert.True(form.GroupControlProxies.Enabled)
        Assert.Equal("Proxies (2)", form.XtraTabPageProxies.Text)
        Assert.Equal({"127.0.0.1:3128", "127.0.0.2:8080"}, XtraForm1.myProxies)

        ' The queued reply picks more.txt. Its text replaces the memo, and the count stays 2.
        Answer("Open", FileNames("more.txt"))
        Browse(form.ButtonEditProxiesFile)
        Assert.Equal(Path.Combine(Folder, "more.txt"), form.ButtonEditProxiesFile.Text)
        Assert.Equal(ReadFile("more.txt"), form.MemoEditProxies.Text)
        Assert.Equal("Proxies (2)", form.XtraTabPageProxies.Text)
        ' Appending a line break raises the count from 2 to 3. After an edit, the tab counts the
        ' memo's lines, the empty last one included.
        form.MemoEditProxies.Text &= vbCrLf
        Assert.Equal("Proxies (3)", form.XtraTabPageProxies.Text)

        ' Unchecking disables the group and resets the count to 0.
        form.CheckEditUseProxies.Checked = False
        Assert.False(form.GroupControlProxies.Enabled)
        Assert.Equal("Proxies (0)", form.XtraTabPageProxies.Text)
    End Sub

    <Fact>
    Sub ReloadAndTestKeepsTheProxiesWhoseCheckAnswersTheirOwnAddress()
        WriteConfig(useProxies:=True)
        ' Four lines: one passing proxy, one with a wrong answer, one closed port and one
        ' non-address. Only good survives.
        WriteFile("proxies.txt", String.Join(vbCrLf, good.Address, other.Address, closed, "x"))
        Dim form = StartBehindLogin()

        Click(form.SimpleButtonReloadProxiesAndTest)

        ' The survivors are written back to both the memo and proxies.txt, each line ending in a
        ' line break.
        Assert.Equal(good.Address & vbCrLf, form.MemoEditProxies.Text)
        Assert.Equal(good.Address & vbCrLf, ReadFile("proxies.txt"))
        Assert.Equal({good.Address}, XtraForm1.myProxies)
        Assert.Equal("Proxies (1)", form.XtraTabPageProxies.Text)
        ' other was actually asked, so it was dropped for its answer, not for being unreachable.
        Assert.Contains(IpCheck, other.Asked)
        Assert.Equal("Ready", XtraForm1.statusBarText)

        ' With Test Google on, a Google search through the proxy must come back too; none does here.
        form.CheckEditGoogleTest.Checked = True
        ' good answers that search with an empty string. The only proxy therefore fails, and memo
        ' and list end empty.
        Click(form.SimpleButtonReloadProxiesAndTest)
        Assert.Equal("", form.MemoEditProxies.Text)
        Assert.Empty(XtraForm1.myProxies)
    End Sub

    <Fact>
    Sub ReloadAndTestKeepsAWorkingProxyRunAfterRun()
        ' The answer ends in a line break, so the check's ReadLine leaves the rest of the response unread.
        Dim proxy As New Site(Function(line) If(line = IpCheck, "127.0.0.1" & vbCrLf, ""))
        ' The same proxy must pass on each of three runs, even though every check leaves part of
        ' the response unread.
        WriteConfig(useProxies:=True)
        WriteFile("proxies.txt", proxy.Address)
        Dim form = StartBehindLogin()

        For run = 1 To 3
            Click(form.SimpleButtonReloadProxiesAndTest)
            Assert.Equal(proxy.Address & vbCrLf, form.MemoEditProxies.Text)
        Next
    End Sub

    <Fact>
    Sub HarvestReadsTheListPagesAndTestsTheProxiesOnThem()
        WriteConfig(useProxies:=True)
        WriteFile("proxies.txt", "")
        Internet.Answer = Function(line) $"<tr><td>{good.Address}</td></tr> {other.Address}, 127.0.0.300 and 127.0.0.1 port 80"
        Dim form = StartBehindLogin()
        ' Recorded so the assert can show other was checked during this harvest.
        Dim othersChecks = other.Asked.Count

        Click(form.SimpleButtonScrappeProxiesAndTest)

        Assert.Contains("http://proxy.kgb.pl/proxy.txt", Internet.Asked)
        ' Eight distinct page requests in all, across the five list sites.
        Assert.Equal(8, {"my-proxy.com/proxy-list-", "kgb.pl", "hash.es", "wow.ag", "freeproxy.ch"}.Sum(Function(site) Internet.Asked.Where(Function(line) line.Contains(site)).Distinct().Count()))
        Assert.True(other.Asked.Count > othersChecks)
        Assert.Equal(good.Address & vbCrLf, form.MemoEditProxies.Text)
        Assert.Equal(good.Address & vbCrLf, ReadFile("proxies.txt"))
        ' The harvest button is enabled again once it finishes.
        Assert.True(form.SimpleButtonScrappeProxiesAndTest.Enabled)
    End Sub

    <Fact>
    Sub HarvestKeepsTheProxiesOfPagesThatComeBackTogether()
        WriteConfig(useProxies:=True)
        StartBehindLogin()
        Dim page = String.Concat(Enumerable.Range(0, 1000).Select(Function(n) $"10.1.{n \ 256}.{n Mod 256}:80 "))
        ' Six pages are asked at once (two a host); they are answered together, and so appended on
        ' several threads at once, three runs over.
        For run = 1 To 3
            ' Each answer waits, for up to 5000 ms, until six more requests have arrived, so the
            ' six pages return together.
            Dim asked = Internet.Asked.Count + 6
            Internet.Answer = Function(line)
                                  Threading.SpinWait.SpinUntil(Function() Internet.Asked.Count >= asked, 5000)
                                  Return page
                              End Function
            ' Eight pages of 1000 addresses give 8000 carriage returns, so Split yields 8001
            ' parts. Any address lost while pages append at once would lower the count.
            Assert.Equal(8 * 1000, ModuleScrapper.ScrapeProxies().Split(Chr(13)).Length - 1)
        Next
    End Sub

    <Fact>
    Sub StopEndsATestAtItsNextCheck()
        ' Each request takes a second, so the check is still waiting when Stop is clicked.
        Dim slow As New Site(Function(line)
                                 Threading.Thread.Sleep(1000)
                                 Return "127.0.0.1"
                             End Function)
        WriteConfig(useProxies:=True)
        WriteFile("proxies.txt", slow.Address)
        Dim form = StartBehindLogin()
        ' Stop is set to be clicked while the test below is still waiting on the slow site.
        ClickSoon(form.SimpleButtonProxiesStop)

        Click(form.SimpleButtonReloadProxiesAndTest)
        ' Waits past the one-second answer, so the check that follows Stop has run.
        Threading.Thread.Sleep(1500)

        ' The shared abort flag is set, the slow proxy is not kept, and proxies.txt is left empty.
        Assert.True(XtraForm1.abortThreads)
        Assert.Empty(XtraForm1.myProxies)
        Assert.Equal("", ReadFile("proxies.txt"))
    End Sub

    <Fact>
    Sub BrowseAddsKeywordFilesAndReplacesFootprints()
        WriteConfig()
        ' Keyword files are appended after the existing birds. Footprint files replace old.
        WriteFile("keywords.txt", "birds" & vbCrLf)
        WriteFile("footprints.txt", "old")
        WriteFile("cats.txt", "cats" & vbCrLf)
        WriteFile("dogs.txt", "dogs")
        WriteFile("blogs.txt", "inurl:blog" & vbCrLf)
        WriteFile("shops.txt", "intitle:shop")
        Dim form = StartBehindLogin()

        Answer("Open", FileNames("cats.txt", "dogs.txt"))
        Browse(form.ButtonEditKeywordsFile)
        Answer("Open", FileNames("blogs.txt", "shops.txt"))
        Browse(form.ButtonEditFootprintsFile)

        ' The three keywords are joined by line breaks with no empty line between them, even
        ' though two files ended in one. The path box shows the last file picked.
        Assert.Equal("birds" & vbCrLf & "cats" & vbCrLf & "dogs", form.MemoEditKeywords.Text)
        Assert.Equal(Path.Combine(Folder, "dogs.txt"), form.ButtonEditKeywordsFile.Text)
        Assert.Equal("Keywords (3)", form.XtraTabPageKeywords.Text)
        Assert.Equal("inurl:blog" & vbCrLf & "intitle:shop", form.MemoEditFootprints.Text)
        Assert.Equal(Path.Combine(Folder, "shops.txt"), form.ButtonEditFootprintsFile.Text)
        Assert.Equal("Footprints (2)", form.XtraTabPageFootprints.Text)
        ' An emptied memo still counts as one footprint.
        form.MemoEditFootprints.Text = ""
        Assert.Equal("Footprints (1)", form.XtraTabPageFootprints.Text)
    End Sub

End Class

''' <summary>
''' Jobs 10 to 14: the Results tab. Kit.Internet answers Google's toolbar PageRank query.
''' </summary>
Public Class ResultsTests

    Private Shared Function StartWithResults(ByVal ParamArray rows() As String) As XtraForm1
        WriteConfig()
        Dim form = StartBehindLogin()
        For Each row In rows
            form.ListViewResults.Items.Add(New ListViewItem(row.Split("|"c)))
        Next
        Return form
    End Function

    <Fact>
    Sub RemoveDuplicatesKeepsTheTopmostCopyOfAUrlThenOfADomain()
        Dim form = StartWithResults("http://a.com/1|", "http://b.com/|", "http://a.com/1|5", "http://a.com/2|3", "notaurl|")

        ClickDropDown(form.DropDownButtonRemoveDuplicates, "Remove Duplicate URL's")

        ' Order is not checked here, only which rows remain: four of the five.
        Assert.Equal({"http://a.com/1|", "http://a.com/2|3", "http://b.com/|", "notaurl|"}, Rows(form.ListViewResults).OrderBy(Function(r) r))
        Assert.Equal("Results (4)", form.XtraTabPageResults.Text)
        Assert.True(form.DropDownButtonRemoveDuplicates.Enabled)
        ' When done, the duplicates button is enabled again and Stop is off.
        Assert.False(form.SimpleButtonResultsStop.Enabled)

        ' Of a.com, the copy that now stands highest stays; a row with no host goes.
        Dim topmostOfA = Rows(form.ListViewResults).First(Function(r) r.Contains("a.com"))
        ' Domain mode keeps only the topmost of a.com/1 and a.com/2 and drops notaurl, leaving two
        ' rows.
        ClickDropDown(form.DropDownButtonRemoveDuplicates, "Remove Duplicate Domains")

        Assert.Equal({topmostOfA, "http://b.com/|"}.OrderBy(Function(r) r), Rows(form.ListViewResults).OrderBy(Function(r) r))
        Assert.Equal("Results (2)", form.XtraTabPageResults.Text)
    End Sub

    <Fact>
    Sub CheckPrFillsTheRankOrNaAfterThreeTriesDirectlyOrThroughAProxy()
        Internet.Answer = Function(line) If(line.Contains("tbr?client=navclient-auto&features=Rank&q=info:http%3A%2F%2Fa.com%2Fpage"), "Rank_1:1:4", "")
        Dim form = StartWithResults("http://a.com/page|", "http://b.com/|")
        Dim asked = Internet.Asked.Count

        ClickDropDown(form.DropDownButtonResultsCheckPR, "Check URL PR")

        ' a.com gets 4 in one request, while b.com fails three times and gets NA. That makes 1 + 3
        ' = 4 requests.
        Assert.Equal({"http://a.com/page|4", "http://b.com/|NA"}, Rows(form.ListViewResults))
        Assert.Equal(4, Internet.Asked.Count - asked)

        ' Check Domain PR asks for the host, through a random proxy when Use Proxies is on.
        Dim proxy As New Site(Function(line) If(line.EndsWith("q=info:a.com"), "Rank_1:1:7", ""))
        ' The shared proxy list now holds only the Site that ranks a.com at 7 and fails the rest.
        XtraForm1.myProxies = New List(Of String) From {proxy.Address}
        form.CheckEditUseProxies.Checked = True
        ClickDropDown(form.DropDownButtonResultsCheckPR, "Check Domain PR")
        Assert.Equal({"http://a.com/page|7", "http://b.com/|NA"}, Rows(form.ListViewResults))
        ' b.com's domain query reaches the proxy three times, once per try.
        Assert.Equal(3, proxy.Asked.Where(Function(line) line.EndsWith("q=info:b.com")).Count())

        ' With no proxy in the list, every try fails.
        XtraForm1.myProxies.Clear()
        ' With the list empty and Use Proxies still on, both rows end in NA.
        ClickDropDown(form.DropDownButtonResultsCheckPR, "Check URL PR")
        Assert.Equal({"http://a.com/page|NA", "http://b.com/|NA"}, Rows(form.ListViewResults))

        ' A line that is no proxy fails its tries like any other failure.
        XtraForm1.myProxies.Add("not a proxy")
        ' A malformed entry also leaves both rows at NA.
        ClickDropDown(form.DropDownButtonResultsCheckPR, "Check URL PR")
        Assert.Equal({"http://a.com/page|NA", "http://b.com/|NA"}, Rows(form.ListViewResults))
        ' Puts the Site back for the Stop case below.
        XtraForm1.myProxies(0) = proxy.Address

        ' Stop ends the run: a row stops trying after the try in hand.
        proxy.Answer = Function(line)
                           Threading.Thread.Sleep(400)
                           Return ""
                       End Function
        ' Each try now takes 400 ms and fails. Stop is set to arrive during the first try.
        ClickSoon(form.SimpleButtonResultsStop)
        asked = proxy.Asked.Count
        ClickDropDown(form.DropDownButtonResultsCheckPR, "Check Domain PR")
        ' Two requests in all, against the six that three tries for each of two rows would make.
        Assert.Equal(2, proxy.Asked.Count - asked)
        Assert.Equal({"http://a.com/page|NA", "http://b.com/|NA"}, Rows(form.ListViewResults))
    End Sub

    <Fact>
    Sub SaveAndCopyWriteUrlAndPrLinesOrUrlsAlone()
        ' "Retry 2" and an empty PR are both written as NA. Only the number 4 is written as it
        ' stands.
        Dim form = StartWithResults("http://a.com/|4", "http://b.com/|Retry 2", "http://c.com/|")
        File.Delete(Path.Combine(Folder, "with.txt"))
        File.Delete(Path.Combine(Folder, "without.txt"))
        ' Every line ends in a line break, the last one included.
        Dim withPr = "http://a.com/|4" & vbCrLf & "http://b.com/|NA" & vbCrLf & "http://c.com/|NA" & vbCrLf
        Dim withoutPr = "http://a.com/" & vbCrLf & "http://b.com/" & vbCrLf & "http://c.com/" & vbCrLf

        Answer("Save", FileNames("with.txt"))
        ClickDropDown(form.DropDownButtonResultsSaveToFile, "Save with PR")
        Answer("Save", FileNames("without.txt"))
        ClickDropDown(form.DropDownButtonResultsSaveToFile, "Save without PR")

        Assert.Equal(withPr, ReadFile("with.txt"))
        Assert.Equal(withoutPr, ReadFile("without.txt"))
        ' The clipboard gets the same text as the saved file.
        ClickDropDown(form.DropDownButtonResultsSaveToFile, "Copy to Clipboard w/ PR")
        Assert.Equal(withPr, Clipboard.GetText())
        ClickDropDown(form.DropDownButtonResultsSaveToFile, "Copy to Clipboard w/o PR")
        Assert.Equal(withoutPr, Clipboard.GetText())
    End Sub

    <Fact>
    Sub LoadReplacesAndAppendKeepsFromFilesAndTheClipboard()
        Dim form = StartWithResults("http://old.com/|1")
        ' The blank line is dropped and the spaces are trimmed. A line with no | gets an empty PR,
        ' and NA is read back as empty.
        WriteFile("saved.txt", "http://a.com/|3" & vbCrLf & "http://b.com/|NA" & vbCrLf & vbCrLf & "  http://c.com/  " & vbCrLf)

        Answer("Open", FileNames("saved.txt"))
        ClickDropDown(form.DropDownButtonResultsLoad, "Load Results from File")
        ' Load replaces old.com, and append then adds the same three rows again, making six.
        Assert.Equal({"http://a.com/|3", "http://b.com/|", "http://c.com/|"}, Rows(form.ListViewResults))
        Answer("Open", FileNames("saved.txt"))
        ClickDropDown(form.DropDownButtonResultsLoad, "Append Results from File")
        Assert.Equal(6, form.ListViewResults.Items.Count)
        Assert.Equal("Results (6)", form.XtraTabPageResults.Text)

        ' The clipboard text is read like a file, so e.com's x is dropped from the PR column.
        Clipboard.SetText("http://d.com/|2" & vbCrLf & "http://e.com/|x" & vbCrLf)
        ClickDropDown(form.DropDownButtonResultsLoad, "Load Results from Clipboard")
        Assert.Equal({"http://d.com/|2", "http://e.com/|"}, Rows(form.ListViewResults))
        ' The item is found by its text exactly as written, spelling included.
        ClickDropDown(form.DropDownButtonResultsLoad, "Append Results from Clipboad")
        Assert.Equal({"http://d.com/|2", "http://e.com/|", "http://d.com/|2", "http://e.com/|"}, Rows(form.ListViewResults))
        Assert.Equal("Results (4)", form.XtraTabPageResults.Text)
    End Sub

    <Fact>
    Sub DeleteRemovesTheSelectedRowsOrAllAfterYes()
        Dim form = StartWithResults("http://a.com/|", "http://b.com/|", "http://c.com/|")
        ' Rows 0 and 2 are selected, so only b.com remains after the delete.
        form.ListViewResults.Items(0).Selected = True
        form.ListViewResults.Items(2).Selected = True

        ClickDropDown(form.DropDownButtonDeleteResults, "Delete Selected URL(s)")
        Assert.Equal({"http://b.com/|"}, Rows(form.ListViewResults))
        Assert.Equal("Results (1)", form.XtraTabPageResults.Text)

        ' No leaves the row in place, and the following Yes clears the list.
        Answer("No")
        ClickDropDown(form.DropDownButtonDeleteResults, "Delete All URL's")
        Assert.Equal(1, form.ListViewResults.Items.Count)
        Answer("Yes")
        ClickDropDown(form.DropDownButtonDeleteResults, "Delete All URL's")
        Assert.Empty(form.ListViewResults.Items)
        Assert.Equal("Results (0)", form.XtraTabPageResults.Text)
    End Sub

End Class

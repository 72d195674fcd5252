''' <summary>
''' Job 1: the start reads config.xml and the three files and fills the form.
''' </summary>
Public Class StartTests

    <Fact>
    Sub LoadFillsTheFormFromConfigAndFiles()
        ' Config checks two engines and turns both options on. The three files supply the memo
        ' texts.
        WriteConfig("Bing Yahoo", useProxies:=True, googleTest:=True)
        WriteFile("keywords.txt", "cats" & vbCrLf & "dogs")
        WriteFile("footprints.txt", "inurl:blog")
        WriteFile("proxies.txt", "127.0.0.1:8080" & vbCrLf & "127.0.0.2:3128" & vbCrLf)
        ' Seen's count before the start, to show the start opens no box.
        Dim errorBoxes = Seen.Count

        Dim form = StartForm()

        Assert.Equal("cats" & vbCrLf & "dogs", form.MemoEditKeywords.Text)
        Assert.Equal("inurl:blog", form.MemoEditFootprints.Text)
        Assert.Equal("127.0.0.1:8080" & vbCrLf & "127.0.0.2:3128" & vbCrLf, form.MemoEditProxies.Text)
        Assert.True(form.CheckEditUseProxies.Checked)
        Assert.True(form.CheckEditGoogleTest.Checked)
        ' Engines are listed in a fixed alphabetical order whatever config holds. Item 2, Bing,
        ' has its description in the second column.
        Assert.Equal({"Ask", "Baidu", "Bing", "Google", "Mamma", "Yahoo"}, form.ListViewSearchEngines.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        Assert.Equal("Microsoft Search Engine", form.ListViewSearchEngines.Items(2).SubItems(1).Text)
        Assert.Equal({"Bing", "Yahoo"}, form.ListViewSearchEngines.CheckedItems.Cast(Of ListViewItem).Select(Function(i) i.Text))
        ' Each tab title carries its count: 2 proxies, 1 footprint, 2 keywords, 2 checked engines
        ' and 0 results.
        Assert.Equal({"Proxies (2)", "Footprints (1)", "Keywords (2)", "Search Engines (2)", "Results (0)"}, form.XtraTabControl1.TabPages.Cast(Of TabPage).Select(Function(p) p.Text))
        Assert.Equal({"Login", "Help"}, form.barDockControlTop.Controls.OfType(Of MenuStrip).Single().Items.Cast(Of ToolStripItem).Select(Function(i) i.Text))
        Assert.Equal("Ready", form.BarStaticItemStatus.Caption)
        ' Tabs stay disabled until a login.
        Assert.False(form.XtraTabControl1.Enabled)
        Assert.Equal(errorBoxes, Seen.Count)
    End Sub

End Class

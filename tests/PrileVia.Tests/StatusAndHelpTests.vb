''' <summary>
''' Jobs 15 and 16: the status bar with its low-memory action, and the Help menu.
''' </summary>
Public Class StatusAndHelpTests

    <Fact>
    Sub TheTimerShowsTheStatusAndFreeMemory()
        WriteConfig()
        Dim form = StartForm()
        ' The shared status text is what the timer copies to the bar.
        XtraForm1.statusBarText = "Harvesting Proxies"

        ' Waits, with a limit of 5, until the timer has copied the text. The free-memory caption
        ' must then be a whole number of MB.
        Pump(Function() form.BarStaticItemStatus.Caption = "Harvesting Proxies", 5)

        Assert.Matches("^Free Memory: \d+MB$", form.BarStaticItemFreeMemory.Caption)
        ' Reset so that later tests start from Ready.
        XtraForm1.statusBarText = "Ready"
    End Sub

    <Fact>
    Sub BelowTheThresholdTheResultsAreSavedAndTheListsEmptiedUntilMemoryComesBack()
        WriteConfig()
        Dim form = StartBehindLogin()
        form.InsertListviewResults("http://a.com/")
        form.InsertListviewResults("http://b.com/")
        form.InsertListviewRun("-", "Bing", "cats", "1", "2")
        ' saved_results under the startup folder is cleared, so Single finds only this run's file.
        Dim saved = Path.Combine(Application.StartupPath, "saved_results")
        If Directory.Exists(saved) Then Directory.Delete(saved, True)
        Dim message As String = Nothing
        ' Polls every 100 ms for the message box. Once found, it stops, records the text, lowers
        ' the threshold to 100 so the action stops recurring, and closes the box.
        Dim watcher As New Timer With {.Interval = 100}
        AddHandler watcher.Tick, Sub()
                                     Dim box = Application.OpenForms.OfType(Of FormMsgBox).FirstOrDefault()
                                     If box Is Nothing Then Return
                                     watcher.Stop()
                                     message = box.Label1.Text
                                     XtraForm1.minimumMemory = 100
                                     box.Close()
                                 End Sub
        watcher.Start()

        ' A threshold of Integer.MaxValue is above any free memory, so a timer tick takes the
        ' low-memory action.
        XtraForm1.minimumMemory = Integer.MaxValue
        ' Waits until the box has been seen and the timer runs again.
        Pump(Function() message IsNot Nothing AndAlso form.TimerUpdate.Enabled, 10)

        Dim file = Directory.GetFiles(saved).Single()
        ' The name is six digit groups in date-and-time form. Only the URLs are written, one per
        ' line.
        Assert.Matches("^\d+-\d+-\d+_\d+-\d+-\d+\.txt$", Path.GetFileName(file))
        Assert.Equal("http://a.com/" & vbCrLf & "http://b.com/" & vbCrLf, IO.File.ReadAllText(file))
        ' The message gives the file's path relative to the startup folder.
        Assert.EndsWith("Results are saved in: " & vbCrLf & "\saved_results\" & Path.GetFileName(file), message)
        Assert.Empty(form.ListViewResults.Items)
        Assert.Empty(form.ListViewRun.Items)
        Assert.Equal("Results (0)", form.XtraTabPageResults.Text)
        Directory.Delete(saved, True)
    End Sub

    <Fact>
    Sub AboutShowsTheProductAndItsVersion()
        WriteConfig()
        Dim form = StartForm()

        ' The About window is found among the open forms. Its title, product label and version
        ' label are checked, then it is closed.
        MenuItem(form, "About SolvaLin").PerformClick()

        Dim about = Application.OpenForms.OfType(Of XtraFormAbout).Single()
        Assert.Equal("About SolvaLin", about.Text)
        Assert.Equal("SolvaLin", about.LabelControlProduct.Text)
        Assert.Equal("Version 1.0.0.0", about.LabelControlVersion.Text)
        about.Close()
    End Sub

End Class

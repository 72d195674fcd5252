Imports System.Text.RegularExpressions
Imports DevExpress.XtraEditors
Imports HunterLibrary
Imports System.Runtime.Remoting.Channels.Tcp
Imports System.Runtime.Remoting.Channels
Imports System.Runtime.Remoting

''' <summary>
''' The main form. It holds the proxy, footprint, keyword and search-engine inputs, queues one
''' thread-pool work item per query and engine pair, and collects the found links in
''' ListViewResults.
''' </summary>
Public Class XtraForm1
    Inherits DevExpress.XtraEditors.XtraForm

    Public k As String = ClassUtils._k  'Don't Touch
    Public l(2) As String 'Don't Touch
    ''' <summary>
    ''' LoadProxies replaces this list with a new one rather than clearing it.
    ''' </summary>
    Public Shared myProxies As List(Of String) = New List(Of String)
    Public Shared server As IMyRemoteObject 'Don't Touch
    Dim channel As IChannel = New TcpClientChannel() 'Don't Touch
    Dim lvwColumnSorter As ClassUtils.ListViewColumnSorter = New ClassUtils.ListViewColumnSorter
    ''' <summary>
    ''' Set by the proxies Stop button. Every loop that reads it ends on its next check.
    ''' </summary>
    Public Shared abortThreads As Boolean = False
    ''' <summary>
    ''' Set by Stop Hunting and read by the query workers between pages and during their waits.
    ''' </summary>
    Public Shared abortRun As Boolean = False
    ''' <summary>
    ''' Set by the results Stop button and read by duplicate removal and the PR checks.
    ''' </summary>
    Public Shared stopClicked As Boolean = False
    ''' <summary>
    ''' Declared without a type, so it is an Object. It is shared text for the status bar, written
    ''' by both the UI thread and the workers.
    ''' </summary>
    Public Shared statusBarText = "Ready"
    Public Shared mySearchEngines As Dictionary(Of String, ClassSearches.searchEngines) = New Dictionary(Of String, ClassSearches.searchEngines)

    ''' <summary>
    ''' While proxies are off, the tab always shows 0 whatever the list holds.
    ''' </summary>
    Private Sub CheckEditUseProxies_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEditUseProxies.CheckedChanged
        GroupControlProxies.Enabled = CheckEditUseProxies.Checked
        If CheckEditUseProxies.Checked = True Then
            XtraTabPageProxies.Text = "Proxies (" & myProxies.Count.ToString & ")"
        Else
            XtraTabPageProxies.Text = "Proxies (0)"
        End If
    End Sub

    ''' <summary>
    ''' Settings are saved first. The server logout runs only while logged in, and any error is
    ''' ignored so closing is never stopped.
    ''' </summary>
    Private Sub XtraForm1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            SaveSettings()
            If BarButtonItemLogin.Caption = "Logout" Then server._o(k)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Tries the first server and falls back to the second only when the first throws. The result
    ''' is True only when ___c(7) returns 3.
    ''' </summary>
    Public Shared Function ServerConnect() As Boolean
        'Connect To Server via TCP
        Try
            server = CType(Activator.GetObject(GetType(IMyRemoteObject), My.Settings.ServerAddress1), IMyRemoteObject)
            ' A reply other than 3 that does not throw skips the second server and ends in False
            ' at the bottom.
            If server.___c(7) = 3 Then Return True
        Catch ex As Exception
            Try
                server = CType(Activator.GetObject(GetType(IMyRemoteObject), My.Settings.ServerAddress2), IMyRemoteObject)
                If server.___c(7) = 3 Then Return True
            Catch
                Return False
            End Try
        End Try
        Return False
    End Function

    ''' <summary>
    ''' The channel is registered before LoadSettings because LoadSettings makes the first remote
    ''' call. Any failure here shows the message and closes the form.
    ''' </summary>
    Private Sub XtraForm1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            ' With this off, HTTP requests send their body at once instead of waiting for a
            ' 100-Continue reply.
            Net.ServicePointManager.Expect100Continue = False
            ChannelServices.RegisterChannel(channel, False)
            LoadSettings()
            LoadProxies()
            BindSearchEngines()
        Catch ex As Exception
            MsgBox("Error: " & ex.Message, MsgBoxStyle.Critical, "Error")
            Me.Close()
        End Try
    End Sub

    Sub LoadSettings()
        'Version Number
        Me.Text = Application.ProductVersion

        'Connect To Server via TCP
        XtraForm1.ServerConnect()

        'Files Paths and Settings
        ButtonEditProxiesFile.Text = GetXmlValue("config.xml", "config/files", "proxies")
        ButtonEditKeywordsFile.Text = GetXmlValue("config.xml", "config/files", "keywords")
        ButtonEditFootprintsFile.Text = GetXmlValue("config.xml", "config/files", "footprints")
        ' CBool throws on config text that is not a Boolean. XtraForm1_Load catches that and
        ' closes the form.
        CheckEditUseProxies.Checked = CBool(GetXmlValue("config.xml", "config/options", "use_proxies"))
        CheckEditGoogleTest.Checked = CBool(GetXmlValue("config.xml", "config/options", "google_test"))
        GroupControlProxies.Enabled = CheckEditUseProxies.Checked

        ' Load Keywords and Footprints
        MemoEditKeywords.Text = FileRead(ButtonEditKeywordsFile.Text)
        MemoEditFootprints.Text = FileRead(ButtonEditFootprintsFile.Text)

        'If login (encrypted file) exist and user can login set login button
        If IO.File.Exists("login") Then
            Dim s() As String
            ' The decrypted login file holds the user name and password joined by "{{[[]]}}". With
            ' fewer than two parts, no login is attempted.
            s = Split(AES_Decrypt(FileRead("login"), "LOGIN_FILE_KEY"), "{{[[]]}}")
            If s.Count > 1 Then
                'Login Post
                If LoginForm1.CheckLoginPost(s(0), s(1)) Then
                    ' Enables the main controls after a successful post check. The server check
                    ' below can still undo this.
                    BarButtonItemLogin.Caption = "Logout"
                    XtraTabControl1.Enabled = True
                    ListViewRun.Enabled = True
                    SimpleButtonStart.Enabled = True
                End If
                'Login Server
                If server._c(CStr(s(0)), CStr(s(1)), k) <> CStr(k(2)) Then
                    MsgBox("Username or Password incorrect, or error connecting to DordaLio servers", MsgBoxStyle.Critical, "Error")
                    BarButtonItemLogin.Caption = "Login"
                    XtraTabControl1.Enabled = False
                    ListViewRun.Enabled = False
                    SimpleButtonStart.Enabled = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' With an empty path, myProxies and the memo keep their previous contents.
    ''' </summary>
    Sub LoadProxies()
        'Check n Load If File Exist
        If ButtonEditProxiesFile.Text = "" Then Exit Sub
        myProxies = New List(Of String)
        Dim fileText As String = FileRead(ButtonEditProxiesFile.Text)
        ObjectSafeText(MemoEditProxies, fileText)
        ' Split with vbNewLine splits only at the carriage return. Every piece after the first
        ' therefore keeps a leading line feed, which the Replace on the next line removes.
        Dim lines() As String = fileText.Split(vbNewLine)
        For Each p As String In lines
            ' Lines of 0 or 1 characters after trimming are not added as proxies.
            p = p.Replace(vbCr, "").Replace(vbLf, "").Trim
            If p.Length > 1 Then myProxies.Add(p)
        Next
        'Reload Tab Heading
        If CheckEditUseProxies.Checked = True Then
            XtraTabPageProxies.Text = "Proxies (" & myProxies.Count.ToString & ")"
        Else
            XtraTabPageProxies.Text = "Proxies (0)"
        End If
    End Sub

    ' Update Keywords List Size
    Private Sub MemoEditKeywords_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MemoEditKeywords.EditValueChanged
        ' The count is the number of carriage returns plus one. An empty memo shows 1, and a
        ' trailing newline adds one.
        Dim lineCount As Integer = MemoEditKeywords.Text.Split(vbNewLine).Length
        XtraTabPageKeywords.Text = "Keywords (" & lineCount & ")"
    End Sub
    ' Update Footprints List Size
    Private Sub MemoEditFootprints_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MemoEditFootprints.EditValueChanged
        Dim lineCount As Integer = MemoEditFootprints.Text.Split(vbNewLine).Length
        XtraTabPageFootprints.Text = "Footprints (" & lineCount & ")"
    End Sub

    ' Select Proxies File To Open
    Private Sub ButtonEditProxiesFile_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ButtonEditProxiesFile.ButtonClick
        Dim fileName As Object = MyOpenFileDialog()
        If IsNothing(fileName) Then Exit Sub
        ButtonEditProxiesFile.Text = fileName
        MemoEditProxies.Text = FileRead(fileName)
    End Sub

    ''' <summary>
    ''' Order: load, test, save the memo back to the file, then reload so myProxies matches the
    ''' tested list.
    ''' </summary>
    Private Sub SimpleButtonReloadProxiesAndTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButtonReloadProxiesAndTest.Click
        LoadProxies()
        TestProxies(MemoEditProxies.Text)
        FileSave(ButtonEditProxiesFile.Text, MemoEditProxies.Text)
        LoadProxies()
        statusBarText = "Ready"
    End Sub

    Private Sub SimpleButtonScrappeProxiesAndTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButtonScrappeProxiesAndTest.Click

        statusBarText = "Harvesting Proxies..."

        Dim proxies As String = ScrapeProxies()
        TestProxies(proxies)
        ' The file receives the memo text, not the harvested string, so it holds whatever the memo
        ' shows after testing.
        FileSave(ButtonEditProxiesFile.Text, MemoEditProxies.Text)
        LoadProxies()
        statusBarText = "Ready"
    End Sub

    Private Sub SimpleButtonProxiesStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButtonProxiesStop.Click
        abortThreads = True
    End Sub

    ''' <summary>
    ''' Runs every 1500 ms. Worker threads set statusBarText instead of touching controls, and this
    ''' tick copies it to the status bar.
    ''' </summary>
    Private Sub TimerUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerUpdate.Tick
        Dim memoryfree As Integer = GetFreeMemory()
        StatusUpdate(statusBarText, memoryfree.ToString())

        If memoryfree < minimumMemory Then
            LowMemoryAction()
        End If
    End Sub

    Public Sub StatusUpdate(ByVal statusText As String, ByVal statusFreeMemory As String)
        'Status Bar Changes Based on System Status
        BarStaticItemStatus.Caption = statusText
        BarStaticItemStatus.Refresh()
        BarStaticItemFreeMemory.Caption = "Free Memory: " & statusFreeMemory & "MB"
        BarStaticItemFreeMemory.Refresh()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The threshold is in MB, the same unit the status bar shows for free memory.
    ''' </summary>
    Public Shared minimumMemory As Integer = 100
    ''' <summary>
    ''' Saves all results to a timestamped file, empties both result lists, then blocks the UI,
    ''' polling every second, until free memory reaches minimumMemory. The loop has no other exit.
    ''' </summary>
    Public Sub LowMemoryAction()

        ' The timer is stopped first so its tick cannot call this method again during the wait.
        TimerUpdate.Stop()

        'If results amount is huge, doing updatelistview may be slow, better to block gui.
        Dim filename As String = "\saved_results\" & Now.Day.ToString & "-" & Now.Month.ToString & "-" & Now.Year.ToString & "_" & Now.Hour.ToString & "-" & Now.Minute.ToString & "-" & Now.Second.ToString & ".txt"
        Dim frmMsgBox As New FormMsgBox
        frmMsgBox.Label1.Text = "Hunter detected a system memory issue." & vbCrLf & "Try to free more memory." & vbCrLf & "Results are saved in: " + vbCrLf + filename
        frmMsgBox.Show()
        ' DoEvents lets the message window paint before the long save starts.
        Application.DoEvents()

        'Saving Results
        Dim builder As New System.Text.StringBuilder
        For rowIndex = 0 To ListViewResults.Items.Count - 1
            builder.Append(SafeListViewItemRead(ListViewResults.Items(rowIndex), 0) & vbCrLf)
        Next
        If Not IO.Directory.Exists(Application.StartupPath & "\saved_results") Then
            IO.Directory.CreateDirectory(Application.StartupPath & "\saved_results")
        End If
        FileSave(Application.StartupPath & filename, builder.ToString)
        builder.Clear()
        ListViewResults.Items.Clear()
        ListViewRun.Items.Clear()
        ObjectSafeText(XtraTabPageResults, "Results (0)")
        GC.Collect()
        Dim memoryfree As Integer = GetFreeMemory()

        While memoryfree < minimumMemory
            'Trying to free Memory
            Threading.Thread.Sleep(1000)
            Application.DoEvents()
            'Get Updated Memory Status
            memoryfree = GetFreeMemory()
            StatusUpdate(statusBarText, memoryfree.ToString())
        End While

        TimerUpdate.Start()

    End Sub

    ' Select Keywords File To Open
    Private Sub ButtonEditKeywordsFile_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ButtonEditKeywordsFile.ButtonClick
        ' Keywords are added to the existing memo, while footprints are cleared first. The path
        ' box shows the last file chosen, and file contents are joined with no separator between
        ' them.
        Dim files As Object = MyOpenFileDialog(True)
        If IsNothing(files) Then Exit Sub
        For Each file As String In files
            ButtonEditKeywordsFile.Text = file
            MemoEditKeywords.Text += FileRead(file)
        Next

    End Sub
    ' Select Footprints File To Open
    Private Sub ButtonEditFootprintsFile_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ButtonEditFootprintsFile.ButtonClick
        Dim files As Object = MyOpenFileDialog(True)
        If IsNothing(files) Then Exit Sub
        MemoEditFootprints.Text = ""
        For Each file As String In files
            ButtonEditFootprintsFile.Text = file
            MemoEditFootprints.Text += FileRead(file)
        Next
    End Sub

    'Remove Results Url Duplicates
    Private Sub BarButtonItemResultsRemoveDuplicateURL_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemResultsRemoveDuplicateURL.ItemClick

        'GUI Block
        EnableResultsButtons(False)
        stopClicked = False
        statusBarText = "Removing Duplicates"

        Dim count As Integer = 0
        Dim rows As New List(Of String())
        Dim uniqueItems As New List(Of ListViewItem)
        Dim unique As Boolean = True

        'Add Listview Urls And PR To a List Of Arrays
        For Each i As ListViewItem In ListViewResults.Items
            ' Only the URL and PR columns are copied, so a rebuilt row keeps its PR value.
            rows.Add(New String() {i.SubItems(0).Text, i.SubItems(1).Text})
        Next

        'Compare Urls and Remove Duplicates
        With ListViewResults
            ' Each row is compared from the bottom up with every row above it, so time grows with
            ' the square of the row count. The topmost copy of each URL survives. Example: rows a,
            ' b, a, c keep a, b and c.
            For cx As Integer = rows.Count - 1 To 0 Step -1
                unique = True
                Dim url As String = rows(cx)(0)
                If stopClicked = True Then Exit For
                For cy As Integer = cx - 1 To 0 Step -1
                    If stopClicked = True Then Exit For
                    If url = rows(cy)(0) Then
                        'Duplicate found - keeps the result on top
                        count += 1
                        statusBarText = "Removing Duplicates: " & count & " Found"
                        unique = False
                        Exit For
                    End If
                Next
                If unique Then
                    uniqueItems.Add(New ListViewItem(rows(cx).ToArray))
                End If
            Next
            'Refresh Listview
            .Items.Clear()
            .Items.AddRange(uniqueItems.ToArray)

            'Update Results Tab
            ObjectSafeText(XtraTabPageResults, "Results (" & .Items.Count & ")")
        End With

        'GUI UnBlock
        EnableResultsButtons(True)
        statusBarText = "Ready"

    End Sub

    'Remove Results Domain Duplicates
    Private Sub BarButtonItemResultsRemoveDuplicateDomains_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemResultsRemoveDuplicateDomains.ItemClick
        'GUI Block
        EnableResultsButtons(False)
        stopClicked = False
        statusBarText = "Removing Duplicates"

        Dim count As Integer = 0
        Dim rows As New List(Of String())
        Dim uniqueItems As New List(Of ListViewItem)
        Dim unique As Boolean = True

        'Add Listview Urls And PR To a List Of Arrays
        For Each i As ListViewItem In ListViewResults.Items
            Dim url As String = i.SubItems(0).Text
            ' Each entry holds host, URL and PR. Only URL and PR are put back into the rebuilt
            ' row.
            rows.Add(New String() {GetHostFromURL(url), url, i.SubItems(1).Text})
        Next

        'Compare Domains and Remove Duplicates
        With ListViewResults
            For cx As Integer = rows.Count - 1 To 0 Step -1
                unique = True
                Dim host As String = rows(cx)(0)
                ' A row whose host comes back empty never reaches uniqueItems, so it is removed from
                ' the list.
                If host = "" Then Continue For
                If stopClicked = True Then Exit For
                For cy As Integer = cx - 1 To 0 Step -1
                    If stopClicked = True Then Exit For
                    If host = rows(cy)(0) Then
                        'Duplicate found - keeps the result on top
                        count += 1
                        statusBarText = "Removing Duplicates: " & count & " Found"
                        unique = False
                        Exit For
                    End If
                Next
                If unique Then
                    uniqueItems.Add(New ListViewItem(New String() {rows(cx)(1), rows(cx)(2)}))
                End If
            Next
            'Refresh Listview
            .Items.Clear()
            .Items.AddRange(uniqueItems.ToArray)
            'Update Results Tab
            ObjectSafeText(XtraTabPageResults, "Results (" & .Items.Count & ")")
        End With

        'GUI UnBlock
        EnableResultsButtons(True)
        statusBarText = "Ready"

    End Sub

    ' Enable or Disable All Buttons and Options
    Sub EnableResultsButtons(ByVal ena As Boolean)
        DropDownButtonDeleteResults.Enabled = ena
        DropDownButtonRemoveDuplicates.Enabled = ena
        DropDownButtonResultsCheckPR.Enabled = ena
        DropDownButtonResultsSaveToFile.Enabled = ena
        SimpleButtonResultsStop.Enabled = Not ena
    End Sub

    Private Sub SimpleButtonStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButtonStart.Click
        'Download Authentication from server ( To prevent sharing of executable )
        Try
            If (server.__c(k) <> CStr((k(3)))) Then
                MsgBox("Error: To many Hunter applications open", MsgBoxStyle.Critical, "Error")
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox("Error: Can't connect to servers", MsgBoxStyle.Critical, "Error")
            Me.Close()
        End Try

        If ListViewSearchEngines.CheckedItems.Count = 0 Then
            MsgBox("Select at least one search engine", MsgBoxStyle.Critical, "Hunter Error")
            Exit Sub
        End If

        'Gui block
        ListViewRun.Items.Clear()
        GroupControlProxies.Enabled = False
        abortRun = False
        useProxies = CheckEditUseProxies.Checked
        ' The edited memo is saved and reloaded so the workers draw from the current proxy list.
        If useProxies Then FileSave(ButtonEditProxiesFile.Text, MemoEditProxies.Text) : LoadProxies()
        SimpleButtonStart.Enabled = False
        SimpleButtonStop.Enabled = True
        XtraTabControl1.SelectedTabPage = XtraTabPageResults


        ' if file exist delete (so backups dont keep appending)
        If IO.File.Exists(Application.StartupPath & "\backup\backup.txt") Then IO.File.Delete(Application.StartupPath & "\backup\backup.txt")
        TimerBackupPosition = 0

        ' enable backup timer (backup each 10 minutes)
        TimerBackup.Enabled = True

        'Start Run
        queriesCompleted = 0
        Dim combination As New List(Of String)


        ' Each non-empty footprint is paired with every keyword line as "footprint+keyword". An
        ' empty keyword line gives the footprint alone. Example: 2 footprints x 3 keywords = 6
        ' queries, and with 2 engines checked that makes 12 work items.
        For Each fp As String In MemoEditFootprints.Text.Replace(vbCr, "").Split(vbLf)
            If fp.Length = 0 Then Continue For
            For Each keyword As String In MemoEditKeywords.Text.Replace(vbCr, "").Split(vbLf)
                If keyword.Length = 0 Then
                    combination.Add(URLEncode(fp))
                Else
                    combination.Add(URLEncode(fp & "+" & keyword))
                End If
            Next
        Next

        queriesToRun = New List(Of ClassSearches.QuerySearchEngine)

        For Each q As String In combination
            If abortRun Then Exit For
            For Each lvi As ListViewItem In ListViewSearchEngines.CheckedItems
                If abortRun Then Exit For
                Dim engineName As String = lvi.SubItems(0).Text
                Dim se As ClassSearches.searchEngines = mySearchEngines(engineName)
                ' The {query} placeholder in the engine's Params is replaced with the encoded
                ' footprint and keyword text.
                Dim query As String = se.Params.Replace("{query}", q)
                Dim t As ClassSearches.QuerySearchEngine = New ClassSearches.QuerySearchEngine
                t.Query = query
                t.SE = se
                t.FootprintKeywords = q
                queriesToRun.Add(t)
            Next
        Next

        statusBarText = "Queries " & queriesCompleted & "/" & queriesToRun.Count

        'Task - Thread
        For Each qse As ClassSearches.QuerySearchEngine In queriesToRun
            ' Copying into h gives each lambda its own variable. Capturing the loop variable
            ' directly could hand several work items the same query.
            Dim h As ClassSearches.QuerySearchEngine = qse
            Threading.ThreadPool.QueueUserWorkItem(Sub() QuerySEWorker(h))
        Next

        ' The UI thread polls every 100 ms and calls DoEvents so the form keeps painting and Stop
        ' can set abortRun. With no queries queued, the loop ends at once. WaitForThreadPool then
        ' waits for the remaining workers.
        Do Until queriesCompleted = queriesToRun.Count
            Threading.Thread.Sleep(100)
            Application.DoEvents()
            If abortRun Then Exit Do
        Loop
        WaitForThreadPool()

        'GUI Unblock
        If CheckEditUseProxies.Checked Then GroupControlProxies.Enabled = True
        SimpleButtonStart.Enabled = True : SimpleButtonStop.Enabled = False
        statusBarText = "Ready"
        ' disable backup timer
        TimerBackup.Enabled = False
    End Sub
    Public Shared queriesToRun As List(Of ClassSearches.QuerySearchEngine) = New List(Of ClassSearches.QuerySearchEngine)
    Public Shared useProxies As Boolean = False
    Public Shared queriesCompleted As Integer = 0
    Public Shared myRandom As Random = New Random

    ''' <summary>
    ''' Fetches result pages for one query until three pages have come back without a next-page
    ''' match. The miss count is never reset, so the misses need not be consecutive. After every
    ''' page it waits 14 x 500 ms = 7 s and checks abortRun every half second.
    ''' </summary>
    Sub QuerySEWorker(ByVal qse As ClassSearches.QuerySearchEngine)
        Try

            If abortRun Then Exit Try

            Dim page As String
            Dim nextPage As String
            Dim nextPageRegex As New Regex(qse.SE.RegexNextPage.RegexString)
            Dim url As String = qse.SE.Host & qse.Query
            Dim pagination As Integer = 1
            Dim countNoMoreResults As Integer = 0
            Dim proxy As String
            Dim linksFound As Integer
            Do
                page = ""
                proxy = "-"

                If useProxies Then
                    ' A random proxy is chosen for every page. With an empty list, Next(0, 0)
                    ' returns 0 and indexing throws, and the catch then ends this query.
                    proxy = myProxies(myRandom.Next(0, myProxies.Count))
                    page = GetPageSource(url, proxy)
                Else
                    page = GetPageSource(url)
                End If
                If abortRun Then Exit Try

                ' return links count results so we can put on ListViewRun
                linksFound = GetLinks(page, qse.SE.RegexLink.RegexString, qse.SE.RegexLink.RegexGroup)

                InsertListviewRun(proxy, qse.SE.Name, qse.FootprintKeywords, pagination.ToString & If(countNoMoreResults > 0, " [Retry]", ""), linksFound)

                Dim nextPageMatch = nextPageRegex.Match(page)
                ' When the match fails, this group value is empty and is not used.
                nextPage = nextPageMatch.Groups(qse.SE.RegexNextPage.RegexGroup).Value
                If nextPageMatch.Success Then
                    For i = 1 To 14
                        Threading.Thread.Sleep(500)
                        Application.DoEvents()
                        If abortRun Then Exit Try
                    Next
                    pagination += 1
                    url = qse.SE.Host & nextPage
                Else
                    ' The url is left unchanged, so the same page is fetched again and its row is
                    ' marked [Retry]. The mark stays on all later rows for this query.
                    countNoMoreResults += 1
                    For i = 1 To 14
                        Threading.Thread.Sleep(500)
                        Application.DoEvents()
                        If abortRun Then Exit Try
                    Next
                End If

            Loop Until countNoMoreResults > 2

        Catch ex As Exception
        End Try
        ' This line is outside the Try, so it runs even when an exception or abortRun ended the
        ' query early. Without it, the wait loop in SimpleButtonStart_Click would never reach
        ' queriesToRun.Count.
        Threading.Interlocked.Increment(queriesCompleted)
        If Not abortRun Then statusBarText = "Queries " & queriesCompleted & "/" & queriesToRun.Count
    End Sub

    Function GetLinks(ByVal source As String, ByVal linkRegex As String, ByVal group As Integer) As Integer
        Dim matches As MatchCollection = Regex.Matches(source, linkRegex)
        Dim link As String
        For Each m As Match In matches
            link = URLDecode(m.Groups(group).Value)
            If Not link.StartsWith("http") Then link = "http://" & link
            InsertListviewResults(link)
        Next
        Return matches.Count
    End Function

    Sub InsertListviewResults(ByVal item As String)
        Dim lvi As ListViewItem = New ListViewItem(item)
        ' The PR column starts empty and is filled later by CheckPR.
        lvi.SubItems.Add("")
        InsertListviewItem(ListViewResults, lvi)
        ObjectSafeText(XtraTabPageResults, "Results (" & ListViewResults.Items.Count & ")")
    End Sub

    ''' <summary>
    ''' Values go in the order of ListViewRun's columns: proxy, engine, query, page, links.
    ''' </summary>
    Sub InsertListviewRun(ByVal proxy As String, ByVal engine As String, ByVal query As String, ByVal page As String, ByVal links As String)
        Dim lvi As ListViewItem = New ListViewItem(proxy)
        lvi.SubItems.Add(engine)
        lvi.SubItems.Add(query) ' footprint + keywords
        lvi.SubItems.Add(page) ' pagination
        lvi.SubItems.Add(links) ' links found
        InsertListviewItem(ListViewRun, lvi)
    End Sub

    Private Sub SimpleButtonStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButtonStop.Click
        abortRun = True
        statusBarText = "Stopping the run..."
    End Sub
    Private Sub DropDownButtonRemoveDuplicates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DropDownButtonRemoveDuplicates.Click
        DropDownButtonRemoveDuplicates.ShowDropDown()
    End Sub

    ''' <summary>
    ''' Makes up to 3 attempts. A return of -1 means the attempt failed and the cell shows "Retry
    ''' n". After three failures the cell shows "NA". If stopped before the first attempt, the cell
    ''' is left as it was.
    ''' </summary>
    Sub CheckPR(ByVal lvIndex As Integer, ByVal proxyEnable As Boolean, ByVal onlyDomain As Boolean)
        Dim prValue As Integer
        Dim url As String = SafeListviewRead(ListViewResults, lvIndex, 0)
        If onlyDomain Then
            url = GetHostFromURL(url)
        End If

        prValue = 0
        For fetch = 1 To 3 '3 fetch on trying to get pr

            If stopClicked Then Exit For

            If proxyEnable AndAlso myProxies.Count = 0 Then
                ' With no proxy in the list there is none to ask through, and the try fails.
                prValue = -1
            ElseIf proxyEnable Then
                Dim proxy As String = myProxies(myRandom.Next(0, myProxies.Count))
                If proxy.StartsWith("http://") = False Then proxy = "http://" & proxy
                prValue = GooglePR.GetPR.MyPR(url, proxy)
            Else
                prValue = GooglePR.GetPR.MyPR(url)
            End If
            Application.DoEvents()
            If prValue = -1 Then
                SafeListviewChange(ListViewResults, lvIndex, 1, "Retry " & fetch)
            Else
                SafeListviewChange(ListViewResults, lvIndex, 1, prValue)
                Exit For
            End If

        Next
        If prValue = -1 Then
            SafeListviewChange(ListViewResults, lvIndex, 1, "NA")
        End If
    End Sub

    Private Sub BarButtonItemResultsCheckURLPR_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemResultsCheckURLPR.ItemClick

        stopClicked = False
        statusBarText = "Checking PR"

        EnableResultsButtons(False)
        Dim proxyEnable As Boolean = CheckEditUseProxies.Checked

        ' These limits apply to the whole process's thread pool. They stay in force afterwards for
        ' the domain PR check and for query workers, which set no limits of their own.
        Threading.ThreadPool.SetMaxThreads(100, 100)
        Threading.ThreadPool.SetMinThreads(100, 100)


        For cx As Integer = 0 To ListViewResults.Items.Count - 1
            ' Copying into lvIndex gives each queued lambda its own row index.
            Dim lvIndex As Integer = cx
            If stopClicked Then Exit For
            Threading.ThreadPool.QueueUserWorkItem(Sub() CheckPR(lvIndex, proxyEnable, False))
        Next
        WaitForThreadPool()
        EnableResultsButtons(True)
        statusBarText = "Ready"
    End Sub


    Private Sub BarButtonItemResultsCheckDomainPR_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemResultsCheckDomainPR.ItemClick
        stopClicked = False
        statusBarText = "Checking PR"


        EnableResultsButtons(False)
        Dim proxyEnable As Boolean = CheckEditUseProxies.Checked

        For cx As Integer = 0 To ListViewResults.Items.Count - 1
            Dim lvIndex As Integer = cx
            If stopClicked Then Exit For
            Threading.ThreadPool.QueueUserWorkItem(Sub() CheckPR(lvIndex, proxyEnable, True))
        Next

        WaitForThreadPool()
        EnableResultsButtons(True)
        statusBarText = "Ready"
    End Sub

    Private Sub DropDownButtonResultsCheckPR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DropDownButtonResultsCheckPR.Click
        DropDownButtonResultsCheckPR.ShowDropDown()
    End Sub


    Private Sub BarButtonItemSaveWithPr_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemSaveWithPr.ItemClick
        Dim save As New SaveFileDialog
        save.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
        save.AddExtension = True
        save.OverwritePrompt = True
        If save.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim builder As New System.Text.StringBuilder
            For Each i As ListViewItem In ListViewResults.Items
                Dim pr As String = i.SubItems(1).Text
                ' Any non-numeric PR, such as empty, "Retry n" or "NA", is written as NA. The
                ' loaders read this url|pr format back.
                builder.Append(i.SubItems(0).Text & "|" & If(IsNumeric(pr), pr, "NA") & vbCrLf)
            Next
            FileSave(save.FileName, builder.ToString)
        End If
    End Sub

    Private Sub BarButtonItemSaveWithoutPR_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemSaveWithoutPR.ItemClick
        Dim save As New SaveFileDialog
        save.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
        save.AddExtension = True
        save.OverwritePrompt = True
        If save.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim builder As New System.Text.StringBuilder
            For Each i As ListViewItem In ListViewResults.Items
                builder.Append(i.SubItems(0).Text & vbCrLf)
            Next
            FileSave(save.FileName, builder.ToString)
        End If
    End Sub

    ''' <summary>
    ''' One sorter is shared by three lists, so the sort column and order carry over from one list
    ''' to another.
    ''' </summary>
    Private Sub ListViewResults_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListViewResults.ColumnClick, ListViewRun.ColumnClick, ListViewSearchEngines.ColumnClick

        If IsNothing(lvwColumnSorter.Order) Then
            'First Time
            lvwColumnSorter.Order = SortOrder.Ascending
        End If

        If e.Column = lvwColumnSorter.SortColumn Then
            If lvwColumnSorter.Order = SortOrder.Ascending Then
                lvwColumnSorter.Order = SortOrder.Descending
            Else
                lvwColumnSorter.Order = SortOrder.Ascending
            End If
        Else
            lvwColumnSorter.SortColumn = e.Column
            lvwColumnSorter.Order = Windows.Forms.SortOrder.Ascending
        End If
        ' Perform the sort with these new sort options.
        sender.ListViewItemSorter = lvwColumnSorter
        sender.Sort()
    End Sub

    Private Sub DropDownButtonResultsSaveToFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DropDownButtonResultsSaveToFile.Click
        DropDownButtonResultsSaveToFile.ShowDropDown()
    End Sub

    Private Sub BarButtonItemLogin_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemLogin.ItemClick
        'Login Or Logout Button Pressed
        If BarButtonItemLogin.Caption = "Login" Then
            Dim login As New LoginForm1
            If login.ShowDialog() = Windows.Forms.DialogResult.OK Then
                'Still Logged in the server, Build and Enable, get on task list.
                If server._c(l(0), l(1), k) <> CStr(k(2)) Then
                    MsgBox("Username or Password incorrect, or error connecting to DordaLio servers", MsgBoxStyle.Critical, "Error")
                    BarButtonItemLogin.Caption = "Login"
                    XtraTabControl1.Enabled = False
                    ListViewRun.Enabled = False
                    SimpleButtonStart.Enabled = False
                Else
                    BarButtonItemLogin.Caption = "Logout"
                    XtraTabControl1.Enabled = True
                    ListViewRun.Enabled = True
                    SimpleButtonStart.Enabled = True
                End If
            End If

        Else
            ' The controls are disabled before the server call, and errors from that call are
            ' ignored.
            BarButtonItemLogin.Caption = "Login"
            XtraTabControl1.Enabled = False
            ListViewRun.Enabled = False
            SimpleButtonStart.Enabled = False
            'Remove From Server Tasklist
            Try
                server._o(k)
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub BarButtonItemDordaLioForum_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemDordaLioForum.ItemClick
        System.Diagnostics.Process.Start("http://www.dordalio.com/forum")
    End Sub


    ''' <summary>
    ''' Unlike LoadProxies, this counts memo lines even when Use Proxies is off.
    ''' </summary>
    Private Sub MemoEditProxies_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MemoEditProxies.EditValueChanged
        ObjectSafeText(XtraTabPageProxies, "Proxies (" & MemoEditProxies.Text.Split(vbNewLine).Length & ")")
    End Sub

    Private Sub SimpleButtonResultsStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButtonResultsStop.Click
        stopClicked = True
        statusBarText = "Stopping..."
    End Sub

    Private Sub BarButtonItemHelpAbout_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemHelpAbout.ItemClick
        XtraFormAbout.Show()
    End Sub

    Private Sub ListViewSearchEngines_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListViewSearchEngines.ItemChecked
        'When list changes update tab "search engines" text
        XtraTabPageSearchEngines.Text = "Search Engines (" & ListViewSearchEngines.CheckedItems.Count & ")"
    End Sub

    Private Sub BarButtonItemDeleteAllURL_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemDeleteAllURL.ItemClick
        If MsgBox("Are you sure?", MsgBoxStyle.YesNo, "Clear Results") = MsgBoxResult.Yes Then
            ListViewResults.Items.Clear()
            ObjectSafeText(XtraTabPageResults, "Results (" & ListViewResults.Items.Count & ")")
        End If
    End Sub

    Private Sub BarButtonItemDeleteSelectedURL_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemDeleteSelectedURL.ItemClick
        For Each r As ListViewItem In ListViewResults.SelectedItems
            r.Remove()
        Next
        ObjectSafeText(XtraTabPageResults, "Results (" & ListViewResults.Items.Count & ")")
    End Sub

    Private Sub DropDownButtonDeleteResults_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DropDownButtonDeleteResults.Click
        DropDownButtonDeleteResults.ShowDropDown()
    End Sub

    Private Sub BarButtonItemCopyClipPR_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemCopyClipPR.ItemClick
        Dim builder As New System.Text.StringBuilder
        For Each i As ListViewItem In ListViewResults.Items
            Dim pr As String = i.SubItems(1).Text
            builder.Append(i.SubItems(0).Text & "|" & If(IsNumeric(pr), pr, "NA") & vbCrLf)
        Next
        Clipboard.SetDataObject(builder.ToString, True)
    End Sub

    Private Sub BarButtonItemCopyResultsClipNoPR_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemCopyResultsClipNoPR.ItemClick
        Dim builder As New System.Text.StringBuilder
        For Each i As ListViewItem In ListViewResults.Items
            builder.Append(i.SubItems(0).Text & vbCrLf)
        Next
        Clipboard.SetDataObject(builder.ToString, True)
    End Sub

    Private Sub DropDownButtonResultsLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DropDownButtonResultsLoad.Click
        DropDownButtonResultsLoad.ShowDropDown()
    End Sub

    Private Sub BarButtonItemLoadResultsFromFile_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemLoadResultsFromFile.ItemClick
        Dim files As Object = MyOpenFileDialog(True)
        If Not IsNothing(files) Then
            ' BeginUpdate holds off redrawing until all rows are added.
            ListViewResults.BeginUpdate()
            ' Load replaces the results. The Append handler below keeps them.
            ListViewResults.Items.Clear()
            Dim items As New List(Of System.Windows.Forms.ListViewItem)
            For Each file As String In files
                Dim lines As String() = FileRead(file).Split(vbNewLine)
                For Each line As String In lines
                    line = line.Trim.Replace(vbCr, "").Replace(vbLf, "")
                    If line.Length = 0 Then Continue For
                    Dim substr() As String = Split(line, "|", 2)
                    Dim lvi As New ListViewItem(substr(0))
                    If substr.Count > 1 AndAlso IsNumeric(substr(1)) Then
                        lvi.SubItems.Add(substr(1))
                    Else
                        lvi.SubItems.Add("")
                    End If
                    items.Add(lvi)
                Next
            Next
            ListViewResults.Items.AddRange(items.ToArray)
            ListViewResults.EndUpdate()
            ObjectSafeText(XtraTabPageResults, "Results (" & ListViewResults.Items.Count & ")")
        End If
    End Sub


    Private Sub BarButtonItemAppendResultsFromFile_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemAppendResultsFromFile.ItemClick
        Dim files As Object = MyOpenFileDialog(True)
        If Not IsNothing(files) Then
            ListViewResults.BeginUpdate()
            Dim items As New List(Of System.Windows.Forms.ListViewItem)
            For Each file As String In files
                Dim lines As String() = FileRead(file).Split(vbNewLine)
                For Each line As String In lines
                    line = line.Trim.Replace(vbCr, "").Replace(vbLf, "")
                    If line.Length = 0 Then Continue For
                    Dim substr() As String = Split(line, "|", 2)
                    Dim lvi As New ListViewItem(substr(0))
                    If substr.Count > 1 AndAlso IsNumeric(substr(1)) Then
                        lvi.SubItems.Add(substr(1))
                    Else
                        lvi.SubItems.Add("")
                    End If
                    items.Add(lvi)
                Next
            Next
            ListViewResults.Items.AddRange(items.ToArray)
            ListViewResults.EndUpdate()
            ObjectSafeText(XtraTabPageResults, "Results (" & ListViewResults.Items.Count & ")")
        End If
    End Sub

    Private Sub BarButtonItemLoadResultsFromClipboard_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemLoadResultsFromClipboard.ItemClick
        Dim clipText As String = Clipboard.GetText()
        If Not IsNothing(clipText) Then
            ListViewResults.BeginUpdate()
            ListViewResults.Items.Clear()
            Dim items As New List(Of System.Windows.Forms.ListViewItem)
            For Each s As String In clipText.Split(vbNewLine)
                s = s.Trim.Replace(vbCr, "").Replace(vbLf, "")
                If s.Length = 0 Then Continue For
                Dim substr() As String = Split(s, "|", 2)
                Dim lvi As New ListViewItem(substr(0))
                If substr.Count > 1 AndAlso IsNumeric(substr(1)) Then
                    lvi.SubItems.Add(substr(1))
                Else
                    lvi.SubItems.Add("")
                End If
                items.Add(lvi)
            Next
            ListViewResults.Items.AddRange(items.ToArray)
            ListViewResults.EndUpdate()
            ObjectSafeText(XtraTabPageResults, "Results (" & ListViewResults.Items.Count & ")")
        End If
    End Sub

    Private Sub BarButtonItemAppendResultsFromClipboard_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemAppendResultsFromClipboard.ItemClick
        Dim clipText As String = Clipboard.GetText()
        If Not IsNothing(clipText) Then
            ListViewResults.BeginUpdate()
            Dim items As New List(Of System.Windows.Forms.ListViewItem)
            For Each s As String In clipText.Split(vbNewLine)
                s = s.Trim.Replace(vbCr, "").Replace(vbLf, "")
                If s.Length = 0 Then Continue For
                Dim substr() As String = Split(s, "|", 2)
                Dim lvi As New ListViewItem(substr(0))
                If substr.Count > 1 AndAlso IsNumeric(substr(1)) Then
                    lvi.SubItems.Add(substr(1))
                Else
                    lvi.SubItems.Add("")
                End If
                items.Add(lvi)
            Next
            ListViewResults.Items.AddRange(items.ToArray)
            ListViewResults.EndUpdate()
            ObjectSafeText(XtraTabPageResults, "Results (" & ListViewResults.Items.Count & ")")
        End If
    End Sub

    ''' <summary>
    ''' This is the index of the first result row not yet written to the backup file.
    ''' </summary>
    Private TimerBackupPosition As Integer = 0        'it saves the backup from this position till last result
    Private Sub TimerBackup_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerBackup.Tick
        Dim range As Integer
        Dim builder As New System.Text.StringBuilder

        ' add results
        range = ListViewResults.Items.Count - 1
        ' Only rows added since the last tick are appended. Example: position 40 with 55 rows
        ' writes rows 40 to 54 and sets position to 55. If fewer rows exist than the position,
        ' nothing is written and the position drops to the row count.
        For rowIndex = TimerBackupPosition To range
            builder.Append(SafeListViewItemRead(ListViewResults.Items(rowIndex), 0) & vbCrLf)
        Next
        TimerBackupPosition = range + 1

        If Not IO.Directory.Exists(Application.StartupPath & "\backup") Then
            ' folder dont exist, create it
            IO.Directory.CreateDirectory(Application.StartupPath & "\backup")
        End If

        ' append to file
        FileAppend(Application.StartupPath & "\backup\backup.txt", builder.ToString)

    End Sub
End Class

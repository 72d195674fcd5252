Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Channels
Imports System.Runtime.Remoting.Channels.Tcp

''' <summary>
''' What the tests share: a working folder, the licence server's stand-in, a site on 127.0.0.1 that
''' stands in for the internet, the main form as the program starts it, and answers to the modal
''' windows that the program opens. Every test runs on the runner's one thread, the form's thread.
''' </summary>
Module Kit
    Public ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "prilevia-" & Guid.NewGuid().ToString("N"))).FullName
    ''' <summary>Every web request that names no proxy of its own reaches this site.</summary>
    Public ReadOnly Internet As New Site(Function(request) "")
    ''' <summary>The captions of the modal windows answered so far.</summary>
    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly answers As New Queue(Of Action(Of Form))
    Private ReadOnly answerer As New Timer With {.Interval = 100}
    Private answered As Form

    Sub New()
        ' Mono reads application settings from the runner's config file, not from the tests' copy of
        ' src/App.config: both licence servers are pointed at the stand-in here as App.config does.
        For Each setting In {"ServerAddress1", "ServerAddress2"}
            Global.PrileVia.My.MySettings.Default(setting) = "tcp://127.0.0.1:4046/MyRemoteObject.soap"
        Next
        Try
            ChannelServices.RegisterChannel(New TcpServerChannel(New Hashtable From {{"name", "stand-in"}, {"port", 4046}, {"bindTo", "127.0.0.1"}}, Nothing), False)
            RemotingConfiguration.RegisterWellKnownServiceType(GetType(HunterLibrary.MyRemoteObject), "MyRemoteObject.soap", WellKnownObjectMode.SingleCall)
        Catch ex As Net.Sockets.SocketException
            ' The stand-in that the start command runs already serves the port.
        End Try
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://" & Internet.Address)
        AddHandler answerer.Tick, AddressOf AnswerModal
        answerer.Start()
    End Sub

    Sub WriteFile(ByVal name As String, ByVal text As String)
        File.WriteAllText(Path.Combine(Folder, name), text)
    End Sub

    Function ReadFile(ByVal name As String) As String
        Return File.ReadAllText(Path.Combine(Folder, name))
    End Function

    ''' <summary>
    ''' Writes config.xml as SaveSettingsXml does, naming proxies.txt, keywords.txt and footprints.txt.
    ''' </summary>
    Sub WriteConfig(Optional ByVal checkedEngines As String = "", Optional ByVal useProxies As Boolean = False, Optional ByVal googleTest As Boolean = False)
        Dim engines = {"Ask", "Baidu", "Bing", "Google", "Mamma", "Yahoo"}.Select(Function(n) $"<{n}>{checkedEngines.Contains(n)}</{n}>")
        WriteFile("config.xml", "<config><files><proxies>proxies.txt</proxies><keywords>keywords.txt</keywords><footprints>footprints.txt</footprints></files>" &
                  $"<search.engines>{String.Concat(engines)}</search.engines><options><use_proxies>{useProxies}</use_proxies><google_test>{googleTest}</google_test></options></config>")
    End Sub

    ''' <summary>
    ''' Shows a new default instance of XtraForm1 in the working folder, as the program starts its
    ''' main form. What the last one registered goes first, as a new process has none of it.
    ''' </summary>
    Function StartForm() As XtraForm1
        Environment.CurrentDirectory = Folder
        Dim channel = ChannelServices.GetChannel("tcp")
        If channel IsNot Nothing Then ChannelServices.UnregisterChannel(channel)
        XtraForm1.mySearchEngines.Clear()
        XtraForm1.abortThreads = False
        XtraForm1.abortRun = False
        XtraForm1.stopClicked = False
        Global.PrileVia.My.MyProject.Forms.XtraForm1 = Nothing
        Dim form = Global.PrileVia.My.MyProject.Forms.XtraForm1
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' Starts the form and enables what a login that the server takes enables: the tests of the
    ''' tabs begin behind the licence check.
    ''' </summary>
    Function StartBehindLogin() As XtraForm1
        Dim form = StartForm()
        form.XtraTabControl1.Enabled = True
        form.ListViewRun.Enabled = True
        form.SimpleButtonStart.Enabled = True
        Return form
    End Function

    ''' <summary>Lets the form's thread work until the condition holds.</summary>
    Sub Pump(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 60)
        Dim deadline = Now.AddSeconds(seconds)
        While Not condition()
            If Now > deadline Then Throw New TimeoutException()
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>
    ''' Queues the answer to the next modal window: fill does to it what a user would, then the
    ''' button of that caption is clicked. A modal window with no answer queued is closed.
    ''' </summary>
    Sub Answer(ByVal button As String, Optional ByVal fill As Action(Of Form) = Nothing)
        answers.Enqueue(Sub(modal)
                            If fill IsNot Nothing Then fill(modal)
                            modal.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = button).PerformClick()
                        End Sub)
    End Sub

    ''' <summary>Types the names of files in the working folder into a file dialog's file name box.</summary>
    Function FileNames(ByVal ParamArray names() As String) As Action(Of Form)
        Dim paths = names.Select(Function(n) Path.Combine(Folder, n))
        If names.Length > 1 Then paths = paths.Select(Function(p) """" & p & """")
        Return Sub(dialog) dialog.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = String.Join(" ", paths)
    End Function

    Private Sub AnswerModal(ByVal sender As Object, ByVal e As EventArgs)
        Dim modal = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f IsNot answered)
        If modal Is Nothing Then Return
        answered = modal
        ' Under Mono a dialog's finalizer lays out its owner, which may be gone by then.
        GC.SuppressFinalize(modal)
        If answers.Count = 0 Then
            Seen.Add("unanswered: " & modal.Text)
            modal.Close()
        Else
            Seen.Add(modal.Text)
            ' Answered after the tick: a modal window that the answer opens needs the timer.
            Dim answer = answers.Dequeue()
            modal.BeginInvoke(Sub() answer(modal))
        End If
    End Sub

    ''' <summary>The item of that caption in the main menu or its Help submenu.</summary>
    Function MenuItem(ByVal form As XtraForm1, ByVal caption As String) As ToolStripItem
        Dim menu = form.barDockControlTop.Controls.OfType(Of MenuStrip).Single()
        Dim items = menu.Items.Cast(Of ToolStripItem).ToList()
        items.AddRange(menu.Items.OfType(Of ToolStripMenuItem).SelectMany(Function(m) m.DropDownItems.Cast(Of ToolStripItem)))
        Return items.First(Function(i) i.Text = caption)
    End Function

    ''' <summary>Shows the tab that holds the button, as a user does, and clicks it.</summary>
    Sub Click(ByVal button As ButtonBase)
        Dim page = button.Parent
        While page IsNot Nothing AndAlso Not TypeOf page Is TabPage
            page = page.Parent
        End While
        If page IsNot Nothing Then CType(page.Parent, TabControl).SelectedTab = CType(page, TabPage)
        CType(button, IButtonControl).PerformClick()
    End Sub

    ''' <summary>Clicks the button once a run that the test starts next is under way.</summary>
    Sub ClickSoon(ByVal button As ButtonBase)
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   Click(button)
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Clicks the header of the list's column, as a user does.</summary>
    Sub ClickColumn(ByVal list As ListView, ByVal column As Integer)
        If TypeOf list.Parent Is TabPage Then CType(list.Parent.Parent, TabControl).SelectedTab = CType(list.Parent, TabPage)
        GetType(ListView).GetMethod("OnColumnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(list, {New ColumnClickEventArgs(column)})
    End Sub

    ''' <summary>The text of every row, its cells joined by "|".</summary>
    Function Rows(ByVal list As ListView) As IEnumerable(Of String)
        Return list.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text))).ToList()
    End Function

    ''' <summary>Clicks the drop-down button and then the item of that caption in its menu.</summary>
    Sub ClickDropDown(ByVal button As DevExpress.XtraEditors.DropDownButton, ByVal caption As String)
        Click(button)
        Dim item = button.ContextMenuStrip.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = caption)
        button.ContextMenuStrip.Close()
        item.PerformClick()
    End Sub
End Module

''' <summary>
''' A site of the tests' own on 127.0.0.1. It answers every request, a proxied one too, with what
''' Answer gives for the request's line (its URL, and after a space the body of a POST), and keeps
''' those lines in Asked.
''' </summary>
Public Class Site
    Private ReadOnly listener As New Net.HttpListener
    Public ReadOnly Port As Integer
    Public ReadOnly Asked As New Concurrent.ConcurrentQueue(Of String)
    Public Property Answer As Func(Of String, String)

    Public Sub New(ByVal answer As Func(Of String, String))
        Me.Answer = answer
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Port = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        listener.Prefixes.Add("http://*:" & Port & "/")
        listener.Start()
        Dim accept As New Threading.Thread(Sub()
                                               While True
                                                   Dim context = listener.GetContext()
                                                   Dim reply As New Threading.Thread(Sub() Respond(context)) With {.IsBackground = True}
                                                   reply.Start()
                                               End While
                                           End Sub) With {.IsBackground = True}
        accept.Start()
    End Sub

    Public ReadOnly Property Address As String
        Get
            Return "127.0.0.1:" & Port
        End Get
    End Property

    Private Sub Respond(ByVal context As Net.HttpListenerContext)
        Try
            Dim line = context.Request.RawUrl
            If context.Request.HasEntityBody Then line &= " " & New StreamReader(context.Request.InputStream).ReadToEnd()
            Asked.Enqueue(line)
            Dim body = Text.Encoding.UTF8.GetBytes(Answer(line))
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        Catch
        End Try
    End Sub
End Class

Imports System.Xml
Imports System.Text
Imports System.Text.RegularExpressions

Module ModuleScrapper
      Dim harvestedProxies As String = ""
      Dim testedProxiesCounter As Integer = 0
      Dim testedProxiesCounterTotal = 0
      ' The main form's memo, taken on its own thread: a worker that names XtraForm1 gets a new form.
      Dim harvestMemo As Object

      Sub SaveSettings()
            FileSave(XtraForm1.ButtonEditKeywordsFile.Text, XtraForm1.MemoEditKeywords.Text)
            FileSave(XtraForm1.ButtonEditFootprintsFile.Text, XtraForm1.MemoEditFootprints.Text)
            SaveSettingsXml()
      End Sub

      Sub SaveSettingsXml()
            Dim settings As New XmlWriterSettings()
            settings.Indent = True
            Dim writer As XmlWriter = XmlWriter.Create("config.xml", settings)

            writer.WriteComment("PrileVia Config")

            'START
            writer.WriteStartElement("config")

            'FILES PATHS
            writer.WriteStartElement("files")
            writer.WriteElementString("proxies", XtraForm1.ButtonEditProxiesFile.Text)
            writer.WriteElementString("keywords", XtraForm1.ButtonEditKeywordsFile.Text)
            writer.WriteElementString("footprints", XtraForm1.ButtonEditFootprintsFile.Text)

            writer.WriteEndElement()


            'SEARCH ENGINES
            writer.WriteStartElement("search.engines")

            For Each item As ListViewItem In XtraForm1.ListViewSearchEngines.Items
                  writer.WriteElementString(item.SubItems(0).Text, item.Checked.ToString())
            Next

            writer.WriteEndElement()

            'OPTIONS
            writer.WriteStartElement("options")
            writer.WriteElementString("use_proxies", XtraForm1.CheckEditUseProxies.Checked.ToString())
            writer.WriteElementString("google_test", XtraForm1.CheckEditGoogleTest.Checked.ToString())
            writer.WriteEndElement()

            'END
            writer.WriteEndElement()

            writer.WriteEndDocument()

            writer.Flush()
            writer.Close()
      End Sub

      Sub BindSearchEngines()
            BindSearchEngineAsk()
            BindBaidu()
            BindBing()
            BindGoogle()
            BindSearchMamma()
            BindSearchEnginesYahoo()
            BindListviewSearchEngines()
            XtraForm1.XtraTabPageSearchEngines.Text = "Search Engines (" & XtraForm1.ListViewSearchEngines.CheckedItems.Count & ")"
      End Sub

      Sub BindBaidu()
            Try
                  Dim objSearchEngines As New ClassSearches.searchEngines()
                  With objSearchEngines
                        .Name = "Baidu"
                        .Description = "Chinese Search Engine"
                        .Host = "http://www.baidu.com"
                        .Params = "/s?wd={query}&rn=100&ie=utf-8&usm=1"
                        .RegexLink.RegexString = "<span\sclass=""g"">\s{0,4}([^\s\<]*)"
                        .RegexLink.RegexGroup = 1
                        .RegexNextPage.RegexString = "\<a\shref\=\""([^\""]*?rsv_page\=1.*)\""\sclass\=\""n\"""
                        .RegexNextPage.RegexGroup = 1
                  End With
                  XtraForm1.mySearchEngines.Add(objSearchEngines.Name, objSearchEngines)
            Catch ex As Exception
                  MsgBox(ex.Message)
            End Try
      End Sub

      Sub BindBing()
            Try
                  Dim objSearchEngines As New ClassSearches.searchEngines()
                  With objSearchEngines
                        .Name = "Bing"
                        .Description = "Microsoft Search Engine"
                        .Host = "http://www.bing.com"
                        .Params = "/search?q={query}&go=&qs=ds&form=QBLH&filt=all"
                        .RegexLink.RegexString = "\<h3\>\<a\shref\=\""(.*?)\""\sh\=""ID\=SERP"
                        .RegexLink.RegexGroup = 1
                        .RegexNextPage.RegexString = "href\=""([^\""]*?)""\sclass\=""sb_pagN"""
                        .RegexNextPage.RegexGroup = 1
                  End With
                  XtraForm1.mySearchEngines.Add(objSearchEngines.Name, objSearchEngines)
            Catch ex As Exception
                  MsgBox(ex.Message)
            End Try
      End Sub

      Sub BindGoogle()
            Try
                  Dim objSearchEngines As New ClassSearches.searchEngines()
                  With objSearchEngines
                        .Name = "Google"
                        .Description = "Google"
                        .Host = "https://www.google.com"
                        .Params = "/search?q={query}&num=100&hl=en&safe=off&as_qdr=all&prmd=imvnsb&filter=0"
                        .RegexLink.RegexString = "\<h3\sclass\=""r""\>\<a\shref\=""\/url\?q\=(.*?)\&amp\;"
                        .RegexLink.RegexGroup = 1
                        .RegexNextPage.RegexString = "href\=""(\/search\?q=.{1,550})"".{1,40}>Next<"
                        .RegexNextPage.RegexGroup = 1
                  End With
                  XtraForm1.mySearchEngines.Add(objSearchEngines.Name, objSearchEngines)
            Catch ex As Exception
                  MsgBox(ex.Message)
            End Try
      End Sub

      Sub BindSearchMamma()
            Try
                  Dim objSearchEngines As New ClassSearches.searchEngines()
                  With objSearchEngines
                        .Name = "Mamma"
                        .Description = "The mother of all search engines"
                        .Host = "http://www.mamma.com"
                        .Params = "/result.php?type=web&q={query}&j_q=&l="
                        .RegexLink.RegexString = "\<div\sclass\=\""t\""\>\<a\shref\=\""http\:\/\/click\.infospace\.com\/ClickHandler\.ashx\?du\=([^\&]*)"
                        .RegexLink.RegexGroup = 1
                        .RegexNextPage.RegexString = "\<a\sclass='wrd'\s\shref\=\'http\:\/\/www\.mamma\.com([^\']*)"
                        .RegexNextPage.RegexGroup = 1
                  End With
                  XtraForm1.mySearchEngines.Add(objSearchEngines.Name, objSearchEngines)
            Catch ex As Exception
                  MsgBox(ex.Message)
            End Try
      End Sub

      Sub BindSearchEngineAsk()
            Try
                  Dim objSearchEngines As New ClassSearches.searchEngines()
                  With objSearchEngines
                        .Name = "Ask"
                        .Description = "Search Engine Ask"
                        .Host = "http://www.ask.com"
                        .Params = "/web?q={query}"
                        .RegexLink.RegexString = "\<a\sid\=""r\d_t""\shref\=""([^""]*)"
                        .RegexLink.RegexGroup = 1
                        .RegexNextPage.RegexString = "(\/web[^\""]*)""\>Next&#160;&#187;\<\/a\>"
                        .RegexNextPage.RegexGroup = 1
                  End With
                  XtraForm1.mySearchEngines.Add(objSearchEngines.Name, objSearchEngines)
            Catch ex As Exception
                  MsgBox(ex.Message)
            End Try
      End Sub

      Sub BindSearchEnginesYahoo()
            Try
                  Dim objSearchEngines As New ClassSearches.searchEngines()
                  With objSearchEngines
                        .Name = "Yahoo"
                        .Description = "Search Engine Yahoo"
                        .Host = "http://search.yahoo.com"
                        .Params = "/search?n=100&pstart=1&p={query}&b=1"
                        .RegexLink.RegexString = "\<a\sid\=\""link\-(.*?)\*\*(http[^\""]*)"
                        .RegexLink.RegexGroup = 2
                        .RegexNextPage.RegexString = "\<a\sid\=\""pg-next\""\shref\=\""([^\""]*)"
                        .RegexNextPage.RegexGroup = 1
                  End With
                  XtraForm1.mySearchEngines.Add(objSearchEngines.Name, objSearchEngines)
            Catch ex As Exception
                  MsgBox(ex.Message)
            End Try
      End Sub

      Sub BindSearchEnginesBlekko()
            Try
                  Dim objSearchEngines As New ClassSearches.searchEngines()
                  With objSearchEngines
                        .Name = "Blekko"
                        .Description = "Search Engine Blekko"
                        .Host = "http://blekko.com"
                        .Params = "/ws/?q={query}"
                        .RegexLink.RegexString = "dest=\""(.*?)\"""
                        .RegexLink.RegexGroup = 1
                        .RegexNextPage.RegexString = "\<a href\=\""(\/ws\/[^\""]*)""\>Next &raquo;</a>"
                        .RegexNextPage.RegexGroup = 1
                  End With
                  XtraForm1.mySearchEngines.Add(objSearchEngines.Name, objSearchEngines)
            Catch ex As Exception
                  MsgBox(ex.Message)
            End Try
      End Sub

      Sub BindListviewSearchEngines()
            XtraForm1.ListViewSearchEngines.Items.Clear()
            For Each t As ClassSearches.searchEngines In XtraForm1.mySearchEngines.Values
                  Dim item As New ListViewItem(t.Name)
                  item.SubItems.Add(t.Description)
                  item.Checked = GetXmlValue("config.xml", "config/search.engines", t.Name) = "True"
                  InsertListviewItem(XtraForm1.ListViewSearchEngines, item)
            Next
      End Sub

      Function ScrapeProxies() As String
            harvestedProxies = ""
            XtraForm1.SimpleButtonReloadProxiesAndTest.Enabled = False
            XtraForm1.SimpleButtonScrappeProxiesAndTest.Enabled = False
            XtraForm1.SimpleButtonProxiesStop.Enabled = True
            XtraForm1.abortThreads = False
            XtraForm1.MemoEditProxies.Text = ""
            harvestMemo = XtraForm1.MemoEditProxies
            System.Threading.ThreadPool.SetMaxThreads(200, 200)
            System.Threading.ThreadPool.SetMinThreads(200, 200)
            Dim proxyListPages As String() = {
                  "http://proxies.my-proxy.com/proxy-list-1.html",
                  "http://proxies.my-proxy.com/proxy-list-2.html",
                  "http://proxies.my-proxy.com/proxy-list-3.html",
                  "http://proxies.my-proxy.com/proxy-list-4.html",
                  "http://proxy.kgb.pl/proxy.txt",
                  "http://proksi.hash.es/",
                  "http://proxy.wow.ag/proxyOnlyAnonymous.php?offset=0",
                  "http://www.freeproxy.ch/proxylight.txt"}
            For i As Integer = 0 To proxyListPages.Count - 1
                  If XtraForm1.abortThreads = True Then
                        Exit For
                  End If
                  Dim urlIndex As Integer = i
                  Threading.ThreadPool.QueueUserWorkItem(Sub()
                                                               Dim html = GetPageSource(proxyListPages(urlIndex))
                                                               GetProxiesFromText(html)
                                                         End Sub)
            Next
            WaitForThreadPool()
            XtraForm1.SimpleButtonReloadProxiesAndTest.Enabled = True
            XtraForm1.SimpleButtonScrappeProxiesAndTest.Enabled = True
            XtraForm1.SimpleButtonProxiesStop.Enabled = False
            XtraForm1.statusBarText = "Ready"
            Return harvestedProxies
      End Function

      Sub GetProxiesFromText(ByVal txt As String)
            Dim reg As New Regex("(\d\d?\d?\.\d\d?\d?\.\d\d?\d?\.\d\d?\d?)\:(\d*)")
            Dim sb As New StringBuilder
            Dim matches As MatchCollection = reg.Matches(txt)
            For Each match As Match In matches
                  sb.Append(match.Value & vbCrLf)
            Next
            ' Pages come back on several pool threads at once: each appends in turn.
            SyncLock harvestMemo
                  harvestedProxies &= sb.ToString
                  ObjectSafeText(harvestMemo, harvestedProxies)
            End SyncLock
            Dim sizeBefore As Integer = XtraForm1.statusBarText.ToString.Length
            Dim message = "Harvesting Proxies"
            For i As Integer = message.Length To sizeBefore
                  message &= "."
            Next
            XtraForm1.statusBarText = message
      End Sub

      Sub TestProxies(ByVal proxies As String)
            XtraForm1.SimpleButtonReloadProxiesAndTest.Enabled = False
            XtraForm1.SimpleButtonScrappeProxiesAndTest.Enabled = False
            XtraForm1.SimpleButtonProxiesStop.Enabled = True
            XtraForm1.CheckEditUseProxies.Enabled = False
            XtraForm1.CheckEditGoogleTest.Enabled = False
            testedProxiesCounter = 0
            testedProxiesCounterTotal = 0
            XtraForm1.abortThreads = False
            System.Threading.ThreadPool.SetMaxThreads(100, 100)
            System.Threading.ThreadPool.SetMinThreads(100, 100)
            Dim arr = proxies.Split(vbCr)
            Dim googleTest = XtraForm1.CheckEditGoogleTest.Checked
            testedProxiesCounterTotal = arr.Count
            If testedProxiesCounterTotal > 0 Then
                  XtraForm1.myProxies.Clear()
            End If
            For Each ip In arr
                  If XtraForm1.abortThreads = True Then
                        Exit For
                  End If
                  Dim p = ip.Split(":"c)
                  If p.Count = 2 Then
                        Dim objProxy = New ClassUtils.Proxy()
                        objProxy.IP = p(0)
                        objProxy.Port = p(1)
                        Threading.ThreadPool.QueueUserWorkItem(Sub()
                                                                     TestProxy(objProxy, googleTest)
                                                               End Sub)
                  End If
            Next
            WaitForThreadPool()

            Dim sbProxies As New StringBuilder
            For Each ip In (From A In XtraForm1.myProxies Select A).Distinct
                  sbProxies.Append(ip & vbCrLf)
            Next
            XtraForm1.MemoEditProxies.Text = sbProxies.ToString
            XtraForm1.statusBarText = "Ready"
            XtraForm1.SimpleButtonReloadProxiesAndTest.Enabled = True
            XtraForm1.SimpleButtonScrappeProxiesAndTest.Enabled = True
            XtraForm1.SimpleButtonProxiesStop.Enabled = False
            XtraForm1.CheckEditUseProxies.Enabled = True
            XtraForm1.CheckEditGoogleTest.Enabled = True
      End Sub

      Sub TestProxy(ByVal p As ClassUtils.Proxy, ByVal googleTest As Boolean)
            If XtraForm1.abortThreads = True Then
                  Exit Sub
            End If
            Try
                  Dim Proxy As String = p.IP.Replace(vbLf, "").Replace(vbCr, "")
                  Dim Port As String = p.Port.Replace(vbLf, "").Replace(vbCr, "")
                  Dim strWebPageURL As String = "http://ipcheck.example/whatismyip/justip.php"
                  Dim objWebProxy As New System.Net.WebProxy(Proxy, CInt(Port))
                  Dim objHttpWebRequest As System.Net.HttpWebRequest = System.Net.HttpWebRequest.Create(strWebPageURL)
                  objHttpWebRequest.Method = "GET"
                  objHttpWebRequest.Timeout = 1500
                  objHttpWebRequest.Proxy = objWebProxy
                  objHttpWebRequest.ReadWriteTimeout = 1500
                  If XtraForm1.abortThreads = True Then
                        Exit Sub
                  End If
                  Dim objStream As System.IO.Stream = objHttpWebRequest.GetResponse().GetResponseStream()
                  objStream.ReadTimeout = 1500
                  Dim objStreamReader As New System.IO.StreamReader(objStream)
                  Dim strResponse As String = objStreamReader.ReadLine()
                  objStreamReader.Close()
                  If XtraForm1.abortThreads = True Then
                        Exit Sub
                  End If
                  If strResponse.Trim = Proxy Then
                        If googleTest Then
                              strWebPageURL = "https://google.com/search?q=movies&num=100&hl=en&safe=off&as_qdr=all&prmd=imvnsb&filter=0"
                              objHttpWebRequest = System.Net.HttpWebRequest.Create(strWebPageURL)
                              objHttpWebRequest.Method = "GET"
                              objHttpWebRequest.Timeout = 1500
                              objHttpWebRequest.Proxy = objWebProxy
                              objHttpWebRequest.ReadWriteTimeout = 1500
                              If XtraForm1.abortThreads = True Then
                                    Exit Sub
                              End If
                              objStream = objHttpWebRequest.GetResponse().GetResponseStream()
                              objStreamReader = New System.IO.StreamReader(objStream)
                              strResponse = objStreamReader.ReadToEnd()
                              objStreamReader.Close()
                              If strResponse.Contains("resultStats") Then
                                    XtraForm1.myProxies.Add(Proxy & ":" & Port)
                              End If
                        Else
                              XtraForm1.myProxies.Add(Proxy & ":" & Port)
                        End If
                  End If
            Catch ex As Exception
            Finally
                  If Not XtraForm1.abortThreads Then
                        Threading.Interlocked.Increment(testedProxiesCounter)
                        XtraForm1.statusBarText = "Testing Proxies " & testedProxiesCounter & "/" & testedProxiesCounterTotal
                  End If
            End Try
      End Sub
End Module

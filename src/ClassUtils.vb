Imports System.IO
Imports System.Net
Imports System.Threading
Imports DevExpress.XtraEditors

Public Class ClassUtils


    Public Delegate Sub ObjectSafeTextCallback(ByVal obj As Object, ByVal txt As String)
    Public Delegate Function TextboxSafeReadCallback(ByVal txtbox As TextBox)
    Public Delegate Sub TextboxSafeAppendCallback(ByVal txtbox As TextBox, ByVal txt As String)
    Public Delegate Sub InsertListviewItemCallback(ByVal lv As ListView, ByVal lvNewItem As ListViewItem)
    Public Delegate Sub DelegateSafeListviewChange(ByVal lv As ListView, ByVal lvIndex As Integer, lvSubIndex As Integer, txt As String)
    Public Delegate Function DelegateSafeListviewRead(ByVal lv As ListView, ByVal lvIndex As Integer, lvSubIndex As Integer) As String
    Public Delegate Function DelegateSafeListViewItemRead(ByVal item As ListViewItem, ByVal subItemIndex As Integer) As String

    Public Shared Function _k() As String
        Dim r As New Random
        Return Chr(r.Next(65, 91)) & Chr(r.Next(65, 91)) & Chr(r.Next(65, 91)) & Chr(r.Next(65, 91)) & Chr(r.Next(65, 91)) & Chr(r.Next(65, 91)) & Chr(r.Next(65, 91)) & Chr(r.Next(65, 91))
    End Function

    Public Shared Function URLEncode(ByVal txt As String)
        txt = txt.Replace(" ", "+")
        txt = txt.Replace("&", "%26")
        Return txt
    End Function

    Public Shared Function GetXmlValue(ByVal filename As String, ByVal NodesXpath As String, ByVal childNode As String)
        Dim retval = Nothing
        Dim doc As Xml.XmlDocument
        Dim nodeList As Xml.XmlNodeList
        Dim mNode As Xml.XmlNode
        Try
            doc = New Xml.XmlDocument
            doc.XmlResolver = Nothing
            doc.Load(filename)
            nodeList = doc.SelectNodes(NodesXpath)
            For Each mNode In nodeList
                Dim i As Integer
                For i = 0 To mNode.ChildNodes.Count - 1
                    If mNode.ChildNodes().Item(i).Name = childNode Then
                        retval = mNode.ChildNodes.Item(i).InnerText
                        Exit For
                    End If
                Next
                If Not IsNothing(retval) Then
                    Exit For
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return retval
    End Function

    Public Shared Function MyOpenFileDialog()
        Dim openfile As New OpenFileDialog
        openfile.Filter = "Text Files (*.txt)|*.txt|All files (*.*)|*.*"
        openfile.FilterIndex = 1
        openfile.InitialDirectory = Application.StartupPath
        Dim res As DialogResult = openfile.ShowDialog
        If res = DialogResult.OK Then
            Return openfile.FileName
        End If
        Return Nothing
    End Function

    Public Shared Function MyOpenFileDialog(ByVal multiselect As Boolean)
        Dim openfile As New OpenFileDialog
        openfile.Filter = "Text Files (*.txt)|*.txt|All files (*.*)|*.*"
        openfile.FilterIndex = 1
        openfile.InitialDirectory = Application.StartupPath
        openfile.Multiselect = multiselect
        Dim res As DialogResult = openfile.ShowDialog
        If res = DialogResult.OK Then
            If multiselect Then
                Return openfile.FileNames
            Else
                Return openfile.FileName
            End If

        End If
        Return Nothing
    End Function

    Public Shared Function SafeListViewItemRead(ByVal item As ListViewItem, ByVal subItemIndex As Integer) As String
        Dim txt As String = ""
        If item.ListView.InvokeRequired Then
            Dim d As New DelegateSafeListViewItemRead(AddressOf SafeListViewItemRead)
            txt = CStr(item.ListView.Invoke(d, New Object() {item, subItemIndex}))
        Else
            txt = item.SubItems(subItemIndex).Text
        End If
        Return txt
    End Function

    Public Shared Function SafeListviewRead(ByVal lv As ListView, ByVal lvIndex As Integer, lvSubIndex As Integer) As String
        Dim txt As String = ""
        If lv.InvokeRequired Then
            Dim d As New DelegateSafeListviewRead(AddressOf SafeListviewRead)
            txt = CStr(lv.Invoke(d, New Object() {lv, lvIndex, lvSubIndex}))
        Else
            txt = lv.Items(lvIndex).SubItems(lvSubIndex).Text
        End If
        Return txt
    End Function

    Public Shared Sub SafeListviewChange(ByVal lv As ListView, ByVal lvIndex As Integer, lvSubIndex As Integer, txt As String)
        If lv.InvokeRequired Then
            Dim d As New DelegateSafeListviewChange(AddressOf SafeListviewChange)
            lv.Invoke(d, New Object() {lv, lvIndex, lvSubIndex, txt})
        Else
            lv.Items(lvIndex).SubItems(lvSubIndex).Text = txt
        End If
    End Sub

    Public Shared Sub InsertListviewItem(ByVal lv As ListView, ByVal lvNewItem As ListViewItem)
        If lv.InvokeRequired Then
            Dim d As New InsertListviewItemCallback(AddressOf InsertListviewItem)
            lv.Invoke(d, New Object() {lv, lvNewItem})
        Else
            lv.Items.Add(lvNewItem)
        End If
        Application.DoEvents()
    End Sub

    Public Shared Sub TextboxSafeAppend(ByVal txtbox As TextBox, ByVal txt As String)
        If txtbox.InvokeRequired Then
            Dim d As New TextboxSafeAppendCallback(AddressOf TextboxSafeAppend)
            txtbox.Invoke(d, New Object() {txtbox, txt})
        Else
            txtbox.AppendText(txt)
        End If
        Application.DoEvents()
    End Sub

    Public Shared Function TextboxSafeRead(ByVal txtbox As TextBox) As String
        Dim t As String = ""
        If txtbox.InvokeRequired Then
            Dim d As New TextboxSafeReadCallback(AddressOf TextboxSafeRead)
            t = CStr(txtbox.Invoke(d, New Object() {txtbox}))
        Else
            t = txtbox.Text
        End If
        Application.DoEvents()
        Return t
    End Function

    Public Shared Sub ObjectSafeText(ByVal obj As Object, ByVal txt As String)
        If obj.InvokeRequired Then
            Dim d As New ObjectSafeTextCallback(AddressOf ObjectSafeText)
            obj.Invoke(d, New Object() {obj, txt})
        Else
            obj.Text = txt
        End If
        Application.DoEvents()
    End Sub

    Public Shared Function FileRead(ByVal f As String) As String
        Dim txt As String = ""
        Try
            If File.Exists(f) Then
                txt = File.ReadAllText(f)
            End If
        Catch ex As Exception
            txt = ""
        End Try
        Return txt
    End Function

    Public Shared Function GetFreeMemory() As Integer
        Dim computerInfo As New Microsoft.VisualBasic.Devices.ComputerInfo
        Dim availableMemory As Double = computerInfo.AvailablePhysicalMemory
        Return (availableMemory / 1024) / 1024
    End Function

    Public Shared Function FileSave(ByVal filename As String, ByVal content As String) As Boolean
        Try
            File.WriteAllText(filename, content)
            Return True
        Catch ex As Exception

        End Try
        Return False
    End Function

    Public Shared Function FileAppend(ByVal filename As String, ByVal content As String) As Boolean
        Try
            File.AppendAllText(filename, content)
            Return True
        Catch ex As Exception

        End Try
        Return False
    End Function

    Public Shared Function GetPageSource(ByVal pageUrl As String) As String
        Return GetPageSource(pageUrl, "")
    End Function

    Public Shared Function GetPageSource(ByVal pageUrl As String, ByVal myProxy As String) As String
        Dim res As Net.HttpWebResponse
        Dim source As String = ""
        Dim web As Net.HttpWebRequest = Net.WebRequest.Create(pageUrl)
        web.UserAgent = "Mozilla/5.0 (Windows; U; Windows NT 6.1; en-US; rv:1.9.2.3) Gecko/20100401 Firefox/3.6.3 ( .NET CLR 3.5.30729; .NET4.0E)"
        web.Timeout = 5000
        Try
            If myProxy <> "" Then
                Dim webproxy As New System.Net.WebProxy
                Dim ProxyUri As New System.Uri(If(myProxy.StartsWith("http://"), myProxy, "http://" & myProxy))
                webproxy.Address = ProxyUri
                web.Proxy = webproxy
            End If
            res = web.GetResponse
            Using sr As New StreamReader(res.GetResponseStream)
                source = sr.ReadToEnd
            End Using
            Return source
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    Public Shared Sub WaitForThreadPool()
        Dim wt As Integer = 0, at As Integer = 0, cwt As Integer = 0
        While Not (XtraForm1.abortThreads)
            ' The work items just queued get time to start before the pool is first found idle.
            Thread.Sleep(100)
            Application.DoEvents()
            ThreadPool.GetMaxThreads(wt, at)
            ThreadPool.GetAvailableThreads(cwt, at)
            If cwt = wt Then
                Exit While
            End If
        End While
        XtraForm1.statusBarText = "Ready"
    End Sub

    Public Shared Function SendPost(ByVal postData As String, ByVal url As String) As String
        Dim reply As String = ""
        Try
            Dim HttpR As System.Net.HttpWebRequest = System.Net.HttpWebRequest.Create(url)

            HttpR.UserAgent = "Sick Submitter/" & Application.ProductVersion

            HttpR.Method = "POST"

            Dim bytes() As Byte = System.Text.Encoding.UTF8.GetBytes(postData)

            HttpR.ContentType = "application/x-www-form-urlencoded"

            HttpR.KeepAlive = True

            HttpR.Timeout = 120000
            HttpR.ReadWriteTimeout = 120000
            HttpR.ContentLength = bytes.Length

            Dim Stream As System.IO.Stream = HttpR.GetRequestStream

            Stream.Write(bytes, 0, bytes.Length)
            Stream.Close()

            Dim HttpW As System.Net.WebResponse = HttpR.GetResponse

            Stream = HttpW.GetResponseStream()

            Dim rdr As New System.IO.StreamReader(Stream)
            reply = rdr.ReadToEnd()


            rdr.Close()
            Stream.Close()
            HttpW.Close()

            Return reply
        Catch ex As Exception
            Return reply
        End Try
    End Function

    Public Shared Function URLDecode(ByVal StringToDecode As String) As String
        Dim TempAns As String
        Dim CurChr As Integer
        CurChr = 1 ' Initialize the looping variable

        TempAns = ""
        Do Until CurChr - 1 = Len(StringToDecode)
            Select Case Mid(StringToDecode, CurChr, 1)
                Case "+"
                    TempAns = TempAns + " "
                Case "%"
                    TempAns = TempAns + Chr(Val("&h" + Mid(StringToDecode, CurChr + 1, 2)))
                    CurChr = CurChr + 2
                Case Else
                    TempAns = TempAns + Mid(StringToDecode, CurChr, 1)
            End Select
            CurChr = CurChr + 1
        Loop 'end of do until
        URLDecode = TempAns
    End Function

    Public Shared Function GetHostFromURL(ByVal url As String) As String
        Try
            Dim uri As Uri = New Uri(url)
            Return uri.Host
        Catch ex As Exception

        End Try
        Return ""
    End Function

    Public Class Proxy
        Public IP As String = Nothing
        Public Port As String = Nothing
        Public Username As String = Nothing
        Public Password As String = Nothing
    End Class

    Public Shared Function AES_Encrypt(ByVal input As String, ByVal pass As String) As String
        Dim AES As New System.Security.Cryptography.RijndaelManaged
        Dim Hash_AES As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim encrypted As String = ""
        Try
            Dim hash(31) As Byte
            Dim temp As Byte() = Hash_AES.ComputeHash(System.Text.ASCIIEncoding.ASCII.GetBytes(pass))
            Array.Copy(temp, 0, hash, 0, 16)
            Array.Copy(temp, 0, hash, 15, 16)
            AES.Key = hash
            AES.Mode = System.Security.Cryptography.CipherMode.ECB
            Dim DESEncrypter As System.Security.Cryptography.ICryptoTransform = AES.CreateEncryptor
            Dim Buffer As Byte() = System.Text.ASCIIEncoding.ASCII.GetBytes(input)
            encrypted = Convert.ToBase64String(DESEncrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))
            Return encrypted
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Shared Function AES_Decrypt(ByVal input As String, ByVal pass As String) As String
        Dim AES As New System.Security.Cryptography.RijndaelManaged
        Dim Hash_AES As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim decrypted As String = ""
        Try
            Dim hash(31) As Byte
            Dim temp As Byte() = Hash_AES.ComputeHash(System.Text.ASCIIEncoding.ASCII.GetBytes(pass))
            Array.Copy(temp, 0, hash, 0, 16)
            Array.Copy(temp, 0, hash, 15, 16)
            AES.Key = hash
            AES.Mode = System.Security.Cryptography.CipherMode.ECB
            Dim DESDecrypter As System.Security.Cryptography.ICryptoTransform = AES.CreateDecryptor
            Dim Buffer As Byte() = Convert.FromBase64String(input)
            decrypted = System.Text.ASCIIEncoding.ASCII.GetString(DESDecrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))
            Return decrypted
        Catch ex As Exception
            Return ""
        End Try
    End Function


    Public Class ListViewColumnSorter
        Implements IComparer
        Private ColumnToSort As Integer

        Private OrderOfSort As SortOrder

        Private ObjectCompare As CaseInsensitiveComparer

        Public Sub New()
            ' Initialize the column to '0'.
            ColumnToSort = 0

            ' Initialize the sort order to 'none'.
            OrderOfSort = SortOrder.None

            ' Initialize the CaseInsensitiveComparer object.
            ObjectCompare = New CaseInsensitiveComparer()
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim compareResult As Integer
            Dim listviewX As ListViewItem
            Dim listviewY As ListViewItem

            ' Cast the objects to be compared to ListViewItem objects.
            listviewX = CType(x, ListViewItem)
            listviewY = CType(y, ListViewItem)

            ' Compare the two items.
            compareResult = ObjectCompare.Compare(listviewX.SubItems(ColumnToSort).Text, listviewY.SubItems(ColumnToSort).Text)

            ' Determine whether the sort order is ascending or descending.
            If (OrderOfSort = SortOrder.Ascending) Then
                ' Ascending sort is selected, return standard result of compare.
                Return compareResult
            ElseIf (OrderOfSort = SortOrder.Descending) Then
                ' Descending sort is selected, return negative result of compare.
                Return (-compareResult)
            Else
                Return 0
            End If
        End Function

        Public Property SortColumn() As Integer
            Set(ByVal Value As Integer)
                ColumnToSort = Value
            End Set
            Get
                Return ColumnToSort
            End Get
        End Property

        Public Property Order() As SortOrder
            Set(ByVal Value As SortOrder)
                OrderOfSort = Value
            End Set
            Get
                Return OrderOfSort
            End Get
        End Property

    End Class

End Class

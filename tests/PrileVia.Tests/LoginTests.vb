''' <summary>
''' Job 2, login and logout, and job 3, close. The forum's login page is answered by Kit.Internet;
''' the licence server is the stand-in, which refuses every login.
''' </summary>
Public Class LoginTests

    ''' <summary>
    ''' Builds the action handed to Answer together with "OK". It casts the form it receives to
    ''' LoginForm1 and types the user and password into its two boxes.
    ''' </summary>
    Private Shared Function Typing(ByVal user As String, ByVal password As String) As Action(Of Form)
        Return Sub(login)
                   CType(login, LoginForm1).UsernameTextBox.Text = user
                   CType(login, LoginForm1).PasswordTextBox.Text = password
               End Sub
    End Function

    <Fact>
    Sub ALoginThatTheForumTakesEndsInTheServersRefusalThroughTheDialogAndAgainAtStart()
        ' The saved login file is deleted first, so the start does not check an old pair before
        ' the menu click.
        WriteConfig()
        File.Delete(Path.Combine(Folder, "login"))
        ' Only the forum's login page gets the thank-you text. Every other request gets an empty
        ' answer, and the test expects that to end in the Error box.
        Internet.Answer = Function(line) If(line.StartsWith("http://www.dordalio.com/forum/login.php"), "Thank you for logging in, bob.", "")
        Dim form = StartForm()
        Seen.Clear()
        ' Replies are queued in the order the boxes appear: OK on the login dialog with the pair
        ' typed in, then OK on the error box. Seen then holds the titles Login and Error.
        Answer("OK", Typing("bob", "s3cret"))
        Answer("OK")

        MenuItem(form, "Login").PerformClick()

        ' Although the forum took the pair, the refusal leaves the caption at Login. The tab
        ' control, run list and Start button all stay disabled.
        Assert.Equal({"Login", "Error"}, Seen)
        Assert.Equal("bob", form.l(0))
        Assert.Equal("s3cret", form.l(1))
        Assert.Equal("Login", form.BarButtonItemLogin.Caption)
        Assert.False(form.XtraTabControl1.Enabled)
        Assert.False(form.ListViewRun.Enabled)
        Assert.False(form.SimpleButtonStart.Enabled)

        ' The next start reads the saved pair back and checks it the same way.
        Dim posted = Internet.Asked.Where(Function(line) line.EndsWith(" username=bob&password=s3cret")).Count()
        ' posted counts the earlier posts of this pair, so the check after the restart can require
        ' exactly one more. The clear drops the first run's titles.
        Seen.Clear()
        Answer("OK")
        form = StartForm()
        ' One more post than before shows the new start sent the saved pair again. Only Error is
        ' seen, because no login dialog opens at start.
        Assert.Equal(posted + 1, Internet.Asked.Where(Function(line) line.EndsWith(" username=bob&password=s3cret")).Count())
        Assert.Equal({"Error"}, Seen)
        Assert.Equal("Login", form.BarButtonItemLogin.Caption)
        Assert.False(form.XtraTabControl1.Enabled)
        ' Removes the saved pair so it cannot reach later tests.
        File.Delete(Path.Combine(Folder, "login"))
    End Sub

    <Fact>
    Sub APairThatTheForumRefusesKeepsTheDialogOpenUntilCancel()
        WriteConfig()
        File.Delete(Path.Combine(Folder, "login"))
        ' Every request gets the refusal text, so OK on the dialog never succeeds.
        Internet.Answer = Function(line) "Wrong user name or password."
        Dim form = StartForm()
        Seen.Clear()
        ' Three replies: OK with a wrong pair, OK on the error, and Cancel on the reopened login
        ' dialog. That gives the titles Login, Error, Login.
        Answer("OK", Typing("eve", "guess"))
        Answer("OK")
        Answer("Cancel")

        MenuItem(form, "Login").PerformClick()

        Assert.Equal({"Login", "Error", "Login"}, Seen)
        ' After a refused pair, nothing is written to the login file.
        Assert.Null(form.l(0))
        Assert.False(File.Exists(Path.Combine(Folder, "login")))
        Assert.Equal("Login", form.BarButtonItemLogin.Caption)
    End Sub

    <Fact>
    Sub LogoutLocksTheControlsAgain()
        WriteConfig()
        Dim form = StartBehindLogin()
        ' The caption is set by hand, so the menu item reads Logout as it would after a login.
        form.BarButtonItemLogin.Caption = "Logout"

        MenuItem(form, "Logout").PerformClick()

        ' Logout turns the menu item's text back to Login.
        Assert.Equal("Login", MenuItem(form, "Login").Text)
        Assert.False(form.XtraTabControl1.Enabled)
        Assert.False(form.ListViewRun.Enabled)
        Assert.False(form.SimpleButtonStart.Enabled)
    End Sub

    <Fact>
    Sub CloseSavesWhatTheNextStartReadsBack()
        ' Config checks one engine, and checking item 0 adds a second. The reopened form should
        ' therefore list two checked engines.
        WriteConfig("Google")
        WriteFile("keywords.txt", "cats")
        WriteFile("footprints.txt", "inurl:blog")
        Dim form = StartBehindLogin()
        form.MemoEditKeywords.Text = "cats" & vbCrLf & "dogs"
        form.MemoEditFootprints.Text = "intitle:shop"
        form.ListViewSearchEngines.Items(0).Checked = True
        form.CheckEditUseProxies.Checked = True
        ' The caption is set as after a login before the form closes.
        form.BarButtonItemLogin.Caption = "Logout"

        form.Close()

        Assert.True(form.IsDisposed)
        form = StartForm()
        Assert.Equal("cats" & vbCrLf & "dogs", form.MemoEditKeywords.Text)
        Assert.Equal("intitle:shop", form.MemoEditFootprints.Text)
        Assert.Equal({"Ask", "Google"}, form.ListViewSearchEngines.CheckedItems.Cast(Of ListViewItem).Select(Function(i) i.Text))
        Assert.True(form.CheckEditUseProxies.Checked)
        ' Google Test was never turned on, so it stays unchecked after the round trip.
        Assert.False(form.CheckEditGoogleTest.Checked)

        ' With an empty path the keywords are not written, and closing goes on.
        form.ButtonEditKeywordsFile.Text = ""
        ' The keywords path was just emptied, so these keywords have nowhere to go. keywords.txt
        ' keeps cats and dogs, footprints still save, and config records an empty keywords
        ' element.
        form.MemoEditKeywords.Text = "lost"
        form.MemoEditFootprints.Text = "kept"
        form.Close()
        Assert.True(form.IsDisposed)
        Assert.Equal("cats" & vbCrLf & "dogs", ReadFile("keywords.txt"))
        Assert.Equal("kept", ReadFile("footprints.txt"))
        Assert.Contains("<keywords />", ReadFile("config.xml"))
    End Sub

End Class

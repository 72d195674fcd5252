Public Class LoginForm1

    ''' <summary>
    ''' The login page of the forum that the Help menu opens.
    ''' </summary>
    Const LoginPage As String = "http://www.dordalio.com/forum/login.php?do=login"

    ''' <summary>
    ''' A pair that the forum takes is handed on to XtraForm1 in l(0) and l(1) and saved to the
    ''' login file in the form that LoadSettings reads back. A pair it refuses keeps the dialog open.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        If CheckLoginPost(UsernameTextBox.Text, PasswordTextBox.Text) Then
            XtraForm1.l(0) = UsernameTextBox.Text
            XtraForm1.l(1) = PasswordTextBox.Text
            FileSave("login", AES_Encrypt(UsernameTextBox.Text & "{{[[]]}}" & PasswordTextBox.Text, "LOGIN_FILE_KEY"))
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            MsgBox("Username or Password incorrect", MsgBoxStyle.Critical, "Error")
        End If
    End Sub

    ''' <summary>
    ''' Posts the pair to the forum's login page. True only when the reply thanks the user for
    ''' logging in; no reply is False.
    ''' </summary>
    Public Shared Function CheckLoginPost(ByVal user As String, ByVal password As String) As Boolean
        Dim reply As String = SendPost("username=" & Uri.EscapeDataString(user) & "&password=" & Uri.EscapeDataString(password), LoginPage)
        Return reply.Contains("Thank you for logging in")
    End Function

End Class

''' <summary>
''' Drives the login form as a user would: it types a username and password, presses the validate or
''' save button and reads the status bar. The second test saves a login, and the saved settings then
''' feed the next start. Dropping the main form instance and loading it again shows what was read
''' back. That test clears the login on the reloaded form at the end, so later tests see no login.
''' </summary>
Public Class LoginTests
    Private Shared Function Validate(ByVal username As String, ByVal password As String) As String
        ' Ensures the site server is in use and the main form exists before the login form runs.
        Site.LoadedMainForm()
        Dim login As loginForm = Global.symezo.My.MyProject.Forms.loginForm
        login.Show()
        login.TextboxUsername.Text = username
        login.TextBoxPassword.Text = password
        login.ButtonValidate.PerformClick()
        Return login.StatusBarLabel.Text
    End Function

    <Fact>
    Public Sub ValidateAsksTheSite()
        Assert.Equal("login incorrect", Validate("carol", "not-her-password"))
        ' A capitalised name with a trailing space is still validated, so the username is compared
        ' after trimming and without regard to case.
        Assert.Equal("login validated", Validate("Carol ", "carol-pass"))
        Assert.Equal("", valrovikClass.Auth("carol", "wrong"))
    End Sub

    <Fact>
    Public Sub SavedLoginIsReadBackAtTheNextStart()
        Validate("dave", "dave-pass")
        Dim login As loginForm = Global.symezo.My.MyProject.Forms.loginForm
        ' Disables the reply and post controls so that the assertions after saving show that
        ' saving enables them again on both forms.
        Site.LoadedMainForm().ButtonReply.Enabled = False
        Site.LoadedMainForm().mPost.Enabled = False
        Global.symezo.My.MyProject.Forms.threadForm.ButtonReply.Enabled = False
        login.mUpdate.PerformClick()
        Assert.Equal("sign-in info saved", login.StatusBarLabel.Text)
        Assert.True(Site.LoadedMainForm().ButtonReply.Enabled)
        Assert.True(Site.LoadedMainForm().mPost.Enabled)
        Assert.True(Global.symezo.My.MyProject.Forms.threadForm.ButtonReply.Enabled)
        login.Close()
        ' Disposes the main form so that the next load starts over and has to read the login back
        ' from the saved settings.
        Global.symezo.My.MyProject.Forms.mainForm = Nothing
        Dim form As mainForm = Site.LoadedMainForm()
        Assert.Equal("dave", form.loginUsername)
        Assert.Equal("dave-pass", form.loginPassword)
        Assert.True(form.ButtonReply.Enabled)
        form.loginUsername = "" : form.loginPassword = ""
    End Sub
End Class

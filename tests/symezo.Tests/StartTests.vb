''' <summary>
''' Checks what a first start sets up: the window title, the thumbs, cache and bookmarks folders,
''' the default thumbnail file, and the timeline menu that matches the saved default. It also checks
''' MidStr on its own.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartMakesFoldersAndFetchesTheDefaultThumbnail()
        Global.symezo.My.MyProject.Forms.mainForm = Nothing
        ' Settings without the "twitter" value, as the login form alone writes them.
        Dim settings As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Veltetor Software\valrovik")
        ' Removes the "twitter" value so the start has to cope with settings that lack it.
        settings.DeleteValue("twitter", False)
        settings.Close()
        Dim form As mainForm = Site.LoadedMainForm()
        Assert.Equal("mValrovik (alpha)", form.Text)
        Assert.True(Directory.Exists(form.appThumbsPath))
        Assert.True(Directory.Exists(form.appCachePath))
        Assert.True(Directory.Exists(form.appBookmarksPath))
        Assert.True(File.Exists(form.defaultThumbFile))
        Assert.True(form.PictureBoxLogo.Visible)
        Assert.Equal(form.defaultTimeline = "public", form.mTLPublic.Checked)
    End Sub

    <Fact>
    Public Sub MidStrStartsAtTheGivenPosition()
        ' Positions are counted from 1: a start of 3 and a length of 2 on "abcdef" give "cd".
        Assert.Equal("cd", commonClass.MidStr("abcdef", 3, 2))
    End Sub
End Class

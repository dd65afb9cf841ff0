''' <summary>
''' Plays, saves and uploads videos while logged in as bob. Served reads back what the site serves
''' for a video id, and Upload fills the post form directly. PostFrom instead fills the post form
''' from inside WhenShown, after another form's button has opened it modally. Tests that upload
''' first call Site.StartFresh, so their posts reach a server of their own and not the shared one.
''' That server stays in use until the next constructor's Site.LoadedMainForm calls EnsureStarted.
''' </summary>
Public Class VideoTests
    Private ReadOnly form As mainForm = Site.LoadedMainForm()
    Private ReadOnly forms As Object = Global.symezo.My.MyProject.Forms

    Public Sub New()
        form.loginUsername = "bob" : form.loginPassword = "bob-pass" : form.timelineFilter = ""
        form.mTLPublic.PerformClick()
        forms.threadForm = Nothing : forms.postForm = Nothing
    End Sub

    Private Function Served(ByVal videoId As String) As String
        Dim copy As String = Path.GetTempFileName()
        ' Downloads with the program's own web client, so the request takes the same route through
        ' the proxy as the program's other requests.
        commonClass.WebClient.DownloadFile("http://v.valrovik.com/mp4/" & videoId & ".mp4", copy)
        Return File.ReadAllText(copy)
    End Function

    <Fact>
    Public Sub PlayHandsTheDownloadedFileToTheOpener()
        Gestures.DoubleClick(form.Controls.Find("PictureBoxThumb" & Slots.Holding(form, "v026"), True)(0))
        form.ButtonPlay.PerformClick()
        ' The cache path is written with forward slashes, so that it matches the path the opener
        ' logged.
        Dim played As String = Path.Combine(form.appCachePath.Replace("\", "/"), "playfile.mp4")
        Assert.Equal("stand-in video v026", File.ReadAllText(played))
        ' The opener is not waited for, so its line is looked for until it shows.
        Assert.True(Threading.SpinWait.SpinUntil(Function() File.ReadAllLines(Environment.GetEnvironmentVariable("SYMEZO_OPENER_LOG")).Contains("open " & played & " (file, 19 bytes)"), 5000))
        ' An ftp address is refused.
        Assert.False(commonClass.launchURL("ftp://v.valrovik.com/mp4/v026.mp4"))
        ' A player that stays open while the video plays does not hold the form.
        Dim player As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "symezo-player")).FullName
        ' An xdg-open placed first on PATH that sleeps for 20 seconds; launchURL must return well
        ' inside 10 seconds, so it does not wait for the player.
        File.WriteAllText(Path.Combine(player, "xdg-open"), "#!/bin/sh" & vbLf & "exec sleep 20" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(player, "xdg-open")).WaitForExit()
        Dim searchPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", player & ":" & searchPath)
        Try
            Dim clock As Stopwatch = Stopwatch.StartNew()
            Assert.True(commonClass.launchURL(played))
            Assert.InRange(clock.Elapsed.TotalSeconds, 0, 10)
        Finally
            ' Restores PATH even if an assertion fails, because later launches read it.
            Environment.SetEnvironmentVariable("PATH", searchPath)
        End Try
    End Sub

    <Fact>
    Public Sub SaveWritesTheVideoToTheChosenFile()
        Gestures.DoubleClick(form.Controls.Find("PictureBoxThumb" & Slots.Holding(form, "v025"), True)(0))
        form.SaveFileDialog.InitialDirectory = Path.GetTempPath()
        Dim target As String = Path.Combine(Path.GetTempPath(), "v025.mp4")
        If File.Exists(target) Then File.Delete(target)
        ' The save dialog is modal, so a timer started beforehand presses its Save button by
        ' reflection 300 ms after it opens.
        Dim accept As New Windows.Forms.Timer With {.Interval = 300}
        AddHandler accept.Tick, Sub()
                                    accept.Stop()
                                    GetType(Windows.Forms.FileDialog).GetMethod("OnClickOpenSaveButton", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.SaveFileDialog, {Nothing, EventArgs.Empty})
                                End Sub
        accept.Start()
        form.ButtonDownload.PerformClick()
        ' The file arrives as v025.mp4 in the folder set above, so the dialog must have proposed
        ' that name.
        Assert.Equal("stand-in video v025", File.ReadAllText(target))
    End Sub

    Private Function Upload(ByVal title As String, ByVal replyTo As String, ByVal bytes As String) As String
        Dim post As postForm = forms.postForm
        post.Show()
        Dim video As String = Path.GetTempFileName()
        File.WriteAllText(video, bytes)
        post.TextBoxTitle.Text = title
        post.TextboxFile.Text = video
        ' Sets the reply id directly; an empty id posts a new video, not a reply.
        post.replyID = replyTo
        post.ButtonUpload.PerformClick()
        Return post.StatusBarLabel.Text
    End Function

    <Fact>
    Public Sub UploadsReachTheTimelinesTheThreadAndTheInbox()
        Site.StartFresh()
        ' fromMain makes a completed upload refresh the main timeline, so the new video fills the
        ' first slot.
        forms.postForm.fromMain = True
        Assert.Equal("upload complete", Upload("hello from the test", "", "new video one"))
        Assert.Equal("hello from the test", form.LabelItem01.Text)
        Assert.Equal("bob", form.LabelUser01.Text)
        ' The server returns the uploaded text with a CRLF appended.
        Assert.Equal("new video one" & vbCrLf, Served(form.PictureBoxThumb01.Tag))

        Dim thread As threadForm = forms.threadForm
        thread.threadID = "v001"
        thread.Show()
        ' fromThread makes the upload refresh the open thread, where the reply then appears last.
        forms.postForm.fromThread = True
        Assert.Equal("upload complete", Upload("Re: morning walk", "v001", "a reply"))
        Assert.Equal("Re: morning walk", Slots.Shown(thread, "LabelItem").Last())
        Assert.Equal("bob", Slots.Shown(thread, "LabelUser").Last())

        ' A title that starts with @carol posts privately: the video is in carol's inbox and not
        ' on the public timeline.
        Assert.Equal("upload complete", Upload("@carol just for you", "", "a private one"))
        form.loginUsername = "carol" : form.loginPassword = "carol-pass"
        form.mTLInbox.PerformClick()
        Assert.Equal("@carol just for you", form.LabelItem01.Text)
        form.mTLPublic.PerformClick()
        Assert.DoesNotContain("@carol just for you", Slots.Shown(form, "LabelItem"))
        form.loginPassword = "wrong"
        ' A wrong password makes the upload itself fail.
        Assert.Equal("upload failed", Upload("not mine", "", "x"))
    End Sub

    ''' <summary>Uploads through the post form that the action opens, after the title it sets.</summary>
    Private Function PostFrom(ByVal opener As Action, ByVal title As String) As String
        Dim post As postForm = forms.postForm
        Dim video As String = Path.GetTempFileName()
        Return Gestures.WhenShown(post, opener, Function()
                                                    ' Appends to any title the opener has already filled
                                                    ' in and then trims it; for example, a title already
                                                    ' set to "@carol" plus "from the menu" gives "@carol
                                                    ' from the menu", and an empty title gives just
                                                    ' "post one".
                                                    post.TextBoxTitle.Text = (post.TextBoxTitle.Text & " " & title).Trim()
                                                    post.TextboxFile.Text = video
                                                    post.ButtonUpload.PerformClick()
                                                    Return post.StatusBarLabel.Text
                                                End Function)
    End Function

    <Fact>
    Public Sub NewPostsAndSentVideosStartThreadsOfTheirOwn()
        Site.StartFresh()
        Gestures.DoubleClick(form.Controls.Find("PictureBoxThumb" & Slots.Holding(form, "v026"), True)(0))
        Assert.Equal("upload complete", PostFrom(Sub() form.mPost.PerformClick(), "post one"))
        Assert.Equal("post one", form.LabelItem01.Text)
        ' A new post starts its own thread: the thread id, held in the user label's Tag, equals
        ' the new video's own id.
        Assert.Equal(form.PictureBoxThumb01.Tag, form.LabelUser01.Tag)

        ' Disposes the profile form so that its selection and user start empty.
        forms.userProfileForm = Nothing
        Dim profile As userProfileForm = forms.userProfileForm
        profile.profileUser = "carol"
        profile.Show()
        Gestures.DoubleClick(profile.PictureBoxThumb01)
        Assert.Equal("upload complete", PostFrom(Sub() profile.mReply.PerformClick(), "from the menu"))
        Gestures.DoubleClick(profile.PictureBoxThumb01)
        ' Double-clicking the profile picture, after the video, makes the reply button send to the
        ' profile's user.
        Gestures.DoubleClick(profile.ProfileThumb)
        Assert.Equal("upload complete", PostFrom(Sub() profile.ButtonReply.PerformClick(), "from the picture"))
        profile.Close()
        form.loginUsername = "carol" : form.loginPassword = "carol-pass"
        form.mTLInbox.PerformClick()
        ' The newest post comes first in carol's inbox, so the second message sent appears above
        ' the first.
        Assert.Equal({"@carol from the picture", "@carol from the menu"}, Slots.Shown(form, "LabelItem").Take(2))
        Assert.Equal(form.PictureBoxThumb01.Tag, form.LabelUser01.Tag)
        Assert.Equal(form.PictureBoxThumb02.Tag, form.LabelUser02.Tag)
    End Sub

    <Fact>
    Public Sub UploadNamesWhatIsMissing()
        Dim post As postForm = forms.postForm
        post.Show()
        post.TextBoxTitle.Text = "" : post.TextboxFile.Text = "" : post.ButtonUpload.PerformClick()
        Assert.Equal("file and title required", post.StatusBarLabel.Text)
        post.TextBoxTitle.Text = "a title" : post.ButtonUpload.PerformClick()
        Assert.Equal("file required", post.StatusBarLabel.Text)
        ' A file without a title reports only the title; preview also checks for a file.
        post.TextBoxTitle.Text = "" : post.TextboxFile.Text = "/tmp/x.mp4" : post.ButtonUpload.PerformClick()
        Assert.Equal("title required", post.StatusBarLabel.Text)
        post.TextboxFile.Text = "" : post.ButtonPreview.PerformClick()
        Assert.Equal("file required", post.StatusBarLabel.Text)
        post.Close()
    End Sub
End Class

' Handles the main window's events: startup, the menus, timeline paging, the action panel for a
' selected video, and drag tracking on the body and item panels. At load it creates the thumbs,
' cache and bookmarks folders, calls commonClass's Clear routines, reads settings from a
' current-user registry key, and marks the starting timeline while firstLoad keeps the timeline
' handlers from fetching. Every fetch runs through mRefresh_Click, which maps the checked timeline
' item to a type and pages in steps of 20 through offsetStart. Double-clicking a thumbnail stores
' that item's ids, title, user and link in LabelLink and in fields of postForm, threadForm and
' userProfileForm, and the action buttons read those values. StatusTimer hides a status message on
' its next tick.
Imports Microsoft.Win32
Imports System.Net
Imports System.IO
Imports System.Xml
Imports System.Text
Imports System.Web.Services

Partial Public Class mainForm
    Inherits System.Windows.Forms.Form

    Private Sub mainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = appTitle
        ' Each folder is created before the Clear calls that follow it, so those calls find their
        ' folder in place.
        If Not IO.Directory.Exists(appThumbsPath) Then
            IO.Directory.CreateDirectory(appThumbsPath)
        End If
        commonClass.ClearThumbs()
        commonClass.ClearThread()
        commonClass.ClearProfileVideos()
        commonClass.ClearBookmarks()
        If Not IO.Directory.Exists(appCachePath) Then
            IO.Directory.CreateDirectory(appCachePath)
        End If
        commonClass.ClearCache()
        commonClass.ClearFiles()
        If Not IO.Directory.Exists(appBookmarksPath) Then
            IO.Directory.CreateDirectory(appBookmarksPath)
        End If
        ' The language pack is applied before the menus and buttons are set up below.
        ApplyLanguagePack()
        ' While firstLoad is True the timeline handlers only move the check mark, so the handler
        ' call made near the end of this method fetches nothing.
        firstLoad = True
        StatusBarPanel.Visible = False
        PanelBody.Visible = False
        PictureBoxLogo.Visible = True
        mPost.Enabled = False
        ButtonReply.Enabled = False
        ' Posting and replying stay disabled unless a stored username and password are both found
        ' further down.
        threadForm.ButtonReply.Enabled = False
        mPrevious.Enabled = False
        mNext.Enabled = False
        FilterPanel.Visible = False
        ' The text box and the filter field are both reset, so a filter never carries over from an
        ' earlier run.
        TextboxFilter.Text = ""
        timelineFilter = ""
        Dim retLoginKey As RegistryKey
        Dim strLoginKey As String = "Software\Veltetor Software\valrovik"
        retLoginKey = Registry.CurrentUser
        ' The key is opened writable under HKEY_CURRENT_USER; Nothing means it does not exist yet.
        Dim retKey As RegistryKey = retLoginKey.OpenSubKey(strLoginKey, True)
        If retKey Is Nothing Then
            ' On first run the key is created and filled with defaults: empty login, public
            ' timeline, twitter 0, autoClean 1, autoRefresh 0, autoCheck 1. The settings fields
            ' are not read back from these defaults in this pass and keep the values they already
            ' hold.
            retKey = retLoginKey.CreateSubKey(strLoginKey)
            retKey.SetValue("username", "")
            retKey.SetValue("password", "")
            retKey.SetValue("timeline", "public")
            retKey.SetValue("twitter", 0)
            retKey.SetValue("autoClean", 1)
            retKey.SetValue("autoRefresh", 0)
            retKey.SetValue("autoCheck", 1)
        Else
            Dim keyValueUsername As String = ""
            Dim keyValuePassword As String = ""
            Dim keyValueTimeline As String = ""
            Dim keyValueTwitter As String = ""
            Dim keyValueAutoClean As Integer = 0
            Dim keyValueAutoRefresh As Integer = 0
            Dim keyValueCheck As Integer = 0
            ' Each value is read in its own Try, so one missing or bad value leaves only its own
            ' variable at its default. GetValue returns Nothing for a missing name, and ToString
            ' on Nothing throws, which the empty Catch absorbs.
            Try
                keyValueUsername = (retKey.GetValue("username").ToString()).Trim()
            Catch ex As Exception
            End Try
            Try
                keyValuePassword = (retKey.GetValue("password").ToString()).Trim()
            Catch ex As Exception
            End Try
            Try
                keyValueTimeline = (retKey.GetValue("timeline").ToString()).Trim()
            Catch ex As Exception
            End Try
            Try
                keyValueTwitter = retKey.GetValue("twitter").ToString.Trim
            Catch ex As Exception
            End Try
            Try
                ' The trimmed string is converted implicitly to Integer; a value such as "1" gives
                ' 1, while a non-numeric string throws and leaves 0, so the flag below ends up
                ' False.
                keyValueAutoClean = retKey.GetValue("autoClean").ToString.Trim
            Catch ex As Exception
            End Try
            Try
                keyValueAutoRefresh = retKey.GetValue("autoRefresh").ToString.Trim
            Catch ex As Exception
            End Try
            Try
                keyValueCheck = retKey.GetValue("autoCheck").ToString.Trim
            Catch ex As Exception
            End Try
            ' The login counts only when the username is non-empty; it is stored lower-cased, so
            ' "Alice" and "alice" become the same login.
            If keyValueUsername.Trim.Length > 0 Then
                loginUsername = keyValueUsername.Trim.ToLower
                If keyValuePassword.Trim.Length > 0 Then
                    ' The stored password is passed through DecodeSES1 first and its result
                    ' through DecodeSES2; the order of the two calls matters.
                    Dim sesPassword As Object = commonClass.DecodeSES2(commonClass.DecodeSES1(keyValuePassword.Trim))
                    loginPassword = sesPassword
                    mPost.Enabled = True
                    ButtonReply.Enabled = True
                    threadForm.ButtonReply.Enabled = True
                End If
            End If
            ' Only these five names are accepted; any other stored value leaves defaultTimeline as
            ' it was.
            Dim timelineValid As Integer = 0
            If keyValueTimeline.Trim.ToLower = "public" Then timelineValid = 1
            If keyValueTimeline.Trim.ToLower = "inbox" Then timelineValid = 1
            If keyValueTimeline.Trim.ToLower = "sent" Then timelineValid = 1
            If keyValueTimeline.Trim.ToLower = "following" Then timelineValid = 1
            If keyValueTimeline.Trim.ToLower = "followers" Then timelineValid = 1
            If timelineValid = 1 Then
                defaultTimeline = keyValueTimeline.Trim.ToLower
            End If
            ' Twitter is read as a string and compared with "1", while the other three flags were
            ' converted to Integer; in both cases only 1 switches a flag on.
            If keyValueTwitter.Trim = "1" Then
                alwaysTwitter = True
            Else
                alwaysTwitter = False
            End If
            If keyValueAutoClean = 1 Then
                autoClean = True
            Else
                autoClean = False
            End If
            If keyValueAutoRefresh = 1 Then
                autoRefresh = True
            Else
                autoRefresh = False
            End If
            If keyValueCheck = 1 Then
                autoCheck = True
            Else
                autoCheck = False
            End If
        End If
        ' Both branches leave retKey open, so the handle is released here in either case.
        retKey.Close()
        ' Calls the handler matching defaultTimeline so its menu item is checked; because
        ' firstLoad is still True, no refresh runs here.
        If defaultTimeline.Trim.ToLower = "public" Then mTLPublic_Click(sender, System.EventArgs.Empty)
        If defaultTimeline.Trim.ToLower = "inbox" Then mTLInbox_Click(sender, System.EventArgs.Empty)
        If defaultTimeline.Trim.ToLower = "sent" Then mTLSent_Click(sender, System.EventArgs.Empty)
        If defaultTimeline.Trim.ToLower = "following" Then mTLFollowing_Click(sender, System.EventArgs.Empty)
        ' The timer is set up on every load, but it only runs when autoRefresh is on.
        RefreshTimer.Interval = refreshInterval
        If autoRefresh Then
            RefreshTimer.Enabled = True
        Else
            RefreshTimer.Enabled = False
        End If
        ' From here on, timeline clicks reset the offset and refresh.
        firstLoad = False
        If autoCheck Then
            commonClass.VersionCheck(True)
        End If
        ' A primary screen working area wider than 240 pixels counts as landscape; for example,
        ' 320 gives False and 240 gives True.
        If System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width > 240 Then
            screenPortrait = False
        Else
            screenPortrait = True
        End If
    End Sub

    ''' <summary>
    ''' Loads the language pack base.lng beside the exe, when there is one, and applies its texts to
    ''' every form.
    ''' </summary>
    Public Sub ApplyLanguagePack()
        Dim languagePack As String = appPath & "\base.lng"
        If IO.File.Exists(languagePack) Then
            ' The base variables are loaded and then set from the same file before MapLanguage
            ' pushes them onto the forms.
            languageClass.LoadBaseVars(languagePack)
            languageClass.SetLoadedBaseVars(languagePack)
            languageClass.MapLanguage("all")
        End If
    End Sub

    Private Sub mAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mAbout.Click
        Dim aboutText As String = appTitle & vbNewLine
        aboutText += "version " & appVersion & vbNewLine
        aboutText += "created by Jordan Blake" & vbNewLine
        ' The year comes from the clock at the moment the box is shown.
        aboutText += "copyright " & Year(Date.Now)
        MsgBox(aboutText, MsgBoxStyle.Information, "About")
    End Sub

    Private Sub mLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mLogin.Click
        loginForm.ShowDialog()
    End Sub

    Private Sub mOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mOptions.Click
        optionsForm.ShowDialog()
    End Sub

    Private Sub mExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mExit.Click
        Close()
    End Sub

    Private Sub mPost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mPost.Click
        ' The fields and the reply id are cleared so that a new post does not inherit the title or
        ' the thread left over from an earlier reply.
        postForm.TextBoxTitle.Text = ""
        ' The reply id is cleared so this post does not join the thread of an earlier reply.
        postForm.TextboxFile.Text = ""
        postForm.replyID = ""
        postForm.Text = "post a new video"
        ' fromMain tells postForm that it was opened from this window.
        postForm.fromMain = True
        postForm.ShowDialog()
    End Sub

    Private Sub mPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mPrevious.Click
        ' Steps back one page of 20; from 20 it becomes 0 and refreshes, while from 0 it becomes
        ' -20 and no fetch runs.
        offsetStart -= 20
        If offsetStart >= 0 Then
            mRefresh_Click(sender, System.EventArgs.Empty)
        End If
    End Sub

    Private Sub mNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mNext.Click
        ' Steps forward one page; the button is only enabled after a full page of 20 came back.
        offsetStart += 20
        mRefresh_Click(sender, System.EventArgs.Empty)
    End Sub

    Private Sub mTLPublic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mTLPublic.Click
        ' The four timeline items act as a radio group, so each handler checks its own item and
        ' clears the other three.
        mTLPublic.Checked = True
        mTLFollowing.Checked = False
        mTLInbox.Checked = False
        mTLSent.Checked = False
        If Not firstLoad Then
            ' Switching timelines always starts again from the first page.
            offsetStart = 0
            mRefresh_Click(sender, System.EventArgs.Empty)
        End If
    End Sub

    Private Sub mTLFollowing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mTLFollowing.Click
        mTLPublic.Checked = False
        mTLFollowing.Checked = True
        mTLInbox.Checked = False
        mTLSent.Checked = False
        If Not firstLoad Then
            offsetStart = 0
            mRefresh_Click(sender, System.EventArgs.Empty)
        End If
    End Sub

    Private Sub mTLInbox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mTLInbox.Click
        mTLPublic.Checked = False
        mTLFollowing.Checked = False
        mTLInbox.Checked = True
        mTLSent.Checked = False
        If Not firstLoad Then
            offsetStart = 0
            mRefresh_Click(sender, System.EventArgs.Empty)
        End If
    End Sub

    Private Sub mTLSent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mTLSent.Click
        mTLPublic.Checked = False
        mTLFollowing.Checked = False
        mTLInbox.Checked = False
        mTLSent.Checked = True
        If Not firstLoad Then
            offsetStart = 0
            mRefresh_Click(sender, System.EventArgs.Empty)
        End If
    End Sub

    Public Sub mRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mRefresh.Click
        ' The action panel belongs to the previously selected item, so it is hidden before the
        ' list changes.
        PanelActions.Visible = False

        ' The item stays disabled during the fetch and is enabled again at the end.
        mRefresh.Enabled = False

        ' Maps the checked menu item to the type GetTimeline expects; the Inbox item maps to
        ' "private", not "inbox". With nothing checked the type stays "public".
        Dim timelineType As String = "public"
        If mTLPublic.Checked Then timelineType = "public"
        If mTLFollowing.Checked Then timelineType = "following"
        If mTLInbox.Checked Then timelineType = "private"
        If mTLSent.Checked Then timelineType = "sent"

        ' The return value is the number of items fetched for this page, and it drives the paging
        ' buttons below.
        Dim itemsFound As Integer = commonClass.GetTimeline(timelineType, loginUsername, offsetStart)

        ' Previous is available only when the offset is above 0.
        If offsetStart < 1 Then
            mPrevious.Enabled = False
        Else
            mPrevious.Enabled = True
        End If

        ' More than 19 items means a full page of 20, so a following page may exist; a short page
        ' disables Next.
        If itemsFound > 19 Then
            mNext.Enabled = True
        Else
            mNext.Enabled = False
        End If

        StatusBarLabel.Text = ""
        StatusBarPanel.Visible = False

        mRefresh.Enabled = True
    End Sub

    Private Sub PictureBoxLogo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxLogo.DoubleClick
        mRefresh_Click(sender, System.EventArgs.Empty)
    End Sub

    Private Sub ButtonPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPlay.Click
        PanelActions.Visible = False
        ' Update forces a repaint so each status change shows before the blocking download that
        ' follows.
        Update()
        ' The cache is cleared before every play, so only the current playfile.mp4 is kept there.
        commonClass.ClearCache()
        Dim playFile As String = appCachePath & "\playfile.mp4"
        StatusBarLabel.Text = "downloading video..."
        StatusBarPanel.Visible = True
        Update()
        ' DownloadFile reports success as a Boolean; on failure the message stays up until
        ' StatusTimer's next tick.
        If commonClass.WebClient.DownloadFile(LabelLink.Text, playFile) Then
            StatusBarLabel.Text = "playing..."
            StatusBarPanel.Visible = True
            Update()
            ' The downloaded file is handed to launchURL to be opened.
            commonClass.launchURL(playFile)
            StatusBarLabel.Text = ""
            StatusBarPanel.Visible = False
            Update()
        Else
            StatusBarLabel.Text = "could not download video"
            StatusBarPanel.Visible = True
            Update()
            StatusTimer.Enabled = True
        End If
        PanelActions.Visible = False
        Update()
    End Sub

    Private Sub ButtonThread_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonThread.Click
        PanelActions.Visible = False
        StatusBarLabel.Text = "opening thread..."
        StatusBarPanel.Visible = True
        Update()
        ' threadForm reads the threadID and threadTitle stored by the thumbnail double-click.
        threadForm.ShowDialog()
        StatusBarPanel.Visible = False
        StatusBarLabel.Text = ""
        Update()
    End Sub

    Private Sub ButtonReply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonReply.Click
        ' The reply id, title and empty file field were already set when the thumbnail was
        ' double-clicked, so they are not reset here.
        postForm.fromMain = True
        postForm.ShowDialog()
        PanelActions.Visible = False
        Update()
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        ' Clearing the link leaves Play and Download with nothing from the closed selection.
        LabelLink.Text = ""
        PanelActions.Visible = False
        Update()
    End Sub

    Private Sub ButtonBookmark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBookmark.Click
        ' A bookmark is written only when a thread is selected.
        If threadForm.threadID.Length > 0 Then
            ' SetThreadAttributes is called before any threadForm field is read below.
            commonClass.SetThreadAttributes(threadForm.threadID)
            StatusBarLabel.Text = "bookmarking..."
            StatusBarPanel.Visible = True
            Update()
            ' The file is named after the thread id, so bookmarking the same thread again writes
            ' the same file, and the writer replaces its contents.
            Dim bookmarkFile As String = appBookmarksPath & "\" & threadForm.threadID.Trim & ".bml"
            ' Writes a bookmarks root holding one bookmark element, with the thread's title,
            ' privacy flag as lower-case "true" or "false", id, thumbnail URL, user, creation date
            ' and language.
            Dim writer As New XmlTextWriter(bookmarkFile, System.Text.Encoding.UTF8)
            writer.Formatting = System.Xml.Formatting.Indented
            writer.WriteStartDocument()
            writer.WriteStartElement("bookmarks")
            writer.WriteStartElement("bookmark")
            ' ReString is called with False here, while the thumbnail handlers call it with True
            ' when filling the reply title.
            writer.WriteElementString("title", commonClass.ReString(threadForm.threadTitle, False))
            writer.WriteElementString("is-private", (threadForm.threadIsPrivate.ToString).ToLower)
            writer.WriteElementString("thread-id", threadForm.threadID.Trim)
            writer.WriteElementString("url-thumbnail", threadForm.threadThumbURL.Trim)
            writer.WriteElementString("username", threadForm.threadUser)
            writer.WriteElementString("created-at", threadForm.threadDate)
            writer.WriteElementString("language", threadForm.threadLang)
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndDocument()
            writer.Flush()
            writer.Close()
            StatusBarLabel.Text = ""
            StatusBarPanel.Visible = False
            Update()
            ' The status panel is already hidden, so this timer tick only switches the timer off
            ' again.
            StatusTimer.Enabled = True
            PanelActions.Visible = False
        End If
    End Sub

    Private Sub ButtonDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDownload.Click
        Dim fileName As String = LabelLink.Text
        ' Removes a fixed server prefix so the save dialog suggests only the file part of the
        ' link; a link without that prefix is suggested unchanged.
        fileName = fileName.Replace("http://v.valrovik.com/mp4/", "")
        SaveFileDialog.FileName = fileName
        ' Nothing is downloaded if the dialog is cancelled.
        If SaveFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PanelActions.Visible = False
            Update()
            StatusBarLabel.Text = "downloading video..."
            StatusBarPanel.Visible = True
            Update()
            If commonClass.WebClient.DownloadFile(LabelLink.Text, SaveFileDialog.FileName) Then
                StatusBarLabel.Text = "saving video..."
                StatusBarPanel.Visible = True
                Update()
                ' The success message is shown and then hidden on the timer's next tick.
                StatusTimer.Enabled = True
            Else
                StatusBarLabel.Text = "could not download video"
                StatusBarPanel.Visible = True
                Update()
                StatusTimer.Enabled = True
            End If
            PanelActions.Visible = False
            Update()
        End If
    End Sub

    ''' <summary>
    ''' The timer fires once: the handler hides the message and then disables itself.
    ''' </summary>
    Private Sub StatusTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusTimer.Tick
        StatusBarPanel.Visible = False
        StatusBarLabel.Text = ""
        Update()
        StatusTimer.Enabled = False
    End Sub

    Public Sub RefreshTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshTimer.Tick
        ' The flag is checked again on every tick, so turning autoRefresh off stops refreshes even
        ' while the timer is still enabled.
        If autoRefresh Then
            mRefresh_Click(sender, System.EventArgs.Empty)
        End If
    End Sub

    Private Sub mainForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The test uses the primary screen's working area, not the form's size, with the same
        ' 240-pixel threshold as at load.
        If System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width > 240 Then
            screenPortrait = False
        Else
            screenPortrait = True
        End If
    End Sub

    Private Sub mSearchUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mSearchUser.Click
        userSearchForm.ShowDialog()
    End Sub

    Private Sub mFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mFilter.Click
        ' Each click toggles the filter panel's visibility.
        If Not FilterPanel.Visible Then
            FilterPanel.Visible = True
        Else
            FilterPanel.Visible = False
        End If
    End Sub

    Private Sub ButtonFilterSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFilterSet.Click
        ' The trimmed text is stored in timelineFilter but no refresh is started here, so the
        ' filter takes effect on the next fetch.
        timelineFilter = TextboxFilter.Text.Trim
        FilterPanel.Visible = False
    End Sub

    Private Sub ButtonProfile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonProfile.Click
        StatusBarPanel.Visible = True
        StatusBarLabel.Text = "opening user profile..."
        Update()
        ' userProfileForm reads the profileUser stored by the thumbnail double-click.
        userProfileForm.ShowDialog()
        StatusBarPanel.Visible = False
        StatusBarLabel.Text = ""

        PanelActions.Visible = False
        Update()
    End Sub

    Private Sub mBookmarks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBookmarks.Click
        StatusBarPanel.Visible = True
        StatusBarLabel.Text = "opening bookmarks..."
        Update()
        ' The status text stays up until the bookmarks dialog closes.
        bookmarkForm.ShowDialog()
        StatusBarPanel.Visible = False
        StatusBarLabel.Text = ""
        PanelActions.Visible = False
        Update()
    End Sub

    Private Sub PanelBody_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelBody.MouseDown
        ' Records the screen position of the press; only the Y value is passed on when the mouse
        ' moves.
        startMouseDownCordX = System.Windows.Forms.Control.MousePosition.X
        startMouseDownCordY = System.Windows.Forms.Control.MousePosition.Y
    End Sub

    Private Sub PanelBody_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelBody.MouseMove
        ' Runs on every mouse move over the body, passing the Y recorded at the last press.
        commonClass.moveBody(startMouseDownCordY)
        Update()
    End Sub

    ''' <summary>
    ''' All 20 item panels share this handler, so a press on any item records the same start point
    ''' as a press on the body.
    ''' </summary>
    Private Sub PanelItems_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelItem01.MouseDown, PanelItem02.MouseDown, PanelItem03.MouseDown, PanelItem04.MouseDown, PanelItem06.MouseDown, PanelItem05.MouseDown, PanelItem07.MouseDown, PanelItem10.MouseDown, PanelItem09.MouseDown, PanelItem08.MouseDown, PanelItem11.MouseDown, PanelItem13.MouseDown, PanelItem12.MouseDown, PanelItem14.MouseDown, PanelItem15.MouseDown, PanelItem16.MouseDown, PanelItem20.MouseDown, PanelItem19.MouseDown, PanelItem18.MouseDown, PanelItem17.MouseDown
        startMouseDownCordY = System.Windows.Forms.Control.MousePosition.Y
        startMouseDownCordX = System.Windows.Forms.Control.MousePosition.X
    End Sub

    Private Sub PanelItems_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelItem01.MouseMove, PanelItem02.MouseMove, PanelItem03.MouseMove, PanelItem04.MouseMove, PanelItem06.MouseMove, PanelItem05.MouseMove, PanelItem07.MouseMove, PanelItem10.MouseMove, PanelItem09.MouseMove, PanelItem08.MouseMove, PanelItem11.MouseMove, PanelItem13.MouseMove, PanelItem12.MouseMove, PanelItem14.MouseMove, PanelItem15.MouseMove, PanelItem16.MouseMove, PanelItem20.MouseMove, PanelItem19.MouseMove, PanelItem18.MouseMove, PanelItem17.MouseMove
        ' Moves over any item panel are handled in the same way as moves over the body.
        commonClass.moveBody(startMouseDownCordY)
        Update()
    End Sub

    Private Sub PictureBoxThumb01_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxThumb01.DoubleClick
        ' Stores everything the action buttons need for item 1: the reply title and id for
        ' postForm, the thread id held in the user label's Tag, the title, the profile user, and
        ' the video link from the panel's Tag; then it shows the action panel.
        postForm.TextBoxTitle.Text = commonClass.ReString(LabelItem01.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to video"
        postForm.replyID = PictureBoxThumb01.Tag
        threadForm.threadID = LabelUser01.Tag
        threadForm.threadTitle = LabelItem01.Text
        userProfileForm.profileUser = LabelUser01.Text
        LabelLink.Text = PanelItem01.Tag
        PanelActions.Visible = True
    End Sub

    Private Sub PictureBoxThumb02_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxThumb02.DoubleClick
        ' Same as item 1, using item 2's labels, thumbnail and panel.
        postForm.TextBoxTitle.Text = commonClass.ReString(LabelItem02.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to video"
        postForm.replyID = PictureBoxThumb02.Tag
        threadForm.threadID = LabelUser02.Tag
        threadForm.threadTitle = LabelItem02.Text
        userProfileForm.profileUser = LabelUser02.Text
        LabelLink.Text = PanelItem02.Tag
        PanelActions.Visible = True
    End Sub

End Class

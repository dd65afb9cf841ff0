' Handles the events of a form that shows one thread page by page. On load it resets the paging
' offset and the filter. If a thread ID is present, it sets the thread attributes and runs
' mRefresh_Click. Otherwise it shows ButtonUpdate so the user can start the first fetch. The
' fields threadID, threadTitle and offsetStart are shared by the handlers, and paging steps
' offsetStart by 20 before each refresh. Other handlers write a bookmark file, download and launch
' a video, and open reply or profile dialogs, while StatusTimer clears the status bar once after a
' message.
Imports System.Xml
Partial Public Class threadForm
    Inherits System.Windows.Forms.Form

    Private Sub threadForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        offsetStart = 0
        ButtonUpdate.Visible = False
        StatusBarLabel.Text = "loading..."
        StatusBarPanel.Visible = True
        Call commonClass.ClearThread()
        threadFilter = ""
        TextboxFilter.Text = ""
        ' The caption shows at most the first 8 characters of the title, and Math.Min guards short
        ' titles. For example, "Hello world thread" becomes "thread (Hello wo...)", and "Hi"
        ' becomes "thread (Hi...)".
        If threadTitle.Trim.Length > 0 Then Me.Text = "thread (" & threadTitle.Substring(0, Math.Min(8, threadTitle.Length)) & "...)"
        'first get thread info
        If threadID.Length > 0 Then
            ' Attributes must be set before the refresh, because the bookmark and reply handlers
            ' later read fields such as threadTitle.
            Call commonClass.SetThreadAttributes(threadID)
            mRefresh_Click(sender, EventArgs.Empty)
        Else
            ButtonUpdate.Visible = True
        End If
        StatusBarLabel.Text = ""
        StatusBarPanel.Visible = False
    End Sub
    Private Sub mReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mReturn.Click
        StatusBarLabel.Text = ""
        StatusBarPanel.Visible = False
        Me.Close()
    End Sub
    Private Sub mReply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mReply.Click
        If threadID.Trim.Length > 0 Then
            postForm.TextBoxTitle.Text = commonClass.ReString(threadTitle, True)
            postForm.TextboxFile.Text = ""
            postForm.Text = "reply to thread"
            postForm.replyID = threadID
            postForm.fromThread = True
            postForm.ShowDialog()
        End If
    End Sub

    Private Sub mPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mPrevious.Click
        ' The offset is lowered first, and a refresh only runs if the result is still zero or
        ' more.
        offsetStart -= 20
        If offsetStart >= 0 Then
            mRefresh_Click(sender, EventArgs.Empty)
        End If
    End Sub

    Private Sub mNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mNext.Click
        offsetStart += 20
        mRefresh_Click(sender, EventArgs.Empty)
    End Sub

    Public Sub mRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mRefresh.Click
        PanelActions.Visible = False
        ' The refresh item is disabled while GetThread runs and is enabled again as the last step.
        mRefresh.Enabled = False
        If threadID.Trim.Length > 0 Then
            Dim res As Integer = commonClass.GetThread(threadID, offsetStart)
            ' A result of 20 or more is taken as a full page, so Next is enabled. For example, 20
            ' enables Next, while 12 disables it.
            If res > 19 Then
                mNext.Enabled = True
            Else
                mNext.Enabled = False
            End If
        End If
        ' Previous is disabled at offset 0. After one Next (offset 20) it is enabled.
        If offsetStart < 1 Then
            mPrevious.Enabled = False
        Else
            mPrevious.Enabled = True
        End If
        ButtonUpdate.Visible = False
        StatusBarLabel.Text = ""
        StatusBarPanel.Visible = False
        mRefresh.Enabled = True
    End Sub

    Private Sub mBookmark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBookmark.Click
        If threadID.Trim.Length > 0 Then
            StatusBarLabel.Text = "bookmarking..."
            StatusBarPanel.Visible = True
            Me.Update()
            mBookmark.Enabled = False
            Dim xmlUserTextWriter As XmlTextWriter = Nothing
            Try
                ' There is one file per thread, named after the trimmed thread ID, so bookmarking
                ' the same thread again overwrites its file.
                Dim appFilePath As String = mainForm.appBookmarksPath & "\" & threadID.Trim & ".bml"
                xmlUserTextWriter = New XmlTextWriter(appFilePath, System.Text.Encoding.UTF8)
                xmlUserTextWriter.Formatting = Formatting.Indented
                With xmlUserTextWriter
                    .WriteStartDocument()
                    ' The output is a single bookmark element wrapped in a bookmarks root.
                    .WriteStartElement("bookmarks")
                    .WriteStartElement("bookmark")
                    .WriteElementString("title", commonClass.ReString(threadTitle, False))
                    ' The Boolean is lowercased, so True is written as "true".
                    .WriteElementString("is-private", threadIsPrivate.ToString.ToLower)
                    .WriteElementString("thread-id", threadID.Trim)
                    .WriteElementString("url-thumbnail", threadThumbURL.Trim)
                    .WriteElementString("username", threadUser)
                    .WriteElementString("created-at", threadDate)
                    .WriteElementString("language", threadLang)
                    .WriteEndElement()
                    .WriteEndElement()
                    .WriteEndDocument()
                    .Flush()
                    .Close()
                End With
            Finally
                ' This runs even if writing throws, so the file is closed and the bookmark item is
                ' enabled again on every path.
                If xmlUserTextWriter IsNot Nothing Then xmlUserTextWriter.Close()
                mBookmark.Enabled = True
            End Try
            StatusBarLabel.Text = ""
            StatusBarPanel.Visible = False
            Me.Update()
            ' StatusTimer clears the status bar on its first tick and then disables itself.
            StatusTimer.Enabled = True
            PanelActions.Visible = False
        End If
    End Sub

    Private Sub ButtonUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUpdate.Click
        ButtonUpdate.Visible = False
        mRefresh_Click(sender, EventArgs.Empty)
    End Sub

    Private Sub ButtonPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPlay.Click
        PanelActions.Visible = False
        Me.Update()
        ' The cache is cleared first, and the video always goes to the same playfile.mp4,
        ' replacing any earlier download.
        commonClass.ClearCache()
        Dim appFilename As String = mainForm.appCachePath & "\playfile.mp4"

        StatusBarLabel.Text = "downloading video..."
        StatusBarPanel.Visible = True
        Me.Update()
        ' The link to download is whatever LabelLink holds. On failure the error message stays
        ' until StatusTimer clears it.
        If commonClass.WebClient.DownloadFile(LabelLink.Text, appFilename) Then
            StatusBarLabel.Text = "playing..."
            StatusBarPanel.Visible = True
            Me.Update()
            commonClass.launchURL(appFilename)
            StatusBarLabel.Text = ""
            StatusBarPanel.Visible = False
            Me.Update()
        Else
            StatusBarLabel.Text = "could not download video"
            StatusBarPanel.Visible = True
            Me.Update()
            StatusTimer.Enabled = True
        End If
        PanelActions.Visible = False
        Me.Update()
    End Sub

    Private Sub ButtonReply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonReply.Click
        ' Unlike mReply_Click, this sets only fromThread, so postForm keeps the title, file and
        ' replyID it last held.
        postForm.fromThread = True
        postForm.ShowDialog()
        PanelActions.Visible = False
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        ' Clearing LabelLink empties the link that ButtonPlay_Click would download.
        LabelLink.Text = ""
        PanelActions.Visible = False
    End Sub

    Private Sub StatusTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusTimer.Tick
        StatusBarPanel.Visible = False
        StatusBarLabel.Text = ""
        Me.Update()
        StatusTimer.Enabled = False
    End Sub

    Private Sub threadForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' A working-area width above 240 pixels counts as landscape, and 240 or less counts as
        ' portrait.
        If Screen.PrimaryScreen.WorkingArea.Width > 240 Then
            mainForm.screenPortrait = False
        Else
            mainForm.screenPortrait = True
        End If
    End Sub

    Private Sub mFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mFilter.Click
        ' Each click toggles the filter panel between shown and hidden.
        If FilterPanel.Visible = False Then
            FilterPanel.Visible = True
        Else
            FilterPanel.Visible = False
        End If
    End Sub

    Private Sub ButtonFilterSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFilterSet.Click
        ' Only the trimmed text is stored here, and no refresh is started.
        threadFilter = TextboxFilter.Text.Trim
        FilterPanel.Visible = False
    End Sub

    Private Sub ButtonProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonProfile.Click
        StatusBarPanel.Visible = True
        StatusBarLabel.Text = "opening user profile..."
        Me.Update()
        ' The profile dialog is modal, so the status bar is cleared only after it closes.
        userProfileForm.ShowDialog()
        StatusBarPanel.Visible = False
        StatusBarLabel.Text = ""
        PanelActions.Visible = False
        Me.Update()
    End Sub
End Class

' Drives a form that shows one user's profile and a page of up to twenty video items, and lets the
' user play a chosen item, reply to it, open its thread or send a video to the profile owner. Load
' resets paging, filter and profile fields, sets the caption, then calls mRefresh_Click, which
' fetches the page at offsetStart and sets the Next/Previous buttons. Previous and Next move
' offsetStart by 20 and go back through mRefresh_Click. Double-clicking a thumbnail copies that
' item's label text and Tag values into postForm, threadForm and LabelLink and shows PanelActions.
' Play, Reply, Thread and Close then act on that stored state, so they depend on a thumbnail
' double-click having run first.
Partial Public Class userProfileForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form loads and leaves it on the first page of profileUser's videos, or
    ''' with empty fields if profileUser is blank.
    ''' </summary>
    Private Sub userProfileForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Paging starts at item 0; mRefresh_Click reads this value, and it also decides whether
        ' Previous is enabled.
        offsetStart = 0

        StatusBarLabel.Text = "loading..."
        StatusBarPanel.Visible = True
        ' Forces a repaint now so the status text appears while the rest of this handler runs on
        ' the UI thread.
        Me.Update()

        commonClass.ClearProfileVideos()

        ' The filter field and its text box are cleared together so they do not disagree when the
        ' form is reused for another user.
        profileFilter = ""
        TextboxFilter.Text = ""

        ProfileDescription.Text = ""
        ProfileLocation.Text = ""
        ProfileName.Text = ""

        Dim TitleText As String

        ' The length test uses the trimmed name but Substring uses profileUser as it stands; for
        ' "abcdefghij" (10 characters) the caption becomes "abcdefgh...'s profile", and names of 8
        ' characters or fewer are kept whole.
        TitleText = profileUser.Trim
        If profileUser.Trim.Length > 8 Then
            TitleText = profileUser.Substring(0, 8) + "..."
        End If
        Me.Text = TitleText + "'s profile"

        ' The default profile picture is shown until the calls below run.
        ProfileThumb.Image = ReturnThumb(mainForm.defaultThumbProfileFile)

        StatusBarLabel.Text = ""
        StatusBarPanel.Visible = False

        ' A blank or whitespace-only profileUser skips every fetch, leaving the cleared fields and
        ' the current enabled state of Next and Previous as they are.
        If profileUser.Trim.Length > 0 Then
            commonClass.GetUserInfo(profileUser)

            ' Passes whatever ProfilePanel.Tag currently holds; the Update call after it repaints
            ' before the video page is fetched.
            commonClass.GetProfileVideoURL(ProfilePanel.Tag)
            Me.Update()

            ' Reuses the Refresh handler so the first page is loaded and the paging buttons are
            ' set by the same code as a manual refresh.
            mRefresh_Click(sender, System.EventArgs.Empty)
        End If
    End Sub

    Private Sub mReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mReturn.Click
        ' Clears the status bar before closing so it is not still showing when the form opens
        ' again.
        StatusBarLabel.Text = ""
        StatusBarPanel.Visible = False
        Me.Close()
    End Sub

    Private Sub mReply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mReply.Click
        ' Sends a new video addressed to the user rather than a reply: replyID and the file box
        ' are cleared so nothing carries over from an earlier thumbnail selection.
        If profileUser.Trim.Length > 0 Then
            postForm.TextBoxTitle.Text = "@" + profileUser
            postForm.TextboxFile.Text = ""
            postForm.replyID = ""
            postForm.Text = "send video to user"
            ' ShowDialog blocks until postForm closes.
            postForm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Steps back one page of 20. The subtraction happens before the check, so from offsetStart 0
    ''' the value becomes -20 and no reload runs, but the field keeps -20. mRefresh_Click disables
    ''' this button when offsetStart is below 1, which normally keeps it from being clicked on the
    ''' first page.
    ''' </summary>
    Private Sub mPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mPrevious.Click
        offsetStart = offsetStart - 20
        If offsetStart >= 0 Then
            mRefresh_Click(sender, System.EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Has no upper bound of its own; it depends on mRefresh_Click disabling mNext when the last
    ''' fetch returned fewer than 20 items.
    ''' </summary>
    Private Sub mNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mNext.Click
        offsetStart = offsetStart + 20
        mRefresh_Click(sender, System.EventArgs.Empty)
    End Sub


    ''' <summary>
    ''' Fetches the page at offsetStart and sets the paging buttons from the result; Load, Previous
    ''' and Next all call it directly.
    ''' </summary>
    Public Sub mRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mRefresh.Click
        ' Hides the action panel while the list is reloaded.
        PanelActions.Visible = False

        ' Disabled for the duration of the fetch and re-enabled as the last step below.
        mRefresh.Enabled = False
        If profileUser.Trim.Length > 0 Then
            Dim intCount As Integer

            ' The returned count is taken as the number of items on the fetched page.
            intCount = commonClass.GetUserProfileVideos(profileUser, offsetStart)
            ' A full page means more may follow: 20 items enables Next and 7 disables it. If
            ' exactly 20 items exist in total, Next stays enabled and the following page returns
            ' 0.
            If intCount > 19 Then
                mNext.Enabled = True
            Else
                mNext.Enabled = False
            End If
        End If

        ' Previous is enabled for any offset of 1 or more, for example 20 or 40, and disabled on
        ' the first page at 0. This runs even when profileUser is blank, unlike the mNext update.
        If offsetStart < 1 Then
            mPrevious.Enabled = False
        Else
            mPrevious.Enabled = True
        End If

        StatusBarLabel.Text = ""
        StatusBarPanel.Visible = False
        mRefresh.Enabled = True
    End Sub

    ''' <summary>
    ''' Downloads the selected item from LabelLink.Text to a fixed local file and opens it;
    ''' LabelLink is set by a thumbnail double-click and cleared by ButtonClose.
    ''' </summary>
    Private Sub ButtonPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPlay.Click
        PanelActions.Visible = False
        Me.Update()

        ' The cache is cleared before each download, and the same file name is reused every time,
        ' so only the most recent video is kept locally.
        commonClass.ClearCache()

        Dim destFile As String = mainForm.appCachePath + "\playfile.mp4"

        StatusBarLabel.Text = "downloading video..."
        StatusBarPanel.Visible = True
        Me.Update()

        ' The download is a blocking call that returns True on success, which is why the status
        ' text is set and repainted before it.
        If commonClass.WebClient.DownloadFile(LabelLink.Text, destFile) = True Then
            StatusBarLabel.Text = "playing..."
            StatusBarPanel.Visible = True
            Me.Update()

            ' Passes the local file path, not the remote link, to launchURL.
            launchURL(destFile)

            StatusBarLabel.Text = ""
            StatusBarPanel.Visible = False
            Me.Update()
        Else
            StatusBarLabel.Text = "could not download video"
            StatusBarPanel.Visible = True
            Me.Update()

            ' Leaves the failure message on screen until StatusTimer's Tick clears it and turns
            ' the timer off again.
            StatusTimer.Enabled = True
        End If
        PanelActions.Visible = False
        Me.Update()
    End Sub

    ''' <summary>
    ''' Opens postForm flagged with fromThread = True, using whatever title, replyID and caption the
    ''' last thumbnail double-click stored.
    ''' </summary>
    Private Sub ButtonReply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonReply.Click
        postForm.fromThread = True
        postForm.ShowDialog()

        PanelActions.Visible = False
        ' Restores the normal reply label and Play button, undoing the "send video" mode that
        ' ProfileThumb_DoubleClick sets.
        ButtonReply.Text = "post reply"
        ButtonPlay.Enabled = True
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        ' Clears the stored link so a later Play cannot reuse the item that was just dismissed.
        LabelLink.Text = ""
        PanelActions.Visible = False

        ButtonReply.Text = "post reply"
        ButtonPlay.Enabled = True
    End Sub

    ''' <summary>
    ''' Acts as a one-shot: it clears the status bar on its first tick and then disables itself
    ''' until ButtonPlay enables it again.
    ''' </summary>
    Private Sub StatusTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusTimer.Tick
        StatusBarPanel.Visible = False
        StatusBarLabel.Text = ""
        Me.Update()

        StatusTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Reads the primary screen's working area, not this form's size; a width of 320 sets
    ''' screenPortrait to False, and 240 or less sets it to True.
    ''' </summary>
    Private Sub userProfileForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width > 240 Then
            mainForm.screenPortrait = False
        Else
            mainForm.screenPortrait = True
        End If
    End Sub

    Private Sub mFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mFilter.Click
        If FilterPanel.Visible = False Then
            FilterPanel.Visible = True
        Else
            FilterPanel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Stores the trimmed filter text but does not reload the list; it only takes effect where
    ''' profileFilter is read later.
    ''' </summary>
    Private Sub ButtonFilterSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFilterSet.Click
        profileFilter = TextboxFilter.Text.Trim
        FilterPanel.Visible = False
    End Sub

    ''' <summary>
    ''' Prepares postForm to send a video to the profile owner and shows the action panel. Play is
    ''' disabled because this path sets no new link, and the reply button is relabelled until Reply
    ''' or Close restores it.
    ''' </summary>
    Private Sub ProfileThumb_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProfileThumb.DoubleClick
        postForm.TextBoxTitle.Text = "@" + profileUser
        postForm.TextboxFile.Text = ""
        postForm.replyID = ""

        ButtonPlay.Enabled = False
        ButtonReply.Text = "send video"
        PanelActions.Visible = True
    End Sub

    ''' <summary>
    ''' threadForm receives the threadID and threadTitle stored by the last item double-click;
    ''' ShowDialog blocks, so the status text stays visible until it closes.
    ''' </summary>
    Private Sub ButtonThread_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonThread.Click
        PanelActions.Visible = False

        StatusBarLabel.Text = "opening thread..."
        StatusBarPanel.Visible = True
        Me.Update()
        threadForm.ShowDialog()
        StatusBarPanel.Visible = False
        StatusBarLabel.Text = ""
        Me.Update()
    End Sub


    ''' <summary>
    ''' Records where the press started; of the two coordinates, only Y is passed on by the move
    ''' handlers here.
    ''' </summary>
    Private Sub PanelBody_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelBody.MouseDown
        startMouseDownCordX = System.Windows.Forms.Control.MousePosition.X
        startMouseDownCordY = System.Windows.Forms.Control.MousePosition.Y
    End Sub

    ''' <summary>
    ''' Runs on every mouse move over the body, not only while a button is held, and always passes
    ''' the Y recorded at the last MouseDown.
    ''' </summary>
    Private Sub PanelBody_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelBody.MouseMove
        commonClass.moveProfileVideoBody(startMouseDownCordY)
        Me.Update()
    End Sub

    ''' <summary>
    ''' One handler serves all twenty item panels, so a press that starts on an item records the
    ''' same start point as a press on the body.
    ''' </summary>
    Private Sub PanelItems_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelItem01.MouseDown, PanelItem02.MouseDown, PanelItem03.MouseDown, PanelItem04.MouseDown, PanelItem05.MouseDown, PanelItem06.MouseDown, PanelItem07.MouseDown, PanelItem08.MouseDown, PanelItem09.MouseDown, PanelItem10.MouseDown, PanelItem11.MouseDown, PanelItem12.MouseDown, PanelItem13.MouseDown, PanelItem14.MouseDown, PanelItem15.MouseDown, PanelItem16.MouseDown, PanelItem17.MouseDown, PanelItem18.MouseDown, PanelItem19.MouseDown, PanelItem20.MouseDown
        startMouseDownCordY = System.Windows.Forms.Control.MousePosition.Y
        startMouseDownCordX = System.Windows.Forms.Control.MousePosition.X
    End Sub

    ''' <summary>
    ''' Lets moves over any item panel reach the same call as moves over the body, so the item
    ''' panels do not block it.
    ''' </summary>
    Private Sub PanelItems_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelItem01.MouseMove, PanelItem02.MouseMove, PanelItem03.MouseMove, PanelItem04.MouseMove, PanelItem05.MouseMove, PanelItem06.MouseMove, PanelItem07.MouseMove, PanelItem08.MouseMove, PanelItem09.MouseMove, PanelItem10.MouseMove, PanelItem11.MouseMove, PanelItem12.MouseMove, PanelItem13.MouseMove, PanelItem14.MouseMove, PanelItem15.MouseMove, PanelItem16.MouseMove, PanelItem17.MouseMove, PanelItem18.MouseMove, PanelItem19.MouseMove, PanelItem20.MouseMove
        commonClass.moveProfileVideoBody(startMouseDownCordY)
        Me.Update()
    End Sub

    ''' <summary>
    ''' Selects item 01. Its title goes through ReString into postForm, its user label names the
    ''' reply, and the Tag values supply the reply ID, thread ID and play link. threadTitle keeps
    ''' the raw label text. Assigning Object Tag values to String fields relies on Option Strict
    ''' being off.
    ''' </summary>
    Private Sub PictureBoxThumb01_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb01.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem01.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to " + LabelUser01.Text.Trim
        postForm.replyID = PictureBoxThumb01.Tag
        threadForm.threadID = LabelUser01.Tag
        threadForm.threadTitle = LabelItem01.Text

        Dim LinkText As String
        LinkText = PanelItem01.Tag

        LabelLink.Text = LinkText

        PanelActions.Visible = True
    End Sub

    ''' <summary>
    ''' Same selection steps as item 01, using row 02's controls.
    ''' </summary>
    Private Sub PictureBoxThumb02_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb02.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem02.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to " + LabelUser02.Text.Trim
        postForm.replyID = PictureBoxThumb02.Tag
        threadForm.threadID = LabelUser02.Tag
        threadForm.threadTitle = LabelItem02.Text

        Dim LinkText As String
        LinkText = PanelItem02.Tag

        LabelLink.Text = LinkText

        PanelActions.Visible = True
    End Sub

    ''' <summary>
    ''' Same selection steps as item 01, using row 03's controls.
    ''' </summary>
    Private Sub PictureBoxThumb03_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb03.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem03.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to " + LabelUser03.Text.Trim
        postForm.replyID = PictureBoxThumb03.Tag
        threadForm.threadID = LabelUser03.Tag
        threadForm.threadTitle = LabelItem03.Text

        Dim LinkText As String
        LinkText = PanelItem03.Tag

        LabelLink.Text = LinkText

        PanelActions.Visible = True
    End Sub

    ''' <summary>
    ''' Same selection steps as item 01, using row 04's controls.
    ''' </summary>
    Private Sub PictureBoxThumb04_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb04.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem04.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to " + LabelUser04.Text.Trim
        postForm.replyID = PictureBoxThumb04.Tag
        threadForm.threadID = LabelUser04.Tag
        threadForm.threadTitle = LabelItem04.Text

        Dim LinkText As String
        LinkText = PanelItem04.Tag

        LabelLink.Text = LinkText

        PanelActions.Visible = True
    End Sub

    ''' <summary>
    ''' Same selection steps as item 01, using row 05's controls.
    ''' </summary>
    Private Sub PictureBoxThumb05_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb05.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem05.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to " + LabelUser05.Text.Trim
        postForm.replyID = PictureBoxThumb05.Tag
        threadForm.threadID = LabelUser05.Tag
        threadForm.threadTitle = LabelItem05.Text

        Dim LinkText As String
        LinkText = PanelItem05.Tag

        LabelLink.Text = LinkText

        PanelActions.Visible = True
    End Sub

    ''' <summary>
    ''' Same selection steps as item 01, using row 06's controls.
    ''' </summary>
    Private Sub PictureBoxThumb06_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb06.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem06.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to " + LabelUser06.Text.Trim
        postForm.replyID = PictureBoxThumb06.Tag
        threadForm.threadID = LabelUser06.Tag
        threadForm.threadTitle = LabelItem06.Text

        Dim LinkText As String
        LinkText = PanelItem06.Tag

        LabelLink.Text = LinkText

        PanelActions.Visible = True
    End Sub

    ''' <summary>
    ''' Same selection steps as item 01, using row 07's controls.
    ''' </summary>
    Private Sub PictureBoxThumb07_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb07.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem07.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to " + LabelUser07.Text.Trim
        postForm.replyID = PictureBoxThumb07.Tag
        threadForm.threadID = LabelUser07.Tag
        threadForm.threadTitle = LabelItem07.Text

        Dim LinkText As String
        LinkText = PanelItem07.Tag

        LabelLink.Text = LinkText

        PanelActions.Visible = True
    End Sub

    ''' <summary>
    ''' Same selection steps as item 01, using row 08's controls.
    ''' </summary>
    Private Sub PictureBoxThumb08_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb08.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem08.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to " + LabelUser08.Text.Trim
        postForm.replyID = PictureBoxThumb08.Tag
        threadForm.threadID = LabelUser08.Tag
        threadForm.threadTitle = LabelItem08.Text

        Dim LinkText As String
        LinkText = PanelItem08.Tag

        LabelLink.Text = LinkText

        PanelActions.Visible = True
    End Sub

    ''' <summary>
    ''' Same selection steps as item 01, using row 09's controls.
    ''' </summary>
    Private Sub PictureBoxThumb09_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb09.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem09.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to " + LabelUser09.Text.Trim
        postForm.replyID = PictureBoxThumb09.Tag
        threadForm.threadID = LabelUser09.Tag
        threadForm.threadTitle = LabelItem09.Text

        Dim LinkText As String
        LinkText = PanelItem09.Tag

        LabelLink.Text = LinkText

        PanelActions.Visible = True
    End Sub

    ''' <summary>
    ''' Same selection steps as item 01, using row 10's controls.
    ''' </summary>
    Private Sub PictureBoxThumb10_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb10.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem10.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to " + LabelUser10.Text.Trim
        postForm.replyID = PictureBoxThumb10.Tag
        threadForm.threadID = LabelUser10.Tag
        threadForm.threadTitle = LabelItem10.Text

        Dim LinkText As String
        LinkText = PanelItem10.Tag

        LabelLink.Text = LinkText

        PanelActions.Visible = True
    End Sub

    Private Sub PictureBoxThumb11_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb11.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem11.Text, True)
        postForm.TextboxFile.Text = ""
        ' This caption is overwritten on the next line, so the visible caption is "reply to " plus
        ' the trimmed user label, as for the other rows.
        postForm.Text = "reply to video"
        postForm.Text = "reply to " + LabelUser11.Text.Trim
        postForm.replyID = PictureBoxThumb11.Tag
        threadForm.threadID = LabelUser11.Tag
        threadForm.threadTitle = LabelItem11.Text

        Dim LinkText As String
        LinkText = PanelItem11.Tag

        LabelLink.Text = LinkText

        PanelActions.Visible = True
    End Sub

    Private Sub PictureBoxThumb12_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb12.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem12.Text, True)
        postForm.TextboxFile.Text = ""
        ' Overwritten immediately by the user-specific caption below.
        postForm.Text = "reply to video"
        postForm.Text = "reply to " + LabelUser12.Text.Trim
        postForm.replyID = PictureBoxThumb12.Tag
        threadForm.threadID = LabelUser12.Tag
        threadForm.threadTitle = LabelItem12.Text

        Dim LinkText As String
        LinkText = PanelItem12.Tag

        LabelLink.Text = LinkText

        PanelActions.Visible = True
    End Sub

    Private Sub PictureBoxThumb13_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb13.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem13.Text, True)
        postForm.TextboxFile.Text = ""
        ' Overwritten immediately by the user-specific caption below.
        postForm.Text = "reply to video"
        postForm.Text = "reply to " + LabelUser13.Text.Trim
        postForm.replyID = PictureBoxThumb13.Tag
        threadForm.threadID = LabelUser13.Tag
        threadForm.threadTitle = LabelItem13.Text

        Dim LinkText As String
        LinkText = PanelItem13.Tag

        LabelLink.Text = LinkText

        PanelActions.Visible = True
    End Sub

    Private Sub PictureBoxThumb14_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb14.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem14.Text, True)
        postForm.TextboxFile.Text = ""
        ' Overwritten immediately by the user-specific caption below.
        postForm.Text = "reply to video"
        postForm.Text = "reply to " + LabelUser14.Text.Trim
        postForm.replyID = PictureBoxThumb14.Tag
        threadForm.threadID = LabelUser14.Tag
        threadForm.threadTitle = LabelItem14.Text

        Dim LinkText As String
        LinkText = PanelItem14.Tag

        LabelLink.Text = LinkText

        PanelActions.Visible = True
    End Sub

    Private Sub PictureBoxThumb15_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb15.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem15.Text, True)
        postForm.TextboxFile.Text = ""
        ' Overwritten immediately by the user-specific caption below.
        postForm.Text = "reply to video"
        postForm.Text = "reply to " + LabelUser15.Text.Trim
        postForm.replyID = PictureBoxThumb15.Tag
        threadForm.threadID = LabelUser15.Tag
        threadForm.threadTitle = LabelItem15.Text

        Dim LinkText As String
        LinkText = PanelItem15.Tag

        LabelLink.Text = LinkText

        PanelActions.Visible = True
    End Sub

    Private Sub PictureBoxThumb16_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb16.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem16.Text, True)
        postForm.TextboxFile.Text = ""
        ' Overwritten immediately by the user-specific caption below.
        postForm.Text = "reply to video"
        postForm.Text = "reply to " + LabelUser16.Text.Trim
        postForm.replyID = PictureBoxThumb16.Tag
        threadForm.threadID = LabelUser16.Tag
        threadForm.threadTitle = LabelItem16.Text

        Dim LinkText As String
        LinkText = PanelItem16.Tag

        LabelLink.Text = LinkText

        PanelActions.Visible = True
    End Sub

    ''' <summary>
    ''' Same selection steps as item 01, using row 17's controls.
    ''' </summary>
    Private Sub PictureBoxThumb17_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb17.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem17.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to " + LabelUser17.Text.Trim
        postForm.replyID = PictureBoxThumb17.Tag
        threadForm.threadID = LabelUser17.Tag
        threadForm.threadTitle = LabelItem17.Text

        Dim LinkText As String
        LinkText = PanelItem17.Tag

        LabelLink.Text = LinkText

        PanelActions.Visible = True
    End Sub

    ''' <summary>
    ''' Same selection steps as item 01, using row 18's controls.
    ''' </summary>
    Private Sub PictureBoxThumb18_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb18.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem18.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to " + LabelUser18.Text.Trim
        postForm.replyID = PictureBoxThumb18.Tag
        threadForm.threadID = LabelUser18.Tag
        threadForm.threadTitle = LabelItem18.Text

        Dim LinkText As String
        LinkText = PanelItem18.Tag

        LabelLink.Text = LinkText

        PanelActions.Visible = True
    End Sub

    ''' <summary>
    ''' Same selection steps as item 01, using row 19's controls.
    ''' </summary>
    Private Sub PictureBoxThumb19_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb19.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem19.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to " + LabelUser19.Text.Trim
        postForm.replyID = PictureBoxThumb19.Tag
        threadForm.threadID = LabelUser19.Tag
        threadForm.threadTitle = LabelItem19.Text

        Dim LinkText As String
        LinkText = PanelItem19.Tag

        LabelLink.Text = LinkText

        PanelActions.Visible = True
    End Sub

    Private Sub PictureBoxThumb20_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb20.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem20.Text, True)
        postForm.TextboxFile.Text = ""
        ' Unlike the other rows, the user label is not trimmed here, so any surrounding spaces in
        ' LabelUser20 appear in the caption.
        postForm.Text = "reply to " + LabelUser20.Text
        postForm.replyID = PictureBoxThumb20.Tag
        threadForm.threadID = LabelUser20.Tag
        threadForm.threadTitle = LabelItem20.Text

        Dim LinkText As String
        LinkText = PanelItem20.Tag

        LabelLink.Text = LinkText

        PanelActions.Visible = True
    End Sub

End Class

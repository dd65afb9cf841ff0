' Handles the thread view's mouse and button events: dragging the thread body, picking one of
' twenty listed items to reply to, and downloading that item's video. A double-click on a
' thumbnail copies that row's title, user, reply ID and link into postForm, userProfileForm and
' LabelLink, then shows PanelActions. The download button reads LabelLink, so it acts on whichever
' row was double-clicked last. Mouse-down on the body or on any item panel stores the screen
' position in startMouseDownCordX and startMouseDownCordY. Each later mouse-move passes the stored
' Y to commonClass.moveThreadBody.
Partial Public Class threadForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once a thumbnail double-click has put a row's link into LabelLink and shown
    ''' PanelActions. It saves that link's target to a file the user picks and reports the outcome
    ''' in the status bar.
    ''' </summary>
    Private Sub ButtonDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDownload.Click
        Dim fileNametmp As String = LabelLink.Text
        ' Replace removes every occurrence of the fixed prefix, not just a leading one, to leave a
        ' default file name. For example, the prefix followed by "clip1.mp4" becomes "clip1.mp4",
        ' while a link without the prefix is offered whole as the name.
        fileNametmp = fileNametmp.Replace("http://v.valrovik.com/mp4/", "")
        SaveFileDialog.FileName = fileNametmp
        ' If the dialog is cancelled, nothing below runs, so PanelActions stays visible and no
        ' download starts.
        If (SaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            PanelActions.Visible = False
            ' Update forces an immediate repaint because the download below runs on this thread
            ' and would otherwise hold off painting until it returns.
            Me.Update()

            StatusBarLabel.Text = "downloading video..."
            StatusBarPanel.Visible = True
            Me.Update()
            ' DownloadFile gets the full link, not the stripped name, and its Boolean result alone
            ' chooses which status message is shown.
            If (commonClass.WebClient.DownloadFile(LabelLink.Text, SaveFileDialog.FileName) = True) Then
                StatusBarLabel.Text = "saving video..."
                StatusBarPanel.Visible = True
                Me.Update()

                ' Both branches enable StatusTimer after showing their message, so its Tick
                ' handling follows every attempt, whether it succeeded or failed.
                StatusTimer.Enabled = True
            Else
                StatusBarLabel.Text = "could not download video"
                StatusBarPanel.Visible = True
                Me.Update()

                StatusTimer.Enabled = True
            End If
            ' PanelActions stays hidden after the attempt, so another thumbnail double-click is
            ' needed before the next download.
            PanelActions.Visible = False
            Me.Update()
        End If
    End Sub


    ''' <summary>
    ''' Control.MousePosition is in screen coordinates, not relative to PanelBody, so the stored
    ''' start point does not depend on where the panel currently sits.
    ''' </summary>
    Private Sub PanelBody_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelBody.MouseDown
        startMouseDownCordX = Control.MousePosition.X
        startMouseDownCordY = Control.MousePosition.Y
    End Sub

    ''' <summary>
    ''' Fires on every move over the panel, whether or not a button is held, and passes only the
    ''' stored Y start; the X start recorded on mouse-down is not used here.
    ''' </summary>
    Private Sub PanelBody_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelBody.MouseMove
        commonClass.moveThreadBody(startMouseDownCordY)
        Me.Update()
    End Sub
    ''' <summary>
    ''' One handler serves all twenty item panels, so a drag that starts on an item records its
    ''' start point the same way as one that starts on the body.
    ''' </summary>
    Private Sub PanelItems_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelItem20.MouseDown, PanelItem19.MouseDown, PanelItem18.MouseDown, PanelItem17.MouseDown, PanelItem16.MouseDown, PanelItem15.MouseDown, PanelItem14.MouseDown, PanelItem13.MouseDown, PanelItem12.MouseDown, PanelItem11.MouseDown, PanelItem10.MouseDown, PanelItem09.MouseDown, PanelItem08.MouseDown, PanelItem07.MouseDown, PanelItem06.MouseDown, PanelItem05.MouseDown, PanelItem04.MouseDown, PanelItem03.MouseDown, PanelItem02.MouseDown, PanelItem01.MouseDown
        startMouseDownCordY = Control.MousePosition.Y

        startMouseDownCordX = Control.MousePosition.X

    End Sub

    ''' <summary>
    ''' Mirrors PanelBody_MouseMove, so moving over any item panel also drives
    ''' commonClass.moveThreadBody with the stored Y start.
    ''' </summary>
    Private Sub PanelItems_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelItem20.MouseMove, PanelItem19.MouseMove, PanelItem18.MouseMove, PanelItem17.MouseMove, PanelItem16.MouseMove, PanelItem15.MouseMove, PanelItem14.MouseMove, PanelItem13.MouseMove, PanelItem12.MouseMove, PanelItem11.MouseMove, PanelItem10.MouseMove, PanelItem09.MouseMove, PanelItem08.MouseMove, PanelItem07.MouseMove, PanelItem06.MouseMove, PanelItem05.MouseMove, PanelItem04.MouseMove, PanelItem03.MouseMove, PanelItem02.MouseMove, PanelItem01.MouseMove
        commonClass.moveThreadBody(startMouseDownCordY)
        Me.Update()
    End Sub

    ''' <summary>
    ''' Each numbered handler reads only controls with its own suffix. Keeping the suffixes matched
    ''' is what ties a reply and a download to the same row.
    ''' </summary>
    Private Sub PictureBoxThumb01_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb01.DoubleClick
        ' ReString is called with True on the item's label text before it becomes the reply title.
        postForm.TextBoxTitle.Text = commonClass.ReString(LabelItem01.Text, True)
        ' The file box is cleared so an attachment chosen for an earlier reply is not carried into
        ' this one.
        postForm.TextboxFile.Text = ""
        ' Trim applies only to the caption; profileUser below gets the label text untrimmed.
        postForm.Text = "reply to " + LabelUser01.Text.Trim
        ' The thumbnail's Tag holds the ID being replied to, while the item panel's Tag holds the
        ' link used for download.
        postForm.replyID = PictureBoxThumb01.Tag

        userProfileForm.profileUser = LabelUser01.Text
        ' Tag is an Object and is converted to String on assignment; this is the value
        ' ButtonDownload_Click later reads and strips.
        LabelLink.Text = PanelItem01.Tag
        ' PanelActions is shown last, so the download button appears only after LabelLink holds
        ' this row's link.
        PanelActions.Visible = True
    End Sub
    Private Sub PictureBoxThumb02_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb02.DoubleClick
        postForm.TextBoxTitle.Text = commonClass.ReString(LabelItem02.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to " + LabelUser02.Text.Trim
        postForm.replyID = PictureBoxThumb02.Tag

        ' profileUser is set whether or not the profile form is opened, so it tracks the most
        ' recently double-clicked row.
        userProfileForm.profileUser = LabelUser02.Text
        LabelLink.Text = PanelItem02.Tag
        PanelActions.Visible = True
    End Sub
    Private Sub PictureBoxThumb03_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb03.DoubleClick
        postForm.TextBoxTitle.Text = commonClass.ReString(LabelItem03.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to " + LabelUser03.Text.Trim
        postForm.replyID = PictureBoxThumb03.Tag
        userProfileForm.profileUser = LabelUser03.Text
        LabelLink.Text = PanelItem03.Tag
        PanelActions.Visible = True
    End Sub
    Private Sub PictureBoxThumb04_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb04.DoubleClick
        postForm.TextBoxTitle.Text = commonClass.ReString(LabelItem04.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to " + LabelUser04.Text.Trim
        postForm.replyID = PictureBoxThumb04.Tag
        userProfileForm.profileUser = LabelUser04.Text
        ' If PanelItem04 has no link in its Tag, the download button still appears but has nothing
        ' usable to fetch.
        LabelLink.Text = PanelItem04.Tag
        PanelActions.Visible = True
    End Sub
    Private Sub PictureBoxThumb05_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb05.DoubleClick
        postForm.TextBoxTitle.Text = commonClass.ReString(LabelItem05.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to " + LabelUser05.Text.Trim
        postForm.replyID = PictureBoxThumb05.Tag
        userProfileForm.profileUser = LabelUser05.Text
        LabelLink.Text = PanelItem05.Tag
        PanelActions.Visible = True
    End Sub
    Private Sub PictureBoxThumb06_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb06.DoubleClick
        postForm.TextBoxTitle.Text = commonClass.ReString(LabelItem06.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to " + LabelUser06.Text.Trim
        postForm.replyID = PictureBoxThumb06.Tag
        userProfileForm.profileUser = LabelUser06.Text
        LabelLink.Text = PanelItem06.Tag
        PanelActions.Visible = True
    End Sub
    Private Sub PictureBoxThumb07_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb07.DoubleClick
        postForm.TextBoxTitle.Text = commonClass.ReString(LabelItem07.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to " + LabelUser07.Text.Trim
        postForm.replyID = PictureBoxThumb07.Tag
        userProfileForm.profileUser = LabelUser07.Text
        LabelLink.Text = PanelItem07.Tag
        PanelActions.Visible = True
    End Sub
    Private Sub PictureBoxThumb08_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb08.DoubleClick
        postForm.TextBoxTitle.Text = commonClass.ReString(LabelItem08.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to " + LabelUser08.Text.Trim
        postForm.replyID = PictureBoxThumb08.Tag
        userProfileForm.profileUser = LabelUser08.Text
        LabelLink.Text = PanelItem08.Tag
        PanelActions.Visible = True
    End Sub
    ''' <summary>
    ''' Row 09 follows the same order as row 01: reply fields first, then profile user, then link,
    ''' then the action panel.
    ''' </summary>
    Private Sub PictureBoxThumb09_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb09.DoubleClick
        postForm.TextBoxTitle.Text = commonClass.ReString(LabelItem09.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to " + LabelUser09.Text.Trim
        postForm.replyID = PictureBoxThumb09.Tag
        userProfileForm.profileUser = LabelUser09.Text
        LabelLink.Text = PanelItem09.Tag
        PanelActions.Visible = True
    End Sub
    Private Sub PictureBoxThumb10_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb10.DoubleClick
        postForm.TextBoxTitle.Text = commonClass.ReString(LabelItem10.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to " + LabelUser10.Text.Trim
        postForm.replyID = PictureBoxThumb10.Tag
        userProfileForm.profileUser = LabelUser10.Text
        LabelLink.Text = PanelItem10.Tag
        PanelActions.Visible = True
    End Sub

    Private Sub PictureBoxThumb11_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb11.DoubleClick
        postForm.TextBoxTitle.Text = commonClass.ReString(LabelItem11.Text, True)
        postForm.TextboxFile.Text = ""
        ' The fixed caption is replaced on the next line, so postForm shows the user-based
        ' caption, as it does for the other rows.
        postForm.Text = "reply to video"
        postForm.Text = "reply to " + LabelUser11.Text.Trim
        postForm.replyID = PictureBoxThumb11.Tag
        userProfileForm.profileUser = LabelUser11.Text
        LabelLink.Text = PanelItem11.Tag
        PanelActions.Visible = True
    End Sub
    Private Sub PictureBoxThumb12_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb12.DoubleClick
        postForm.TextBoxTitle.Text = commonClass.ReString(LabelItem12.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to video"
        postForm.Text = "reply to " + LabelUser12.Text.Trim
        postForm.replyID = PictureBoxThumb12.Tag
        userProfileForm.profileUser = LabelUser12.Text
        LabelLink.Text = PanelItem12.Tag
        PanelActions.Visible = True
    End Sub
    Private Sub PictureBoxThumb13_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb13.DoubleClick
        postForm.TextBoxTitle.Text = commonClass.ReString(LabelItem13.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to video"
        postForm.Text = "reply to " + LabelUser13.Text.Trim
        postForm.replyID = PictureBoxThumb13.Tag
        ' Like every row, this overwrites the previous profileUser and LabelLink, so only one row
        ' is selected at a time.
        userProfileForm.profileUser = LabelUser13.Text
        LabelLink.Text = PanelItem13.Tag
        PanelActions.Visible = True
    End Sub
    Private Sub PictureBoxThumb14_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb14.DoubleClick
        postForm.TextBoxTitle.Text = commonClass.ReString(LabelItem14.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to video"
        postForm.Text = "reply to " + LabelUser14.Text.Trim
        postForm.replyID = PictureBoxThumb14.Tag
        userProfileForm.profileUser = LabelUser14.Text
        LabelLink.Text = PanelItem14.Tag
        PanelActions.Visible = True
    End Sub

    Private Sub PictureBoxThumb15_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb15.DoubleClick
        postForm.TextBoxTitle.Text = commonClass.ReString(LabelItem15.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to video"
        postForm.Text = "reply to " + LabelUser15.Text.Trim
        postForm.replyID = PictureBoxThumb15.Tag
        userProfileForm.profileUser = LabelUser15.Text
        LabelLink.Text = PanelItem15.Tag
        PanelActions.Visible = True
    End Sub
    Private Sub PictureBoxThumb16_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb16.DoubleClick
        postForm.TextBoxTitle.Text = commonClass.ReString(LabelItem16.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to video"
        postForm.Text = "reply to " + LabelUser16.Text.Trim
        postForm.replyID = PictureBoxThumb16.Tag
        userProfileForm.profileUser = LabelUser16.Text
        LabelLink.Text = PanelItem16.Tag
        PanelActions.Visible = True
    End Sub
    ''' <summary>
    ''' From row 17 on, the caption is set once, straight from the trimmed user label.
    ''' </summary>
    Private Sub PictureBoxThumb17_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb17.DoubleClick
        postForm.TextBoxTitle.Text = commonClass.ReString(LabelItem17.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to " + LabelUser17.Text.Trim
        postForm.replyID = PictureBoxThumb17.Tag
        userProfileForm.profileUser = LabelUser17.Text
        LabelLink.Text = PanelItem17.Tag
        PanelActions.Visible = True
    End Sub
    Private Sub PictureBoxThumb18_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb18.DoubleClick
        postForm.TextBoxTitle.Text = commonClass.ReString(LabelItem18.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to " + LabelUser18.Text.Trim
        postForm.replyID = PictureBoxThumb18.Tag
        userProfileForm.profileUser = LabelUser18.Text
        LabelLink.Text = PanelItem18.Tag
        PanelActions.Visible = True
    End Sub

    ''' <summary>
    ''' A double-click on row 19 replaces any link chosen earlier even while PanelActions is already
    ''' showing.
    ''' </summary>
    Private Sub PictureBoxThumb19_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb19.DoubleClick
        postForm.TextBoxTitle.Text = commonClass.ReString(LabelItem19.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to " + LabelUser19.Text.Trim
        postForm.replyID = PictureBoxThumb19.Tag
        userProfileForm.profileUser = LabelUser19.Text
        LabelLink.Text = PanelItem19.Tag
        PanelActions.Visible = True
    End Sub
    ''' <summary>
    ''' Last of the twenty rows. Adding a row needs a new PanelItem in both mouse handler lists and
    ''' a matching double-click handler with the same suffix throughout.
    ''' </summary>
    Private Sub PictureBoxThumb20_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb20.DoubleClick
        postForm.TextBoxTitle.Text = commonClass.ReString(LabelItem20.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to " + LabelUser20.Text.Trim
        postForm.replyID = PictureBoxThumb20.Tag
        userProfileForm.profileUser = LabelUser20.Text
        LabelLink.Text = PanelItem20.Tag
        PanelActions.Visible = True
    End Sub

End Class

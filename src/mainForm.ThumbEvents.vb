' Handles double-clicks on the thumbnails of item slots 03 to 20. Each handler copies its own
' slot's data into shared fields on other forms and then reveals the action panel. For slot NN,
' LabelItemNN.Text is the title, PictureBoxThumbNN.Tag is the reply target, LabelUserNN.Tag and
' LabelUserNN.Text are the thread id and user name, and PanelItemNN.Tag is the link. postForm,
' threadForm and userProfileForm are only filled in here and never shown, so any action picked
' from PanelActions afterwards works on the slot that was double-clicked last. All handlers write
' the same set of fields, so each double-click fully replaces the earlier selection.
Partial Public Class mainForm
    Inherits System.Windows.Forms.Form

#Region " Windows Forms Designer generated code "
#End Region

#Region "reply to selected item"
    ''' <summary>
    ''' Loads slot 03 into the shared reply, thread and profile fields. The handlers below run these
    ''' same steps in the same order and differ only in which slot's controls they read.
    ''' </summary>
    Private Sub PictureBoxThumb03_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxThumb03.DoubleClick
        ' Only the post form's title goes through ReString with True. The thread title a few lines
        ' down takes LabelItem03.Text unchanged, so the two forms can hold different strings for
        ' the same item.
        postForm.TextBoxTitle.Text = ReString(LabelItem03.Text, True)
        ' Emptied on every selection so that a file entered for an earlier reply is not carried
        ' over into this one.
        postForm.TextboxFile.Text = ""
        ' The caption is set again each time, which overwrites whatever caption the post form had
        ' before.
        postForm.Text = "reply to video"
        ' The reply target comes from the thumbnail's own Tag, while the thread id below comes
        ' from the user label's Tag. Each slot therefore keeps two separate ids on two different
        ' controls.
        postForm.replyID = PictureBoxThumb03.Tag

        'set thread-info for reply/list
        threadForm.threadID = LabelUser03.Tag
        ' threadID and threadTitle are written back to back from the same slot, so the thread form
        ' never pairs one slot's id with another slot's title.
        threadForm.threadTitle = LabelItem03.Text

        'set user info for user
        userProfileForm.profileUser = LabelUser03.Text

        'show actions
        LabelLink.Text = PanelItem03.Tag
        ' Made visible only after every shared field holds this slot's values, so an action chosen
        ' from the panel acts on this selection.
        PanelActions.Visible = True
    End Sub
    ''' <summary>
    ''' Slot 04 copy of the slot 03 handler. A change to one handler has to be repeated in all
    ''' eighteen, or slots would fill the shared fields differently.
    ''' </summary>
    Private Sub PictureBoxThumb04_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxThumb04.DoubleClick

        postForm.TextBoxTitle.Text = ReString(LabelItem04.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to video"
        ' Tag is an Object, so whatever value slot 04's thumbnail carries is handed to replyID as
        ' it is.
        postForm.replyID = PictureBoxThumb04.Tag

        'set thread-info for reply/list
        threadForm.threadID = LabelUser04.Tag
        threadForm.threadTitle = LabelItem04.Text

        'set user info for user
        userProfileForm.profileUser = LabelUser04.Text

        'show actions
        LabelLink.Text = PanelItem04.Tag
        ' If the panel is already visible from an earlier selection, double-clicking slot 04
        ' replaces the fields and leaves the panel shown.
        PanelActions.Visible = True
    End Sub
    ''' <summary>
    ''' Slot 05 version of the same steps.
    ''' </summary>
    Private Sub PictureBoxThumb05_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxThumb05.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem05.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to video"
        postForm.replyID = PictureBoxThumb05.Tag

        'set thread-info for reply/list
        threadForm.threadID = LabelUser05.Tag
        ' Example: double-clicking slot 05 and then slot 09 leaves threadID as LabelUser09.Tag and
        ' threadTitle as LabelItem09.Text. Nothing from slot 05 is kept.
        threadForm.threadTitle = LabelItem05.Text

        'set user info for user
        userProfileForm.profileUser = LabelUser05.Text

        'show actions
        LabelLink.Text = PanelItem05.Tag
        PanelActions.Visible = True
    End Sub
    ''' <summary>
    ''' Slot 06 version of the same steps.
    ''' </summary>
    Private Sub PictureBoxThumb06_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxThumb06.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem06.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to video"
        ' replyID is overwritten on every selection, so a reply only ever targets the most
        ' recently double-clicked slot.
        postForm.replyID = PictureBoxThumb06.Tag

        'set thread-info for reply/list
        threadForm.threadID = LabelUser06.Tag
        threadForm.threadTitle = LabelItem06.Text

        'set user info for user
        userProfileForm.profileUser = LabelUser06.Text

        'show actions
        LabelLink.Text = PanelItem06.Tag
        PanelActions.Visible = True
    End Sub
    ''' <summary>
    ''' Slot 07 version of the same steps.
    ''' </summary>
    Private Sub PictureBoxThumb07_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxThumb07.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem07.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to video"
        ' The reply id and the thread id come from two different controls, so slot 07 can reply to
        ' one id while listing the thread of another.
        postForm.replyID = PictureBoxThumb07.Tag

        'set thread-info for reply/list
        threadForm.threadID = LabelUser07.Tag
        threadForm.threadTitle = LabelItem07.Text

        'set user info for user
        userProfileForm.profileUser = LabelUser07.Text

        'show actions
        LabelLink.Text = PanelItem07.Tag
        PanelActions.Visible = True
    End Sub
    ''' <summary>
    ''' Slot 08 version of the same steps.
    ''' </summary>
    Private Sub PictureBoxThumb08_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxThumb08.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem08.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to video"
        postForm.replyID = PictureBoxThumb08.Tag

        'set thread-info for reply/list
        threadForm.threadID = LabelUser08.Tag
        ' Raw label text is used here, unlike the ReString result given to the post form above.
        threadForm.threadTitle = LabelItem08.Text

        'set user info for user
        userProfileForm.profileUser = LabelUser08.Text

        'show actions
        LabelLink.Text = PanelItem08.Tag
        PanelActions.Visible = True

    End Sub
    ''' <summary>
    ''' Slot 09 version of the same steps.
    ''' </summary>
    Private Sub PictureBoxThumb09_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxThumb09.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem09.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to video"
        ' Read straight from the thumbnail without any check, so an unset Tag on this slot is
        ' passed on as such.
        postForm.replyID = PictureBoxThumb09.Tag
        'set thread-info for reply/list
        threadForm.threadID = LabelUser09.Tag
        threadForm.threadTitle = LabelItem09.Text

        'set user info for user
        userProfileForm.profileUser = LabelUser09.Text

        'show actions
        LabelLink.Text = PanelItem09.Tag
        PanelActions.Visible = True

    End Sub
    ''' <summary>
    ''' Slot 10 version of the same steps.
    ''' </summary>
    Private Sub PictureBoxThumb10_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxThumb10.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem10.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to video"
        postForm.replyID = PictureBoxThumb10.Tag
        'set thread-info for reply/list
        threadForm.threadID = LabelUser10.Tag
        ' Paired with threadID from LabelUser10.Tag, which holds an id, while that label's Text is
        ' used as the user name.
        threadForm.threadTitle = LabelItem10.Text

        'set user info for user
        userProfileForm.profileUser = LabelUser10.Text

        'show actions
        LabelLink.Text = PanelItem10.Tag
        PanelActions.Visible = True

    End Sub
    ''' <summary>
    ''' Slot 11 version of the same steps.
    ''' </summary>
    Private Sub PictureBoxThumb11_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxThumb11.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem11.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to video"
        ' The reply target is stored even if the slot is never replied to, and it stays until
        ' another thumbnail is double-clicked.
        postForm.replyID = PictureBoxThumb11.Tag
        'set thread-info for reply/list
        threadForm.threadID = LabelUser11.Tag
        threadForm.threadTitle = LabelItem11.Text

        'set user info for user
        userProfileForm.profileUser = LabelUser11.Text

        'show actions
        LabelLink.Text = PanelItem11.Tag
        PanelActions.Visible = True

    End Sub
    ''' <summary>
    ''' Slot 12 version of the same steps.
    ''' </summary>
    Private Sub PictureBoxThumb12_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxThumb12.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem12.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to video"
        postForm.replyID = PictureBoxThumb12.Tag
        'set thread-info for reply/list
        threadForm.threadID = LabelUser12.Tag
        ' Set together with threadID so that listing or replying to the thread uses slot 12's
        ' matching pair.
        threadForm.threadTitle = LabelItem12.Text

        'set user info for user
        userProfileForm.profileUser = LabelUser12.Text

        'show actions
        LabelLink.Text = PanelItem12.Tag
        ' Setting the panel visible last means it never appears while the fields still hold a mix
        ' of old and new slot values.
        PanelActions.Visible = True

    End Sub
    ''' <summary>
    ''' Slot 13 version of the same steps.
    ''' </summary>
    Private Sub PictureBoxThumb13_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxThumb13.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem13.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to video"
        postForm.replyID = PictureBoxThumb13.Tag
        'set thread-info for reply/list
        threadForm.threadID = LabelUser13.Tag
        ' As in the other slots, this title is the label's raw text rather than the ReString form.
        threadForm.threadTitle = LabelItem13.Text

        'set user info for user
        userProfileForm.profileUser = LabelUser13.Text

        'show actions
        LabelLink.Text = PanelItem13.Tag
        PanelActions.Visible = True

    End Sub
    ''' <summary>
    ''' Slot 14 version of the same steps.
    ''' </summary>
    Private Sub PictureBoxThumb14_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxThumb14.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem14.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to video"
        ' Taken from PictureBoxThumb14, the control this handler is wired to.
        postForm.replyID = PictureBoxThumb14.Tag
        'set thread-info for reply/list
        threadForm.threadID = LabelUser14.Tag
        threadForm.threadTitle = LabelItem14.Text

        'set user info for user
        userProfileForm.profileUser = LabelUser14.Text

        'show actions
        LabelLink.Text = PanelItem14.Tag
        PanelActions.Visible = True

    End Sub
    ''' <summary>
    ''' Slot 15 version of the same steps.
    ''' </summary>
    Private Sub PictureBoxThumb15_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxThumb15.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem15.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to video"
        postForm.replyID = PictureBoxThumb15.Tag
        'set thread-info for reply/list
        threadForm.threadID = LabelUser15.Tag
        ' threadForm only receives values here; nothing in this handler opens it.
        threadForm.threadTitle = LabelItem15.Text

        'set user info for user
        userProfileForm.profileUser = LabelUser15.Text

        'show actions
        LabelLink.Text = PanelItem15.Tag
        PanelActions.Visible = True

    End Sub
    ''' <summary>
    ''' Slot 16 version of the same steps.
    ''' </summary>
    Private Sub PictureBoxThumb16_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxThumb16.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem16.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to video"
        ' Each slot's thumbnail Tag is the only source of replyID in these handlers.
        postForm.replyID = PictureBoxThumb16.Tag
        'set thread-info for reply/list
        threadForm.threadID = LabelUser16.Tag
        threadForm.threadTitle = LabelItem16.Text

        'set user info for user
        userProfileForm.profileUser = LabelUser16.Text

        'show actions
        LabelLink.Text = PanelItem16.Tag
        PanelActions.Visible = True

    End Sub
    ''' <summary>
    ''' Slot 17 version of the same steps.
    ''' </summary>
    Private Sub PictureBoxThumb17_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxThumb17.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem17.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to video"
        postForm.replyID = PictureBoxThumb17.Tag
        'set thread-info for reply/list
        threadForm.threadID = LabelUser17.Tag
        ' Example: double-clicking slot 17 gives threadForm the pair LabelUser17.Tag and
        ' LabelItem17.Text.
        threadForm.threadTitle = LabelItem17.Text

        'set user info for user
        userProfileForm.profileUser = LabelUser17.Text

        'show actions
        LabelLink.Text = PanelItem17.Tag
        PanelActions.Visible = True

    End Sub
    ''' <summary>
    ''' Slot 18 version of the same steps.
    ''' </summary>
    Private Sub PictureBoxThumb18_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxThumb18.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem18.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to video"
        postForm.replyID = PictureBoxThumb18.Tag
        'set thread-info for reply/list
        threadForm.threadID = LabelUser18.Tag
        ' Written from the same slot as threadID just above, which keeps the pair consistent.
        threadForm.threadTitle = LabelItem18.Text

        'set user info for user
        userProfileForm.profileUser = LabelUser18.Text

        'show actions
        LabelLink.Text = PanelItem18.Tag
        PanelActions.Visible = True

    End Sub
    ''' <summary>
    ''' Slot 19 version of the same steps.
    ''' </summary>
    Private Sub PictureBoxThumb19_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxThumb19.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem19.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to video"
        postForm.replyID = PictureBoxThumb19.Tag
        'set thread-info for reply/list
        threadForm.threadID = LabelUser19.Tag
        ' The title is stored unchanged, while the post form received it through ReString.
        threadForm.threadTitle = LabelItem19.Text

        'set user info for user
        userProfileForm.profileUser = LabelUser19.Text

        'show actions
        LabelLink.Text = PanelItem19.Tag
        PanelActions.Visible = True

    End Sub
    ''' <summary>
    ''' Slot 20, the last slot with a handler here. It runs the same steps as slot 03.
    ''' </summary>
    Private Sub PictureBoxThumb20_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxThumb20.DoubleClick
        postForm.TextBoxTitle.Text = ReString(LabelItem20.Text, True)
        postForm.TextboxFile.Text = ""
        postForm.Text = "reply to video"
        postForm.replyID = PictureBoxThumb20.Tag
        'set thread-info for reply/list
        threadForm.threadID = LabelUser20.Tag
        ' Overwrites the thread title left by any earlier slot.
        threadForm.threadTitle = LabelItem20.Text

        'set user info for user
        userProfileForm.profileUser = LabelUser20.Text

        'show actions
        LabelLink.Text = PanelItem20.Tag
        ' After this line the panel shows slot 20's link, and its actions use the values just
        ' stored.
        PanelActions.Visible = True

    End Sub
#End Region

End Class

''' <summary>
''' Exercises the list forms that branch off the main form: threads, user profiles, user search and
''' bookmarks. Each test picks a video by its id through Slots.Holding, double-clicks it as the user
''' would, and then opens the next form. When that form opens modally, Gestures.WhenShown reads it
''' and closes it. The constructor runs before each test. It clears the saved login and the filter,
''' reloads the public timeline and drops four of the default form instances, so every test starts
''' from fresh forms and the same list. The forms are shared with the other test classes, so the
''' tests close what they open.
''' </summary>
Public Class BrowseTests
    Private ReadOnly form As mainForm = Site.LoadedMainForm()
    ''' <summary>
    ''' Typed Object so that the default-instance properties can be read and set to Nothing through
    ''' late binding.
    ''' </summary>
    Private ReadOnly forms As Object = Global.symezo.My.MyProject.Forms

    Public Sub New()
        form.loginUsername = "" : form.loginPassword = "" : form.timelineFilter = ""
        form.mTLPublic.PerformClick()
        ' Assigning Nothing to a My.Forms default instance disposes it, so the next read builds a
        ' fresh form with no state left from an earlier test.
        forms.threadForm = Nothing : forms.userProfileForm = Nothing : forms.userSearchForm = Nothing : forms.bookmarkForm = Nothing
    End Sub

    <Fact>
    Public Sub ShowThreadListsTheThreadOldestFirst()
        ' Looks up the slot that holds v029 instead of assuming one, so the test does not depend
        ' on where the timeline places it.
        Dim slot As String = Slots.Holding(form, "v029")
        Assert.Equal("Re: morning walk", form.Controls.Find("LabelItem" & slot, True)(0).Text)
        Gestures.DoubleClick(form.Controls.Find("PictureBoxThumb" & slot, True)(0))
        Dim thread As threadForm = forms.threadForm
        ' The thread form opens modally, so its users can only be read from inside WhenShown while
        ' it is up; the assert shows replies come after the opening post, oldest first.
        Dim users As List(Of String) = Gestures.WhenShown(thread, Sub() form.ButtonThread.PerformClick(), Function() Slots.Shown(thread, "LabelUser"))
        Assert.Equal({"alice", "bob", "carol", "dave"}, users)
        ' Reads the default instance again instead of reusing the earlier reference, because the
        ' dialog was closed in between; it is then shown modelessly so the asserts below can
        ' inspect it.
        thread = forms.threadForm
        thread.Show()
        Assert.Equal({"morning walk", "Re: morning walk", "Re: morning walk", "Re: morning walk"}, Slots.Shown(thread, "LabelItem"))
        ' Selecting the second item updates more than one form: the pending reply id on the post
        ' form, the user on the profile form, and the link label on this form.
        Gestures.DoubleClick(thread.PictureBoxThumb02)
        Assert.Equal("v027", forms.postForm.replyID)
        Assert.Equal("bob", forms.userProfileForm.profileUser)
        Assert.Equal("http://v.valrovik.com/mp4/v027.mp4", thread.LabelLink.Text)
        thread.Close()
    End Sub

    <Fact>
    Public Sub ProfileShowsTheUserAndTheirVideos()
        Dim profile As userProfileForm = forms.userProfileForm
        profile.profileUser = "carol"
        profile.Show()
        ' The filter button toggles the panel, so two clicks open it and close it again.
        profile.mFilter.PerformClick() : profile.mFilter.PerformClick()
        Assert.False(profile.FilterPanel.Visible)
        Assert.Equal("Carol Castro", profile.ProfileName.Text)
        Assert.Equal("Porto", profile.ProfileLocation.Text)
        Assert.Equal("Cats and cameras.", profile.ProfileDescription.Text)
        Assert.NotNull(profile.ProfileThumb.Image)
        Dim users As List(Of String) = Slots.Shown(profile, "LabelUser")
        Assert.Equal(7, users.Count)
        ' All seven listed videos belong to the profile's own user.
        Assert.Equal({"carol"}, users.Distinct())
        profile.Close()
    End Sub

    <Fact>
    Public Sub ProfileShowThreadOpensTheThread()
        Dim profile As userProfileForm = forms.userProfileForm
        profile.profileUser = "carol"
        profile.Show()
        ' v028 is one of carol's videos; its thread is the four-item "morning walk" thread, so the
        ' thread form lists that thread's opening title first.
        Dim slot As String = Slots.Holding(profile, "v028")
        Gestures.DoubleClick(profile.Controls.Find("PictureBoxThumb" & slot, True)(0))
        Dim thread As threadForm = forms.threadForm
        Dim titles As List(Of String) = Gestures.WhenShown(thread, Sub() profile.ButtonThread.PerformClick(), Function() Slots.Shown(thread, "LabelItem"))
        Assert.Equal("morning walk", titles.First())
        Assert.Equal(4, titles.Count)
        profile.Close()
    End Sub

    <Fact>
    Public Sub UserSearchListsMatchingNamesAndOpensAProfile()
        Dim search As userSearchForm = forms.userSearchForm
        search.Show()
        search.TextboxSearch.Text = "ar"
        ' Two letters keep Find disabled; the next input has three, and its capital C still finds
        ' "carol", so matching ignores case.
        Assert.False(search.ButtonFind.Enabled)
        search.TextboxSearch.Text = "Car"
        search.ButtonFind.PerformClick()
        Assert.Equal(1, search.userReturnCount)
        Assert.Equal({"carol"}, search.ListBoxResults.Items.Cast(Of String)())
        search.ListBoxResults.SelectedIndex = 0
        Dim profile As userProfileForm = forms.userProfileForm
        Assert.Equal("Carol Castro", Gestures.WhenShown(profile, Sub() search.ButtonProfile.PerformClick(), Function() profile.ProfileName.Text))
        search.Close()
    End Sub

    ''' <summary>Leaves one bookmark, of the two-video "sunset clip" thread, loaded last.</summary>
    Private Function BookmarkSunsetClip() As String
        ' Removing every saved bookmark first makes the one added here the only one.
        For Each old As String In Directory.GetFiles(form.appBookmarksPath, "*.bml") : File.Delete(old) : Next
        ' v032 is the "Re: sunset clip" reply, yet the file returned below is named v026.bml, so a
        ' bookmark is saved under the thread's first video rather than the selected one.
        Gestures.DoubleClick(form.Controls.Find("PictureBoxThumb" & Slots.Holding(form, "v032"), True)(0))
        Dim thread As threadForm = forms.threadForm
        ' The inspect function only presses the bookmark button while the thread dialog is up; its
        ' True result is not used.
        Gestures.WhenShown(thread, Sub() form.ButtonThread.PerformClick(), Function()
                                                                               thread.mBookmark.PerformClick()
                                                                               Return True
                                                                           End Function)
        Return Path.Combine(form.appBookmarksPath, "v026.bml")
    End Function

    <Fact>
    Public Sub BookmarksAreListedAndPaged()
        Dim firstFile As String = BookmarkSunsetClip()
        Dim marks As bookmarkForm = forms.bookmarkForm
        marks.Show()
        marks.mFilter.PerformClick() : marks.mFilter.PerformClick()
        Assert.False(marks.FilterPanel.Visible)
        ' GetBookmarks(0) returns how many bookmarks it loaded: here only the one left by
        ' BookmarkSunsetClip.
        Assert.Equal(1, commonClass.GetBookmarks(0))
        Assert.Equal({"sunset clip"}, Slots.Shown(marks, "LabelItem"))
        Assert.Equal({"bob"}, Slots.Shown(marks, "LabelUser"))
        ' Ages the original by an hour and gives copy i a time i minutes ahead, so the 21 files
        ' sort newest first as copy 20 down to copy 1, with "sunset clip" last.
        File.SetLastWriteTime(firstFile, DateTime.Now.AddHours(-1))
        For i As Integer = 1 To 20
            Dim copy As String = Path.Combine(form.appBookmarksPath, "copy" & i & ".bml")
            ' Each copy keeps the original bookmark and changes only its title, so the list shows
            ' copies 1 to 20 apart.
            File.WriteAllText(copy, File.ReadAllText(firstFile).Replace("sunset clip", "copy " & i))
            File.SetLastWriteTime(copy, DateTime.Now.AddMinutes(i))
        Next
        marks.mRefresh.PerformClick()
        ' 21 bookmarks overflow the 20 slots, so a next page is offered.
        Assert.True(marks.mNext.Enabled)
        Assert.Equal("copy 20", marks.LabelItem01.Text)
        ' The expected bound is -(19 × 54 + 6) = -1032 once all 20 slots are filled.
        Assert.Equal(-(19 * 54 + 6), marks.maxNegHeight)
        marks.mNext.PerformClick()
        ' The second page holds only the oldest bookmark, and nothing lies past it.
        Assert.Equal({"sunset clip"}, Slots.Shown(marks, "LabelItem"))
        Assert.False(marks.mNext.Enabled)
        marks.Close()
    End Sub

    <Fact>
    Public Sub ProfileAndBookmarkListsScrollPastTheLastThreadsLength()
        Dim firstFile As String = BookmarkSunsetClip()
        ' Two copies make three bookmarks, enough to drag the bookmark list.
        File.Copy(firstFile, Path.Combine(form.appBookmarksPath, "copy1.bml"))
        File.Copy(firstFile, Path.Combine(form.appBookmarksPath, "copy2.bml"))
        Dim profile As userProfileForm = forms.userProfileForm
        profile.profileUser = "bob"
        profile.Show()
        ' Five 10-pixel moves up, started on the panel's left edge so that a label or picture does
        ' not take the press.
        Gestures.DragUp(profile.PanelItem02, 5)
        ' The body ends at -70, computed as 80 - 150, which is further up than the last thread's
        ' own length would allow.
        Assert.Equal(80 - 150, profile.PanelBody.Top)
        profile.Close()
        Dim marks As bookmarkForm = forms.bookmarkForm
        marks.Show()
        Gestures.DragUp(marks.PanelItem02, 3)
        Assert.Equal(-90, marks.PanelBody.Top)
        marks.Close()
    End Sub
End Class

''' <summary>
''' Loads timelines into the main form's 20 slots and checks what each slot shows. It also covers
''' paging, the title filter, login-only timelines, the refresh timer, drag scrolling and a failing
''' feed. The constructor runs before each test and reloads the public timeline with no login, no
''' filter and auto refresh off.
''' </summary>
Public Class TimelineTests
    Private ReadOnly form As mainForm = Site.LoadedMainForm()

    Public Sub New()
        form.loginUsername = "" : form.loginPassword = "" : form.timelineFilter = "" : form.autoRefresh = False
        form.mTLPublic.PerformClick()
    End Sub

    <Fact>
    Public Sub PublicTimelineFillsTheFirstSlotWithTheNewestVideo()
        ' The return value is the number of videos loaded, and 20 fills every slot.
        Dim found As Integer = commonClass.GetTimeline("public", "", 0)
        Assert.Equal(20, found)
        Assert.Equal("Re: sunset clip", form.LabelItem01.Text)
        Assert.Equal("alice", form.LabelUser01.Text)
        Assert.Equal("(en)", form.LabelLang01.Text)
        ' Either of two neighbouring minute counts is accepted, so the check does not depend on
        ' exactly when it runs.
        Assert.Matches("^[56]mins$", form.LabelDate01.Text)
        ' The thumbnail's Tag carries the video id, while the panel's Tag carries the video's
        ' address.
        Assert.Equal("v032", form.PictureBoxThumb01.Tag)
        Assert.Equal("http://v.valrovik.com/mp4/v032.mp4", form.PanelItem01.Tag)
        Assert.NotNull(form.PictureBoxThumb01.Image)
        Assert.Equal(20, Slots.Shown(form, "LabelItem").Count)
    End Sub

    <Fact>
    Public Sub ThumbnailsAreSavedInTheThumbsFolder()
        Dim inside As String = form.appThumbsPath & "\escaped.jpg"
        File.Delete(inside) : File.Delete(form.appPath & "\escaped.jpg")
        ' The ..\ in the file part of the address does not lift the file out of the thumbs folder;
        ' both thumbnail functions return the path inside it.
        Assert.Equal(inside, commonClass.GetThumbnail("http://v.valrovik.com/thumbs/..\escaped.jpg", "path"))
        Assert.Equal(inside, commonClass.GetUserProfileThumbnail("http://v.valrovik.com/thumbs/..\escaped.jpg", "path"))
        Assert.True(File.Exists(inside))
        Assert.False(File.Exists(form.appPath & "\escaped.jpg"))
    End Sub

    <Fact>
    Public Sub NextPageStartsWhereTheFirstEnded()
        form.mTLPublic.PerformClick()
        Dim firstPage As List(Of String) = Slots.Shown(form, "LabelItem")
        Assert.True(form.mNext.Enabled)
        Assert.False(form.mPrevious.Enabled)
        form.mNext.PerformClick()
        Dim secondPage As List(Of String) = Slots.Shown(form, "LabelItem")
        ' 32 videos in all: the second page holds the 12 after the first 20, and it is the last
        ' page.
        Assert.Equal(12, secondPage.Count)
        Assert.Equal("soup recipe", firstPage.Last())
        Assert.Equal("first snow", secondPage.First())
        Assert.False(form.mNext.Enabled)
        Assert.True(form.mPrevious.Enabled)
        form.mPrevious.PerformClick()
        Assert.Equal(firstPage, Slots.Shown(form, "LabelItem"))
    End Sub

    <Fact>
    Public Sub FilterKeepsOnlyMatchingTitles()
        ' Spaces and capitals around the filter text still match the lower-case "cat" titles, so
        ' the text is trimmed and compared without regard to case.
        form.TextboxFilter.Text = " CAT "
        ' These three clicks on the filter button open the panel, close it and open it again
        ' before the filter is set.
        form.mFilter.PerformClick()
        Assert.True(form.FilterPanel.Visible)
        form.mFilter.PerformClick()
        Assert.False(form.FilterPanel.Visible)
        form.mFilter.PerformClick()
        form.ButtonFilterSet.PerformClick()
        form.mRefresh.PerformClick()
        Dim titles As List(Of String) = Slots.Shown(form, "LabelItem")
        Assert.Equal({"Re: cat on the keyboard", "cat nap"}, titles)
        Assert.True(form.mNext.Enabled)
    End Sub

    <Fact>
    Public Sub InboxAndSentNeedTheSavedLogin()
        form.loginUsername = "bob" : form.loginPassword = "bob-pass"
        form.mTLInbox.PerformClick()
        Dim inbox As List(Of String) = Slots.Shown(form, "LabelItem")
        Assert.Contains("@bob a message just for you", inbox)
        ' The inbox shows videos sent to bob, and none by bob himself.
        Assert.DoesNotContain("bob", Slots.Shown(form, "LabelUser"))
        Dim slot As String = (inbox.IndexOf("@bob a message just for you") + 1).ToString("00")
        ' A slot's position in the list gives its two-digit number; for example, index 0 is slot
        ' "01". The message's border is crimson.
        Assert.Equal(Drawing.Color.Crimson, form.Controls.Find("PanelBorder" & slot, True)(0).BackColor)
        form.mTLSent.PerformClick()
        Assert.Equal({"bob"}, Slots.Shown(form, "LabelUser").Distinct())
        form.mTLFollowing.PerformClick()
        Assert.Equal({"alice"}, Slots.Shown(form, "LabelUser").Distinct())
        form.loginPassword = "wrong"
        ' With a wrong password the private timeline loads nothing.
        Assert.Equal(0, commonClass.GetTimeline("private", "bob", 0))
    End Sub

    <Fact>
    Public Sub AutoRefreshTickRefreshesOnlyWhenTheOptionIsOn()
        commonClass.ClearThumbs()
        ' With auto refresh off, a tick leaves the emptied list empty; once it is on, a tick
        ' reloads all 20.
        form.RefreshTimer_Tick(Nothing, EventArgs.Empty)
        Assert.Empty(Slots.Shown(form, "LabelItem"))
        form.autoRefresh = True
        form.RefreshTimer_Tick(Nothing, EventArgs.Empty)
        Assert.Equal(20, Slots.Shown(form, "LabelItem").Count)
    End Sub

    <Fact>
    Public Sub ListScrollsOnADragNotOnAHover()
        Dim edge As Drawing.Point = Gestures.PointAt(form.PanelItem02)
        Dim top As Integer = form.PanelBody.Top
        ' Records a press 100 pixels below the pointer, as if the button had gone down there
        ' earlier.
        form.startMouseDownCordY = edge.Y + 100
        ' Moving without the button held does not scroll, whatever the recorded start point.
        Gestures.Xdo("mousemove_relative -- 0 -40")
        Assert.Equal(top, form.PanelBody.Top)
        Gestures.DragUp(form.PanelItem02, 1)
        ' A single 10-pixel drag moves the body up 30 pixels.
        Assert.Equal(top - 30, form.PanelBody.Top)
    End Sub

    <Fact>
    Public Sub FailedFeedSaysSoAndFindsNothing()
        Assert.Equal(0, commonClass.GetTimeline("following", "nobody-known", 0))
        Assert.Equal("retrieving feed failed...", form.StatusBarLabel.Text)
    End Sub
End Class

' Runs the bookmark list form, which shows saved bookmarks one page of twenty at a time, starting
' at offsetStart. Load, paging and removal all go through mRefresh_Click, which asks
' commonClass.GetBookmarks for the page and uses the count it returns to enable or disable the
' paging buttons. Double-clicking a row's thumbnail records that row's bookmark id and file path
' and shows PanelActions, where the thread can be opened in threadForm or the bookmark file
' deleted. Mouse down on the body or an item panel records the pointer position, and each mouse
' move hands the starting Y to commonClass.moveBookmarkBody. The import brings PrimaryScreen into
' scope for the Resize handler.
Imports System.Windows.Forms.Screen

Partial Public Class bookmarkForm
    Inherits System.Windows.Forms.Form

    Private Sub bookmarkForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The shown bookmarks are cleared before the first refresh, so the first page is built
        ' from the current offsetStart.
        commonClass.ClearBookmarks()
        mRefresh_Click(sender, EventArgs.Empty)
    End Sub

    Private Sub mReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mReturn.Click
        StatusBarLabel.Text = ""
        StatusBarPanel.Visible = False
        Me.Close()
    End Sub

    Private Sub mPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mPrevious.Click
        ' Steps back one page of 20, and the refresh runs only when the new offset is zero or
        ' more.
        offsetStart = offsetStart - 20
        If offsetStart >= 0 Then
            mRefresh_Click(sender, EventArgs.Empty)
        End If
    End Sub

    Private Sub mNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mNext.Click
        ' mNext is enabled only when the last refresh reported entries past offsetStart + 20, so
        ' this runs only when another page exists.
        offsetStart = offsetStart + 20
        mRefresh_Click(sender, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' This is Public and is also called from Load, both paging handlers and a successful removal,
    ''' so the enable rules below must hold for every caller.
    ''' </summary>
    Public Sub mRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mRefresh.Click
        ' The action panel is hidden because the selected row may not be on the reloaded page.
        PanelActions.Visible = False
        mRefresh.Enabled = False
        Dim bookmarkCount As Integer
        ' The return value is treated as the total number of bookmarks, not the number shown on
        ' this page.
        bookmarkCount = commonClass.GetBookmarks(offsetStart)
        ' Example: a count of 45 at offset 20 gives 45 > 40, so Next is enabled. At offset 40, 45
        ' > 60 fails, so it is disabled. Any count of 19 or less keeps Next off.
        If bookmarkCount > 19 Then
            If bookmarkCount > offsetStart + 20 Then
                mNext.Enabled = True
            Else
                mNext.Enabled = False
            End If
        Else
            mNext.Enabled = False
        End If
        ' Previous is available from the second page on, meaning any offset of 1 or more.
        If offsetStart < 1 Then
            mPrevious.Enabled = False
        Else
            mPrevious.Enabled = True
        End If
        StatusBarLabel.Text = ""
        StatusBarPanel.Visible = False
        mRefresh.Enabled = True
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        ' The selection is dropped here, but threadForm's id and currentBookmarkFile keep their
        ' last values.
        LabelLink.Text = ""
        PanelActions.Visible = False
    End Sub

    Private Sub ButtonThread_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonThread.Click
        PanelActions.Visible = False
        StatusBarLabel.Text = "opening thread..."
        StatusBarPanel.Visible = True
        ' Update forces the status text to paint before ShowDialog blocks. The dialog returns only
        ' when threadForm closes, and then the status is cleared.
        Me.Update()
        ' threadForm uses the threadID and threadTitle set by the last thumbnail double-click.
        threadForm.ShowDialog()
        StatusBarPanel.Visible = False
        StatusBarLabel.Text = ""
        Me.Update()
    End Sub

    Private Sub ButtonRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRemove.Click
        If MsgBox("Remove this bookmark?", MsgBoxStyle.YesNo, "Please confirm...") = MsgBoxResult.Yes Then
            PanelActions.Visible = False
            ' If the file is already gone, the panel is hidden and no status message is shown.
            If System.IO.File.Exists(currentBookmarkFile) Then
                Try
                    System.IO.File.Delete(currentBookmarkFile)
                    StatusBarPanel.Visible = True
                    StatusBarLabel.Text = "bookmark removed"
                    Me.Update()
                    ' The refresh reloads the list without the removed item. Because refresh also
                    ' clears the status bar, "bookmark removed" is visible only briefly.
                    mRefresh_Click(sender, EventArgs.Empty)
                Catch ex As Exception
                    StatusBarPanel.Visible = True
                    StatusBarLabel.Text = "bookmark could not be removed"
                    Me.Update()
                    ' The failure and cancel messages stay on screen until StatusTimer next ticks.
                    StatusTimer.Enabled = True
                End Try
            End If
        Else
            StatusBarPanel.Visible = True
            StatusBarLabel.Text = "bookmark delete cancelled"
            Me.Update()
            StatusTimer.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' This is a one-shot: it hides the status and disables itself until the next failure or cancel
    ''' message turns it on again.
    ''' </summary>
    Private Sub StatusTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusTimer.Tick
        StatusBarPanel.Visible = False
        StatusBarLabel.Text = ""
        Me.Update()
        StatusTimer.Enabled = False
    End Sub

    Private Sub bookmarkForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' A working-area width over 240 pixels counts as landscape, and anything narrower counts
        ' as portrait. The result is stored on mainForm for other forms to read.
        If PrimaryScreen.WorkingArea.Width > 240 Then
            mainForm.screenPortrait = False
        Else
            mainForm.screenPortrait = True
        End If
    End Sub

    Private Sub mFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mFilter.Click
        If Not FilterPanel.Visible = True Then
            FilterPanel.Visible = True
        Else
            FilterPanel.Visible = False
        End If
    End Sub

    Private Sub ButtonFilterSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFilterSet.Click
        ' The list is not refreshed here, so the filter has no effect until the next refresh.
        bookmarkFilter = TextboxFilter.Text.Trim
        FilterPanel.Visible = False
    End Sub

    Private Sub PanelBody_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelBody.MouseDown
        ' Control.MousePosition gives screen coordinates rather than the panel-relative ones in e,
        ' so the start point matches moves that happen over any of the panels.
        startMouseDownCordX = Control.MousePosition.X
        startMouseDownCordY = Control.MousePosition.Y
    End Sub

    Private Sub PanelBody_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelBody.MouseMove
        ' Only the starting Y is passed. The new position is computed inside moveBookmarkBody.
        commonClass.moveBookmarkBody(startMouseDownCordY)
        Me.Update()
    End Sub

    ''' <summary>
    ''' All twenty row panels share this handler, so a drag can begin on any row as well as on the
    ''' body.
    ''' </summary>
    Private Sub PanelItems_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
    PanelItem01.MouseDown, _
    PanelItem02.MouseDown, _
    PanelItem03.MouseDown, _
    PanelItem04.MouseDown, _
    PanelItem05.MouseDown, _
    PanelItem06.MouseDown, _
    PanelItem07.MouseDown, _
    PanelItem08.MouseDown, _
    PanelItem09.MouseDown, _
    PanelItem10.MouseDown, _
    PanelItem11.MouseDown, _
    PanelItem12.MouseDown, _
    PanelItem13.MouseDown, _
    PanelItem14.MouseDown, _
    PanelItem15.MouseDown, _
    PanelItem16.MouseDown, _
    PanelItem17.MouseDown, _
    PanelItem18.MouseDown, _
    PanelItem19.MouseDown, _
    PanelItem20.MouseDown
        startMouseDownCordY = Control.MousePosition.Y
        startMouseDownCordX = Control.MousePosition.X
    End Sub

    Private Sub PanelItems_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
    PanelItem01.MouseMove, _
    PanelItem02.MouseMove, _
    PanelItem03.MouseMove, _
    PanelItem04.MouseMove, _
    PanelItem05.MouseMove, _
    PanelItem06.MouseMove, _
    PanelItem07.MouseMove, _
    PanelItem08.MouseMove, _
    PanelItem09.MouseMove, _
    PanelItem10.MouseMove, _
    PanelItem11.MouseMove, _
    PanelItem12.MouseMove, _
    PanelItem13.MouseMove, _
    PanelItem14.MouseMove, _
    PanelItem15.MouseMove, _
    PanelItem16.MouseMove, _
    PanelItem17.MouseMove, _
    PanelItem18.MouseMove, _
    PanelItem19.MouseMove, _
    PanelItem20.MouseMove
        ' Same drag call as the body handler, using the start point from whichever panel received
        ' the mouse down.
        commonClass.moveBookmarkBody(startMouseDownCordY)
        Me.Update()
    End Sub

    ''' <summary>
    ''' Each row's user label Tag holds the bookmark id. It becomes threadForm.threadID and the .bml
    ''' file name under appBookmarksPath, for example Tag 123 gives appBookmarksPath\123.bml.
    ''' </summary>
    Private Sub PictureBoxThumb01_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxThumb01.DoubleClick
        threadForm.threadID = CStr(LabelUser01.Tag)
        threadForm.threadTitle = LabelItem01.Text
        currentBookmarkFile = mainForm.appBookmarksPath & "\" & LabelUser01.Tag & ".bml"
        ' Showing the panel enables Open and Remove for the row just chosen.
        PanelActions.Visible = True
    End Sub

    ''' <summary>
    ''' Same pattern as row 1, using row 2's labels.
    ''' </summary>
    Private Sub PictureBoxThumb02_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxThumb02.DoubleClick
        threadForm.threadID = CStr(LabelUser02.Tag)
        threadForm.threadTitle = LabelItem02.Text
        currentBookmarkFile = mainForm.appBookmarksPath & "\" & LabelUser02.Tag & ".bml"
        PanelActions.Visible = True
    End Sub

    Private Sub PictureBoxThumb03_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxThumb03.DoubleClick
        threadForm.threadID = CStr(LabelUser03.Tag)
        threadForm.threadTitle = LabelItem03.Text
        currentBookmarkFile = mainForm.appBookmarksPath & "\" & LabelUser03.Tag & ".bml"
        PanelActions.Visible = True
    End Sub

    ''' <summary>
    ''' Same pattern, with row 4's Tag naming both the thread and the file.
    ''' </summary>
    Private Sub PictureBoxThumb04_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxThumb04.DoubleClick
        threadForm.threadID = CStr(LabelUser04.Tag)
        threadForm.threadTitle = LabelItem04.Text
        currentBookmarkFile = mainForm.appBookmarksPath & "\" & LabelUser04.Tag & ".bml"
        PanelActions.Visible = True
    End Sub

    Private Sub PictureBoxThumb05_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxThumb05.DoubleClick
        threadForm.threadID = CStr(LabelUser05.Tag)
        threadForm.threadTitle = LabelItem05.Text
        currentBookmarkFile = mainForm.appBookmarksPath & "\" & LabelUser05.Tag & ".bml"
        PanelActions.Visible = True
    End Sub

    Private Sub PictureBoxThumb06_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxThumb06.DoubleClick
        threadForm.threadID = CStr(LabelUser06.Tag)
        threadForm.threadTitle = LabelItem06.Text
        currentBookmarkFile = mainForm.appBookmarksPath & "\" & LabelUser06.Tag & ".bml"
        PanelActions.Visible = True
    End Sub

    ''' <summary>
    ''' Same pattern for row 7. A change to the path format must be repeated in every row handler.
    ''' </summary>
    Private Sub PictureBoxThumb07_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxThumb07.DoubleClick
        threadForm.threadID = CStr(LabelUser07.Tag)
        threadForm.threadTitle = LabelItem07.Text
        currentBookmarkFile = mainForm.appBookmarksPath & "\" & LabelUser07.Tag & ".bml"
        PanelActions.Visible = True
    End Sub
End Class

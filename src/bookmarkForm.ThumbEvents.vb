Partial Public Class bookmarkForm
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Slots 09 to 20 repeat this handler with their own labels. A new slot needs all three reads
	''' pointed at its own number.
	''' </summary>
	Private Sub PictureBoxThumb08_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb08.DoubleClick
		' The same Tag serves as thread ID and bookmark file name, which keeps the selected thread
		' and its bookmark file in step.
		threadForm.threadID = LabelUser08.Tag
		' The title comes from the item label's visible text, while the ID comes from the user
		' label's Tag, so a slot needs both labels filled for the title and ID to belong to the
		' same thread.
		threadForm.threadTitle = LabelItem08.Text
		' The & operator turns the Tag into text, and a Tag of Nothing becomes an empty string,
		' giving a file named only ".bml".
		currentBookmarkFile = MainForm.appBookmarksPath & "\" & LabelUser08.Tag & ".bml"
		' This comes after the assignments, so anything that reacts to the panel appearing already
		' sees the new selection.
		PanelActions.Visible = True
	End Sub
	''' <summary>
	''' sender and e go unused, because the Handles clause fixes which thumbnail fires this, so each
	''' handler names its own labels directly instead of finding them from sender.
	''' </summary>
	Private Sub PictureBoxThumb09_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb09.DoubleClick
		' threadID and threadTitle are set on threadForm, so the selection is state shared with
		' that form and is read there, not kept in this one.
		threadForm.threadID = LabelUser09.Tag
		threadForm.threadTitle = LabelItem09.Text
		' With appBookmarksPath "X\b" and a Tag of 42, this gives "X\b\42.bml", and a path already
		' ending in a backslash would get a second one.
		currentBookmarkFile = MainForm.appBookmarksPath & "\" & LabelUser09.Tag & ".bml"
		PanelActions.Visible = True
	End Sub
	Private Sub PictureBoxThumb10_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb10.DoubleClick
		threadForm.threadID = LabelUser10.Tag
		threadForm.threadTitle = LabelItem10.Text
		' Only the path is stored, and no file is read, created or checked for existence here.
		currentBookmarkFile = MainForm.appBookmarksPath & "\" & LabelUser10.Tag & ".bml"
		PanelActions.Visible = True
	End Sub
	Private Sub PictureBoxThumb11_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb11.DoubleClick
		threadForm.threadID = LabelUser11.Tag
		threadForm.threadTitle = LabelItem11.Text
		currentBookmarkFile = MainForm.appBookmarksPath & "\" & LabelUser11.Tag & ".bml"
		' A panel that is already visible stays visible, so double-clicking another slot just
		' swaps the selection beneath it.
		PanelActions.Visible = True
	End Sub
	Private Sub PictureBoxThumb12_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb12.DoubleClick
		threadForm.threadID = LabelUser12.Tag
		threadForm.threadTitle = LabelItem12.Text
		currentBookmarkFile = MainForm.appBookmarksPath & "\" & LabelUser12.Tag & ".bml"
		PanelActions.Visible = True
	End Sub
	Private Sub PictureBoxThumb13_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb13.DoubleClick
		threadForm.threadID = LabelUser13.Tag
		threadForm.threadTitle = LabelItem13.Text
		' Each double-click overwrites all three values, so the slot clicked last decides what the
		' panel acts on.
		currentBookmarkFile = MainForm.appBookmarksPath & "\" & LabelUser13.Tag & ".bml"
		PanelActions.Visible = True
	End Sub
	Private Sub PictureBoxThumb14_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb14.DoubleClick
		threadForm.threadID = LabelUser14.Tag
		threadForm.threadTitle = LabelItem14.Text
		currentBookmarkFile = MainForm.appBookmarksPath & "\" & LabelUser14.Tag & ".bml"
		PanelActions.Visible = True
	End Sub
	Private Sub PictureBoxThumb15_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb15.DoubleClick
		threadForm.threadID = LabelUser15.Tag
		threadForm.threadTitle = LabelItem15.Text
		' A slot whose labels were never filled still shows the panel, carrying whatever its Tag
		' and Text hold.
		currentBookmarkFile = MainForm.appBookmarksPath & "\" & LabelUser15.Tag & ".bml"
		PanelActions.Visible = True
	End Sub
	Private Sub PictureBoxThumb16_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb16.DoubleClick
		threadForm.threadID = LabelUser16.Tag
		threadForm.threadTitle = LabelItem16.Text
		currentBookmarkFile = MainForm.appBookmarksPath & "\" & LabelUser16.Tag & ".bml"
		PanelActions.Visible = True
	End Sub
	Private Sub PictureBoxThumb17_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb17.DoubleClick
		threadForm.threadID = LabelUser17.Tag
		threadForm.threadTitle = LabelItem17.Text
		' The path uses appBookmarksPath as it stands at the moment of the click, so a later
		' change to that path does not update a file name already stored.
		currentBookmarkFile = MainForm.appBookmarksPath & "\" & LabelUser17.Tag & ".bml"
		PanelActions.Visible = True
	End Sub
	Private Sub PictureBoxThumb18_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb18.DoubleClick
		threadForm.threadID = LabelUser18.Tag
		threadForm.threadTitle = LabelItem18.Text
		currentBookmarkFile = MainForm.appBookmarksPath & "\" & LabelUser18.Tag & ".bml"
		PanelActions.Visible = True
	End Sub
	Private Sub PictureBoxThumb19_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb19.DoubleClick
		threadForm.threadID = LabelUser19.Tag
		threadForm.threadTitle = LabelItem19.Text
		' The Tag is concatenated as it is, so any characters it holds become part of the file
		' name unchecked.
		currentBookmarkFile = MainForm.appBookmarksPath & "\" & LabelUser19.Tag & ".bml"
		PanelActions.Visible = True
	End Sub
	Private Sub PictureBoxThumb20_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxThumb20.DoubleClick
		' Slot 20 is the last thumbnail handled here, and double-clicks on other controls change
		' nothing in this selection.
		threadForm.threadID = LabelUser20.Tag
		threadForm.threadTitle = LabelItem20.Text
		currentBookmarkFile = MainForm.appBookmarksPath & "\" & LabelUser20.Tag & ".bml"
		PanelActions.Visible = True
	End Sub
End Class

Partial Public Class userSearchForm

    ''' <summary>
    ''' Holds the count returned by the last search. It stays 0 until Find is clicked, and the
    ''' Profile button can only be enabled while it is above zero.
    ''' </summary>
    Public userReturnCount As Integer = 0


    Private Sub userSearchForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TextboxSearch.Text = ""
        ListBoxResults.Items.Clear()
        ButtonProfile.Enabled = False

        StatusBarLabel.Text = ""
        StatusBarPanel.Visible = False

    End Sub

    Private Sub TextboxSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextboxSearch.TextChanged
        ' Find needs at least three non-space characters; for example, " ab " trims to two
        ' characters and keeps the button disabled.
        If TextboxSearch.Text.Trim.Length > 2 Then
            ButtonFind.Enabled = True
        Else
            ButtonFind.Enabled = False
        End If
    End Sub

    Private Sub mReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mReset.Click
        TextboxSearch.Text = ""
        ButtonProfile.Enabled = False
        ListBoxResults.Items.Clear()
    End Sub

    Private Sub mReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mReturn.Click

        StatusBarLabel.Text = ""
        StatusBarPanel.Visible = False

        Me.Close()
    End Sub

    Private Sub ListBoxResults_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxResults.SelectedIndexChanged
        ' A selection enables Profile only when the list has items and the last search reported at
        ' least one user.
        If ListBoxResults.Items.Count > 0 And userReturnCount > 0 Then
            ButtonProfile.Enabled = True
        Else
            ButtonProfile.Enabled = False
        End If
    End Sub

    Private Sub ButtonProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonProfile.Click

        ' Entries that are blank after trimming do not open a profile.
        If ListBoxResults.SelectedItem.ToString.Trim.Length > 0 Then
            StatusBarPanel.Visible = True
            StatusBarLabel.Text = "opening " & ListBoxResults.SelectedItem & "'s profile..."

            ' Update repaints the form so the status text is visible before the modal dialog
            ' blocks.
            Me.Update()

            ' The selected name is set on the profile form before ShowDialog. ShowDialog blocks
            ' until that form closes, and the status is cleared afterwards.
            userProfileForm.profileUser = ListBoxResults.SelectedItem
            userProfileForm.ShowDialog()

            StatusBarPanel.Visible = False
            StatusBarLabel.Text = ""

            Me.Update()

        End If

    End Sub

    Private Sub ButtonFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFind.Click
        ' Disabling Profile first means a selection from the previous search cannot open a profile
        ' while the new search runs.
        ButtonProfile.Enabled = False
        ' The query is trimmed and lowercased before it is passed to commonClass.UserSearch, whose
        ' returned count gates the Profile button.
        userReturnCount = commonClass.UserSearch(TextboxSearch.Text.Trim.ToLower)
    End Sub
End Class

Partial Public Class postForm

    Public replyID As String = ""
    Public fromMain As Boolean = False
    Public fromThread As Boolean = False

    Private Sub mReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mReturn.Click

        StatusBarLabel.Text = ""
        StatusBarPanel.Visible = False

        Me.Close()
    End Sub

End Class

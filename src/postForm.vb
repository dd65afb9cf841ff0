Partial Public Class postForm

    Public replyID As String = ""
    ''' <summary>
    ''' These flags choose which screen is refreshed after a successful upload. If both are set,
    ''' both screens refresh. FormClosed clears them.
    ''' </summary>
    Public fromMain As Boolean = False
    Public fromThread As Boolean = False

    ''' <summary>The language codes offered under mLanguage; the first is checked at the start.</summary>
    Private ReadOnly languageCodes As String() = {"en", "fr", "de", "es", "it", "pt", "nl"}

    Private Sub postForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        StatusBarLabel.Text = ""
        StatusBarPanel.Visible = False
        ' replyID is passed as the reply target to Upload. Callers set it before showing the form,
        ' and nothing here clears it, so an empty value is sent as it is.
        If mLanguage.MenuItems.Count = 0 Then
            For Each code As String In languageCodes
                mLanguage.MenuItems.Add(New MenuItem(code, AddressOf mLanguageCode_Click))
            Next
            ' Checking the first code means an upload has a language even if the user never picks
            ' one.
            mLanguage.MenuItems(0).Checked = True
        End If
        ' The Twitter option is reset from the preference on each load, so a toggle from an
        ' earlier visit is dropped.
        mTwitter.Checked = mainForm.alwaysTwitter
    End Sub

    Private Sub mReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mReturn.Click

        StatusBarLabel.Text = ""
        StatusBarPanel.Visible = False

        Me.Close()
    End Sub

    ''' <summary>The screen that opened the form was refreshed after each upload; the next caller
    ''' sets its own flag again.</summary>
    Private Sub postForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        fromMain = False
        fromThread = False
    End Sub

    Private Sub mOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mMultiMode.Click, mPrivate.Click, mTwitter.Click
        Dim item As MenuItem = CType(sender, MenuItem)
        ' One handler flips the checkmark for all three option items independently.
        item.Checked = Not item.Checked
    End Sub

    Private Sub mLanguageCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        For Each item As MenuItem In mLanguage.MenuItems
            ' This works like a radio group: only the clicked item stays checked.
            item.Checked = item Is sender
        Next
    End Sub

    ''' <summary>A desktop has no camera dialog: the video is picked from a file.</summary>
    Private Sub ButtonRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRecord.Click
        Dim picker As New System.Windows.Forms.OpenFileDialog()
        picker.Filter = "videos|*.mp4;*.3gp;*.3gpp;*.3g2;*.avi;*.wmv;*.asf;*.mov;*.qt;*.mpg;*.mpeg;*.flv|all files|*.*"
        ' A cancelled dialog leaves the earlier path in place.
        If picker.ShowDialog() = System.Windows.Forms.DialogResult.OK Then TextboxFile.Text = picker.FileName
    End Sub

    Private Sub ButtonPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPreview.Click
        ' Only an empty trimmed path is rejected. The file is not checked for existence.
        If TextboxFile.Text.Trim.Length = 0 Then
            ShowStatus(languageClass.lp_postFormErrorFileRequired)
        Else
            ShowStatus(languageClass.lp_postFormStatusPreviewing)
            commonClass.launchURL(TextboxFile.Text.Trim)
        End If
    End Sub

    Private Sub ButtonUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUpload.Click
        Dim hasFile As Boolean = TextboxFile.Text.Trim.Length > 0
        Dim hasTitle As Boolean = TextBoxTitle.Text.Trim.Length > 0
        ' Both missing fields give one combined message, which is why the separate checks come
        ' after it.
        If Not hasFile And Not hasTitle Then
            ShowStatus(languageClass.lp_postFormErrorFileAndTitleRequired)
        ElseIf Not hasFile Then
            ShowStatus(languageClass.lp_postFormErrorFileRequired)
        ElseIf Not hasTitle Then
            ShowStatus(languageClass.lp_postFormErrorTitleRequired)
        Else
            ' The first code is the fallback. If several items were checked, the last one checked
            ' in menu order would win.
            Dim language As String = languageCodes(0)
            For Each item As MenuItem In mLanguage.MenuItems
                If item.Checked Then language = item.Text
            Next
            Dim result As String = valrovikClass.Upload(mainForm.loginUsername, mainForm.loginPassword, TextBoxTitle.Text.Trim, replyID, language, TextboxFile.Text.Trim)
            ' An empty result counts as failure. The form stays open and no refresh runs.
            If result.Length = 0 Then
                ShowStatus(languageClass.lp_postFormStatusUploadFailed)
                Return
            End If
            ShowStatus(languageClass.lp_postFormStatusUploadComplete)
            If fromMain Then mainForm.mRefresh_Click(sender, e)
            If fromThread Then threadForm.mRefresh_Click(sender, e)
            ' Multi mode clears only the file, so the title and reply target carry over to the
            ' next upload.
            If mMultiMode.Checked Then
                TextboxFile.Text = ""
            Else
                Me.Close()
            End If
        End If
    End Sub

    Private Sub ShowStatus(ByVal text As String)
        StatusBarLabel.Text = text
        StatusBarPanel.Visible = True
        ' Update forces a repaint, so the status shows before the blocking upload call.
        Me.Update()
    End Sub

End Class

' Loads and saves per-user options under a current-user registry key, copies them into mainForm's
' shared fields, and installs a language pack. On load, a missing key is created and seeded with
' defaults. Otherwise each stored value is read and applied to both mainForm and this form's
' controls. Update writes the controls back to the registry and refreshes the same mainForm fields
' plus its refresh timer. Handlers show status-bar messages that StatusTimer clears after one
' tick. Install copies whatever path Find last stored.
Imports Microsoft.Win32

Public Class optionsForm

    Private Sub optionsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim regKeyPath As String = "Software\Veltetor Software\valrovik"
        Dim regMainKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
        Dim regSubKey As Microsoft.Win32.RegistryKey

        ' The key is opened writable; Nothing means it does not exist yet.
        regSubKey = regMainKey.OpenSubKey(regKeyPath, True)

        If regSubKey Is Nothing Then

            ' First run: only the registry is seeded (public timeline, twitter off, clean on,
            ' refresh off, check on), so mainForm's fields and these controls keep their current
            ' values.
            regSubKey = regMainKey.CreateSubKey(regKeyPath)
            regSubKey.SetValue("timeline", "public")
            regSubKey.SetValue("twitter", 0)
            regSubKey.SetValue("autoClean", 1)
            regSubKey.SetValue("autoRefresh", 0)
            regSubKey.SetValue("autoCheck", 1)

        Else

            Dim defTimeline As String = ""
            Dim alwaysTwitter As Integer = 0
            Dim defAutoClean As Integer = 0
            Dim defAutoRefresh As Integer = 0
            Dim defAutoCheck As Integer = 0
            Dim regErrorsOptions As Integer = 0

            ' Each value is read in its own Try so one bad value cannot block the others. A
            ' missing timeline makes ToString throw. A missing integer converts to 0, while a
            ' non-numeric string throws. Either way the local keeps its empty or 0 default.
            Try
                defTimeline = regSubKey.GetValue("timeline").ToString().Trim
                regErrorsOptions += 1
            Catch ex As Exception
            End Try

            Try
                alwaysTwitter = CType(regSubKey.GetValue("twitter"), Integer)
                regErrorsOptions += 1
            Catch ex As Exception
            End Try

            Try
                defAutoClean = CType(regSubKey.GetValue("autoClean"), Integer)
                regErrorsOptions += 1
            Catch ex As Exception
            End Try

            Try
                defAutoRefresh = CType(regSubKey.GetValue("autoRefresh"), Integer)
                regErrorsOptions += 1
            Catch ex As Exception
            End Try

            Try
                defAutoCheck = CType(regSubKey.GetValue("autoCheck"), Integer)
                regErrorsOptions += 1
            Catch ex As Exception
            End Try

            'application default destination
            If defTimeline.Trim.Length > 0 Then
                ' Only the five known timeline names reach mainForm. For example, " Public" is
                ' trimmed and lowered to "public" and accepted. "home" is rejected for mainForm
                ' but still shown in the combo box.
                Dim defOK As Integer = 0
                If defTimeline.Trim.ToLower = "public" Then defOK = 1
                If defTimeline.Trim.ToLower = "private" Then defOK = 1
                If defTimeline.Trim.ToLower = "sent" Then defOK = 1
                If defTimeline.Trim.ToLower = "following" Then defOK = 1
                If defTimeline.Trim.ToLower = "followers" Then defOK = 1
                If defOK = 1 Then mainForm.defaultTimeline = defTimeline.Trim.ToLower
                'And set default destination for posting
                ComboBoxTimeline.Text = defTimeline.Trim.ToLower

            End If

            'always twitter
            If alwaysTwitter = 1 Then
                ' Only exactly 1 turns a flag on, so a stored 2 counts as off. The checkbox is
                ' only ticked here, so when off it keeps its designer state.
                mainForm.alwaysTwitter = True
                CheckBoxTwitter.Checked = True
            Else
                mainForm.alwaysTwitter = False
            End If

            'auto clean
            If defAutoClean = 1 Then
                mainForm.autoClean = True
                CheckBoxClean.Checked = True
            Else
                mainForm.autoClean = False
            End If

            'auto refresh
            If defAutoRefresh = 1 Then
                mainForm.autoRefresh = True
                CheckBoxRefresh.Checked = True
            Else
                mainForm.autoRefresh = False
            End If

            'auto check version
            If defAutoCheck = 1 Then
                mainForm.autoCheck = True
                cboxCheckVersion.Checked = True
            Else
                mainForm.autoCheck = False
            End If

        End If

        ' Closes the handle from either branch, since CreateSubKey also returns an open key.
        regSubKey.Close()

    End Sub

    Private Sub mReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mReturn.Click
        ' Clears any status message before closing so it does not linger.
        StatusBarLabel.Text = ""
        StatusBarPanel.Visible = False
        Close()
    End Sub

    Private Sub mUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mUpdate.Click

        StatusBarLabel.Text = ""
        StatusBarPanel.Visible = False

        Dim regKeyPath As String = "Software\Veltetor Software\valrovik"
        Dim regMainKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
        Dim regSubKey As Microsoft.Win32.RegistryKey

        ' This handle only tests whether the key exists.
        regSubKey = regMainKey.OpenSubKey(regKeyPath, True)

        If ComboBoxTimeline.Text.Trim.Length > 0 Then

            ' Nothing is saved, and no message shown, unless the key already exists and a timeline
            ' is entered. The handle is then closed and reopened through CreateSubKey, which opens
            ' the existing key for writing.
            If Not regSubKey Is Nothing Then

                regSubKey.Close()
                regSubKey = regMainKey.CreateSubKey(regKeyPath)
                regSubKey.SetValue("timeline", ComboBoxTimeline.Text.Trim.ToLower)

                Dim alwaysTwitter As Integer = 0
                Dim defAutoClean As Integer = 0
                Dim defAutoRefresh As Integer = 0
                Dim defAutoCheck As Integer = 0

                ' Checkboxes are stored as 1 or 0 to match the load test against 1.
                If CheckBoxTwitter.Checked = True Then alwaysTwitter = 1
                If CheckBoxClean.Checked = True Then defAutoClean = 1
                If CheckBoxRefresh.Checked = True Then defAutoRefresh = 1
                If cboxCheckVersion.Checked = True Then defAutoCheck = 1

                regSubKey.SetValue("twitter", alwaysTwitter)
                regSubKey.SetValue("autoClean", defAutoClean)
                regSubKey.SetValue("autoRefresh", defAutoRefresh)
                regSubKey.SetValue("autoCheck", defAutoCheck)

                'set mainform variables
                mainForm.defaultTimeline = ComboBoxTimeline.Text.Trim.ToLower
                mainForm.alwaysTwitter = CheckBoxTwitter.Checked
                mainForm.autoClean = CheckBoxClean.Checked
                mainForm.autoCheck = cboxCheckVersion.Checked
                mainForm.autoRefresh = CheckBoxRefresh.Checked

                ' The refresh timer follows the checkbox at once, without a restart.
                mainForm.RefreshTimer.Enabled = CheckBoxRefresh.Checked

                StatusBarLabel.Text = "options saved"
                StatusBarPanel.Visible = True
                ' StatusTimer hides the message on its next tick.
                StatusTimer.Enabled = True

            End If

        End If

        ' Closes whichever handle is still open, including when nothing was saved.
        If Not regSubKey Is Nothing Then regSubKey.Close()

    End Sub

    Private Sub StatusTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatusTimer.Tick

        StatusBarPanel.Visible = False
        StatusBarLabel.Text = ""
        Me.Update()
        ' Disabling itself makes the timer fire once per enable.
        StatusTimer.Enabled = False

    End Sub

    Private Sub buttonCheckVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCheckVersion.Click

        ' Update forces a repaint before the blocking VersionCheck call; otherwise this label
        ' would never appear.
        StatusBarLabel.Text = "checking for updates now..."
        StatusBarPanel.Visible = True
        Me.Update()

        commonClass.VersionCheck(False)

        StatusBarPanel.Visible = False
        StatusBarLabel.Text = ""
        Me.Update()

    End Sub

    ''' <summary>The language pack picked with find; install makes it the program's base.lng.</summary>
    Private languagePackFile As String = ""

    Private Sub ButtonFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFind.Click
        Dim picker As New OpenFileDialog()
        picker.Filter = "language packs|*.lng"
        If picker.ShowDialog() = DialogResult.OK Then
            ' The path is kept only on OK, so cancelling leaves the previous pick.
            languagePackFile = picker.FileName
            StatusBarLabel.Text = IO.Path.GetFileName(languagePackFile)
            StatusBarPanel.Visible = True
        End If
    End Sub

    Private Sub ButtonInstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonInstall.Click
        StatusBarPanel.Visible = True
        ' File.Exists is False for the initial empty path, so Install before any Find reports that
        ' the pack could not be located.
        If Not IO.File.Exists(languagePackFile) Then
            StatusBarLabel.Text = languageClass.lp_optionsFormStatusCouldNotLocateLanguagePack
        Else
            StatusBarLabel.Text = languageClass.lp_optionsFormStatusInstallingLanguagePack
            Me.Update()
            Try
                ' Overwrites any existing base.lng, then re-applies it. An exception from either
                ' the copy or the apply shows the failed message.
                IO.File.Copy(languagePackFile, mainForm.appPath & "\base.lng", True)
                mainForm.ApplyLanguagePack()
                StatusBarLabel.Text = languageClass.lp_optionsFormStatusInstallationComplete
            Catch ex As Exception
                StatusBarLabel.Text = languageClass.lp_optionsFormStatusInstallationFailed
            End Try
        End If
        ' Every outcome's message is cleared on the timer's next tick.
        StatusTimer.Enabled = True
    End Sub

    Private Sub optionsForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        ' Uses the primary screen's working width, not the form size: 240 or less counts as
        ' portrait, so 240 is portrait and 320 is landscape.
        If Screen.PrimaryScreen.WorkingArea.Width > 240 Then
            mainForm.screenPortrait = False
        Else
            mainForm.screenPortrait = True
        End If

    End Sub

End Class

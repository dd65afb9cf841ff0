''' <summary>
''' Covers the options form and the settings behind it: options are saved and read back at the next
''' start, and the update check runs both in process and in a separately started program. Language
''' packs are installed from a chosen file, and the Exit menu closes the main form. Several tests
''' change settings or files that outlive them, such as the registry value under the program's key,
''' the timeline option and base.lng. They put these back at the end, some inside Finally, so later
''' tests see the defaults again.
''' </summary>
Public Class OptionsTests
    Private ReadOnly form As mainForm = Site.LoadedMainForm()
    Private ReadOnly forms As Object = Global.symezo.My.MyProject.Forms

    <Fact>
    Public Sub SavedOptionsAreReadBack()
        forms.optionsForm = Nothing
        Dim options As optionsForm = forms.optionsForm
        options.Show()
        options.ComboBoxTimeline.Text = "following"
        options.CheckBoxRefresh.Checked = True
        options.CheckBoxClean.Checked = False
        ' Saving applies the refresh option at once: the main form's timer starts without a
        ' restart.
        options.mUpdate.PerformClick()
        Assert.Equal("options saved", options.StatusBarLabel.Text)
        Assert.True(form.RefreshTimer.Enabled)
        options.Close()
        ' Drops the main form so that the next load reads the saved options from the start.
        forms.mainForm = Nothing
        Dim restarted As mainForm = Site.LoadedMainForm()
        Assert.Equal("following", restarted.defaultTimeline)
        Assert.True(restarted.mTLFollowing.Checked)
        Assert.True(restarted.autoRefresh)
        Assert.False(restarted.autoClean)
        options = forms.optionsForm
        options.Show()
        Assert.True(options.CheckBoxRefresh.Checked)
        Assert.False(options.CheckBoxClean.Checked)
        ' Puts back the public timeline and turns auto refresh off, so later tests do not start
        ' with a timer running.
        options.ComboBoxTimeline.Text = "public"
        options.CheckBoxRefresh.Checked = False
        options.mUpdate.PerformClick()
        options.Close()
    End Sub

    <Fact>
    Public Sub UpdateCheckOffersOnlyANewerVersion()
        Dim service As New com.dorneto.www.Service()
        ' The version service offers a download only when the given version is older; the
        ' program's own version gets an empty answer.
        Assert.Equal("http://www.dorneto.com/downloads/winmic-1.0.0.11.cab", service.CheckVersion("winmic", "1.0.0.9"))
        Assert.Equal("", service.CheckVersion("winmic", form.appVersion))
        Assert.Equal("", commonClass.VersionCheck(True))
        ' Settings without the "autoCheck" value: check now finds nothing to check.
        Dim options As optionsForm = forms.optionsForm
        options.Show()
        options.TabControlMain.SelectedTab = options.TabPageMisc
        Using settings As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Veltetor Software\valrovik")
            ' Removes the autoCheck value, passing False so that no error is raised if it is
            ' already absent; after this, check now leaves the status bar empty.
            settings.DeleteValue("autoCheck", False)
        End Using
        options.buttonCheckVersion.PerformClick()
        Assert.Equal("", options.StatusBarLabel.Text)
        options.Close()
        ' Restores autoCheck so that later tests and starts see it set.
        Using settings As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Veltetor Software\valrovik")
            settings.SetValue("autoCheck", 1)
        End Using
    End Sub

    <Fact>
    Public Sub YesToAnUpdateAtTheStartEndsTheProgram()
        Dim fresh As SiteStub.SiteServer = Site.StartFresh()
        fresh.Releases(0).Version = New Version("1.0.0.12")
        ' StartFresh has just pointed the default proxy at the new server; its address is read
        ' before EnsureStarted points the proxy back at the shared one.
        Dim proxy As String = CType(Net.WebRequest.DefaultWebProxy, Net.WebProxy).Address.ToString()
        Site.EnsureStarted()
        Using settings As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Veltetor Software\valrovik")
            settings.SetValue("autoCheck", 1)
            settings.Flush()
        End Using
        ' The program runs as its own process under mono, and the http_proxy variable sends its
        ' requests to the fresh server.
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "symezo.exe") & """") With {.UseShellExecute = False}
        start.EnvironmentVariables("http_proxy") = proxy
        Dim program As Process = Process.Start(start)
        Try
            For Each dialog As String In {"Client Update", "Downloading update"}
                ' search --sync waits until a window with that title exists, and Return then
                ' accepts each dialog in turn.
                Gestures.Xdo("windowfocus " & Gestures.Xdo("search --sync --name ""^" & dialog & """"))
                Gestures.Xdo("key Return")
            Next
            ' Accepting the update must end the program within 30 seconds, with exit code 0.
            Assert.True(program.WaitForExit(30000))
            Assert.Equal(0, program.ExitCode)
            ' The opener log must show that the new release's download address was handed on.
            Assert.Contains("open " & fresh.Releases(0).Url, File.ReadAllLines(Environment.GetEnvironmentVariable("SYMEZO_OPENER_LOG")))
        Finally
            ' Kills the program only if it is still running, so a failed assertion does not leave
            ' it open.
            If Not program.HasExited Then program.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub InstalledPackRenamesWhatItNames()
        Dim pack As String = Path.GetTempFileName()
        ' The pack names only some elements; controls it does not name keep their current text.
        File.WriteAllText(pack, "<graft><config><name>Deutsch</name><code>de</code><version>2</version></config>" &
                          "<interfaces><main><menutimeline>Chronik</menutimeline><menuabout>Über</menuabout></main>" &
                          "<common><refesh>Neu laden</refesh></common><options><buttoninstall>Einrichten</buttoninstall></options></interfaces></graft>")
        Dim options As optionsForm = forms.optionsForm
        options.Show()
        options.TabControlMain.SelectedTab = options.TabPageLanguages
        options.ButtonInstall.PerformClick()
        ' Before a file is chosen, installing only reports that no pack was found.
        Assert.Equal("could not locate language pack", options.StatusBarLabel.Text)
        ' Sets the private pack path by reflection in place of the file picker.
        GetType(optionsForm).GetField("languagePackFile", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(options, pack)
        Try
            options.ButtonInstall.PerformClick()
            Assert.Equal("installation complete", options.StatusBarLabel.Text)
            ' The menutimeline entry renames the dashboard menu.
            Assert.Equal("Chronik", form.mDashboard.Text)
            Assert.Equal("Über", form.mAbout.Text)
            Assert.Equal("Neu laden", form.mRefresh.Text)
            ' The pack gives "Einrichten", and the button shows it lower-cased.
            Assert.Equal("einrichten", options.ButtonInstall.Text)
            Assert.Equal("Exit", form.mExit.Text)
            Assert.Equal("de", form.loadedLanguageBaseCode)
            ' A reloaded main form is still German, so the installed pack persists in base.lng
            ' under the program's folder.
            forms.mainForm = Nothing
            Assert.Equal("Chronik", Site.LoadedMainForm().mDashboard.Text)
        Finally
            ' Deleting base.lng puts later starts back in the default language.
            File.Delete(Path.Combine(form.appPath, "base.lng"))
            options.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ExitClosesTheProgram()
        form.mExit.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub
End Class

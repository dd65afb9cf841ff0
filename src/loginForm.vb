Public Class loginForm

    Private Sub loginForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Init des messages de status
        StatusBarLabel.Text = ""
        StatusBarPanel.Visible = False

        'Accès à la base de registre
        Dim AppKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
        Dim subKey As String = "Software\Veltetor Software\valrovik"
        Dim regKey As Microsoft.Win32.RegistryKey
        regKey = AppKey.OpenSubKey(subKey, True)

        If regKey Is Nothing Then
            'si la clé de config n'existe pas, on la crée
            regKey = AppKey.CreateSubKey(subKey)
            'valeurs par defaut
            regKey.SetValue("username", "")
            regKey.SetValue("password", "")
        Else

            'chargement de la clef de config
            Dim loginUsername As String = ""
            Dim loginPassword As String = ""

            Try : loginUsername = regKey.GetValue("username").ToString.Trim : Catch ex As Exception : End Try
            Try : loginPassword = regKey.GetValue("password").ToString.Trim : Catch ex As Exception : End Try

            If (loginUsername.Trim.Length > 0) Then
                mainForm.loginUsername = loginUsername.Trim.ToLower
                TextboxUsername.Text = loginUsername.Trim.ToLower
                If (loginPassword.Trim.Length > 0) Then
                    Dim pass As String = commonClass.DecodeSES2(commonClass.DecodeSES1(loginPassword.Trim))
                    mainForm.loginPassword = pass
                    TextBoxPassword.Text = pass
                End If
            End If

        End If

        regKey.Close()

    End Sub

    Private Sub mainInputPanel_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mainInputPanel.EnabledChanged

        'Si on saisie un texte sur ppC en mode paysage on doit remonter l'interface
        If (mainInputPanel.Enabled And mainForm.screenPortrait = False) Then : mainPanel.Location = New Point(0, -20) : Else : mainPanel.Location = New Point(0, 0) : End If

    End Sub

    Private Sub mReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mReturn.Click


        TextboxUsername.Text = ""
        TextBoxPassword.Text = ""

        'Nettoyage des messges de status
        StatusBarLabel.Text = ""
        StatusBarPanel.Visible = False

        'fermeture du formulaire
        Me.Close()

    End Sub

    Private Sub mUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mUpdate.Click

        'Nettoyage des messges de status
        StatusBarLabel.Text = ""
        StatusBarPanel.Visible = False

        'Accès à la base de registre
        Dim AppKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
        Dim subKey As String = "Software\Veltetor Software\valrovik"
        Dim regKey As Microsoft.Win32.RegistryKey
        regKey = AppKey.OpenSubKey(subKey, True)

        If Not (regKey Is Nothing) Then

            'mot de passe
            Dim encryptedtext As String = commonClass.EncodeSES1(commonClass.EncodeSES2(TextBoxPassword.Text))

            'enregistrement des paramètres
            regKey.Close()
            regKey = AppKey.CreateSubKey(subKey)
            regKey.SetValue("username", TextboxUsername.Text.Trim.ToLower)
            regKey.SetValue("password", encryptedtext)

            mainForm.loginUsername = TextboxUsername.Text.Trim.ToLower
            mainForm.loginPassword = TextBoxPassword.Text
            'publication et réponse activées, comme au démarrage, quand un mot de passe est enregistré
            If TextBoxPassword.Text.Trim.Length > 0 Then
                mainForm.mPost.Enabled = True
                mainForm.ButtonReply.Enabled = True
                threadForm.ButtonReply.Enabled = True
            End If

            'message de status
            StatusBarLabel.Text = "sign-in info saved"
            StatusBarPanel.Visible = True

            StatusTimer.Enabled = True

            regKey.Close()

        End If

    End Sub

    Private Sub StatusTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusTimer.Tick

        'effacement des messages de status
        StatusBarPanel.Visible = False
        StatusBarLabel.Text = ""
        Me.Update()
        StatusTimer.Enabled = False

    End Sub

    Private Sub ButtonValidate_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonValidate.Click

        'message de status
        ButtonValidate.Enabled = False
        StatusBarLabel.Text = "authenticating..."
        StatusBarPanel.Visible = True
        Me.Update()

        Dim SecurityToken_TMP As String = ""
        SecurityToken_TMP = valrovikClass.Auth(TextboxUsername.Text.Trim.ToLower, TextBoxPassword.Text)

        'Test de retour
        If (SecurityToken_TMP.Trim.Length > 0) Then
            'message de status
            StatusBarLabel.Text = "login validated"
            StatusBarPanel.Visible = True
            Me.Update()
        Else
            'message de status
            StatusBarLabel.Text = "login incorrect"
            StatusBarPanel.Visible = True
            Me.Update()
        End If

        'Activation du timer d'effacement du status
        StatusTimer.Enabled = True
        ButtonValidate.Enabled = True
        Me.Update()

    End Sub

    Private Sub loginForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        'détection paysage ou portrait
        If System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width > 240 Then : mainForm.screenPortrait = False : Else : mainForm.screenPortrait = True : End If

    End Sub

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class optionsForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu = New System.Windows.Forms.MainMenu
        Me.mReturn = New System.Windows.Forms.MenuItem
        Me.mUpdate = New System.Windows.Forms.MenuItem
        Me.StatusBarPanel = New System.Windows.Forms.Panel
        Me.StatusBarLabel = New System.Windows.Forms.Label
        Me.StatusTimer = New System.Windows.Forms.Timer
        Me.mainPanel = New System.Windows.Forms.Panel
        Me.TabControlMain = New System.Windows.Forms.TabControl
        Me.TabPageTimeline = New System.Windows.Forms.TabPage
        Me.CheckBoxRefresh = New System.Windows.Forms.CheckBox
        Me.CheckBoxClean = New System.Windows.Forms.CheckBox
        Me.ComboBoxTimeline = New System.Windows.Forms.ComboBox
        Me.LabelTimeline = New System.Windows.Forms.Label
        Me.TabPageMisc = New System.Windows.Forms.TabPage
        Me.buttonCheckVersion = New System.Windows.Forms.Button
        Me.cboxCheckVersion = New System.Windows.Forms.CheckBox
        Me.LabelStart = New System.Windows.Forms.Label
        Me.LabelGlobal = New System.Windows.Forms.Label
        Me.CheckBoxTwitter = New System.Windows.Forms.CheckBox
        Me.TabPageLanguages = New System.Windows.Forms.TabPage
        Me.LabelLanguages = New System.Windows.Forms.Label
        Me.ButtonFind = New System.Windows.Forms.Button
        Me.ButtonInstall = New System.Windows.Forms.Button
        Me.StatusBarPanel.SuspendLayout()
        Me.mainPanel.SuspendLayout()
        Me.TabControlMain.SuspendLayout()
        Me.TabPageTimeline.SuspendLayout()
        Me.TabPageMisc.SuspendLayout()
        Me.TabPageLanguages.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu
        '
        Me.mainMenu.MenuItems.Add(Me.mReturn)
        Me.mainMenu.MenuItems.Add(Me.mUpdate)
        '
        'mReturn
        '
        Me.mReturn.Text = "Back"
        '
        'mUpdate
        '
        Me.mUpdate.Text = "Save"
        '
        'StatusBarPanel
        '
        Me.StatusBarPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusBarPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(33, Byte), Integer), CType(CType(33, Byte), Integer))
        Me.StatusBarPanel.Controls.Add(Me.StatusBarLabel)
        Me.StatusBarPanel.Location = New System.Drawing.Point(0, 246)
        Me.StatusBarPanel.Name = "StatusBarPanel"
        Me.StatusBarPanel.Size = New System.Drawing.Size(240, 22)
        Me.StatusBarPanel.Visible = False
        '
        'StatusBarLabel
        '
        Me.StatusBarLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusBarLabel.ForeColor = System.Drawing.Color.White
        Me.StatusBarLabel.Location = New System.Drawing.Point(0, 3)
        Me.StatusBarLabel.Name = "StatusBarLabel"
        Me.StatusBarLabel.Size = New System.Drawing.Size(240, 20)
        '
        'StatusTimer
        '
        Me.StatusTimer.Interval = 5000
        '
        'mainPanel
        '
        Me.mainPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mainPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.mainPanel.Controls.Add(Me.TabControlMain)
        Me.mainPanel.Location = New System.Drawing.Point(0, 0)
        Me.mainPanel.Name = "mainPanel"
        Me.mainPanel.Size = New System.Drawing.Size(240, 268)
        '
        'TabControlMain
        '
        Me.TabControlMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlMain.Controls.Add(Me.TabPageTimeline)
        Me.TabControlMain.Controls.Add(Me.TabPageMisc)
        Me.TabControlMain.Controls.Add(Me.TabPageLanguages)
        Me.TabControlMain.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControlMain.Location = New System.Drawing.Point(0, 0)
        Me.TabControlMain.Name = "TabControlMain"
        Me.TabControlMain.SelectedIndex = 0
        Me.TabControlMain.Size = New System.Drawing.Size(240, 268)
        Me.TabControlMain.TabIndex = 0
        '
        'TabPageTimeline
        '
        Me.TabPageTimeline.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.TabPageTimeline.Controls.Add(Me.CheckBoxRefresh)
        Me.TabPageTimeline.Controls.Add(Me.CheckBoxClean)
        Me.TabPageTimeline.Controls.Add(Me.ComboBoxTimeline)
        Me.TabPageTimeline.Controls.Add(Me.LabelTimeline)
        Me.TabPageTimeline.Location = New System.Drawing.Point(0, 0)
        Me.TabPageTimeline.Name = "TabPageTimeline"
        Me.TabPageTimeline.Size = New System.Drawing.Size(240, 245)
        Me.TabPageTimeline.Text = "Timeline"
        '
        'CheckBoxRefresh
        '
        Me.CheckBoxRefresh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxRefresh.ForeColor = System.Drawing.Color.White
        Me.CheckBoxRefresh.Location = New System.Drawing.Point(10, 102)
        Me.CheckBoxRefresh.Name = "CheckBoxRefresh"
        Me.CheckBoxRefresh.Size = New System.Drawing.Size(220, 20)
        Me.CheckBoxRefresh.TabIndex = 21
        Me.CheckBoxRefresh.Text = "auto refresh timeline"
        '
        'CheckBoxClean
        '
        Me.CheckBoxClean.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxClean.ForeColor = System.Drawing.Color.White
        Me.CheckBoxClean.Location = New System.Drawing.Point(10, 76)
        Me.CheckBoxClean.Name = "CheckBoxClean"
        Me.CheckBoxClean.Size = New System.Drawing.Size(220, 20)
        Me.CheckBoxClean.TabIndex = 20
        Me.CheckBoxClean.Text = "clear cache on refresh(es)"
        '
        'ComboBoxTimeline
        '
        Me.ComboBoxTimeline.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxTimeline.Items.Add("public")
        Me.ComboBoxTimeline.Items.Add("following")
        Me.ComboBoxTimeline.Items.Add("inbox")
        Me.ComboBoxTimeline.Items.Add("sent")
        Me.ComboBoxTimeline.Location = New System.Drawing.Point(8, 48)
        Me.ComboBoxTimeline.Name = "ComboBoxTimeline"
        Me.ComboBoxTimeline.Size = New System.Drawing.Size(224, 22)
        Me.ComboBoxTimeline.TabIndex = 9
        '
        'LabelTimeline
        '
        Me.LabelTimeline.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTimeline.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.LabelTimeline.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelTimeline.ForeColor = System.Drawing.Color.White
        Me.LabelTimeline.Location = New System.Drawing.Point(8, 23)
        Me.LabelTimeline.Name = "LabelTimeline"
        Me.LabelTimeline.Size = New System.Drawing.Size(224, 22)
        Me.LabelTimeline.Text = "Default (timeline)"
        '
        'TabPageMisc
        '
        Me.TabPageMisc.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.TabPageMisc.Controls.Add(Me.buttonCheckVersion)
        Me.TabPageMisc.Controls.Add(Me.cboxCheckVersion)
        Me.TabPageMisc.Controls.Add(Me.LabelStart)
        Me.TabPageMisc.Controls.Add(Me.LabelGlobal)
        Me.TabPageMisc.Controls.Add(Me.CheckBoxTwitter)
        Me.TabPageMisc.Location = New System.Drawing.Point(0, 0)
        Me.TabPageMisc.Name = "TabPageMisc"
        Me.TabPageMisc.Size = New System.Drawing.Size(232, 242)
        Me.TabPageMisc.Text = "Misc"
        '
        'buttonCheckVersion
        '
        Me.buttonCheckVersion.BackColor = System.Drawing.Color.Green
        Me.buttonCheckVersion.ForeColor = System.Drawing.Color.White
        Me.buttonCheckVersion.Location = New System.Drawing.Point(143, 93)
        Me.buttonCheckVersion.Name = "buttonCheckVersion"
        Me.buttonCheckVersion.Size = New System.Drawing.Size(89, 23)
        Me.buttonCheckVersion.TabIndex = 27
        Me.buttonCheckVersion.Text = "check now"
        '
        'cboxCheckVersion
        '
        Me.cboxCheckVersion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboxCheckVersion.ForeColor = System.Drawing.Color.White
        Me.cboxCheckVersion.Location = New System.Drawing.Point(9, 95)
        Me.cboxCheckVersion.Name = "cboxCheckVersion"
        Me.cboxCheckVersion.Size = New System.Drawing.Size(129, 19)
        Me.cboxCheckVersion.TabIndex = 26
        Me.cboxCheckVersion.Text = "check for updates"
        '
        'LabelStart
        '
        Me.LabelStart.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelStart.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.LabelStart.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelStart.ForeColor = System.Drawing.Color.White
        Me.LabelStart.Location = New System.Drawing.Point(8, 71)
        Me.LabelStart.Name = "LabelStart"
        Me.LabelStart.Size = New System.Drawing.Size(216, 21)
        Me.LabelStart.Text = "Start (options)"
        '
        'LabelGlobal
        '
        Me.LabelGlobal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelGlobal.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.LabelGlobal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelGlobal.ForeColor = System.Drawing.Color.White
        Me.LabelGlobal.Location = New System.Drawing.Point(8, 23)
        Me.LabelGlobal.Name = "LabelGlobal"
        Me.LabelGlobal.Size = New System.Drawing.Size(216, 22)
        Me.LabelGlobal.Text = "Global (options)"
        '
        'CheckBoxTwitter
        '
        Me.CheckBoxTwitter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxTwitter.Enabled = False
        Me.CheckBoxTwitter.ForeColor = System.Drawing.Color.White
        Me.CheckBoxTwitter.Location = New System.Drawing.Point(9, 48)
        Me.CheckBoxTwitter.Name = "CheckBoxTwitter"
        Me.CheckBoxTwitter.Size = New System.Drawing.Size(212, 20)
        Me.CheckBoxTwitter.TabIndex = 17
        Me.CheckBoxTwitter.Text = "always update twitter"
        '
        'TabPageLanguages
        '
        Me.TabPageLanguages.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.TabPageLanguages.Controls.Add(Me.ButtonInstall)
        Me.TabPageLanguages.Controls.Add(Me.ButtonFind)
        Me.TabPageLanguages.Controls.Add(Me.LabelLanguages)
        Me.TabPageLanguages.Location = New System.Drawing.Point(0, 0)
        Me.TabPageLanguages.Name = "TabPageLanguages"
        Me.TabPageLanguages.Size = New System.Drawing.Size(232, 242)
        Me.TabPageLanguages.Text = "Languages"
        '
        'LabelLanguages
        '
        Me.LabelLanguages.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLanguages.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.LabelLanguages.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelLanguages.ForeColor = System.Drawing.Color.White
        Me.LabelLanguages.Location = New System.Drawing.Point(8, 23)
        Me.LabelLanguages.Name = "LabelLanguages"
        Me.LabelLanguages.Size = New System.Drawing.Size(216, 22)
        Me.LabelLanguages.Text = "Languages"
        '
        'ButtonFind
        '
        Me.ButtonFind.BackColor = System.Drawing.Color.Black
        Me.ButtonFind.ForeColor = System.Drawing.Color.White
        Me.ButtonFind.Location = New System.Drawing.Point(9, 48)
        Me.ButtonFind.Name = "ButtonFind"
        Me.ButtonFind.Size = New System.Drawing.Size(89, 23)
        Me.ButtonFind.TabIndex = 28
        Me.ButtonFind.Text = "find"
        '
        'ButtonInstall
        '
        Me.ButtonInstall.BackColor = System.Drawing.Color.Green
        Me.ButtonInstall.ForeColor = System.Drawing.Color.White
        Me.ButtonInstall.Location = New System.Drawing.Point(143, 48)
        Me.ButtonInstall.Name = "ButtonInstall"
        Me.ButtonInstall.Size = New System.Drawing.Size(89, 23)
        Me.ButtonInstall.TabIndex = 29
        Me.ButtonInstall.Text = "install"
        '
        'optionsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.StatusBarPanel)
        Me.Controls.Add(Me.mainPanel)
        Me.ForeColor = System.Drawing.Color.White
        Me.Menu = Me.mainMenu
        Me.Name = "optionsForm"
        Me.Text = "options"
        Me.StatusBarPanel.ResumeLayout(False)
        Me.mainPanel.ResumeLayout(False)
        Me.TabControlMain.ResumeLayout(False)
        Me.TabPageTimeline.ResumeLayout(False)
        Me.TabPageMisc.ResumeLayout(False)
        Me.TabPageLanguages.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private mainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents mReturn As System.Windows.Forms.MenuItem
    Friend WithEvents mUpdate As System.Windows.Forms.MenuItem
    Friend WithEvents StatusBarPanel As System.Windows.Forms.Panel
    Friend WithEvents StatusBarLabel As System.Windows.Forms.Label
    Friend WithEvents StatusTimer As System.Windows.Forms.Timer
    Friend WithEvents mainPanel As System.Windows.Forms.Panel
    Friend WithEvents TabControlMain As System.Windows.Forms.TabControl
    Friend WithEvents TabPageTimeline As System.Windows.Forms.TabPage
    Friend WithEvents ComboBoxTimeline As System.Windows.Forms.ComboBox
    Friend WithEvents LabelTimeline As System.Windows.Forms.Label
    Friend WithEvents TabPageMisc As System.Windows.Forms.TabPage
    Friend WithEvents LabelGlobal As System.Windows.Forms.Label
    Friend WithEvents CheckBoxTwitter As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxRefresh As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxClean As System.Windows.Forms.CheckBox
    Friend WithEvents buttonCheckVersion As System.Windows.Forms.Button
    Friend WithEvents cboxCheckVersion As System.Windows.Forms.CheckBox
    Friend WithEvents LabelStart As System.Windows.Forms.Label
    Friend WithEvents TabPageLanguages As System.Windows.Forms.TabPage
    Friend WithEvents LabelLanguages As System.Windows.Forms.Label
    Friend WithEvents ButtonFind As System.Windows.Forms.Button
    Friend WithEvents ButtonInstall As System.Windows.Forms.Button
End Class

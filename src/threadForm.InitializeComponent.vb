Partial Public Class threadForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu = New System.Windows.Forms.MainMenu
        Me.mDashboard = New System.Windows.Forms.MenuItem
        Me.mRefresh = New System.Windows.Forms.MenuItem
        Me.mSeperator1 = New System.Windows.Forms.MenuItem
        Me.mPrevious = New System.Windows.Forms.MenuItem
        Me.mNext = New System.Windows.Forms.MenuItem
        Me.mSeperator2 = New System.Windows.Forms.MenuItem
        Me.mTLOptions = New System.Windows.Forms.MenuItem
        Me.mFilter = New System.Windows.Forms.MenuItem
        Me.mBookmark = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mReply = New System.Windows.Forms.MenuItem
        Me.mReturn = New System.Windows.Forms.MenuItem
        Me.StatusBarPanel = New System.Windows.Forms.Panel
        Me.StatusBarLabel = New System.Windows.Forms.Label
        Me.ButtonUpdate = New System.Windows.Forms.Button
        Me.StatusTimer = New System.Windows.Forms.Timer
        Me.FilterPanel = New System.Windows.Forms.Panel
        Me.ButtonFilterSet = New System.Windows.Forms.Button
        Me.TextboxFilter = New System.Windows.Forms.TextBox
        Me.PanelActions = New System.Windows.Forms.Panel
        Me.ButtonProfile = New System.Windows.Forms.Button
        Me.LabelLink = New System.Windows.Forms.Label
        Me.ButtonReply = New System.Windows.Forms.Button
        Me.ButtonPlay = New System.Windows.Forms.Button
        Me.ButtonClose = New System.Windows.Forms.Button
        Me.PanelBody = New System.Windows.Forms.Panel
        Me.PanelItem20 = New System.Windows.Forms.Panel
        Me.LabelDate20 = New System.Windows.Forms.Label
        Me.LabelUser20 = New System.Windows.Forms.Label
        Me.LabelLang20 = New System.Windows.Forms.Label
        Me.LabelItem20 = New System.Windows.Forms.Label
        Me.PanelBorder20 = New System.Windows.Forms.Panel
        Me.PictureBoxThumb20 = New System.Windows.Forms.PictureBox
        Me.PanelItem19 = New System.Windows.Forms.Panel
        Me.LabelDate19 = New System.Windows.Forms.Label
        Me.LabelUser19 = New System.Windows.Forms.Label
        Me.LabelLang19 = New System.Windows.Forms.Label
        Me.LabelItem19 = New System.Windows.Forms.Label
        Me.PanelBorder19 = New System.Windows.Forms.Panel
        Me.PictureBoxThumb19 = New System.Windows.Forms.PictureBox
        Me.PanelItem18 = New System.Windows.Forms.Panel
        Me.LabelDate18 = New System.Windows.Forms.Label
        Me.LabelUser18 = New System.Windows.Forms.Label
        Me.LabelLang18 = New System.Windows.Forms.Label
        Me.LabelItem18 = New System.Windows.Forms.Label
        Me.PanelBorder18 = New System.Windows.Forms.Panel
        Me.PictureBoxThumb18 = New System.Windows.Forms.PictureBox
        Me.PanelItem17 = New System.Windows.Forms.Panel
        Me.LabelDate17 = New System.Windows.Forms.Label
        Me.LabelUser17 = New System.Windows.Forms.Label
        Me.LabelLang17 = New System.Windows.Forms.Label
        Me.LabelItem17 = New System.Windows.Forms.Label
        Me.PanelBorder17 = New System.Windows.Forms.Panel
        Me.PictureBoxThumb17 = New System.Windows.Forms.PictureBox
        Me.PanelItem16 = New System.Windows.Forms.Panel
        Me.LabelDate16 = New System.Windows.Forms.Label
        Me.LabelUser16 = New System.Windows.Forms.Label
        Me.LabelLang16 = New System.Windows.Forms.Label
        Me.LabelItem16 = New System.Windows.Forms.Label
        Me.PanelBorder16 = New System.Windows.Forms.Panel
        Me.PictureBoxThumb16 = New System.Windows.Forms.PictureBox
        Me.PanelItem15 = New System.Windows.Forms.Panel
        Me.LabelDate15 = New System.Windows.Forms.Label
        Me.LabelUser15 = New System.Windows.Forms.Label
        Me.LabelLang15 = New System.Windows.Forms.Label
        Me.LabelItem15 = New System.Windows.Forms.Label
        Me.PanelBorder15 = New System.Windows.Forms.Panel
        Me.PictureBoxThumb15 = New System.Windows.Forms.PictureBox
        Me.PanelItem14 = New System.Windows.Forms.Panel
        Me.LabelDate14 = New System.Windows.Forms.Label
        Me.LabelUser14 = New System.Windows.Forms.Label
        Me.LabelLang14 = New System.Windows.Forms.Label
        Me.LabelItem14 = New System.Windows.Forms.Label
        Me.PanelBorder14 = New System.Windows.Forms.Panel
        Me.PictureBoxThumb14 = New System.Windows.Forms.PictureBox
        Me.PanelItem13 = New System.Windows.Forms.Panel
        Me.LabelDate13 = New System.Windows.Forms.Label
        Me.LabelUser13 = New System.Windows.Forms.Label
        Me.LabelLang13 = New System.Windows.Forms.Label
        Me.LabelItem13 = New System.Windows.Forms.Label
        Me.PanelBorder13 = New System.Windows.Forms.Panel
        Me.PictureBoxThumb13 = New System.Windows.Forms.PictureBox
        Me.PanelItem12 = New System.Windows.Forms.Panel
        Me.LabelDate12 = New System.Windows.Forms.Label
        Me.LabelUser12 = New System.Windows.Forms.Label
        Me.LabelLang12 = New System.Windows.Forms.Label
        Me.LabelItem12 = New System.Windows.Forms.Label
        Me.PanelBorder12 = New System.Windows.Forms.Panel
        Me.PictureBoxThumb12 = New System.Windows.Forms.PictureBox
        Me.PanelItem11 = New System.Windows.Forms.Panel
        Me.LabelDate11 = New System.Windows.Forms.Label
        Me.LabelUser11 = New System.Windows.Forms.Label
        Me.LabelLang11 = New System.Windows.Forms.Label
        Me.LabelItem11 = New System.Windows.Forms.Label
        Me.PanelBorder11 = New System.Windows.Forms.Panel
        Me.PictureBoxThumb11 = New System.Windows.Forms.PictureBox
        Me.PanelItem10 = New System.Windows.Forms.Panel
        Me.LabelDate10 = New System.Windows.Forms.Label
        Me.LabelUser10 = New System.Windows.Forms.Label
        Me.LabelLang10 = New System.Windows.Forms.Label
        Me.LabelItem10 = New System.Windows.Forms.Label
        Me.PanelBorder10 = New System.Windows.Forms.Panel
        Me.PictureBoxThumb10 = New System.Windows.Forms.PictureBox
        Me.PanelItem09 = New System.Windows.Forms.Panel
        Me.LabelDate09 = New System.Windows.Forms.Label
        Me.LabelUser09 = New System.Windows.Forms.Label
        Me.LabelLang09 = New System.Windows.Forms.Label
        Me.LabelItem09 = New System.Windows.Forms.Label
        Me.PanelBorder09 = New System.Windows.Forms.Panel
        Me.PictureBoxThumb09 = New System.Windows.Forms.PictureBox
        Me.PanelItem08 = New System.Windows.Forms.Panel
        Me.LabelDate08 = New System.Windows.Forms.Label
        Me.LabelUser08 = New System.Windows.Forms.Label
        Me.LabelLang08 = New System.Windows.Forms.Label
        Me.LabelItem08 = New System.Windows.Forms.Label
        Me.PanelBorder08 = New System.Windows.Forms.Panel
        Me.PictureBoxThumb08 = New System.Windows.Forms.PictureBox
        Me.PanelItem07 = New System.Windows.Forms.Panel
        Me.LabelDate07 = New System.Windows.Forms.Label
        Me.LabelUser07 = New System.Windows.Forms.Label
        Me.LabelLang07 = New System.Windows.Forms.Label
        Me.LabelItem07 = New System.Windows.Forms.Label
        Me.PanelBorder07 = New System.Windows.Forms.Panel
        Me.PictureBoxThumb07 = New System.Windows.Forms.PictureBox
        Me.PanelItem06 = New System.Windows.Forms.Panel
        Me.LabelDate06 = New System.Windows.Forms.Label
        Me.LabelUser06 = New System.Windows.Forms.Label
        Me.LabelLang06 = New System.Windows.Forms.Label
        Me.LabelItem06 = New System.Windows.Forms.Label
        Me.PanelBorder06 = New System.Windows.Forms.Panel
        Me.PictureBoxThumb06 = New System.Windows.Forms.PictureBox
        Me.PanelItem05 = New System.Windows.Forms.Panel
        Me.LabelDate05 = New System.Windows.Forms.Label
        Me.LabelUser05 = New System.Windows.Forms.Label
        Me.LabelLang05 = New System.Windows.Forms.Label
        Me.LabelItem05 = New System.Windows.Forms.Label
        Me.PanelBorder05 = New System.Windows.Forms.Panel
        Me.PictureBoxThumb05 = New System.Windows.Forms.PictureBox
        Me.PanelItem04 = New System.Windows.Forms.Panel
        Me.LabelDate04 = New System.Windows.Forms.Label
        Me.LabelUser04 = New System.Windows.Forms.Label
        Me.LabelLang04 = New System.Windows.Forms.Label
        Me.LabelItem04 = New System.Windows.Forms.Label
        Me.PanelBorder04 = New System.Windows.Forms.Panel
        Me.PictureBoxThumb04 = New System.Windows.Forms.PictureBox
        Me.PanelItem03 = New System.Windows.Forms.Panel
        Me.LabelDate03 = New System.Windows.Forms.Label
        Me.LabelUser03 = New System.Windows.Forms.Label
        Me.LabelLang03 = New System.Windows.Forms.Label
        Me.LabelItem03 = New System.Windows.Forms.Label
        Me.PanelBorder03 = New System.Windows.Forms.Panel
        Me.PictureBoxThumb03 = New System.Windows.Forms.PictureBox
        Me.PanelItem02 = New System.Windows.Forms.Panel
        Me.LabelDate02 = New System.Windows.Forms.Label
        Me.LabelUser02 = New System.Windows.Forms.Label
        Me.LabelLang02 = New System.Windows.Forms.Label
        Me.LabelItem02 = New System.Windows.Forms.Label
        Me.PanelBorder02 = New System.Windows.Forms.Panel
        Me.PictureBoxThumb02 = New System.Windows.Forms.PictureBox
        Me.PanelItem01 = New System.Windows.Forms.Panel
        Me.LabelDate01 = New System.Windows.Forms.Label
        Me.LabelUser01 = New System.Windows.Forms.Label
        Me.LabelLang01 = New System.Windows.Forms.Label
        Me.LabelItem01 = New System.Windows.Forms.Label
        Me.PanelBorder01 = New System.Windows.Forms.Panel
        Me.PictureBoxThumb01 = New System.Windows.Forms.PictureBox
        Me.ButtonDownload = New System.Windows.Forms.Button
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.StatusBarPanel.SuspendLayout()
        Me.FilterPanel.SuspendLayout()
        Me.PanelActions.SuspendLayout()
        Me.PanelBody.SuspendLayout()
        Me.PanelItem20.SuspendLayout()
        Me.PanelBorder20.SuspendLayout()
        Me.PanelItem19.SuspendLayout()
        Me.PanelBorder19.SuspendLayout()
        Me.PanelItem18.SuspendLayout()
        Me.PanelBorder18.SuspendLayout()
        Me.PanelItem17.SuspendLayout()
        Me.PanelBorder17.SuspendLayout()
        Me.PanelItem16.SuspendLayout()
        Me.PanelBorder16.SuspendLayout()
        Me.PanelItem15.SuspendLayout()
        Me.PanelBorder15.SuspendLayout()
        Me.PanelItem14.SuspendLayout()
        Me.PanelBorder14.SuspendLayout()
        Me.PanelItem13.SuspendLayout()
        Me.PanelBorder13.SuspendLayout()
        Me.PanelItem12.SuspendLayout()
        Me.PanelBorder12.SuspendLayout()
        Me.PanelItem11.SuspendLayout()
        Me.PanelBorder11.SuspendLayout()
        Me.PanelItem10.SuspendLayout()
        Me.PanelBorder10.SuspendLayout()
        Me.PanelItem09.SuspendLayout()
        Me.PanelBorder09.SuspendLayout()
        Me.PanelItem08.SuspendLayout()
        Me.PanelBorder08.SuspendLayout()
        Me.PanelItem07.SuspendLayout()
        Me.PanelBorder07.SuspendLayout()
        Me.PanelItem06.SuspendLayout()
        Me.PanelBorder06.SuspendLayout()
        Me.PanelItem05.SuspendLayout()
        Me.PanelBorder05.SuspendLayout()
        Me.PanelItem04.SuspendLayout()
        Me.PanelBorder04.SuspendLayout()
        Me.PanelItem03.SuspendLayout()
        Me.PanelBorder03.SuspendLayout()
        Me.PanelItem02.SuspendLayout()
        Me.PanelBorder02.SuspendLayout()
        Me.PanelItem01.SuspendLayout()
        Me.PanelBorder01.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.mainMenu.MenuItems.Add(Me.mDashboard)
        Me.mainMenu.MenuItems.Add(Me.mReturn)
        '
        'mDashboard
        '
        Me.mDashboard.MenuItems.Add(Me.mRefresh)
        Me.mDashboard.MenuItems.Add(Me.mSeperator1)
        Me.mDashboard.MenuItems.Add(Me.mPrevious)
        Me.mDashboard.MenuItems.Add(Me.mNext)
        Me.mDashboard.MenuItems.Add(Me.mSeperator2)
        Me.mDashboard.MenuItems.Add(Me.mTLOptions)
        Me.mDashboard.MenuItems.Add(Me.MenuItem2)
        Me.mDashboard.MenuItems.Add(Me.mReply)
        Me.mDashboard.Text = "Thread"
        '
        'mRefresh
        '
        Me.mRefresh.Text = "Refresh"
        '
        'mSeperator1
        '
        Me.mSeperator1.Text = "-"
        '
        'mPrevious
        '
        Me.mPrevious.Enabled = False
        Me.mPrevious.Text = "< Previous"
        '
        'mNext
        '
        Me.mNext.Enabled = False
        Me.mNext.Text = "Next >"
        '
        'mSeperator2
        '
        Me.mSeperator2.Text = "-"
        '
        'mTLOptions
        '
        Me.mTLOptions.MenuItems.Add(Me.mFilter)
        Me.mTLOptions.MenuItems.Add(Me.mBookmark)
        Me.mTLOptions.Text = "Options"
        '
        'mFilter
        '
        Me.mFilter.Text = "Apply Filter"
        '
        'mBookmark
        '
        Me.mBookmark.Text = "Bookmark Thread"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "-"
        '
        'mReply
        '
        Me.mReply.Text = "Reply"
        '
        'mReturn
        '
        Me.mReturn.Text = "Back"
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
        'ButtonUpdate
        '
        Me.ButtonUpdate.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonUpdate.BackColor = System.Drawing.Color.OrangeRed
        Me.ButtonUpdate.ForeColor = System.Drawing.Color.White
        Me.ButtonUpdate.Location = New System.Drawing.Point(64, 114)
        Me.ButtonUpdate.Name = "ButtonUpdate"
        Me.ButtonUpdate.Size = New System.Drawing.Size(112, 40)
        Me.ButtonUpdate.TabIndex = 0
        Me.ButtonUpdate.Text = "open thread"
        Me.ButtonUpdate.Visible = False
        '
        'StatusTimer
        '
        Me.StatusTimer.Interval = 5000
        '
        'FilterPanel
        '
        Me.FilterPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FilterPanel.BackColor = System.Drawing.Color.Black
        Me.FilterPanel.Controls.Add(Me.ButtonFilterSet)
        Me.FilterPanel.Controls.Add(Me.TextboxFilter)
        Me.FilterPanel.Location = New System.Drawing.Point(0, 47)
        Me.FilterPanel.Name = "FilterPanel"
        Me.FilterPanel.Size = New System.Drawing.Size(240, 27)
        Me.FilterPanel.Visible = False
        '
        'ButtonFilterSet
        '
        Me.ButtonFilterSet.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ButtonFilterSet.BackColor = System.Drawing.Color.OrangeRed
        Me.ButtonFilterSet.ForeColor = System.Drawing.Color.White
        Me.ButtonFilterSet.Location = New System.Drawing.Point(199, 3)
        Me.ButtonFilterSet.Name = "ButtonFilterSet"
        Me.ButtonFilterSet.Size = New System.Drawing.Size(36, 21)
        Me.ButtonFilterSet.TabIndex = 2
        Me.ButtonFilterSet.Text = "set"
        '
        'TextboxFilter
        '
        Me.TextboxFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextboxFilter.Location = New System.Drawing.Point(7, 3)
        Me.TextboxFilter.Name = "TextboxFilter"
        Me.TextboxFilter.Size = New System.Drawing.Size(187, 21)
        Me.TextboxFilter.TabIndex = 1
        '
        'PanelActions
        '
        Me.PanelActions.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelActions.BackColor = System.Drawing.Color.Black
        Me.PanelActions.Controls.Add(Me.ButtonProfile)
        Me.PanelActions.Controls.Add(Me.ButtonReply)
        Me.PanelActions.Controls.Add(Me.ButtonPlay)
        Me.PanelActions.Controls.Add(Me.ButtonClose)
        Me.PanelActions.Controls.Add(Me.ButtonDownload)
        Me.PanelActions.Controls.Add(Me.LabelLink)
        Me.PanelActions.Location = New System.Drawing.Point(0, 47)
        Me.PanelActions.Name = "PanelActions"
        Me.PanelActions.Size = New System.Drawing.Size(240, 175)
        Me.PanelActions.Visible = False
        '
        'ButtonProfile
        '
        Me.ButtonProfile.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ButtonProfile.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonProfile.ForeColor = System.Drawing.Color.White
        Me.ButtonProfile.Location = New System.Drawing.Point(66, 113)
        Me.ButtonProfile.Name = "ButtonProfile"
        Me.ButtonProfile.Size = New System.Drawing.Size(108, 40)
        Me.ButtonProfile.TabIndex = 5
        Me.ButtonProfile.Text = "user profile"
        '
        'LabelLink
        '
        Me.LabelLink.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelLink.ForeColor = System.Drawing.Color.White
        Me.LabelLink.Location = New System.Drawing.Point(7, 156)
        Me.LabelLink.Name = "LabelLink"
        Me.LabelLink.Size = New System.Drawing.Size(226, 17)
        Me.LabelLink.Visible = False
        '
        'ButtonReply
        '
        Me.ButtonReply.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ButtonReply.BackColor = System.Drawing.Color.Red
        Me.ButtonReply.ForeColor = System.Drawing.Color.White
        Me.ButtonReply.Location = New System.Drawing.Point(66, 67)
        Me.ButtonReply.Name = "ButtonReply"
        Me.ButtonReply.Size = New System.Drawing.Size(108, 40)
        Me.ButtonReply.TabIndex = 1
        Me.ButtonReply.Text = "post reply"
        '
        'ButtonPlay
        '
        Me.ButtonPlay.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ButtonPlay.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonPlay.ForeColor = System.Drawing.Color.White
        Me.ButtonPlay.Location = New System.Drawing.Point(66, 21)
        Me.ButtonPlay.Name = "ButtonPlay"
        Me.ButtonPlay.Size = New System.Drawing.Size(108, 40)
        Me.ButtonPlay.TabIndex = 0
        Me.ButtonPlay.Text = "play video"
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.BackColor = System.Drawing.Color.Black
        Me.ButtonClose.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.ButtonClose.ForeColor = System.Drawing.Color.White
        Me.ButtonClose.Location = New System.Drawing.Point(194, 4)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(41, 20)
        Me.ButtonClose.TabIndex = 2
        Me.ButtonClose.Text = "close"
        '
        'PanelBody
        '
        Me.PanelBody.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelBody.AutoScroll = True
        Me.PanelBody.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.PanelBody.Controls.Add(Me.PanelItem20)
        Me.PanelBody.Controls.Add(Me.PanelItem19)
        Me.PanelBody.Controls.Add(Me.PanelItem18)
        Me.PanelBody.Controls.Add(Me.PanelItem17)
        Me.PanelBody.Controls.Add(Me.PanelItem16)
        Me.PanelBody.Controls.Add(Me.PanelItem15)
        Me.PanelBody.Controls.Add(Me.PanelItem14)
        Me.PanelBody.Controls.Add(Me.PanelItem13)
        Me.PanelBody.Controls.Add(Me.PanelItem12)
        Me.PanelBody.Controls.Add(Me.PanelItem11)
        Me.PanelBody.Controls.Add(Me.PanelItem10)
        Me.PanelBody.Controls.Add(Me.PanelItem09)
        Me.PanelBody.Controls.Add(Me.PanelItem08)
        Me.PanelBody.Controls.Add(Me.PanelItem07)
        Me.PanelBody.Controls.Add(Me.PanelItem06)
        Me.PanelBody.Controls.Add(Me.PanelItem05)
        Me.PanelBody.Controls.Add(Me.PanelItem04)
        Me.PanelBody.Controls.Add(Me.PanelItem03)
        Me.PanelBody.Controls.Add(Me.PanelItem02)
        Me.PanelBody.Controls.Add(Me.PanelItem01)
        Me.PanelBody.Location = New System.Drawing.Point(0, 0)
        Me.PanelBody.Name = "PanelBody"
        Me.PanelBody.Size = New System.Drawing.Size(240, 1300)
        '
        'PanelItem20
        '
        Me.PanelItem20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelItem20.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.PanelItem20.Controls.Add(Me.LabelDate20)
        Me.PanelItem20.Controls.Add(Me.LabelUser20)
        Me.PanelItem20.Controls.Add(Me.LabelLang20)
        Me.PanelItem20.Controls.Add(Me.LabelItem20)
        Me.PanelItem20.Controls.Add(Me.PanelBorder20)
        Me.PanelItem20.Location = New System.Drawing.Point(3, 1194)
        Me.PanelItem20.Name = "PanelItem20"
        Me.PanelItem20.Size = New System.Drawing.Size(233, 58)
        '
        'LabelDate20
        '
        Me.LabelDate20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDate20.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.LabelDate20.ForeColor = System.Drawing.Color.White
        Me.LabelDate20.Location = New System.Drawing.Point(190, 39)
        Me.LabelDate20.Name = "LabelDate20"
        Me.LabelDate20.Size = New System.Drawing.Size(40, 15)
        Me.LabelDate20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelUser20
        '
        Me.LabelUser20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelUser20.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelUser20.ForeColor = System.Drawing.Color.White
        Me.LabelUser20.Location = New System.Drawing.Point(107, 39)
        Me.LabelUser20.Name = "LabelUser20"
        Me.LabelUser20.Size = New System.Drawing.Size(77, 15)
        '
        'LabelLang20
        '
        Me.LabelLang20.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelLang20.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelLang20.ForeColor = System.Drawing.Color.Yellow
        Me.LabelLang20.Location = New System.Drawing.Point(76, 39)
        Me.LabelLang20.Name = "LabelLang20"
        Me.LabelLang20.Size = New System.Drawing.Size(25, 15)
        Me.LabelLang20.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelItem20
        '
        Me.LabelItem20.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelItem20.ForeColor = System.Drawing.Color.White
        Me.LabelItem20.Location = New System.Drawing.Point(77, 5)
        Me.LabelItem20.Name = "LabelItem20"
        Me.LabelItem20.Size = New System.Drawing.Size(153, 32)
        '
        'PanelBorder20
        '
        Me.PanelBorder20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelBorder20.BackColor = System.Drawing.Color.White
        Me.PanelBorder20.Controls.Add(Me.PictureBoxThumb20)
        Me.PanelBorder20.Location = New System.Drawing.Point(4, 4)
        Me.PanelBorder20.Name = "PanelBorder20"
        Me.PanelBorder20.Size = New System.Drawing.Size(68, 52)
        '
        'PictureBoxThumb20
        '
        Me.PictureBoxThumb20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxThumb20.BackColor = System.Drawing.Color.White
        Me.PictureBoxThumb20.Location = New System.Drawing.Point(2, 2)
        Me.PictureBoxThumb20.Name = "PictureBoxThumb20"
        Me.PictureBoxThumb20.Size = New System.Drawing.Size(64, 48)
        Me.PictureBoxThumb20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PanelItem19
        '
        Me.PanelItem19.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelItem19.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.PanelItem19.Controls.Add(Me.LabelDate19)
        Me.PanelItem19.Controls.Add(Me.LabelUser19)
        Me.PanelItem19.Controls.Add(Me.LabelLang19)
        Me.PanelItem19.Controls.Add(Me.LabelItem19)
        Me.PanelItem19.Controls.Add(Me.PanelBorder19)
        Me.PanelItem19.Location = New System.Drawing.Point(3, 1132)
        Me.PanelItem19.Name = "PanelItem19"
        Me.PanelItem19.Size = New System.Drawing.Size(233, 58)
        '
        'LabelDate19
        '
        Me.LabelDate19.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDate19.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.LabelDate19.ForeColor = System.Drawing.Color.White
        Me.LabelDate19.Location = New System.Drawing.Point(190, 39)
        Me.LabelDate19.Name = "LabelDate19"
        Me.LabelDate19.Size = New System.Drawing.Size(40, 15)
        Me.LabelDate19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelUser19
        '
        Me.LabelUser19.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelUser19.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelUser19.ForeColor = System.Drawing.Color.White
        Me.LabelUser19.Location = New System.Drawing.Point(107, 39)
        Me.LabelUser19.Name = "LabelUser19"
        Me.LabelUser19.Size = New System.Drawing.Size(77, 15)
        '
        'LabelLang19
        '
        Me.LabelLang19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelLang19.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelLang19.ForeColor = System.Drawing.Color.Yellow
        Me.LabelLang19.Location = New System.Drawing.Point(76, 39)
        Me.LabelLang19.Name = "LabelLang19"
        Me.LabelLang19.Size = New System.Drawing.Size(25, 15)
        Me.LabelLang19.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelItem19
        '
        Me.LabelItem19.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelItem19.ForeColor = System.Drawing.Color.White
        Me.LabelItem19.Location = New System.Drawing.Point(77, 5)
        Me.LabelItem19.Name = "LabelItem19"
        Me.LabelItem19.Size = New System.Drawing.Size(153, 32)
        '
        'PanelBorder19
        '
        Me.PanelBorder19.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelBorder19.BackColor = System.Drawing.Color.White
        Me.PanelBorder19.Controls.Add(Me.PictureBoxThumb19)
        Me.PanelBorder19.Location = New System.Drawing.Point(4, 4)
        Me.PanelBorder19.Name = "PanelBorder19"
        Me.PanelBorder19.Size = New System.Drawing.Size(68, 52)
        '
        'PictureBoxThumb19
        '
        Me.PictureBoxThumb19.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxThumb19.BackColor = System.Drawing.Color.White
        Me.PictureBoxThumb19.Location = New System.Drawing.Point(2, 2)
        Me.PictureBoxThumb19.Name = "PictureBoxThumb19"
        Me.PictureBoxThumb19.Size = New System.Drawing.Size(64, 48)
        Me.PictureBoxThumb19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PanelItem18
        '
        Me.PanelItem18.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelItem18.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.PanelItem18.Controls.Add(Me.LabelDate18)
        Me.PanelItem18.Controls.Add(Me.LabelUser18)
        Me.PanelItem18.Controls.Add(Me.LabelLang18)
        Me.PanelItem18.Controls.Add(Me.LabelItem18)
        Me.PanelItem18.Controls.Add(Me.PanelBorder18)
        Me.PanelItem18.Location = New System.Drawing.Point(3, 1070)
        Me.PanelItem18.Name = "PanelItem18"
        Me.PanelItem18.Size = New System.Drawing.Size(233, 58)
        '
        'LabelDate18
        '
        Me.LabelDate18.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDate18.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.LabelDate18.ForeColor = System.Drawing.Color.White
        Me.LabelDate18.Location = New System.Drawing.Point(190, 39)
        Me.LabelDate18.Name = "LabelDate18"
        Me.LabelDate18.Size = New System.Drawing.Size(40, 15)
        Me.LabelDate18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelUser18
        '
        Me.LabelUser18.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelUser18.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelUser18.ForeColor = System.Drawing.Color.White
        Me.LabelUser18.Location = New System.Drawing.Point(107, 39)
        Me.LabelUser18.Name = "LabelUser18"
        Me.LabelUser18.Size = New System.Drawing.Size(77, 15)
        '
        'LabelLang18
        '
        Me.LabelLang18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelLang18.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelLang18.ForeColor = System.Drawing.Color.Yellow
        Me.LabelLang18.Location = New System.Drawing.Point(76, 39)
        Me.LabelLang18.Name = "LabelLang18"
        Me.LabelLang18.Size = New System.Drawing.Size(25, 15)
        Me.LabelLang18.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelItem18
        '
        Me.LabelItem18.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelItem18.ForeColor = System.Drawing.Color.White
        Me.LabelItem18.Location = New System.Drawing.Point(77, 5)
        Me.LabelItem18.Name = "LabelItem18"
        Me.LabelItem18.Size = New System.Drawing.Size(153, 32)
        '
        'PanelBorder18
        '
        Me.PanelBorder18.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelBorder18.BackColor = System.Drawing.Color.White
        Me.PanelBorder18.Controls.Add(Me.PictureBoxThumb18)
        Me.PanelBorder18.Location = New System.Drawing.Point(4, 4)
        Me.PanelBorder18.Name = "PanelBorder18"
        Me.PanelBorder18.Size = New System.Drawing.Size(68, 52)
        '
        'PictureBoxThumb18
        '
        Me.PictureBoxThumb18.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxThumb18.BackColor = System.Drawing.Color.White
        Me.PictureBoxThumb18.Location = New System.Drawing.Point(2, 2)
        Me.PictureBoxThumb18.Name = "PictureBoxThumb18"
        Me.PictureBoxThumb18.Size = New System.Drawing.Size(64, 48)
        Me.PictureBoxThumb18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PanelItem17
        '
        Me.PanelItem17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelItem17.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.PanelItem17.Controls.Add(Me.LabelDate17)
        Me.PanelItem17.Controls.Add(Me.LabelUser17)
        Me.PanelItem17.Controls.Add(Me.LabelLang17)
        Me.PanelItem17.Controls.Add(Me.LabelItem17)
        Me.PanelItem17.Controls.Add(Me.PanelBorder17)
        Me.PanelItem17.Location = New System.Drawing.Point(3, 1008)
        Me.PanelItem17.Name = "PanelItem17"
        Me.PanelItem17.Size = New System.Drawing.Size(233, 58)
        '
        'LabelDate17
        '
        Me.LabelDate17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDate17.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.LabelDate17.ForeColor = System.Drawing.Color.White
        Me.LabelDate17.Location = New System.Drawing.Point(190, 39)
        Me.LabelDate17.Name = "LabelDate17"
        Me.LabelDate17.Size = New System.Drawing.Size(40, 15)
        Me.LabelDate17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelUser17
        '
        Me.LabelUser17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelUser17.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelUser17.ForeColor = System.Drawing.Color.White
        Me.LabelUser17.Location = New System.Drawing.Point(107, 39)
        Me.LabelUser17.Name = "LabelUser17"
        Me.LabelUser17.Size = New System.Drawing.Size(77, 15)
        '
        'LabelLang17
        '
        Me.LabelLang17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelLang17.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelLang17.ForeColor = System.Drawing.Color.Yellow
        Me.LabelLang17.Location = New System.Drawing.Point(76, 39)
        Me.LabelLang17.Name = "LabelLang17"
        Me.LabelLang17.Size = New System.Drawing.Size(25, 15)
        Me.LabelLang17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelItem17
        '
        Me.LabelItem17.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelItem17.ForeColor = System.Drawing.Color.White
        Me.LabelItem17.Location = New System.Drawing.Point(77, 5)
        Me.LabelItem17.Name = "LabelItem17"
        Me.LabelItem17.Size = New System.Drawing.Size(153, 32)
        '
        'PanelBorder17
        '
        Me.PanelBorder17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelBorder17.BackColor = System.Drawing.Color.White
        Me.PanelBorder17.Controls.Add(Me.PictureBoxThumb17)
        Me.PanelBorder17.Location = New System.Drawing.Point(4, 4)
        Me.PanelBorder17.Name = "PanelBorder17"
        Me.PanelBorder17.Size = New System.Drawing.Size(68, 52)
        '
        'PictureBoxThumb17
        '
        Me.PictureBoxThumb17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxThumb17.BackColor = System.Drawing.Color.White
        Me.PictureBoxThumb17.Location = New System.Drawing.Point(2, 2)
        Me.PictureBoxThumb17.Name = "PictureBoxThumb17"
        Me.PictureBoxThumb17.Size = New System.Drawing.Size(64, 48)
        Me.PictureBoxThumb17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PanelItem16
        '
        Me.PanelItem16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelItem16.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.PanelItem16.Controls.Add(Me.LabelDate16)
        Me.PanelItem16.Controls.Add(Me.LabelUser16)
        Me.PanelItem16.Controls.Add(Me.LabelLang16)
        Me.PanelItem16.Controls.Add(Me.LabelItem16)
        Me.PanelItem16.Controls.Add(Me.PanelBorder16)
        Me.PanelItem16.Location = New System.Drawing.Point(3, 946)
        Me.PanelItem16.Name = "PanelItem16"
        Me.PanelItem16.Size = New System.Drawing.Size(233, 58)
        '
        'LabelDate16
        '
        Me.LabelDate16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDate16.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.LabelDate16.ForeColor = System.Drawing.Color.White
        Me.LabelDate16.Location = New System.Drawing.Point(190, 39)
        Me.LabelDate16.Name = "LabelDate16"
        Me.LabelDate16.Size = New System.Drawing.Size(40, 15)
        Me.LabelDate16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelUser16
        '
        Me.LabelUser16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelUser16.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelUser16.ForeColor = System.Drawing.Color.White
        Me.LabelUser16.Location = New System.Drawing.Point(107, 39)
        Me.LabelUser16.Name = "LabelUser16"
        Me.LabelUser16.Size = New System.Drawing.Size(77, 15)
        '
        'LabelLang16
        '
        Me.LabelLang16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelLang16.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelLang16.ForeColor = System.Drawing.Color.Yellow
        Me.LabelLang16.Location = New System.Drawing.Point(76, 39)
        Me.LabelLang16.Name = "LabelLang16"
        Me.LabelLang16.Size = New System.Drawing.Size(25, 15)
        Me.LabelLang16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelItem16
        '
        Me.LabelItem16.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelItem16.ForeColor = System.Drawing.Color.White
        Me.LabelItem16.Location = New System.Drawing.Point(77, 5)
        Me.LabelItem16.Name = "LabelItem16"
        Me.LabelItem16.Size = New System.Drawing.Size(153, 32)
        '
        'PanelBorder16
        '
        Me.PanelBorder16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelBorder16.BackColor = System.Drawing.Color.White
        Me.PanelBorder16.Controls.Add(Me.PictureBoxThumb16)
        Me.PanelBorder16.Location = New System.Drawing.Point(4, 4)
        Me.PanelBorder16.Name = "PanelBorder16"
        Me.PanelBorder16.Size = New System.Drawing.Size(68, 52)
        '
        'PictureBoxThumb16
        '
        Me.PictureBoxThumb16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxThumb16.BackColor = System.Drawing.Color.White
        Me.PictureBoxThumb16.Location = New System.Drawing.Point(2, 2)
        Me.PictureBoxThumb16.Name = "PictureBoxThumb16"
        Me.PictureBoxThumb16.Size = New System.Drawing.Size(64, 48)
        Me.PictureBoxThumb16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PanelItem15
        '
        Me.PanelItem15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelItem15.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.PanelItem15.Controls.Add(Me.LabelDate15)
        Me.PanelItem15.Controls.Add(Me.LabelUser15)
        Me.PanelItem15.Controls.Add(Me.LabelLang15)
        Me.PanelItem15.Controls.Add(Me.LabelItem15)
        Me.PanelItem15.Controls.Add(Me.PanelBorder15)
        Me.PanelItem15.Location = New System.Drawing.Point(3, 884)
        Me.PanelItem15.Name = "PanelItem15"
        Me.PanelItem15.Size = New System.Drawing.Size(233, 58)
        '
        'LabelDate15
        '
        Me.LabelDate15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDate15.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.LabelDate15.ForeColor = System.Drawing.Color.White
        Me.LabelDate15.Location = New System.Drawing.Point(190, 39)
        Me.LabelDate15.Name = "LabelDate15"
        Me.LabelDate15.Size = New System.Drawing.Size(40, 15)
        Me.LabelDate15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelUser15
        '
        Me.LabelUser15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelUser15.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelUser15.ForeColor = System.Drawing.Color.White
        Me.LabelUser15.Location = New System.Drawing.Point(107, 39)
        Me.LabelUser15.Name = "LabelUser15"
        Me.LabelUser15.Size = New System.Drawing.Size(77, 15)
        '
        'LabelLang15
        '
        Me.LabelLang15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelLang15.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelLang15.ForeColor = System.Drawing.Color.Yellow
        Me.LabelLang15.Location = New System.Drawing.Point(76, 39)
        Me.LabelLang15.Name = "LabelLang15"
        Me.LabelLang15.Size = New System.Drawing.Size(25, 15)
        Me.LabelLang15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelItem15
        '
        Me.LabelItem15.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelItem15.ForeColor = System.Drawing.Color.White
        Me.LabelItem15.Location = New System.Drawing.Point(77, 5)
        Me.LabelItem15.Name = "LabelItem15"
        Me.LabelItem15.Size = New System.Drawing.Size(153, 32)
        '
        'PanelBorder15
        '
        Me.PanelBorder15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelBorder15.BackColor = System.Drawing.Color.White
        Me.PanelBorder15.Controls.Add(Me.PictureBoxThumb15)
        Me.PanelBorder15.Location = New System.Drawing.Point(4, 4)
        Me.PanelBorder15.Name = "PanelBorder15"
        Me.PanelBorder15.Size = New System.Drawing.Size(68, 52)
        '
        'PictureBoxThumb15
        '
        Me.PictureBoxThumb15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxThumb15.BackColor = System.Drawing.Color.White
        Me.PictureBoxThumb15.Location = New System.Drawing.Point(2, 2)
        Me.PictureBoxThumb15.Name = "PictureBoxThumb15"
        Me.PictureBoxThumb15.Size = New System.Drawing.Size(64, 48)
        Me.PictureBoxThumb15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PanelItem14
        '
        Me.PanelItem14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelItem14.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.PanelItem14.Controls.Add(Me.LabelDate14)
        Me.PanelItem14.Controls.Add(Me.LabelUser14)
        Me.PanelItem14.Controls.Add(Me.LabelLang14)
        Me.PanelItem14.Controls.Add(Me.LabelItem14)
        Me.PanelItem14.Controls.Add(Me.PanelBorder14)
        Me.PanelItem14.Location = New System.Drawing.Point(3, 822)
        Me.PanelItem14.Name = "PanelItem14"
        Me.PanelItem14.Size = New System.Drawing.Size(233, 58)
        '
        'LabelDate14
        '
        Me.LabelDate14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDate14.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.LabelDate14.ForeColor = System.Drawing.Color.White
        Me.LabelDate14.Location = New System.Drawing.Point(190, 39)
        Me.LabelDate14.Name = "LabelDate14"
        Me.LabelDate14.Size = New System.Drawing.Size(40, 15)
        Me.LabelDate14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelUser14
        '
        Me.LabelUser14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelUser14.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelUser14.ForeColor = System.Drawing.Color.White
        Me.LabelUser14.Location = New System.Drawing.Point(107, 39)
        Me.LabelUser14.Name = "LabelUser14"
        Me.LabelUser14.Size = New System.Drawing.Size(77, 15)
        '
        'LabelLang14
        '
        Me.LabelLang14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelLang14.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelLang14.ForeColor = System.Drawing.Color.Yellow
        Me.LabelLang14.Location = New System.Drawing.Point(76, 39)
        Me.LabelLang14.Name = "LabelLang14"
        Me.LabelLang14.Size = New System.Drawing.Size(25, 15)
        Me.LabelLang14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelItem14
        '
        Me.LabelItem14.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelItem14.ForeColor = System.Drawing.Color.White
        Me.LabelItem14.Location = New System.Drawing.Point(77, 5)
        Me.LabelItem14.Name = "LabelItem14"
        Me.LabelItem14.Size = New System.Drawing.Size(153, 32)
        '
        'PanelBorder14
        '
        Me.PanelBorder14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelBorder14.BackColor = System.Drawing.Color.White
        Me.PanelBorder14.Controls.Add(Me.PictureBoxThumb14)
        Me.PanelBorder14.Location = New System.Drawing.Point(4, 4)
        Me.PanelBorder14.Name = "PanelBorder14"
        Me.PanelBorder14.Size = New System.Drawing.Size(68, 52)
        '
        'PictureBoxThumb14
        '
        Me.PictureBoxThumb14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxThumb14.BackColor = System.Drawing.Color.White
        Me.PictureBoxThumb14.Location = New System.Drawing.Point(2, 2)
        Me.PictureBoxThumb14.Name = "PictureBoxThumb14"
        Me.PictureBoxThumb14.Size = New System.Drawing.Size(64, 48)
        Me.PictureBoxThumb14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PanelItem13
        '
        Me.PanelItem13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelItem13.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.PanelItem13.Controls.Add(Me.LabelDate13)
        Me.PanelItem13.Controls.Add(Me.LabelUser13)
        Me.PanelItem13.Controls.Add(Me.LabelLang13)
        Me.PanelItem13.Controls.Add(Me.LabelItem13)
        Me.PanelItem13.Controls.Add(Me.PanelBorder13)
        Me.PanelItem13.Location = New System.Drawing.Point(3, 760)
        Me.PanelItem13.Name = "PanelItem13"
        Me.PanelItem13.Size = New System.Drawing.Size(233, 58)
        '
        'LabelDate13
        '
        Me.LabelDate13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDate13.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.LabelDate13.ForeColor = System.Drawing.Color.White
        Me.LabelDate13.Location = New System.Drawing.Point(190, 39)
        Me.LabelDate13.Name = "LabelDate13"
        Me.LabelDate13.Size = New System.Drawing.Size(40, 15)
        Me.LabelDate13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelUser13
        '
        Me.LabelUser13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelUser13.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelUser13.ForeColor = System.Drawing.Color.White
        Me.LabelUser13.Location = New System.Drawing.Point(107, 39)
        Me.LabelUser13.Name = "LabelUser13"
        Me.LabelUser13.Size = New System.Drawing.Size(77, 15)
        '
        'LabelLang13
        '
        Me.LabelLang13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelLang13.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelLang13.ForeColor = System.Drawing.Color.Yellow
        Me.LabelLang13.Location = New System.Drawing.Point(76, 39)
        Me.LabelLang13.Name = "LabelLang13"
        Me.LabelLang13.Size = New System.Drawing.Size(25, 15)
        Me.LabelLang13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelItem13
        '
        Me.LabelItem13.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelItem13.ForeColor = System.Drawing.Color.White
        Me.LabelItem13.Location = New System.Drawing.Point(77, 5)
        Me.LabelItem13.Name = "LabelItem13"
        Me.LabelItem13.Size = New System.Drawing.Size(153, 32)
        '
        'PanelBorder13
        '
        Me.PanelBorder13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelBorder13.BackColor = System.Drawing.Color.White
        Me.PanelBorder13.Controls.Add(Me.PictureBoxThumb13)
        Me.PanelBorder13.Location = New System.Drawing.Point(4, 4)
        Me.PanelBorder13.Name = "PanelBorder13"
        Me.PanelBorder13.Size = New System.Drawing.Size(68, 52)
        '
        'PictureBoxThumb13
        '
        Me.PictureBoxThumb13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxThumb13.BackColor = System.Drawing.Color.White
        Me.PictureBoxThumb13.Location = New System.Drawing.Point(2, 2)
        Me.PictureBoxThumb13.Name = "PictureBoxThumb13"
        Me.PictureBoxThumb13.Size = New System.Drawing.Size(64, 48)
        Me.PictureBoxThumb13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PanelItem12
        '
        Me.PanelItem12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelItem12.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.PanelItem12.Controls.Add(Me.LabelDate12)
        Me.PanelItem12.Controls.Add(Me.LabelUser12)
        Me.PanelItem12.Controls.Add(Me.LabelLang12)
        Me.PanelItem12.Controls.Add(Me.LabelItem12)
        Me.PanelItem12.Controls.Add(Me.PanelBorder12)
        Me.PanelItem12.Location = New System.Drawing.Point(3, 698)
        Me.PanelItem12.Name = "PanelItem12"
        Me.PanelItem12.Size = New System.Drawing.Size(233, 58)
        '
        'LabelDate12
        '
        Me.LabelDate12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDate12.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.LabelDate12.ForeColor = System.Drawing.Color.White
        Me.LabelDate12.Location = New System.Drawing.Point(190, 39)
        Me.LabelDate12.Name = "LabelDate12"
        Me.LabelDate12.Size = New System.Drawing.Size(40, 15)
        Me.LabelDate12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelUser12
        '
        Me.LabelUser12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelUser12.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelUser12.ForeColor = System.Drawing.Color.White
        Me.LabelUser12.Location = New System.Drawing.Point(107, 39)
        Me.LabelUser12.Name = "LabelUser12"
        Me.LabelUser12.Size = New System.Drawing.Size(77, 15)
        '
        'LabelLang12
        '
        Me.LabelLang12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelLang12.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelLang12.ForeColor = System.Drawing.Color.Yellow
        Me.LabelLang12.Location = New System.Drawing.Point(76, 39)
        Me.LabelLang12.Name = "LabelLang12"
        Me.LabelLang12.Size = New System.Drawing.Size(25, 15)
        Me.LabelLang12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelItem12
        '
        Me.LabelItem12.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelItem12.ForeColor = System.Drawing.Color.White
        Me.LabelItem12.Location = New System.Drawing.Point(77, 5)
        Me.LabelItem12.Name = "LabelItem12"
        Me.LabelItem12.Size = New System.Drawing.Size(153, 32)
        '
        'PanelBorder12
        '
        Me.PanelBorder12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelBorder12.BackColor = System.Drawing.Color.White
        Me.PanelBorder12.Controls.Add(Me.PictureBoxThumb12)
        Me.PanelBorder12.Location = New System.Drawing.Point(4, 4)
        Me.PanelBorder12.Name = "PanelBorder12"
        Me.PanelBorder12.Size = New System.Drawing.Size(68, 52)
        '
        'PictureBoxThumb12
        '
        Me.PictureBoxThumb12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxThumb12.BackColor = System.Drawing.Color.White
        Me.PictureBoxThumb12.Location = New System.Drawing.Point(2, 2)
        Me.PictureBoxThumb12.Name = "PictureBoxThumb12"
        Me.PictureBoxThumb12.Size = New System.Drawing.Size(64, 48)
        Me.PictureBoxThumb12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PanelItem11
        '
        Me.PanelItem11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelItem11.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.PanelItem11.Controls.Add(Me.LabelDate11)
        Me.PanelItem11.Controls.Add(Me.LabelUser11)
        Me.PanelItem11.Controls.Add(Me.LabelLang11)
        Me.PanelItem11.Controls.Add(Me.LabelItem11)
        Me.PanelItem11.Controls.Add(Me.PanelBorder11)
        Me.PanelItem11.Location = New System.Drawing.Point(3, 636)
        Me.PanelItem11.Name = "PanelItem11"
        Me.PanelItem11.Size = New System.Drawing.Size(233, 58)
        '
        'LabelDate11
        '
        Me.LabelDate11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDate11.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.LabelDate11.ForeColor = System.Drawing.Color.White
        Me.LabelDate11.Location = New System.Drawing.Point(190, 39)
        Me.LabelDate11.Name = "LabelDate11"
        Me.LabelDate11.Size = New System.Drawing.Size(40, 15)
        Me.LabelDate11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelUser11
        '
        Me.LabelUser11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelUser11.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelUser11.ForeColor = System.Drawing.Color.White
        Me.LabelUser11.Location = New System.Drawing.Point(107, 39)
        Me.LabelUser11.Name = "LabelUser11"
        Me.LabelUser11.Size = New System.Drawing.Size(77, 15)
        '
        'LabelLang11
        '
        Me.LabelLang11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelLang11.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelLang11.ForeColor = System.Drawing.Color.Yellow
        Me.LabelLang11.Location = New System.Drawing.Point(76, 39)
        Me.LabelLang11.Name = "LabelLang11"
        Me.LabelLang11.Size = New System.Drawing.Size(25, 15)
        Me.LabelLang11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelItem11
        '
        Me.LabelItem11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelItem11.ForeColor = System.Drawing.Color.White
        Me.LabelItem11.Location = New System.Drawing.Point(77, 5)
        Me.LabelItem11.Name = "LabelItem11"
        Me.LabelItem11.Size = New System.Drawing.Size(153, 32)
        '
        'PanelBorder11
        '
        Me.PanelBorder11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelBorder11.BackColor = System.Drawing.Color.White
        Me.PanelBorder11.Controls.Add(Me.PictureBoxThumb11)
        Me.PanelBorder11.Location = New System.Drawing.Point(4, 4)
        Me.PanelBorder11.Name = "PanelBorder11"
        Me.PanelBorder11.Size = New System.Drawing.Size(68, 52)
        '
        'PictureBoxThumb11
        '
        Me.PictureBoxThumb11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxThumb11.BackColor = System.Drawing.Color.White
        Me.PictureBoxThumb11.Location = New System.Drawing.Point(2, 2)
        Me.PictureBoxThumb11.Name = "PictureBoxThumb11"
        Me.PictureBoxThumb11.Size = New System.Drawing.Size(64, 48)
        Me.PictureBoxThumb11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PanelItem10
        '
        Me.PanelItem10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelItem10.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.PanelItem10.Controls.Add(Me.LabelDate10)
        Me.PanelItem10.Controls.Add(Me.LabelUser10)
        Me.PanelItem10.Controls.Add(Me.LabelLang10)
        Me.PanelItem10.Controls.Add(Me.LabelItem10)
        Me.PanelItem10.Controls.Add(Me.PanelBorder10)
        Me.PanelItem10.Location = New System.Drawing.Point(3, 574)
        Me.PanelItem10.Name = "PanelItem10"
        Me.PanelItem10.Size = New System.Drawing.Size(233, 58)
        '
        'LabelDate10
        '
        Me.LabelDate10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDate10.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.LabelDate10.ForeColor = System.Drawing.Color.White
        Me.LabelDate10.Location = New System.Drawing.Point(190, 39)
        Me.LabelDate10.Name = "LabelDate10"
        Me.LabelDate10.Size = New System.Drawing.Size(40, 15)
        Me.LabelDate10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelUser10
        '
        Me.LabelUser10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelUser10.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelUser10.ForeColor = System.Drawing.Color.White
        Me.LabelUser10.Location = New System.Drawing.Point(107, 39)
        Me.LabelUser10.Name = "LabelUser10"
        Me.LabelUser10.Size = New System.Drawing.Size(77, 15)
        '
        'LabelLang10
        '
        Me.LabelLang10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelLang10.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelLang10.ForeColor = System.Drawing.Color.Yellow
        Me.LabelLang10.Location = New System.Drawing.Point(76, 39)
        Me.LabelLang10.Name = "LabelLang10"
        Me.LabelLang10.Size = New System.Drawing.Size(25, 15)
        Me.LabelLang10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelItem10
        '
        Me.LabelItem10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelItem10.ForeColor = System.Drawing.Color.White
        Me.LabelItem10.Location = New System.Drawing.Point(77, 5)
        Me.LabelItem10.Name = "LabelItem10"
        Me.LabelItem10.Size = New System.Drawing.Size(153, 32)
        '
        'PanelBorder10
        '
        Me.PanelBorder10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelBorder10.BackColor = System.Drawing.Color.White
        Me.PanelBorder10.Controls.Add(Me.PictureBoxThumb10)
        Me.PanelBorder10.Location = New System.Drawing.Point(4, 4)
        Me.PanelBorder10.Name = "PanelBorder10"
        Me.PanelBorder10.Size = New System.Drawing.Size(68, 52)
        '
        'PictureBoxThumb10
        '
        Me.PictureBoxThumb10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxThumb10.BackColor = System.Drawing.Color.White
        Me.PictureBoxThumb10.Location = New System.Drawing.Point(2, 2)
        Me.PictureBoxThumb10.Name = "PictureBoxThumb10"
        Me.PictureBoxThumb10.Size = New System.Drawing.Size(64, 48)
        Me.PictureBoxThumb10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PanelItem09
        '
        Me.PanelItem09.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelItem09.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.PanelItem09.Controls.Add(Me.LabelDate09)
        Me.PanelItem09.Controls.Add(Me.LabelUser09)
        Me.PanelItem09.Controls.Add(Me.LabelLang09)
        Me.PanelItem09.Controls.Add(Me.LabelItem09)
        Me.PanelItem09.Controls.Add(Me.PanelBorder09)
        Me.PanelItem09.Location = New System.Drawing.Point(3, 512)
        Me.PanelItem09.Name = "PanelItem09"
        Me.PanelItem09.Size = New System.Drawing.Size(233, 58)
        '
        'LabelDate09
        '
        Me.LabelDate09.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDate09.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.LabelDate09.ForeColor = System.Drawing.Color.White
        Me.LabelDate09.Location = New System.Drawing.Point(190, 39)
        Me.LabelDate09.Name = "LabelDate09"
        Me.LabelDate09.Size = New System.Drawing.Size(40, 15)
        Me.LabelDate09.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelUser09
        '
        Me.LabelUser09.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelUser09.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelUser09.ForeColor = System.Drawing.Color.White
        Me.LabelUser09.Location = New System.Drawing.Point(107, 39)
        Me.LabelUser09.Name = "LabelUser09"
        Me.LabelUser09.Size = New System.Drawing.Size(77, 15)
        '
        'LabelLang09
        '
        Me.LabelLang09.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelLang09.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelLang09.ForeColor = System.Drawing.Color.Yellow
        Me.LabelLang09.Location = New System.Drawing.Point(76, 39)
        Me.LabelLang09.Name = "LabelLang09"
        Me.LabelLang09.Size = New System.Drawing.Size(25, 15)
        Me.LabelLang09.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelItem09
        '
        Me.LabelItem09.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelItem09.ForeColor = System.Drawing.Color.White
        Me.LabelItem09.Location = New System.Drawing.Point(77, 5)
        Me.LabelItem09.Name = "LabelItem09"
        Me.LabelItem09.Size = New System.Drawing.Size(153, 32)
        '
        'PanelBorder09
        '
        Me.PanelBorder09.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelBorder09.BackColor = System.Drawing.Color.White
        Me.PanelBorder09.Controls.Add(Me.PictureBoxThumb09)
        Me.PanelBorder09.Location = New System.Drawing.Point(4, 4)
        Me.PanelBorder09.Name = "PanelBorder09"
        Me.PanelBorder09.Size = New System.Drawing.Size(68, 52)
        '
        'PictureBoxThumb09
        '
        Me.PictureBoxThumb09.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxThumb09.BackColor = System.Drawing.Color.White
        Me.PictureBoxThumb09.Location = New System.Drawing.Point(2, 2)
        Me.PictureBoxThumb09.Name = "PictureBoxThumb09"
        Me.PictureBoxThumb09.Size = New System.Drawing.Size(64, 48)
        Me.PictureBoxThumb09.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PanelItem08
        '
        Me.PanelItem08.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelItem08.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.PanelItem08.Controls.Add(Me.LabelDate08)
        Me.PanelItem08.Controls.Add(Me.LabelUser08)
        Me.PanelItem08.Controls.Add(Me.LabelLang08)
        Me.PanelItem08.Controls.Add(Me.LabelItem08)
        Me.PanelItem08.Controls.Add(Me.PanelBorder08)
        Me.PanelItem08.Location = New System.Drawing.Point(3, 450)
        Me.PanelItem08.Name = "PanelItem08"
        Me.PanelItem08.Size = New System.Drawing.Size(233, 58)
        '
        'LabelDate08
        '
        Me.LabelDate08.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDate08.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.LabelDate08.ForeColor = System.Drawing.Color.White
        Me.LabelDate08.Location = New System.Drawing.Point(190, 39)
        Me.LabelDate08.Name = "LabelDate08"
        Me.LabelDate08.Size = New System.Drawing.Size(40, 15)
        Me.LabelDate08.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelUser08
        '
        Me.LabelUser08.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelUser08.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelUser08.ForeColor = System.Drawing.Color.White
        Me.LabelUser08.Location = New System.Drawing.Point(107, 39)
        Me.LabelUser08.Name = "LabelUser08"
        Me.LabelUser08.Size = New System.Drawing.Size(77, 15)
        '
        'LabelLang08
        '
        Me.LabelLang08.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelLang08.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelLang08.ForeColor = System.Drawing.Color.Yellow
        Me.LabelLang08.Location = New System.Drawing.Point(76, 39)
        Me.LabelLang08.Name = "LabelLang08"
        Me.LabelLang08.Size = New System.Drawing.Size(25, 15)
        Me.LabelLang08.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelItem08
        '
        Me.LabelItem08.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelItem08.ForeColor = System.Drawing.Color.White
        Me.LabelItem08.Location = New System.Drawing.Point(77, 5)
        Me.LabelItem08.Name = "LabelItem08"
        Me.LabelItem08.Size = New System.Drawing.Size(153, 32)
        '
        'PanelBorder08
        '
        Me.PanelBorder08.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelBorder08.BackColor = System.Drawing.Color.White
        Me.PanelBorder08.Controls.Add(Me.PictureBoxThumb08)
        Me.PanelBorder08.Location = New System.Drawing.Point(4, 4)
        Me.PanelBorder08.Name = "PanelBorder08"
        Me.PanelBorder08.Size = New System.Drawing.Size(68, 52)
        '
        'PictureBoxThumb08
        '
        Me.PictureBoxThumb08.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxThumb08.BackColor = System.Drawing.Color.White
        Me.PictureBoxThumb08.Location = New System.Drawing.Point(2, 2)
        Me.PictureBoxThumb08.Name = "PictureBoxThumb08"
        Me.PictureBoxThumb08.Size = New System.Drawing.Size(64, 48)
        Me.PictureBoxThumb08.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PanelItem07
        '
        Me.PanelItem07.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelItem07.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.PanelItem07.Controls.Add(Me.LabelDate07)
        Me.PanelItem07.Controls.Add(Me.LabelUser07)
        Me.PanelItem07.Controls.Add(Me.LabelLang07)
        Me.PanelItem07.Controls.Add(Me.LabelItem07)
        Me.PanelItem07.Controls.Add(Me.PanelBorder07)
        Me.PanelItem07.Location = New System.Drawing.Point(3, 387)
        Me.PanelItem07.Name = "PanelItem07"
        Me.PanelItem07.Size = New System.Drawing.Size(233, 58)
        '
        'LabelDate07
        '
        Me.LabelDate07.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDate07.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.LabelDate07.ForeColor = System.Drawing.Color.White
        Me.LabelDate07.Location = New System.Drawing.Point(190, 39)
        Me.LabelDate07.Name = "LabelDate07"
        Me.LabelDate07.Size = New System.Drawing.Size(40, 15)
        Me.LabelDate07.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelUser07
        '
        Me.LabelUser07.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelUser07.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelUser07.ForeColor = System.Drawing.Color.White
        Me.LabelUser07.Location = New System.Drawing.Point(107, 39)
        Me.LabelUser07.Name = "LabelUser07"
        Me.LabelUser07.Size = New System.Drawing.Size(77, 15)
        '
        'LabelLang07
        '
        Me.LabelLang07.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelLang07.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelLang07.ForeColor = System.Drawing.Color.Yellow
        Me.LabelLang07.Location = New System.Drawing.Point(76, 39)
        Me.LabelLang07.Name = "LabelLang07"
        Me.LabelLang07.Size = New System.Drawing.Size(25, 15)
        Me.LabelLang07.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelItem07
        '
        Me.LabelItem07.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelItem07.ForeColor = System.Drawing.Color.White
        Me.LabelItem07.Location = New System.Drawing.Point(77, 5)
        Me.LabelItem07.Name = "LabelItem07"
        Me.LabelItem07.Size = New System.Drawing.Size(153, 32)
        '
        'PanelBorder07
        '
        Me.PanelBorder07.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelBorder07.BackColor = System.Drawing.Color.White
        Me.PanelBorder07.Controls.Add(Me.PictureBoxThumb07)
        Me.PanelBorder07.Location = New System.Drawing.Point(4, 4)
        Me.PanelBorder07.Name = "PanelBorder07"
        Me.PanelBorder07.Size = New System.Drawing.Size(68, 52)
        '
        'PictureBoxThumb07
        '
        Me.PictureBoxThumb07.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxThumb07.BackColor = System.Drawing.Color.White
        Me.PictureBoxThumb07.Location = New System.Drawing.Point(2, 2)
        Me.PictureBoxThumb07.Name = "PictureBoxThumb07"
        Me.PictureBoxThumb07.Size = New System.Drawing.Size(64, 48)
        Me.PictureBoxThumb07.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PanelItem06
        '
        Me.PanelItem06.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelItem06.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.PanelItem06.Controls.Add(Me.LabelDate06)
        Me.PanelItem06.Controls.Add(Me.LabelUser06)
        Me.PanelItem06.Controls.Add(Me.LabelLang06)
        Me.PanelItem06.Controls.Add(Me.LabelItem06)
        Me.PanelItem06.Controls.Add(Me.PanelBorder06)
        Me.PanelItem06.Location = New System.Drawing.Point(4, 324)
        Me.PanelItem06.Name = "PanelItem06"
        Me.PanelItem06.Size = New System.Drawing.Size(233, 58)
        '
        'LabelDate06
        '
        Me.LabelDate06.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDate06.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.LabelDate06.ForeColor = System.Drawing.Color.White
        Me.LabelDate06.Location = New System.Drawing.Point(190, 39)
        Me.LabelDate06.Name = "LabelDate06"
        Me.LabelDate06.Size = New System.Drawing.Size(40, 15)
        Me.LabelDate06.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelUser06
        '
        Me.LabelUser06.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelUser06.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelUser06.ForeColor = System.Drawing.Color.White
        Me.LabelUser06.Location = New System.Drawing.Point(107, 39)
        Me.LabelUser06.Name = "LabelUser06"
        Me.LabelUser06.Size = New System.Drawing.Size(77, 15)
        '
        'LabelLang06
        '
        Me.LabelLang06.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelLang06.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelLang06.ForeColor = System.Drawing.Color.Yellow
        Me.LabelLang06.Location = New System.Drawing.Point(76, 39)
        Me.LabelLang06.Name = "LabelLang06"
        Me.LabelLang06.Size = New System.Drawing.Size(25, 15)
        Me.LabelLang06.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelItem06
        '
        Me.LabelItem06.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelItem06.ForeColor = System.Drawing.Color.White
        Me.LabelItem06.Location = New System.Drawing.Point(77, 5)
        Me.LabelItem06.Name = "LabelItem06"
        Me.LabelItem06.Size = New System.Drawing.Size(153, 32)
        '
        'PanelBorder06
        '
        Me.PanelBorder06.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelBorder06.BackColor = System.Drawing.Color.White
        Me.PanelBorder06.Controls.Add(Me.PictureBoxThumb06)
        Me.PanelBorder06.Location = New System.Drawing.Point(4, 4)
        Me.PanelBorder06.Name = "PanelBorder06"
        Me.PanelBorder06.Size = New System.Drawing.Size(68, 52)
        '
        'PictureBoxThumb06
        '
        Me.PictureBoxThumb06.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxThumb06.BackColor = System.Drawing.Color.White
        Me.PictureBoxThumb06.Location = New System.Drawing.Point(2, 2)
        Me.PictureBoxThumb06.Name = "PictureBoxThumb06"
        Me.PictureBoxThumb06.Size = New System.Drawing.Size(64, 48)
        Me.PictureBoxThumb06.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PanelItem05
        '
        Me.PanelItem05.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelItem05.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.PanelItem05.Controls.Add(Me.LabelDate05)
        Me.PanelItem05.Controls.Add(Me.LabelUser05)
        Me.PanelItem05.Controls.Add(Me.LabelLang05)
        Me.PanelItem05.Controls.Add(Me.LabelItem05)
        Me.PanelItem05.Controls.Add(Me.PanelBorder05)
        Me.PanelItem05.Location = New System.Drawing.Point(3, 260)
        Me.PanelItem05.Name = "PanelItem05"
        Me.PanelItem05.Size = New System.Drawing.Size(233, 58)
        '
        'LabelDate05
        '
        Me.LabelDate05.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDate05.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.LabelDate05.ForeColor = System.Drawing.Color.White
        Me.LabelDate05.Location = New System.Drawing.Point(190, 39)
        Me.LabelDate05.Name = "LabelDate05"
        Me.LabelDate05.Size = New System.Drawing.Size(40, 15)
        Me.LabelDate05.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelUser05
        '
        Me.LabelUser05.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelUser05.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelUser05.ForeColor = System.Drawing.Color.White
        Me.LabelUser05.Location = New System.Drawing.Point(107, 39)
        Me.LabelUser05.Name = "LabelUser05"
        Me.LabelUser05.Size = New System.Drawing.Size(77, 15)
        '
        'LabelLang05
        '
        Me.LabelLang05.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelLang05.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelLang05.ForeColor = System.Drawing.Color.Yellow
        Me.LabelLang05.Location = New System.Drawing.Point(76, 39)
        Me.LabelLang05.Name = "LabelLang05"
        Me.LabelLang05.Size = New System.Drawing.Size(25, 15)
        Me.LabelLang05.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelItem05
        '
        Me.LabelItem05.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelItem05.ForeColor = System.Drawing.Color.White
        Me.LabelItem05.Location = New System.Drawing.Point(77, 5)
        Me.LabelItem05.Name = "LabelItem05"
        Me.LabelItem05.Size = New System.Drawing.Size(153, 32)
        '
        'PanelBorder05
        '
        Me.PanelBorder05.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelBorder05.BackColor = System.Drawing.Color.White
        Me.PanelBorder05.Controls.Add(Me.PictureBoxThumb05)
        Me.PanelBorder05.Location = New System.Drawing.Point(4, 4)
        Me.PanelBorder05.Name = "PanelBorder05"
        Me.PanelBorder05.Size = New System.Drawing.Size(68, 52)
        '
        'PictureBoxThumb05
        '
        Me.PictureBoxThumb05.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxThumb05.BackColor = System.Drawing.Color.White
        Me.PictureBoxThumb05.Location = New System.Drawing.Point(2, 2)
        Me.PictureBoxThumb05.Name = "PictureBoxThumb05"
        Me.PictureBoxThumb05.Size = New System.Drawing.Size(64, 48)
        Me.PictureBoxThumb05.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PanelItem04
        '
        Me.PanelItem04.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelItem04.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.PanelItem04.Controls.Add(Me.LabelDate04)
        Me.PanelItem04.Controls.Add(Me.LabelUser04)
        Me.PanelItem04.Controls.Add(Me.LabelLang04)
        Me.PanelItem04.Controls.Add(Me.LabelItem04)
        Me.PanelItem04.Controls.Add(Me.PanelBorder04)
        Me.PanelItem04.Location = New System.Drawing.Point(3, 196)
        Me.PanelItem04.Name = "PanelItem04"
        Me.PanelItem04.Size = New System.Drawing.Size(233, 58)
        '
        'LabelDate04
        '
        Me.LabelDate04.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDate04.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.LabelDate04.ForeColor = System.Drawing.Color.White
        Me.LabelDate04.Location = New System.Drawing.Point(190, 39)
        Me.LabelDate04.Name = "LabelDate04"
        Me.LabelDate04.Size = New System.Drawing.Size(40, 15)
        Me.LabelDate04.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelUser04
        '
        Me.LabelUser04.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelUser04.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelUser04.ForeColor = System.Drawing.Color.White
        Me.LabelUser04.Location = New System.Drawing.Point(107, 39)
        Me.LabelUser04.Name = "LabelUser04"
        Me.LabelUser04.Size = New System.Drawing.Size(77, 15)
        '
        'LabelLang04
        '
        Me.LabelLang04.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelLang04.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelLang04.ForeColor = System.Drawing.Color.Yellow
        Me.LabelLang04.Location = New System.Drawing.Point(76, 39)
        Me.LabelLang04.Name = "LabelLang04"
        Me.LabelLang04.Size = New System.Drawing.Size(25, 15)
        Me.LabelLang04.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelItem04
        '
        Me.LabelItem04.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelItem04.ForeColor = System.Drawing.Color.White
        Me.LabelItem04.Location = New System.Drawing.Point(77, 5)
        Me.LabelItem04.Name = "LabelItem04"
        Me.LabelItem04.Size = New System.Drawing.Size(153, 32)
        '
        'PanelBorder04
        '
        Me.PanelBorder04.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelBorder04.BackColor = System.Drawing.Color.White
        Me.PanelBorder04.Controls.Add(Me.PictureBoxThumb04)
        Me.PanelBorder04.Location = New System.Drawing.Point(4, 4)
        Me.PanelBorder04.Name = "PanelBorder04"
        Me.PanelBorder04.Size = New System.Drawing.Size(68, 52)
        '
        'PictureBoxThumb04
        '
        Me.PictureBoxThumb04.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxThumb04.BackColor = System.Drawing.Color.White
        Me.PictureBoxThumb04.Location = New System.Drawing.Point(2, 2)
        Me.PictureBoxThumb04.Name = "PictureBoxThumb04"
        Me.PictureBoxThumb04.Size = New System.Drawing.Size(64, 48)
        Me.PictureBoxThumb04.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PanelItem03
        '
        Me.PanelItem03.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelItem03.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.PanelItem03.Controls.Add(Me.LabelDate03)
        Me.PanelItem03.Controls.Add(Me.LabelUser03)
        Me.PanelItem03.Controls.Add(Me.LabelLang03)
        Me.PanelItem03.Controls.Add(Me.LabelItem03)
        Me.PanelItem03.Controls.Add(Me.PanelBorder03)
        Me.PanelItem03.Location = New System.Drawing.Point(3, 132)
        Me.PanelItem03.Name = "PanelItem03"
        Me.PanelItem03.Size = New System.Drawing.Size(233, 58)
        '
        'LabelDate03
        '
        Me.LabelDate03.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDate03.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.LabelDate03.ForeColor = System.Drawing.Color.White
        Me.LabelDate03.Location = New System.Drawing.Point(190, 39)
        Me.LabelDate03.Name = "LabelDate03"
        Me.LabelDate03.Size = New System.Drawing.Size(40, 15)
        Me.LabelDate03.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelUser03
        '
        Me.LabelUser03.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelUser03.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelUser03.ForeColor = System.Drawing.Color.White
        Me.LabelUser03.Location = New System.Drawing.Point(107, 39)
        Me.LabelUser03.Name = "LabelUser03"
        Me.LabelUser03.Size = New System.Drawing.Size(77, 15)
        '
        'LabelLang03
        '
        Me.LabelLang03.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelLang03.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelLang03.ForeColor = System.Drawing.Color.Yellow
        Me.LabelLang03.Location = New System.Drawing.Point(76, 39)
        Me.LabelLang03.Name = "LabelLang03"
        Me.LabelLang03.Size = New System.Drawing.Size(25, 15)
        Me.LabelLang03.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelItem03
        '
        Me.LabelItem03.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelItem03.ForeColor = System.Drawing.Color.White
        Me.LabelItem03.Location = New System.Drawing.Point(77, 5)
        Me.LabelItem03.Name = "LabelItem03"
        Me.LabelItem03.Size = New System.Drawing.Size(153, 32)
        '
        'PanelBorder03
        '
        Me.PanelBorder03.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelBorder03.BackColor = System.Drawing.Color.White
        Me.PanelBorder03.Controls.Add(Me.PictureBoxThumb03)
        Me.PanelBorder03.Location = New System.Drawing.Point(4, 4)
        Me.PanelBorder03.Name = "PanelBorder03"
        Me.PanelBorder03.Size = New System.Drawing.Size(68, 52)
        '
        'PictureBoxThumb03
        '
        Me.PictureBoxThumb03.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxThumb03.BackColor = System.Drawing.Color.White
        Me.PictureBoxThumb03.Location = New System.Drawing.Point(2, 2)
        Me.PictureBoxThumb03.Name = "PictureBoxThumb03"
        Me.PictureBoxThumb03.Size = New System.Drawing.Size(64, 48)
        Me.PictureBoxThumb03.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PanelItem02
        '
        Me.PanelItem02.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelItem02.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.PanelItem02.Controls.Add(Me.LabelDate02)
        Me.PanelItem02.Controls.Add(Me.LabelUser02)
        Me.PanelItem02.Controls.Add(Me.LabelLang02)
        Me.PanelItem02.Controls.Add(Me.LabelItem02)
        Me.PanelItem02.Controls.Add(Me.PanelBorder02)
        Me.PanelItem02.Location = New System.Drawing.Point(3, 68)
        Me.PanelItem02.Name = "PanelItem02"
        Me.PanelItem02.Size = New System.Drawing.Size(233, 58)
        '
        'LabelDate02
        '
        Me.LabelDate02.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDate02.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.LabelDate02.ForeColor = System.Drawing.Color.White
        Me.LabelDate02.Location = New System.Drawing.Point(190, 39)
        Me.LabelDate02.Name = "LabelDate02"
        Me.LabelDate02.Size = New System.Drawing.Size(40, 15)
        Me.LabelDate02.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelUser02
        '
        Me.LabelUser02.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelUser02.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelUser02.ForeColor = System.Drawing.Color.White
        Me.LabelUser02.Location = New System.Drawing.Point(107, 39)
        Me.LabelUser02.Name = "LabelUser02"
        Me.LabelUser02.Size = New System.Drawing.Size(77, 15)
        '
        'LabelLang02
        '
        Me.LabelLang02.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelLang02.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelLang02.ForeColor = System.Drawing.Color.Yellow
        Me.LabelLang02.Location = New System.Drawing.Point(76, 39)
        Me.LabelLang02.Name = "LabelLang02"
        Me.LabelLang02.Size = New System.Drawing.Size(25, 15)
        Me.LabelLang02.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelItem02
        '
        Me.LabelItem02.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelItem02.ForeColor = System.Drawing.Color.White
        Me.LabelItem02.Location = New System.Drawing.Point(77, 5)
        Me.LabelItem02.Name = "LabelItem02"
        Me.LabelItem02.Size = New System.Drawing.Size(153, 32)
        '
        'PanelBorder02
        '
        Me.PanelBorder02.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelBorder02.BackColor = System.Drawing.Color.White
        Me.PanelBorder02.Controls.Add(Me.PictureBoxThumb02)
        Me.PanelBorder02.Location = New System.Drawing.Point(4, 4)
        Me.PanelBorder02.Name = "PanelBorder02"
        Me.PanelBorder02.Size = New System.Drawing.Size(68, 52)
        '
        'PictureBoxThumb02
        '
        Me.PictureBoxThumb02.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxThumb02.BackColor = System.Drawing.Color.White
        Me.PictureBoxThumb02.Location = New System.Drawing.Point(2, 2)
        Me.PictureBoxThumb02.Name = "PictureBoxThumb02"
        Me.PictureBoxThumb02.Size = New System.Drawing.Size(64, 48)
        Me.PictureBoxThumb02.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PanelItem01
        '
        Me.PanelItem01.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelItem01.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.PanelItem01.Controls.Add(Me.LabelDate01)
        Me.PanelItem01.Controls.Add(Me.LabelUser01)
        Me.PanelItem01.Controls.Add(Me.LabelLang01)
        Me.PanelItem01.Controls.Add(Me.LabelItem01)
        Me.PanelItem01.Controls.Add(Me.PanelBorder01)
        Me.PanelItem01.Location = New System.Drawing.Point(3, 4)
        Me.PanelItem01.Name = "PanelItem01"
        Me.PanelItem01.Size = New System.Drawing.Size(233, 58)
        '
        'LabelDate01
        '
        Me.LabelDate01.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDate01.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.LabelDate01.ForeColor = System.Drawing.Color.White
        Me.LabelDate01.Location = New System.Drawing.Point(190, 39)
        Me.LabelDate01.Name = "LabelDate01"
        Me.LabelDate01.Size = New System.Drawing.Size(40, 15)
        Me.LabelDate01.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelUser01
        '
        Me.LabelUser01.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelUser01.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelUser01.ForeColor = System.Drawing.Color.White
        Me.LabelUser01.Location = New System.Drawing.Point(107, 39)
        Me.LabelUser01.Name = "LabelUser01"
        Me.LabelUser01.Size = New System.Drawing.Size(77, 15)
        '
        'LabelLang01
        '
        Me.LabelLang01.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelLang01.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelLang01.ForeColor = System.Drawing.Color.Yellow
        Me.LabelLang01.Location = New System.Drawing.Point(76, 39)
        Me.LabelLang01.Name = "LabelLang01"
        Me.LabelLang01.Size = New System.Drawing.Size(25, 15)
        Me.LabelLang01.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelItem01
        '
        Me.LabelItem01.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelItem01.ForeColor = System.Drawing.Color.White
        Me.LabelItem01.Location = New System.Drawing.Point(77, 5)
        Me.LabelItem01.Name = "LabelItem01"
        Me.LabelItem01.Size = New System.Drawing.Size(153, 32)
        '
        'PanelBorder01
        '
        Me.PanelBorder01.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelBorder01.BackColor = System.Drawing.Color.White
        Me.PanelBorder01.Controls.Add(Me.PictureBoxThumb01)
        Me.PanelBorder01.Location = New System.Drawing.Point(4, 4)
        Me.PanelBorder01.Name = "PanelBorder01"
        Me.PanelBorder01.Size = New System.Drawing.Size(68, 52)
        '
        'PictureBoxThumb01
        '
        Me.PictureBoxThumb01.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxThumb01.BackColor = System.Drawing.Color.White
        Me.PictureBoxThumb01.Location = New System.Drawing.Point(2, 2)
        Me.PictureBoxThumb01.Name = "PictureBoxThumb01"
        Me.PictureBoxThumb01.Size = New System.Drawing.Size(64, 48)
        Me.PictureBoxThumb01.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ButtonDownload
        '
        Me.ButtonDownload.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonDownload.BackColor = System.Drawing.Color.Black
        Me.ButtonDownload.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.ButtonDownload.ForeColor = System.Drawing.Color.White
        Me.ButtonDownload.Location = New System.Drawing.Point(4, 151)
        Me.ButtonDownload.Name = "ButtonDownload"
        Me.ButtonDownload.Size = New System.Drawing.Size(58, 20)
        Me.ButtonDownload.TabIndex = 9
        Me.ButtonDownload.Text = "save..."
        '
        'SaveFileDialog
        '
        Me.SaveFileDialog.Filter = "All Files|*.*|MP4 Files|*.mp4"
        Me.SaveFileDialog.FilterIndex = 2
        '
        'threadForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.FilterPanel)
        Me.Controls.Add(Me.ButtonUpdate)
        Me.Controls.Add(Me.PanelActions)
        Me.Controls.Add(Me.StatusBarPanel)
        Me.Controls.Add(Me.PanelBody)
        Me.Menu = Me.mainMenu
        Me.Name = "threadForm"
        Me.Text = "thread"
        Me.StatusBarPanel.ResumeLayout(False)
        Me.FilterPanel.ResumeLayout(False)
        Me.PanelActions.ResumeLayout(False)
        Me.PanelBody.ResumeLayout(False)
        Me.PanelItem20.ResumeLayout(False)
        Me.PanelBorder20.ResumeLayout(False)
        Me.PanelItem19.ResumeLayout(False)
        Me.PanelBorder19.ResumeLayout(False)
        Me.PanelItem18.ResumeLayout(False)
        Me.PanelBorder18.ResumeLayout(False)
        Me.PanelItem17.ResumeLayout(False)
        Me.PanelBorder17.ResumeLayout(False)
        Me.PanelItem16.ResumeLayout(False)
        Me.PanelBorder16.ResumeLayout(False)
        Me.PanelItem15.ResumeLayout(False)
        Me.PanelBorder15.ResumeLayout(False)
        Me.PanelItem14.ResumeLayout(False)
        Me.PanelBorder14.ResumeLayout(False)
        Me.PanelItem13.ResumeLayout(False)
        Me.PanelBorder13.ResumeLayout(False)
        Me.PanelItem12.ResumeLayout(False)
        Me.PanelBorder12.ResumeLayout(False)
        Me.PanelItem11.ResumeLayout(False)
        Me.PanelBorder11.ResumeLayout(False)
        Me.PanelItem10.ResumeLayout(False)
        Me.PanelBorder10.ResumeLayout(False)
        Me.PanelItem09.ResumeLayout(False)
        Me.PanelBorder09.ResumeLayout(False)
        Me.PanelItem08.ResumeLayout(False)
        Me.PanelBorder08.ResumeLayout(False)
        Me.PanelItem07.ResumeLayout(False)
        Me.PanelBorder07.ResumeLayout(False)
        Me.PanelItem06.ResumeLayout(False)
        Me.PanelBorder06.ResumeLayout(False)
        Me.PanelItem05.ResumeLayout(False)
        Me.PanelBorder05.ResumeLayout(False)
        Me.PanelItem04.ResumeLayout(False)
        Me.PanelBorder04.ResumeLayout(False)
        Me.PanelItem03.ResumeLayout(False)
        Me.PanelBorder03.ResumeLayout(False)
        Me.PanelItem02.ResumeLayout(False)
        Me.PanelBorder02.ResumeLayout(False)
        Me.PanelItem01.ResumeLayout(False)
        Me.PanelBorder01.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class

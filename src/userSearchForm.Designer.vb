<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class userSearchForm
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
    Private mainMenu As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu = New System.Windows.Forms.MainMenu()
        Me.mReturn = New System.Windows.Forms.MenuItem()
        Me.mReset = New System.Windows.Forms.MenuItem()
        Me.mainPanel = New System.Windows.Forms.Panel()
        Me.ButtonFind = New System.Windows.Forms.Button()
        Me.ButtonProfile = New System.Windows.Forms.Button()
        Me.Label3charInfo = New System.Windows.Forms.Label()
        Me.ListBoxResults = New System.Windows.Forms.ListBox()
        Me.LabelSearch = New System.Windows.Forms.Label()
        Me.TextboxSearch = New System.Windows.Forms.TextBox()
        Me.StatusBarPanel = New System.Windows.Forms.Panel()
        Me.StatusBarLabel = New System.Windows.Forms.Label()
        Me.mainPanel.SuspendLayout()
        Me.StatusBarPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu
        '
        Me.mainMenu.MenuItems.Add(Me.mReturn)
        Me.mainMenu.MenuItems.Add(Me.mReset)
        '
        'mReturn
        '
        Me.mReturn.Text = "Back"
        '
        'mReset
        '
        Me.mReset.Text = "Reset"
        '
        'mainPanel
        '
        Me.mainPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.mainPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.mainPanel.Controls.Add(Me.ButtonFind)
        Me.mainPanel.Controls.Add(Me.ButtonProfile)
        Me.mainPanel.Controls.Add(Me.Label3charInfo)
        Me.mainPanel.Controls.Add(Me.ListBoxResults)
        Me.mainPanel.Controls.Add(Me.LabelSearch)
        Me.mainPanel.Controls.Add(Me.TextboxSearch)
        Me.mainPanel.Location = New System.Drawing.Point(0, 0)
        Me.mainPanel.Name = "mainPanel"
        Me.mainPanel.Size = New System.Drawing.Size(240, 268)
        '
        'ButtonFind
        '
        Me.ButtonFind.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ButtonFind.BackColor = System.Drawing.Color.Black
        Me.ButtonFind.ForeColor = System.Drawing.Color.White
        Me.ButtonFind.Location = New System.Drawing.Point(142, 230)
        Me.ButtonFind.Name = "ButtonFind"
        Me.ButtonFind.Size = New System.Drawing.Size(92, 25)
        Me.ButtonFind.TabIndex = 15
        Me.ButtonFind.Text = "find"
        '
        'ButtonProfile
        '
        Me.ButtonProfile.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ButtonProfile.BackColor = System.Drawing.Color.Black
        Me.ButtonProfile.ForeColor = System.Drawing.Color.Gold
        Me.ButtonProfile.Location = New System.Drawing.Point(7, 230)
        Me.ButtonProfile.Name = "ButtonProfile"
        Me.ButtonProfile.Size = New System.Drawing.Size(92, 25)
        Me.ButtonProfile.TabIndex = 14
        Me.ButtonProfile.Text = "view"
        '
        'Label3charInfo
        '
        Me.Label3charInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3charInfo.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.Label3charInfo.ForeColor = System.Drawing.Color.White
        Me.Label3charInfo.Location = New System.Drawing.Point(7, 57)
        Me.Label3charInfo.Name = "Label3charInfo"
        Me.Label3charInfo.Size = New System.Drawing.Size(227, 10)
        Me.Label3charInfo.Text = "(3 character minimum to search) no spaces"
        Me.Label3charInfo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ListBoxResults
        '
        Me.ListBoxResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBoxResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.ListBoxResults.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ListBoxResults.ForeColor = System.Drawing.Color.White
        Me.ListBoxResults.Location = New System.Drawing.Point(7, 71)
        Me.ListBoxResults.Name = "ListBoxResults"
        Me.ListBoxResults.Size = New System.Drawing.Size(227, 156)
        Me.ListBoxResults.TabIndex = 12
        '
        'LabelSearch
        '
        Me.LabelSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.LabelSearch.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelSearch.ForeColor = System.Drawing.Color.White
        Me.LabelSearch.Location = New System.Drawing.Point(10, 10)
        Me.LabelSearch.Name = "LabelSearch"
        Me.LabelSearch.Size = New System.Drawing.Size(224, 22)
        Me.LabelSearch.Text = "Search"
        '
        'TextboxSearch
        '
        Me.TextboxSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextboxSearch.Location = New System.Drawing.Point(7, 33)
        Me.TextboxSearch.Name = "TextboxSearch"
        Me.TextboxSearch.Size = New System.Drawing.Size(227, 21)
        Me.TextboxSearch.TabIndex = 0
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
        Me.StatusBarLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.StatusBarLabel.ForeColor = System.Drawing.Color.White
        Me.StatusBarLabel.Location = New System.Drawing.Point(0, 3)
        Me.StatusBarLabel.Name = "StatusBarLabel"
        Me.StatusBarLabel.Size = New System.Drawing.Size(240, 20)
        '
        'userSearchForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.StatusBarPanel)
        Me.Controls.Add(Me.mainPanel)
        Me.ForeColor = System.Drawing.Color.White
        Me.Menu = Me.mainMenu
        Me.Name = "userSearchForm"
        Me.Text = "search users"
        Me.mainPanel.ResumeLayout(False)
        Me.StatusBarPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mainPanel As System.Windows.Forms.Panel
    Friend WithEvents LabelSearch As System.Windows.Forms.Label
    Friend WithEvents TextboxSearch As System.Windows.Forms.TextBox
    Friend WithEvents ListBoxResults As System.Windows.Forms.ListBox
    Friend WithEvents StatusBarPanel As System.Windows.Forms.Panel
    Friend WithEvents StatusBarLabel As System.Windows.Forms.Label
    Friend WithEvents mReturn As System.Windows.Forms.MenuItem
    Friend WithEvents Label3charInfo As System.Windows.Forms.Label
    Friend WithEvents ButtonProfile As System.Windows.Forms.Button
    Friend WithEvents ButtonFind As System.Windows.Forms.Button
    Friend WithEvents mReset As System.Windows.Forms.MenuItem
End Class

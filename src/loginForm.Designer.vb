<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class loginForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(loginForm))
        Me.mainMenu = New System.Windows.Forms.MainMenu()
        Me.mReturn = New System.Windows.Forms.MenuItem()
        Me.mUpdate = New System.Windows.Forms.MenuItem()
        Me.mainPanel = New System.Windows.Forms.Panel()
        Me.ButtonValidate = New System.Windows.Forms.Button()
        Me.LabelPassword = New System.Windows.Forms.Label()
        Me.TextBoxPassword = New System.Windows.Forms.TextBox()
        Me.LabelUsername = New System.Windows.Forms.Label()
        Me.TextboxUsername = New System.Windows.Forms.TextBox()
        Me.mainInputPanel = New Microsoft.WindowsCE.Forms.InputPanel()
        Me.StatusBarPanel = New System.Windows.Forms.Panel()
        Me.StatusBarLabel = New System.Windows.Forms.Label()
        Me.StatusTimer = New System.Windows.Forms.Timer()
        Me.mainPanel.SuspendLayout()
        Me.StatusBarPanel.SuspendLayout()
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
        'mainPanel
        '
        Me.mainPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mainPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.mainPanel.Controls.Add(Me.ButtonValidate)
        Me.mainPanel.Controls.Add(Me.LabelPassword)
        Me.mainPanel.Controls.Add(Me.TextBoxPassword)
        Me.mainPanel.Controls.Add(Me.LabelUsername)
        Me.mainPanel.Controls.Add(Me.TextboxUsername)
        Me.mainPanel.Location = New System.Drawing.Point(0, 0)
        Me.mainPanel.Name = "mainPanel"
        Me.mainPanel.Size = New System.Drawing.Size(240, 268)
        '
        'ButtonValidate
        '
        Me.ButtonValidate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ButtonValidate.BackColor = System.Drawing.Color.Green
        Me.ButtonValidate.ForeColor = System.Drawing.Color.White
        Me.ButtonValidate.Location = New System.Drawing.Point(74, 117)
        Me.ButtonValidate.Name = "ButtonValidate"
        Me.ButtonValidate.Size = New System.Drawing.Size(92, 35)
        Me.ButtonValidate.TabIndex = 2
        Me.ButtonValidate.Text = "validate"
        '
        'LabelPassword
        '
        Me.LabelPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelPassword.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.LabelPassword.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelPassword.ForeColor = System.Drawing.Color.White
        Me.LabelPassword.Location = New System.Drawing.Point(10, 62)
        Me.LabelPassword.Name = "LabelPassword"
        Me.LabelPassword.Size = New System.Drawing.Size(224, 22)
        Me.LabelPassword.Text = "Password"
        '
        'TextBoxPassword
        '
        Me.TextBoxPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxPassword.Location = New System.Drawing.Point(7, 85)
        Me.TextBoxPassword.Name = "TextBoxPassword"
        Me.TextBoxPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxPassword.Size = New System.Drawing.Size(227, 21)
        Me.TextBoxPassword.TabIndex = 1
        '
        'LabelUsername
        '
        Me.LabelUsername.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelUsername.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.LabelUsername.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelUsername.ForeColor = System.Drawing.Color.White
        Me.LabelUsername.Location = New System.Drawing.Point(10, 10)
        Me.LabelUsername.Name = "LabelUsername"
        Me.LabelUsername.Size = New System.Drawing.Size(224, 22)
        Me.LabelUsername.Text = "Username"
        '
        'TextboxUsername
        '
        Me.TextboxUsername.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextboxUsername.Location = New System.Drawing.Point(7, 33)
        Me.TextboxUsername.Name = "TextboxUsername"
        Me.TextboxUsername.Size = New System.Drawing.Size(227, 21)
        Me.TextboxUsername.TabIndex = 0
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
        'loginForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.StatusBarPanel)
        Me.Controls.Add(Me.mainPanel)
        Me.ForeColor = System.Drawing.Color.White
        Me.Menu = Me.mainMenu
        Me.Name = "loginForm"
        Me.Text = "login (info)"
        Me.mainPanel.ResumeLayout(False)
        Me.StatusBarPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mainPanel As System.Windows.Forms.Panel
    Friend WithEvents LabelUsername As System.Windows.Forms.Label
    Friend WithEvents TextboxUsername As System.Windows.Forms.TextBox
    Friend WithEvents mReturn As System.Windows.Forms.MenuItem
    Friend WithEvents mUpdate As System.Windows.Forms.MenuItem
    Friend WithEvents LabelPassword As System.Windows.Forms.Label
    Friend WithEvents TextBoxPassword As System.Windows.Forms.TextBox
    Friend WithEvents mainInputPanel As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents StatusBarPanel As System.Windows.Forms.Panel
    Friend WithEvents StatusBarLabel As System.Windows.Forms.Label
    Friend WithEvents StatusTimer As System.Windows.Forms.Timer
    Friend WithEvents ButtonValidate As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class postForm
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
        Me.mOptions = New System.Windows.Forms.MenuItem()
        Me.mMultiMode = New System.Windows.Forms.MenuItem()
        Me.mLanguage = New System.Windows.Forms.MenuItem()
        Me.mPrivate = New System.Windows.Forms.MenuItem()
        Me.mTwitter = New System.Windows.Forms.MenuItem()
        Me.mainPanel = New System.Windows.Forms.Panel()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.TextBoxTitle = New System.Windows.Forms.TextBox()
        Me.LabelFile = New System.Windows.Forms.Label()
        Me.TextboxFile = New System.Windows.Forms.TextBox()
        Me.ButtonRecord = New System.Windows.Forms.Button()
        Me.ButtonPreview = New System.Windows.Forms.Button()
        Me.ButtonUpload = New System.Windows.Forms.Button()
        Me.StatusBarPanel = New System.Windows.Forms.Panel()
        Me.StatusBarLabel = New System.Windows.Forms.Label()
        Me.mainPanel.SuspendLayout()
        Me.StatusBarPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu
        '
        Me.mainMenu.MenuItems.Add(Me.mReturn)
        Me.mainMenu.MenuItems.Add(Me.mOptions)
        '
        'mReturn
        '
        Me.mReturn.Text = "Back"
        '
        'mOptions
        '
        Me.mOptions.MenuItems.Add(Me.mMultiMode)
        Me.mOptions.MenuItems.Add(Me.mLanguage)
        Me.mOptions.MenuItems.Add(Me.mPrivate)
        Me.mOptions.MenuItems.Add(Me.mTwitter)
        Me.mOptions.Text = "Options"
        '
        'mMultiMode
        '
        Me.mMultiMode.Text = "multi-mode"
        '
        'mLanguage
        '
        Me.mLanguage.Text = "language"
        '
        'mPrivate
        '
        Me.mPrivate.Text = "mark private"
        '
        'mTwitter
        '
        Me.mTwitter.Text = "update twitter"
        '
        'mainPanel
        '
        Me.mainPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.mainPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.mainPanel.Controls.Add(Me.ButtonUpload)
        Me.mainPanel.Controls.Add(Me.ButtonPreview)
        Me.mainPanel.Controls.Add(Me.ButtonRecord)
        Me.mainPanel.Controls.Add(Me.TextboxFile)
        Me.mainPanel.Controls.Add(Me.LabelFile)
        Me.mainPanel.Controls.Add(Me.TextBoxTitle)
        Me.mainPanel.Controls.Add(Me.LabelTitle)
        Me.mainPanel.Location = New System.Drawing.Point(0, 0)
        Me.mainPanel.Name = "mainPanel"
        Me.mainPanel.Size = New System.Drawing.Size(240, 268)
        '
        'LabelTitle
        '
        Me.LabelTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTitle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelTitle.ForeColor = System.Drawing.Color.White
        Me.LabelTitle.Location = New System.Drawing.Point(10, 10)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(224, 22)
        Me.LabelTitle.Text = "Title"
        '
        'TextBoxTitle
        '
        Me.TextBoxTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxTitle.Location = New System.Drawing.Point(7, 33)
        Me.TextBoxTitle.Name = "TextBoxTitle"
        Me.TextBoxTitle.Size = New System.Drawing.Size(227, 21)
        Me.TextBoxTitle.TabIndex = 0
        '
        'LabelFile
        '
        Me.LabelFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelFile.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelFile.ForeColor = System.Drawing.Color.White
        Me.LabelFile.Location = New System.Drawing.Point(10, 64)
        Me.LabelFile.Name = "LabelFile"
        Me.LabelFile.Size = New System.Drawing.Size(224, 22)
        Me.LabelFile.Text = "File (to upload)"
        '
        'TextboxFile
        '
        Me.TextboxFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextboxFile.Location = New System.Drawing.Point(7, 87)
        Me.TextboxFile.Name = "TextboxFile"
        Me.TextboxFile.Size = New System.Drawing.Size(227, 21)
        Me.TextboxFile.TabIndex = 1
        '
        'ButtonRecord
        '
        Me.ButtonRecord.BackColor = System.Drawing.Color.Black
        Me.ButtonRecord.ForeColor = System.Drawing.Color.White
        Me.ButtonRecord.Location = New System.Drawing.Point(7, 116)
        Me.ButtonRecord.Name = "ButtonRecord"
        Me.ButtonRecord.Size = New System.Drawing.Size(110, 25)
        Me.ButtonRecord.TabIndex = 2
        Me.ButtonRecord.Text = "record"
        '
        'ButtonPreview
        '
        Me.ButtonPreview.BackColor = System.Drawing.Color.Black
        Me.ButtonPreview.ForeColor = System.Drawing.Color.White
        Me.ButtonPreview.Location = New System.Drawing.Point(124, 116)
        Me.ButtonPreview.Name = "ButtonPreview"
        Me.ButtonPreview.Size = New System.Drawing.Size(110, 25)
        Me.ButtonPreview.TabIndex = 3
        Me.ButtonPreview.Text = "preview"
        '
        'ButtonUpload
        '
        Me.ButtonUpload.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ButtonUpload.BackColor = System.Drawing.Color.Green
        Me.ButtonUpload.ForeColor = System.Drawing.Color.White
        Me.ButtonUpload.Location = New System.Drawing.Point(7, 210)
        Me.ButtonUpload.Name = "ButtonUpload"
        Me.ButtonUpload.Size = New System.Drawing.Size(227, 25)
        Me.ButtonUpload.TabIndex = 4
        Me.ButtonUpload.Text = "upload"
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
        'postForm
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
        Me.Name = "postForm"
        Me.Text = "post a new video"
        Me.mainPanel.ResumeLayout(False)
        Me.StatusBarPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mainPanel As System.Windows.Forms.Panel
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents TextBoxTitle As System.Windows.Forms.TextBox
    Friend WithEvents LabelFile As System.Windows.Forms.Label
    Friend WithEvents TextboxFile As System.Windows.Forms.TextBox
    Friend WithEvents ButtonRecord As System.Windows.Forms.Button
    Friend WithEvents ButtonPreview As System.Windows.Forms.Button
    Friend WithEvents ButtonUpload As System.Windows.Forms.Button
    Friend WithEvents StatusBarPanel As System.Windows.Forms.Panel
    Friend WithEvents StatusBarLabel As System.Windows.Forms.Label
    Friend WithEvents mReturn As System.Windows.Forms.MenuItem
    Friend WithEvents mOptions As System.Windows.Forms.MenuItem
    Friend WithEvents mMultiMode As System.Windows.Forms.MenuItem
    Friend WithEvents mLanguage As System.Windows.Forms.MenuItem
    Friend WithEvents mPrivate As System.Windows.Forms.MenuItem
    Friend WithEvents mTwitter As System.Windows.Forms.MenuItem
End Class

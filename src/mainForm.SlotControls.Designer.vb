Partial Class mainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents PictureBoxThumb09 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelItem08 As System.Windows.Forms.Panel
    Friend WithEvents LabelItem08 As System.Windows.Forms.Label
    Friend WithEvents PanelBorder08 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxThumb08 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelItem11 As System.Windows.Forms.Panel
    Friend WithEvents LabelItem11 As System.Windows.Forms.Label
    Friend WithEvents PanelBorder11 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxThumb11 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelItem13 As System.Windows.Forms.Panel
    Friend WithEvents LabelItem13 As System.Windows.Forms.Label
    Friend WithEvents PanelBorder13 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxThumb13 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelItem12 As System.Windows.Forms.Panel
    Friend WithEvents LabelItem12 As System.Windows.Forms.Label
    Friend WithEvents PanelBorder12 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxThumb12 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelItem14 As System.Windows.Forms.Panel
    Friend WithEvents LabelItem14 As System.Windows.Forms.Label
    Friend WithEvents PanelBorder14 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxThumb14 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelItem15 As System.Windows.Forms.Panel
    Friend WithEvents LabelItem15 As System.Windows.Forms.Label
    Friend WithEvents PanelBorder15 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxThumb15 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelItem16 As System.Windows.Forms.Panel
    Friend WithEvents LabelItem16 As System.Windows.Forms.Label
    Friend WithEvents PanelBorder16 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxThumb16 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelItem20 As System.Windows.Forms.Panel
    Friend WithEvents LabelItem20 As System.Windows.Forms.Label
    Friend WithEvents PanelBorder20 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxThumb20 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelItem19 As System.Windows.Forms.Panel
    Friend WithEvents LabelItem19 As System.Windows.Forms.Label
    Friend WithEvents PanelBorder19 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxThumb19 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelItem18 As System.Windows.Forms.Panel
    Friend WithEvents LabelItem18 As System.Windows.Forms.Label
    Friend WithEvents PanelBorder18 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxThumb18 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelItem17 As System.Windows.Forms.Panel
    Friend WithEvents LabelItem17 As System.Windows.Forms.Label
    Friend WithEvents PanelBorder17 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxThumb17 As System.Windows.Forms.PictureBox
    Friend WithEvents StatusBarPanel As System.Windows.Forms.Panel
    Friend WithEvents StatusBarLabel As System.Windows.Forms.Label
    Friend WithEvents mTLSeperator1 As System.Windows.Forms.MenuItem
    Friend WithEvents mPrevious As System.Windows.Forms.MenuItem
    Friend WithEvents mNext As System.Windows.Forms.MenuItem
    Friend WithEvents mSeperator3 As System.Windows.Forms.MenuItem
    Friend WithEvents LabelLang01 As System.Windows.Forms.Label
    Friend WithEvents LabelUser03 As System.Windows.Forms.Label

End Class

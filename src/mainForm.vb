' Declares the controls of a Windows Forms window as fields: a main menu with a bookmarks item,
' nineteen date labels numbered 02 through 20, bookmark and download buttons, and a save-file
' dialog. Fields marked WithEvents can have their events bound through Handles clauses, and Friend
' access makes them visible to the rest of the assembly.
Imports System.ComponentModel
Imports System.Threading
Imports System.Web

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class mainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Private and not WithEvents, so this menu is reachable only inside the class and none of its
    ''' events can be bound with Handles.
    ''' </summary>
    Private mainMenu As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' The numbering starts at 02 rather than 01, so code that picks a label by number must use 02
    ''' to 20.
    ''' </summary>
    Friend WithEvents LabelDate03 As System.Windows.Forms.Label
    Friend WithEvents LabelDate02 As System.Windows.Forms.Label
    Friend WithEvents LabelDate04 As System.Windows.Forms.Label
    Friend WithEvents LabelDate07 As System.Windows.Forms.Label
    Friend WithEvents LabelDate06 As System.Windows.Forms.Label
    Friend WithEvents LabelDate05 As System.Windows.Forms.Label
    Friend WithEvents LabelDate08 As System.Windows.Forms.Label
    Friend WithEvents LabelDate09 As System.Windows.Forms.Label
    Friend WithEvents LabelDate10 As System.Windows.Forms.Label
    Friend WithEvents LabelDate11 As System.Windows.Forms.Label
    Friend WithEvents LabelDate12 As System.Windows.Forms.Label
    Friend WithEvents LabelDate14 As System.Windows.Forms.Label
    Friend WithEvents LabelDate13 As System.Windows.Forms.Label
    Friend WithEvents LabelDate15 As System.Windows.Forms.Label
    Friend WithEvents LabelDate18 As System.Windows.Forms.Label
    Friend WithEvents LabelDate17 As System.Windows.Forms.Label
    Friend WithEvents LabelDate16 As System.Windows.Forms.Label
    Friend WithEvents LabelDate19 As System.Windows.Forms.Label
    Friend WithEvents LabelDate20 As System.Windows.Forms.Label
    Friend WithEvents mBookmarks As System.Windows.Forms.MenuItem
    Friend WithEvents ButtonBookmark As System.Windows.Forms.Button
    Friend WithEvents ButtonDownload As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog

    'Declarations

    'Local Settings

End Class

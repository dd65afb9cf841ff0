' Declares the designer side of a Windows Forms window: the controls it shows and a few public
' fields that any code holding the form can read or change. The controls form three numbered item
' groups (01 to 03), plus an action panel, a filter panel, a status bar, a timer and a menu. The
' constructor runs InitializeComponent, and Dispose releases the components container before the
' base form's own cleanup.
Option Strict On
Option Explicit On

Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class bookmarkForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A MainMenu field, not WithEvents, so it raises no handled events itself; its items below are
    ''' WithEvents instead.
    ''' </summary>
    Private mainMenu As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' Groups 01, 02 and 03 share one shape: an item panel, four labels, a border panel and a
    ''' thumbnail picture box.
    ''' </summary>
    Friend WithEvents PanelItem03 As System.Windows.Forms.Panel
    Friend WithEvents LabelDate03 As System.Windows.Forms.Label
    Friend WithEvents LabelUser03 As System.Windows.Forms.Label
    Friend WithEvents LabelLang03 As System.Windows.Forms.Label
    Friend WithEvents LabelItem03 As System.Windows.Forms.Label
    Friend WithEvents PanelBorder03 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxThumb03 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelItem02 As System.Windows.Forms.Panel
    Friend WithEvents LabelDate02 As System.Windows.Forms.Label
    Friend WithEvents LabelUser02 As System.Windows.Forms.Label
    Friend WithEvents LabelLang02 As System.Windows.Forms.Label
    Friend WithEvents LabelItem02 As System.Windows.Forms.Label
    Friend WithEvents PanelBorder02 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxThumb02 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelItem01 As System.Windows.Forms.Panel
    Friend WithEvents LabelDate01 As System.Windows.Forms.Label
    Friend WithEvents LabelUser01 As System.Windows.Forms.Label
    Friend WithEvents LabelLang01 As System.Windows.Forms.Label
    Friend WithEvents LabelItem01 As System.Windows.Forms.Label
    Friend WithEvents PanelBorder01 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxThumb01 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelActions As System.Windows.Forms.Panel
    Friend WithEvents LabelLink As System.Windows.Forms.Label
    Friend WithEvents ButtonRemove As System.Windows.Forms.Button
    Friend WithEvents ButtonThread As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    ''' <summary>
    ''' A Forms Timer raises Tick on the UI thread, so its handlers may touch these controls
    ''' directly.
    ''' </summary>
    Friend WithEvents StatusTimer As System.Windows.Forms.Timer
    Friend WithEvents FilterPanel As System.Windows.Forms.Panel
    Friend WithEvents ButtonFilterSet As System.Windows.Forms.Button
    Friend WithEvents TextboxFilter As System.Windows.Forms.TextBox
    Friend WithEvents StatusBarPanel As System.Windows.Forms.Panel
    Friend WithEvents StatusBarLabel As System.Windows.Forms.Label
    Friend WithEvents mDashboard As System.Windows.Forms.MenuItem
    Friend WithEvents mRefresh As System.Windows.Forms.MenuItem
    Friend WithEvents mSeperator1 As System.Windows.Forms.MenuItem
    Friend WithEvents mPrevious As System.Windows.Forms.MenuItem
    Friend WithEvents mNext As System.Windows.Forms.MenuItem
    Friend WithEvents mSeperator2 As System.Windows.Forms.MenuItem
    Friend WithEvents mTLOptions As System.Windows.Forms.MenuItem
    Friend WithEvents mFilter As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' Starts as an empty string, not Nothing, so string comparisons on it need no null check.
    ''' </summary>
    Public bookmarkFilter As String = ""
    Public currentBookmarkFile As String = ""
    ''' <summary>
    ''' Both coordinates start at zero until set.
    ''' </summary>
    Public startMouseDownCordX As Integer = 0
    Public startMouseDownCordY As Integer = 0
    ''' <summary>
    ''' Starts at the negative value -1032; being Public, other code can replace it.
    ''' </summary>
    Public maxNegHeight As Integer = -1032
    Public offsetStart As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, cleanup comes from the finalizer, so managed components are
        ' left alone; a Nothing container is skipped.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class

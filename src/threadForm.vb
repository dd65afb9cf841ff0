' Declares a Windows Forms window made of six item panels, seven thumbnail picture boxes with
' border panels, a bookmark menu item, a download button and a save dialog. It also keeps public
' fields describing one thread and the starting point of a mouse drag. The constructor builds the
' controls, and Dispose releases the designer-owned components before the base form cleans up.
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Threading
Imports System.Drawing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class threadForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared without WithEvents, so no Handles clause can attach to this menu; only mBookmark
    ''' below can be wired that way.
    ''' </summary>
    Private mainMenu As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' WithEvents lets handler methods bind through Handles clauses. Groups 01 to 06 each have an
    ''' item panel with four labels, a border panel and a thumbnail. Group 07 has only a border
    ''' panel and a thumbnail.
    ''' </summary>
    Friend WithEvents PanelBorder07 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxThumb07 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelItem06 As System.Windows.Forms.Panel
    Friend WithEvents LabelDate06 As System.Windows.Forms.Label
    Friend WithEvents LabelUser06 As System.Windows.Forms.Label
    Friend WithEvents LabelLang06 As System.Windows.Forms.Label
    Friend WithEvents LabelItem06 As System.Windows.Forms.Label
    Friend WithEvents PanelBorder06 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxThumb06 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelItem05 As System.Windows.Forms.Panel
    Friend WithEvents LabelDate05 As System.Windows.Forms.Label
    Friend WithEvents LabelUser05 As System.Windows.Forms.Label
    Friend WithEvents LabelLang05 As System.Windows.Forms.Label
    Friend WithEvents LabelItem05 As System.Windows.Forms.Label
    Friend WithEvents PanelBorder05 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxThumb05 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelItem04 As System.Windows.Forms.Panel
    Friend WithEvents LabelDate04 As System.Windows.Forms.Label
    Friend WithEvents LabelUser04 As System.Windows.Forms.Label
    Friend WithEvents LabelLang04 As System.Windows.Forms.Label
    Friend WithEvents LabelItem04 As System.Windows.Forms.Label
    Friend WithEvents PanelBorder04 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxThumb04 As System.Windows.Forms.PictureBox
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
    Friend WithEvents mBookmark As System.Windows.Forms.MenuItem
    Friend WithEvents ButtonDownload As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog

#Region "Variables"


    ''' <summary>
    ''' Starts as a single space, unlike the other thread fields, which start empty, so a check for
    ''' an empty string will not treat this default as unset.
    ''' </summary>
    Public threadID As String = " "
    Public threadTitle As String = ""
    Public threadThumbURL As String = ""
    Public threadIsPrivate As Boolean = False
    Public threadUser As String = ""
    Public threadDate As String = ""
    Public threadLang As String = ""
    Public threadFilter As String = ""


    ''' <summary>
    ''' Drag state is public and starts at zero; maxNegHeight starts at -1032 and offsetStart at
    ''' zero.
    ''' </summary>
    Public startMouseDownCordX As Integer = 0
    Public startMouseDownCordY As Integer = 0
    Public maxNegHeight As Integer = -1032
    Public offsetStart As Integer = 0
#End Region

    ''' <summary>
    ''' In Visual Basic, field initializers run before the rest of the constructor body, so every
    ''' thread and drag field already holds its default when InitializeComponent creates the
    ''' controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The check is skipped when disposing is False (finalizer path) or when no component
        ' container was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always called so the base form releases its window handle and child controls, even when
        ' components is Nothing.
        MyBase.Dispose(disposing)
    End Sub


#Region "Bookmark"
#End Region

#Region "Events"

#End Region

End Class

' Partial WinForms form whose constructor builds the designer controls, whose Dispose releases the
' designer's component container before base cleanup, and whose public fields hold profile strings
' plus mouse-coordinate and offset integers.
Imports System.Threading
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Security.Cryptography

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class userProfileForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is False on finalizer calls, when managed objects must not be
        ' touched, and components stays Nothing if no container-owned parts exist.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LabelReplies01 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxThumb01 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Starts as a single space, so an empty-string test treats it as already set.
    ''' </summary>
    Public profileUser As String = " "
    Public profileFilter As String = ""

    Public startMouseDownCordX As Int32 = 0
    Public startMouseDownCordY As Int32 = 0
    Public maxNegHeight As Int32 = -1220
    Public offsetStart As Int32 = 0
    Public profileVidURL As String = ""

End Class

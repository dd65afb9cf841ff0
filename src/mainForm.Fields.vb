' Holds the main form's application paths, preferences, timing and language-pack state as public
' fields, plus its constructor and dispose logic. The paths are built from the application path
' when the fields initialize.
Imports System.Web

Partial Public Class mainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

#Region "Variables"

    'app
    Public appTitle As String = "mValrovik (alpha)"
    Public appPath As String = commonClass.ApplicationPath()
    ''' <summary>
    ''' Field initializers run in declaration order, so appPath must stay above every path built
    ''' from it, or those paths would start from an empty value.
    ''' </summary>
    Public appThumbsPath As String = appPath & "\thumbs"
    Public appCachePath As String = appPath & "\cache"
    Public appBookmarksPath As String = appPath & "\bookmarks"
    Public appVersion As String = "1.0.0.11"

    'ms
    Public msDefaultNum As Integer = commonClass.MinutesToMilliseconds(3)

    Public pollMinimizedBool As Boolean = False
    Public startMouseDownCordX As Integer = 0
    Public startMouseDownCordY As Integer = 0
    Public maxNegHeight As Integer = -1032
    Public offsetStart As Integer = 0

    'preferences
    Public loginUsername As String = ""
    Public loginPassword As String = ""
    Public alwaysTwitter As Boolean = False
    Public defaultTimeline As String = "public"
    Public timelineFilter As String = ""
    Public autoClean As Boolean = False
    Public autoRefresh As Boolean = False
    Public autoCheck As Boolean = False
    Public screenPortrait As Boolean = False
    ''' <summary>
    ''' Starts at the same three-minute value as msDefaultNum, produced by the same conversion call.
    ''' </summary>
    Public refreshInterval As Integer = commonClass.MinutesToMilliseconds(3)

    'general
    Public firstLoad As Boolean = False
    ''' <summary>
    ''' Both default thumbnail files depend on appThumbsPath, so they must stay declared after it.
    ''' </summary>
    Public defaultThumbFile As String = appThumbsPath & "\_thumb.jpg"
    Public defaultThumbProfileFile As String = appThumbsPath & "\_thumb-sq.jpg"

    'language pack
    Public baseVersion As String = ""
    Public loadedLanguageBaseName As String = ""
    Public loadedLanguageBaseCode As String = ""
    Public loadedLanguageBaseVersion As String = ""

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    ' Disposes resources used by the form.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are released only on an explicit dispose; the base call below runs in
        ' both cases.
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class

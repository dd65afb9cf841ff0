Imports System.Net

' Starts the site stand-in once, in this process, and points the program's web requests at it
' as http_proxy does for the started program.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Site
    Private server As SiteStub.SiteServer

    Private serverPort As Integer

    ''' <summary>Points the program at the shared stand-in, started once with its seed data.</summary>
    Public Sub EnsureStarted()
        If server Is Nothing Then server = StartFresh()
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & serverPort & "/")
    End Sub

    ''' <summary>Starts a stand-in of its own, for a test that changes the site, and points the
    ''' program at it until the next EnsureStarted.</summary>
    Public Function StartFresh() As SiteStub.SiteServer
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Dim fresh As New SiteStub.SiteServer(port)
        fresh.Start()
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port & "/")
        If server Is Nothing Then serverPort = port
        Return fresh
    End Function

    ''' <summary>The program's main form as its own code sees it, loaded as at the start.</summary>
    Public Function LoadedMainForm() As mainForm
        EnsureStarted()
        Dim form As mainForm = Global.symezo.My.MyProject.Forms.mainForm
        If Not form.Visible Then form.Show()
        Windows.Forms.Application.DoEvents()
        Return form
    End Function
End Module

Public Module Slots
    ''' <summary>The texts of the named label in the visible slots of a list form, in order.</summary>
    Public Function Shown(ByVal form As Windows.Forms.Form, ByVal label As String) As List(Of String)
        Dim texts As New List(Of String)
        For slot As Integer = 1 To 20
            Dim panel = form.Controls.Find("PanelItem" & slot.ToString("00"), True)
            If panel.Length > 0 AndAlso panel(0).Visible Then texts.Add(form.Controls.Find(label & slot.ToString("00"), True)(0).Text)
        Next
        Return texts
    End Function

    ''' <summary>The number ("01" to "20") of the slot that lists the video.</summary>
    Public Function Holding(ByVal form As Windows.Forms.Form, ByVal videoId As String) As String
        For slot As Integer = 1 To 20
            If Equals(form.Controls.Find("PictureBoxThumb" & slot.ToString("00"), True)(0).Tag, videoId) Then Return slot.ToString("00")
        Next
        Return Nothing
    End Function
End Module

Public Module Gestures
    ''' <summary>Double-clicks a control as the user would.</summary>
    Public Sub DoubleClick(ByVal target As Windows.Forms.Control)
        GetType(Windows.Forms.Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {EventArgs.Empty})
    End Sub

    ''' <summary>Runs the action, which opens the dialog modally; the dialog is inspected once it
    ''' shows and its loop is idle (each time it is shown, as a dialog shown again raises no
    ''' second Shown), then closed. Returns what inspect found, or Nothing when it never showed.</summary>
    Public Function WhenShown(Of T)(ByVal dialog As Windows.Forms.Form, ByVal action As Action, ByVal inspect As Func(Of T)) As T
        Dim found As T = Nothing
        Dim inspected As Boolean = False
        Dim handler As EventHandler = Sub(s, e)
                                          If inspected OrElse Not dialog.Visible Then Return
                                          inspected = True
                                          found = inspect()
                                          dialog.Close()
                                      End Sub
        AddHandler Windows.Forms.Application.Idle, handler
        action()
        RemoveHandler Windows.Forms.Application.Idle, handler
        Return found
    End Function

    ''' <summary>Moves the pointer to the left edge of a list item (its own panel, not a label or
    ''' picture) and returns that point on the screen.</summary>
    Public Function PointAt(ByVal item As Windows.Forms.Control) As Drawing.Point
        Dim edge As Drawing.Point = item.PointToScreen(New Drawing.Point(1, item.Height \ 2))
        Xdo("mousemove " & edge.X & " " & edge.Y)
        Return edge
    End Function

    ''' <summary>Drags the list up as the user would: the button pressed on the item's left edge,
    ''' then the given number of small moves up.</summary>
    Public Sub DragUp(ByVal item As Windows.Forms.Control, ByVal moves As Integer)
        PointAt(item)
        Xdo("mousedown 1")
        For i As Integer = 1 To moves : Xdo("mousemove_relative -- 0 -10") : Next
        Xdo("mouseup 1")
    End Sub

    ''' <summary>Runs xdotool, the user's mouse and keyboard on the X display, and returns its first
    ''' line of output; gives up after a minute.</summary>
    Public Function Xdo(ByVal arguments As String) As String
        Dim run As New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using tool As Process = Process.Start(run)
            If Not tool.WaitForExit(60000) Then tool.Kill()
            Dim printed As String = tool.StandardOutput.ReadToEnd().Trim()
            Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(200)
            Windows.Forms.Application.DoEvents()
            Return printed.Split(ControlChars.Lf)(0)
        End Using
    End Function
End Module

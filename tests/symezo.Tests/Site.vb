Imports System.Net

' Starts the site stand-in once, in this process, and points the program's web requests at it
' as http_proxy does for the started program.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Site
    Private server As SiteStub.SiteServer

    Public Sub EnsureStarted()
        If server IsNot Nothing Then Return
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        server = New SiteStub.SiteServer(port)
        server.Start()
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port & "/")
    End Sub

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
End Module

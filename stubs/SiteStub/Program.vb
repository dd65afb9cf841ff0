' Stand-in for the site: starts SiteServer on the port given as the first argument, or in the
' setting SYMEZO_STUB_PORT, else 8642, and serves until the process is ended.
Module Program
    Sub Main(ByVal args As String())
        Dim port As Integer = SiteServer.DefaultPort()
        If args.Length > 0 Then port = CInt(args(0))
        Dim server As New SiteServer(port)
        server.Start()
        Console.WriteLine("site stand-in listening on port " & port)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module

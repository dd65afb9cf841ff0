' Stand-in for the site's hosts. Every request reaches it through http_proxy with its full URL,
' and it answers by host and path.
Public Class SiteServer
    Private ReadOnly listener As New HttpListener()
    Private placeholderBytes As Byte()

    Public Shared Function DefaultPort() As Integer
        Dim setting As String = Environment.GetEnvironmentVariable("SYMEZO_STUB_PORT")
        If String.IsNullOrEmpty(setting) Then Return 8642
        Return CInt(setting)
    End Function

    Public Sub New(ByVal port As Integer)
        listener.Prefixes.Add("http://*:" & port & "/")
    End Sub

    Public Sub Start()
        listener.Start()
        Dim worker As New Threading.Thread(AddressOf Serve)
        worker.IsBackground = True
        worker.Start()
    End Sub

    Public Sub [Stop]()
        listener.Close()
    End Sub

    Private Sub Serve()
        While listener.IsListening
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch ex As Exception
                Exit While
            End Try
            Try
                Answer(context)
            Catch ex As Exception
                Console.Error.WriteLine(ex.ToString())
                context.Response.StatusCode = 500
            End Try
            context.Response.Close()
        End While
    End Sub

    Private Sub Answer(ByVal context As HttpListenerContext)
        Dim path As String = context.Request.Url.AbsolutePath.ToLower()
        If path.StartsWith("/images/") Then
            Send(context, "image/jpeg", Placeholder())
        Else
            context.Response.StatusCode = 404
        End If
    End Sub

    Private Shared Sub Send(ByVal context As HttpListenerContext, ByVal contentType As String, ByVal body As Byte())
        context.Response.ContentType = contentType
        context.Response.ContentLength64 = body.Length
        context.Response.OutputStream.Write(body, 0, body.Length)
    End Sub

    ''' <summary>A blank grey picture, made once, served for every thumbnail and profile picture.</summary>
    Private Function Placeholder() As Byte()
        If placeholderBytes Is Nothing Then
            Using bmp As New Drawing.Bitmap(80, 60), g As Drawing.Graphics = Drawing.Graphics.FromImage(bmp), ms As New MemoryStream()
                g.Clear(Drawing.Color.Gray)
                bmp.Save(ms, Drawing.Imaging.ImageFormat.Jpeg)
                placeholderBytes = ms.ToArray()
            End Using
        End If
        Return placeholderBytes
    End Function
End Class

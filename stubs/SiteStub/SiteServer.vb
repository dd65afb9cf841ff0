' Stand-in for the site's hosts. Every request reaches it through http_proxy with its full URL,
' and it answers by host and path from the state it holds: users, follows, videos and threads,
' seeded from seed.xml.
Public Class SiteServer
    Public Const PageSize As Integer = 20
    Private Const VideoServer As String = "http://v.valrovik.com"

    Public Class SiteUser
        Public Name, Password, FirstName, LastName, Location, Description As String
        Public Follows As New List(Of String)
    End Class

    Public Class SiteVideo
        Public Id, User, Title, Language, ThreadId, ReplyOf, ToUser As String
        Public CreatedAt As DateTime
        Public IsPrivate As Boolean
        Public Bytes As Byte()
    End Class

    Public Class SiteRelease
        Public Platform, Url As String
        Public Version As Version
    End Class

    Public ReadOnly Releases As New List(Of SiteRelease)
    Public ReadOnly Users As New List(Of SiteUser)
    Public ReadOnly Videos As New List(Of SiteVideo)
    Private ReadOnly sessions As New Dictionary(Of String, String)
    Private ReadOnly listener As New HttpListener()
    Private placeholderBytes As Byte()

    Public Shared Function DefaultPort() As Integer
        Dim setting As String = Environment.GetEnvironmentVariable("SYMEZO_STUB_PORT")
        If String.IsNullOrEmpty(setting) Then Return 8642
        Return CInt(setting)
    End Function

    Public Sub New(ByVal port As Integer)
        listener.Prefixes.Add("http://*:" & port & "/")
        Seed(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "seed.xml"))
    End Sub

    Private Sub Seed(ByVal file As String)
        Dim site As XElement = XElement.Load(file)
        For Each u As XElement In site.<user>
            Dim user As New SiteUser With {.Name = u.@name, .Password = u.@password, .FirstName = u.@<first-name>,
                .LastName = u.@<last-name>, .Location = u.@location, .Description = u.@description}
            user.Follows.AddRange(u.<follows>.Select(Function(f) f.Value))
            Users.Add(user)
        Next
        For Each r As XElement In site.<release>
            Releases.Add(New SiteRelease With {.Platform = r.@platform, .Version = New Version(r.@version), .Url = r.@url})
        Next
        ' Each seeded video gets a short UTF-8 text as its bytes rather than MP4 data, so what
        ' /mp4/ serves for it here is not a playable video.
        For Each v As XElement In site.<video>
            AddVideo(v.@id, v.@user, v.@title, v.@language, v.@replyof, v.@to, DateTime.UtcNow.AddMinutes(-CInt(v.@age)),
                     Encoding.UTF8.GetBytes("stand-in video " & v.@id))
        Next
    End Sub

    ''' <summary>Adds a video: a reply joins the thread of the video it answers; a video sent to
    ''' a user is private.</summary>
    Public Function AddVideo(ByVal id As String, ByVal user As String, ByVal title As String, ByVal language As String,
                             ByVal replyOf As String, ByVal toUser As String, ByVal createdAt As DateTime, ByVal bytes As Byte()) As SiteVideo
        Dim answered As SiteVideo = FindVideo(replyOf)
        Dim video As New SiteVideo With {.Id = id, .User = user, .Title = title, .Language = language,
            .ReplyOf = If(answered Is Nothing, "", answered.Id), .ToUser = If(toUser, ""), .CreatedAt = createdAt, .Bytes = bytes}
        video.IsPrivate = video.ToUser.Length > 0
        video.ThreadId = If(answered Is Nothing, id, answered.ThreadId)
        Videos.Add(video)
        Return video
    End Function

    Private Function FindVideo(ByVal id As String) As SiteVideo
        Return Videos.FirstOrDefault(Function(v) v.Id = id)
    End Function

    Private Function FindUser(ByVal name As String) As SiteUser
        Return Users.FirstOrDefault(Function(u) u.Name = name)
    End Function

    Public Shared Function PasswordHash(ByVal username As String, ByVal password As String) As String
        Using md5 As Security.Cryptography.MD5 = Security.Cryptography.MD5.Create()
            Return BitConverter.ToString(md5.ComputeHash(Encoding.UTF8.GetBytes(username & password))).Replace("-", "").ToLower()
        End Using
    End Function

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
        Dim request As HttpListenerRequest = context.Request
        Dim host As String = request.Url.Host.ToLower()
        Dim parts As String() = request.Url.AbsolutePath.ToLower().Trim("/"c).Split("/"c)
        Dim last As String = parts(parts.Length - 1)
        Dim viewer As String = SessionUser(request.QueryString("sid"))
        If host = "api.valrovik.com" AndAlso request.Url.AbsolutePath.ToLower() = "/login/auth" Then
            SendText(context, "application/json", Login(request.QueryString("username"), request.QueryString("password")))
        ElseIf host = "api.valrovik.com" AndAlso last.EndsWith(".xml") Then
            Dim id As String = last.Substring(0, last.Length - 4)
            Dim found As IEnumerable(Of SiteVideo) = Nothing
            Dim offset As Integer = 0
            Integer.TryParse(request.QueryString("offset"), offset)
            If parts.Length = 1 AndAlso id = "videos" Then
                found = Videos.Where(Function(v) Not v.IsPrivate).OrderByDescending(Function(v) v.CreatedAt)
            ElseIf parts.Length = 1 AndAlso id = "users" Then
                SendXml(context, UserRecords(If(request.QueryString("username"), "").ToLower(), offset))
                Return
            ElseIf parts.Length = 2 AndAlso parts(0) = "videos" AndAlso FindVideo(id) IsNot Nothing Then
                SendXml(context, New XElement("hash", VideoFields(FindVideo(id))))
                Return
            ElseIf parts.Length = 2 AndAlso parts(0) = "threads" Then
                found = Videos.Where(Function(v) v.ThreadId = id AndAlso CanSee(v, viewer)).OrderBy(Function(v) v.CreatedAt)
            ElseIf parts.Length >= 3 AndAlso parts(0) = "users" AndAlso FindUser(parts(1)) IsNot Nothing Then
                found = UserFeed(FindUser(parts(1)), String.Join("/", parts.Skip(2)), viewer)
            End If
            If found Is Nothing Then
                context.Response.StatusCode = 404
            Else
                SendXml(context, <records><%= found.Skip(offset).Take(PageSize).Select(Function(v) <record><%= VideoFields(v) %></record>) %></records>)
            End If
        ElseIf host = "www.dorneto.com" AndAlso parts(0) = "upload.asmx" AndAlso request.HttpMethod = "POST" Then
            SendXml(context, CheckVersion(request), "text/xml")
        ElseIf host = "m.valrovik.com" AndAlso parts(0) = "upload" AndAlso request.HttpMethod = "POST" Then
            context.Response.StatusCode = If(Upload(request), 200, 403)
        ElseIf host = "v.valrovik.com" AndAlso parts(0) = "mp4" AndAlso FindVideo(last.Replace(".mp4", "")) IsNot Nothing Then
            Send(context, "video/mp4", FindVideo(last.Replace(".mp4", "")).Bytes)
        ElseIf last.EndsWith(".jpg") Then
            Send(context, "image/jpeg", Placeholder())
        Else
            context.Response.StatusCode = 404
        End If
    End Sub

    ''' <summary>A multipart upload (username, password hash, title, replyof, language, file
    ''' inputfile) from a known user becomes a new video; a title "@name ..." sends it privately
    ''' to that user.</summary>
    Private Function Upload(ByVal request As HttpListenerRequest) As Boolean
        Dim fields As Dictionary(Of String, Byte()) = MultipartFields(request)
        Dim text As Func(Of String, String) = Function(name) If(fields.ContainsKey(name), Encoding.UTF8.GetString(fields(name)).Trim(), "")
        Dim user As SiteUser = FindUser(text("username").ToLower())
        If user Is Nothing OrElse PasswordHash(user.Name, user.Password) <> text("password") OrElse Not fields.ContainsKey("inputfile") Then Return False
        Dim title As String = text("title")
        Dim toUser As String = ""
        If title.StartsWith("@") Then
            Dim addressee As SiteUser = FindUser(title.Substring(1).Split(" "c)(0).ToLower())
            If addressee IsNot Nothing Then toUser = addressee.Name
        End If
        AddVideo("v" & (Videos.Count + 1).ToString("000"), user.Name, title, text("language"), text("replyof"), toUser, DateTime.UtcNow, fields("inputfile"))
        Return True
    End Function

    ''' <summary>The parts of a multipart/form-data body by name, their content as bytes.</summary>
    Private Shared Function MultipartFields(ByVal request As HttpListenerRequest) As Dictionary(Of String, Byte())
        Dim fields As New Dictionary(Of String, Byte())
        Dim latin1 As Encoding = Encoding.GetEncoding("iso-8859-1")
        Dim body As String
        Using reader As New StreamReader(request.InputStream, latin1)
            body = reader.ReadToEnd()
        End Using
        Dim boundary As String = request.ContentType.Substring(request.ContentType.IndexOf("boundary=") + 9)
        For Each part As String In body.Split({"--" & boundary}, StringSplitOptions.None)
            Dim headerEnd As Integer = part.IndexOf(vbCrLf & vbCrLf)
            Dim nameAt As Integer = part.IndexOf("name=""")
            If headerEnd < 0 OrElse nameAt < 0 OrElse nameAt > headerEnd Then Continue For
            Dim name As String = part.Substring(nameAt + 6, part.IndexOf(""""c, nameAt + 6) - nameAt - 6)
            Dim content As String = part.Substring(headerEnd + 4)
            If content.EndsWith(vbCrLf) Then content = content.Substring(0, content.Length - 2)
            fields(name) = latin1.GetBytes(content)
        Next
        Return fields
    End Function

    ''' <summary>SOAP CheckVersion(platform, clientVersion): the download link of the latest release
    ''' for the platform when it is newer than the client's version, else an empty string.</summary>
    Private Function CheckVersion(ByVal request As HttpListenerRequest) As XElement
        Dim ns As XNamespace = "http://www.dorneto.com/"
        Dim asked As XElement = XElement.Load(request.InputStream)
        Dim platform As String = asked.Descendants(ns + "platform").First().Value
        Dim clientVersion As New Version(asked.Descendants(ns + "clientVersion").First().Value)
        Dim release As SiteRelease = Releases.FirstOrDefault(Function(r) r.Platform = platform)
        Dim link As String = ""
        If release IsNot Nothing AndAlso release.Version > clientVersion Then link = release.Url
        Return <soap:Envelope xmlns:soap="http://schemas.xmlsoap.org/soap/envelope/">
                   <soap:Body>
                       <CheckVersionResponse xmlns="http://www.dorneto.com/">
                           <CheckVersionResult><%= link %></CheckVersionResult>
                       </CheckVersionResponse>
                   </soap:Body>
               </soap:Envelope>
    End Function

    Private Function Login(ByVal username As String, ByVal hash As String) As String
        Dim user As SiteUser = FindUser(If(username, "").ToLower())
        If user Is Nothing OrElse PasswordHash(user.Name, user.Password) <> hash Then Return "{""login"":{""success"":""false""}}"
        Dim sid As String = Guid.NewGuid().ToString("N")
        sessions(sid) = user.Name
        Return "{""login"":{""sid"":""" & sid & """,""success"":""true""}}"
    End Function

    Private Function SessionUser(ByVal sid As String) As String
        Dim name As String = ""
        If sid IsNot Nothing Then sessions.TryGetValue(sid, name)
        Return If(name, "")
    End Function

    ''' <summary>A private video is seen by its sender and the user it was sent to.</summary>
    Private Shared Function CanSee(ByVal video As SiteVideo, ByVal viewer As String) As Boolean
        Return Not video.IsPrivate OrElse video.User = viewer OrElse video.ToUser = viewer
    End Function

    ''' <summary>videos.xml: the user's own; follows/videos.xml: of those the user follows;
    ''' replies.xml (the inbox, with the user's own sid): replies to the user's videos and
    ''' videos sent to the user.</summary>
    Private Function UserFeed(ByVal user As SiteUser, ByVal feed As String, ByVal viewer As String) As IEnumerable(Of SiteVideo)
        Dim found As IEnumerable(Of SiteVideo) = Nothing
        If feed = "videos.xml" Then
            found = Videos.Where(Function(v) v.User = user.Name AndAlso CanSee(v, viewer))
        ElseIf feed = "follows/videos.xml" Then
            found = Videos.Where(Function(v) user.Follows.Contains(v.User) AndAlso Not v.IsPrivate)
        ElseIf feed = "replies.xml" AndAlso viewer = user.Name Then
            found = Videos.Where(Function(v) v.User <> user.Name AndAlso (v.ToUser = user.Name OrElse
                (v.ReplyOf.Length > 0 AndAlso FindVideo(v.ReplyOf).User = user.Name AndAlso CanSee(v, viewer))))
        End If
        If found Is Nothing Then Return Nothing
        Return found.OrderByDescending(Function(v) v.CreatedAt)
    End Function

    Private Function VideoFields(ByVal video As SiteVideo) As XElement()
        ' The url-flv link points at /flv/ on the video host, a path this stub never serves:
        ' Answer gives it 404, and only /mp4/ returns a video's bytes.
        Return {<source-server><%= VideoServer %></source-server>,
                <title><%= video.Title %></title>,
                <thread-posts><%= Videos.Where(Function(v) v.ThreadId = video.ThreadId).Count() %></thread-posts>,
                <video-id><%= video.Id %></video-id>,
                <is-private><%= video.IsPrivate.ToString().ToLower() %></is-private>,
                <username><%= video.User %></username>,
                <thread-id><%= video.ThreadId %></thread-id>,
                <url-flv><%= VideoServer & "/flv/" & video.Id & ".flv" %></url-flv>,
                <url-thumbnail><%= VideoServer & "/thumbs/" & video.Id & ".jpg" %></url-thumbnail>,
                <created-at><%= video.CreatedAt.ToString("yyyy-MM-dd'T'HH:mm:ss.fff'Z'") %></created-at>,
                <language><%= video.Language %></language>}
    End Function

    ''' <summary>users.xml?username=X: the users whose name holds X.</summary>
    Private Function UserRecords(ByVal part As String, ByVal offset As Integer) As XElement
        Dim found = Users.Where(Function(u) part.Length > 0 AndAlso u.Name.Contains(part)).Skip(offset).Take(PageSize)
        Return <records><%= From u In found
                            Let first = Videos.Where(Function(v) v.User = u.Name AndAlso Not v.IsPrivate).OrderBy(Function(v) v.CreatedAt).FirstOrDefault()
                            Select <record>
                                       <username><%= u.Name %></username>
                                       <first-name><%= u.FirstName %></first-name>
                                       <last-name><%= u.LastName %></last-name>
                                       <description><%= u.Description %></description>
                                       <url-profile-image><%= VideoServer & "/profiles/" & u.Name & ".jpg" %></url-profile-image>
                                       <url-profile-video><%= If(first Is Nothing, "", "http://valrovik.com/videos/" & first.Id) %></url-profile-video>
                                       <location><%= u.Location %></location>
                                   </record> %></records>
    End Function

    Private Shared Sub SendXml(ByVal context As HttpListenerContext, ByVal xml As XElement, Optional ByVal contentType As String = "application/xml")
        SendText(context, contentType, "<?xml version=""1.0"" encoding=""UTF-8""?>" & xml.ToString())
    End Sub

    Private Shared Sub SendText(ByVal context As HttpListenerContext, ByVal contentType As String, ByVal text As String)
        Send(context, contentType & "; charset=utf-8", Encoding.UTF8.GetBytes(text))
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

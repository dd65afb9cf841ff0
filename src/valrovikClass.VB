Imports System.IO
Imports System.Text
Imports System.Net
Imports Microsoft.VisualBasic

Public Class valrovikClass
    Public Shared apiURL As String = "http://api.valrovik.com"
    Public Shared mURL As String = "http://m.valrovik.com"

#Region "Private API Helpers"
    Public Shared Function GetContentType(ByVal fileName As String) As String
        Dim extension As String
        Dim contentType As String = "application/octet-stream"
        extension = commonClass.GetFileExtension(fileName.Trim)

        If extension.ToLower = "mpeg" Then contentType = "video/mpeg"
        If extension.ToLower = "mpg" Then contentType = "video/mpeg"
        If extension.ToLower = "mpe" Then contentType = "video/mpeg"
        If extension.ToLower = "mpv2" Then contentType = "video/mpeg-2"
        If extension.ToLower = "mp2v" Then contentType = "video/mpeg-2"
        If extension.ToLower = "qt" Then contentType = "video/quicktime"
        If extension.ToLower = "mov" Then contentType = "video/quicktime"
        If extension.ToLower = "avi" Then contentType = "video/avi"
        If extension.ToLower = "divx" Then contentType = "video/avi"
        If extension.ToLower = "divx" Then contentType = "video/avi"
        If extension.ToLower = "asf" Then contentType = "video/x-ms-asf"
        If extension.ToLower = "wmv" Then contentType = "video/x-ms-wmv"
        If extension.ToLower = "mp4" Then contentType = "video/mp4"
        If extension.ToLower = "flv" Then contentType = "video/x-flv"
        If extension.ToLower = "3gpp" Then contentType = "video/3gpp"
        If extension.ToLower = "3gp" Then contentType = "video/3gpp"
        If extension.ToLower = "3g2" Then contentType = "video/3gpp"

        Return contentType
    End Function
    Public Shared Function GetTagValue(ByVal input As String, ByVal tag As String) As String
        Dim allRows() As String
        Dim returnValue As String = ""
        Dim endTag As String
        Dim startTag As String
        Dim value As Object
        Dim cleanTag As String = tag.Trim
        cleanTag = cleanTag.Replace("<", "")
        cleanTag = cleanTag.Replace(">", "")
        cleanTag = cleanTag.Replace("/", "")
        allRows = input.Split(Chr(13))
        value = Nothing

        startTag = "<" & cleanTag.Trim.ToLower & ">"
        endTag = "</" & cleanTag.Trim.ToLower & ">"

        For Each value In allRows
            If InStr(CType(value, String), startTag) > 0 And InStr(CType(value, String), endTag) > 0 Then
                Dim allRowsTrim As String
                Dim iStart As Integer
                Dim iEnd As Integer
                Dim iEndStart As Integer
                Dim iEndEnd As Integer
                Dim iStartPos As Integer
                Dim iWidth As Integer
                Dim iNewText As String

                allRowsTrim = value.ToString.Trim
                ' find both start and ending tags and find ? next to start tag and the same ending tag
                iStart = allRowsTrim.IndexOf(startTag)
                iStartPos = allRowsTrim.IndexOf(">", iStart)
                iEndStart = allRowsTrim.IndexOf(endTag)
                iEndEnd = allRowsTrim.IndexOf(">", iEndStart)


                ' calc the text to extract
                iStart = iStartPos + 1
                iEnd = iEndStart
                iWidth = (iEnd - iStart)

                iNewText = value.ToString.Trim.Substring(iStart, iWidth)

                returnValue = iNewText

                Exit For
            End If
        Next

        Return returnValue
    End Function
    Public Shared Function aspURLEncode(ByVal urlStr As String) As String
        Dim i As Integer
        Dim aspURL As String = ""
        Dim mySbuilder As New StringBuilder()

        For i = 1 To Len(urlStr)
            Select Case Asc(Mid(urlStr, i, 1))
                Case 48 To 57, 65 To 90, 97 To 122 ' Here i can use the numbers
                    mySbuilder.Append(Mid(urlStr, i, 1))
                Case 32 ' Check For the Space
                    mySbuilder.Append("%" & Hex(32))
                Case Else
                    mySbuilder.Append("%") ' Rest of all.....
                    mySbuilder.Append(Hex(Asc(Mid(urlStr, i, 1))))
            End Select
        Next

        aspURL = mySbuilder.ToString
        Return aspURL
    End Function
    Public Shared Function GetQueryName(ByVal urlItem As String) As String
        Dim allRows() As String
        Dim iTemp As Integer
        Dim queryName As String = ""
        Dim value As Object

        allRows = urlItem.Split(Chr(61)) ' split all key and values
        value = Nothing

        iTemp = 0
        For Each value In allRows
            iTemp = iTemp + 1
            If iTemp = 1 Then queryName = value.ToString
        Next

        Return queryName
    End Function
    Public Shared Function GetQueryValue(ByVal urlItem As String) As String
        Dim allRows() As String
        Dim iTemp As Integer
        Dim queryValue As String = ""
        Dim value As Object

        allRows = urlItem.Split(Chr(61)) ' split all key and values
        value = Nothing

        iTemp = 0
        For Each value In allRows
            iTemp = iTemp + 1
            If iTemp = 2 Then queryValue = value.ToString
        Next

        Return queryValue
    End Function
    Public Shared Function CreateBoundary() As String
        Dim boundary As String = System.DateTime.UtcNow.Ticks.ToString("x") & System.DateTime.Now.Ticks.ToString("x")
        Return boundary
    End Function
    Public Shared Function PasswordHash(ByVal username As String, ByVal password As String) As String
        Dim hash As String = ""
        Dim crypter As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim stringByte As Byte() = Nothing
        Dim enc As New System.Text.UTF8Encoding()
        Dim stringToHash As String = username & password

        stringByte = crypter.ComputeHash(enc.GetBytes(stringToHash))
        hash = BitConverter.ToString(stringByte).Replace("-", "").ToLower
        Return hash
    End Function
#End Region

#Region "Auth"
    Public Shared Function Auth(ByVal username As String, ByVal password As String) As String
        Dim sessionID As String = ""
        Dim URL As String = apiURL & "/login/auth"
        Dim data As String = "username=" & username & "&password=" & PasswordHash(username, password)
        Dim result As Object
        Dim response As HttpWebResponse
        Dim URI As Uri
        Dim enc As System.Text.Encoding = System.Text.Encoding.UTF8
        Dim GETreq As HttpWebRequest
        Dim GETstream As Stream
        Dim sr As StreamReader
        Dim pattern As String

        URI = New System.Uri(URL & "?" & data)
        GETreq = CType(WebRequest.Create(URI), HttpWebRequest)
        response = CType(GETreq.GetResponse(), HttpWebResponse)
        GETstream = response.GetResponseStream()
        sr = New System.IO.StreamReader(GETstream, enc)
        result = sr.ReadToEnd()


        ' first check to see if it worked
        pattern = "success"":""true"""
        If InStr(CType(result, String), pattern) > 0 Then
            Dim s_st As String
            Dim findString As String = "{""login"":{""sid"":"""
            Dim findEndPos As Integer
            s_st = result.ToString.Replace(findString, "")
            findEndPos = InStr(s_st, """")
            s_st = s_st.Substring(0, findEndPos).Replace("""", "")
            sessionID = s_st
        End If

        response.Close()
        GETstream.Close()

        Return sessionID
    End Function
#End Region

#Region "listen to uploader"
    Public Shared Function GetVideoID() As String
        Dim uniqueID As String = ""
        Dim result As Object
        Dim response As HttpWebResponse
        Dim URL As String = apiURL & "/valrovik/get_unique_id.json"
        Dim GETreq As HttpWebRequest
        Dim GETstream As Stream
        Dim sr As StreamReader
        Dim pattern As String
        Dim URI As Uri = New Uri(URL)
        Dim Enc As Encoding = Encoding.UTF8

        GETreq = CType(WebRequest.Create(URI), HttpWebRequest)
        response = CType(GETreq.GetResponse(), HttpWebResponse)
        GETstream = response.GetResponseStream()
        sr = New System.IO.StreamReader(GETstream, Enc)

        result = sr.ReadToEnd()
        pattern = "uniqueID"
        If InStr(CType(result, String), pattern) > 0 Then
            Dim iResponseString As String
            Dim findString As String = "{""uniqueID"":"""
            Dim findEndPos As Integer
            iResponseString = result.ToString.Replace(findString, "")
            findEndPos = InStr(iResponseString, """")
            iResponseString = iResponseString.Substring(0, findEndPos).Replace("""", "")
            uniqueID = iResponseString
        End If

        response.Close()
        GETstream.Close()

        Return uniqueID

    End Function

#End Region

#Region "Upload -Valrovik 2.5comptability"
    Public Shared Function Upload(ByVal username As String, ByVal password As String, ByVal title As String, ByVal replyOf As String, ByVal lang As String, ByVal filepath As String) As String
        '<summary>
        'This will return a value if the file was successfully uploaded for This method
        'the status will return if the post was successful for it needs to check to see if the 
        'filepath is not an empty string. to make sure that the camera survied the upload
        'process.
        '</summary>
        Dim result As String = ""
        Dim mValrovikUploadURL As String = mURL & "/upload/"

        '---paths----    
        If Not IO.File.Exists(filepath) Then
        Else
            postForm.StatusBarLabel.Text = "starting upload..."
            postForm.StatusBarPanel.Visible = True
            postForm.Update()
            Dim boundary As String
            Dim filename As String = ""
            'the file to upload from the phone to the server
            filename = commonClass.GetFile(filepath)

            Dim uri As Uri = New Uri(mValrovikUploadURL)
            boundary = CreateBoundary()

            Try
                Dim StartBoundary As String
                Dim request As HttpWebRequest = CType(WebRequest.Create(uri), HttpWebRequest)
                Dim Bndry As String = "----------" & boundary
                StartBoundary = "--" & Bndry
                request.Method = "POST"
                request.Accept = "text/*"
                request.ContentType = "multipart/form-data; boundary=" & Bndry
                request.UserAgent = "Valrovik (mobile)"

                Dim formItem As String

                Dim sbFileItemHeader As New StringBuilder()
                sbFileItemHeader.Append(StartBoundary)
                sbFileItemHeader.Append(vbCrLf)
                sbFileItemHeader.Append("Content-Disposition: form-data; name=""inputfile""; filename=""" & filename & """")
                sbFileItemHeader.Append(vbCrLf)
                sbFileItemHeader.Append("Content-Type: " & GetContentType(filename))
                sbFileItemHeader.Append(vbCrLf)
                sbFileItemHeader.Append(vbCrLf)


                Dim sbFormItemHeader As New StringBuilder()
                Dim sFormItem As String = ""

                sbFormItemHeader.Append(StartBoundary)
                sbFormItemHeader.Append(vbCrLf)
                sbFormItemHeader.Append("Content-Disposition: form-data; name=""username""")
                sbFormItemHeader.Append(vbCrLf)
                sbFormItemHeader.Append(vbCrLf)
                sbFormItemHeader.Append(username.Trim.ToLower)
                sbFormItemHeader.Append(vbCrLf)
                sbFormItemHeader.Append(StartBoundary)
                sbFormItemHeader.Append(vbCrLf)
                sbFormItemHeader.Append("Content-Disposition: form-data; name=""password""")
                sbFormItemHeader.Append(vbCrLf)
                sbFormItemHeader.Append(vbCrLf)
                sbFormItemHeader.Append(PasswordHash(username.Trim, password).Trim)
                sbFormItemHeader.Append(vbCrLf)
                sbFormItemHeader.Append(StartBoundary)
                sbFormItemHeader.Append(vbCrLf)
                '------

                sbFormItemHeader.Append("Content-Disposition: form-data; name=""title""")
                sbFormItemHeader.Append(vbCrLf)
                sbFormItemHeader.Append(vbCrLf)
                sbFormItemHeader.Append(title.Trim.Replace(vbCrLf, ""))
                sbFormItemHeader.Append(vbCrLf)
                sbFormItemHeader.Append(StartBoundary)
                sbFormItemHeader.Append(vbCrLf)

                sbFormItemHeader.Append("Content-Disposition: form-data; name=""replyof""")
                sbFormItemHeader.Append(vbCrLf)
                sbFormItemHeader.Append(vbCrLf)
                sbFormItemHeader.Append(replyOf.Trim)
                sbFormItemHeader.Append(vbCrLf)
                sbFormItemHeader.Append(StartBoundary)
                sbFormItemHeader.Append(vbCrLf)

                sbFormItemHeader.Append("Content-Disposition: form-data; name=""language""")
                sbFormItemHeader.Append(vbCrLf)
                sbFormItemHeader.Append(vbCrLf)
                sbFormItemHeader.Append(lang.ToLower.Trim)
                sbFormItemHeader.Append(vbCrLf)
                sbFormItemHeader.Append(StartBoundary)
                sbFormItemHeader.Append(vbCrLf)

                sbFormItemHeader.Append("Content-Disposition: form-data; name=""a""")
                sbFormItemHeader.Append(vbCrLf)
                sbFormItemHeader.Append(vbCrLf)
                sbFormItemHeader.Append(1)
                sbFormItemHeader.Append(vbCrLf)


                Dim sbFileITemFooter As New StringBuilder()
                Dim sFileItemFooter As String

                sbFileITemFooter.Append(vbCrLf)
                sbFileITemFooter.Append(vbCrLf)
                sbFileITemFooter.Append(StartBoundary & "--")

                ' Start file upload
                Dim header As String = sbFileItemHeader.ToString
                Dim headerBytes As Byte() = Encoding.UTF8.GetBytes(header)

                Dim boundaryBytes As Byte() = System.Text.Encoding.ASCII.GetBytes(vbCrLf & Bndry & vbCrLf)


                formItem = sbFormItemHeader.ToString
                Dim formBytes As Byte() = Encoding.UTF8.GetBytes(formItem)

                sFileItemFooter = sbFileITemFooter.ToString
                Dim itemFooterBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(sFileItemFooter)

                Dim fileStream As New FileStream(filepath, FileMode.Open, FileAccess.Read)

                ' The length of the data to upload
                Const bufferSize As Integer = 4096

                Dim contentLength As Long = headerBytes.Length + fileStream.Length + formBytes.Length + itemFooterBytes.Length

                request.ContentLength = contentLength

                ' Get a handle to the stream
                Dim requestStream As Stream = request.GetRequestStream()
                ' Send the headers and file bytes
                requestStream.Write(formBytes, 0, formBytes.Length)
                requestStream.Write(headerBytes, 0, headerBytes.Length)

                Dim buffer(bufferSize) As Byte
                Dim bytesRead As Integer = 0
                Try
                    postForm.StatusBarLabel.Text = "uploading..."
                    postForm.StatusBarPanel.Visible = True
                    postForm.Update()
                    Dim totalBytesRead As Integer = 0
                    Do
                        bytesRead = fileStream.Read(buffer, 0, bufferSize)
                        If bytesRead > 0 Then
                            totalBytesRead += bytesRead
                            requestStream.Write(buffer, 0, bytesRead)
                        End If
                    Loop While bytesRead > 0
                    fileStream.Close()

                Catch ex As Exception
                End Try


                requestStream.Write(itemFooterBytes, 0, itemFooterBytes.Length)
                requestStream.Close()
                ' The answer is read and closed, so its connection is free for the next request; a
                ' refused upload throws here and ends in the Catch.
                request.GetResponse().Close()


                result = "assuming upload completed"

            Catch ex As Exception
                postForm.StatusBarLabel.Text = "upload did not complete"
                postForm.StatusBarPanel.Visible = True
                postForm.Update()
            End Try
        End If
        Return result
    End Function
#End Region

End Class

' Shared helpers of commonClass that query an XML web service for users, profiles and threads and
' push the results into the open forms, plus drag scrolling, text formatting and download
' utilities. Each lookup builds its request URL by replacing a placeholder in a template field,
' loads the response into an XmlDocument, walks the selected records and writes the fields it
' finds into controls or fields of userSearchForm, userProfileForm or threadForm. Errors raised by
' the request and the parsing are caught, and the call then ends with its default result. The move
' routines drag-scroll a form's PanelBody in fixed steps. The nested classes supply list items,
' file sorters by write time and a stream copier for downloads.
Imports System
Imports System.IO
Imports System.Web.Services
Imports System.Net
Imports System.Security.Cryptography
Imports System.Xml
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Diagnostics


Partial Public Class commonClass

    ''' <summary>
    ''' Clears the result list, fetches the user list for the escaped name and adds each record's
    ''' username to ListBoxResults, updating the status bar for every record. Returns the number of
    ''' record elements seen, including records with no username. If the request or the parsing
    ''' throws, the function name is never assigned, so 0 is returned and the status bar shows the
    ''' failure text.
    ''' </summary>
    Public Shared Function UserSearch(ByVal findUser As String) As Integer
        Dim rowcounter As Integer = 0
        Dim searchURL As String = ""
        ' searchURLuserList must be set and must contain {%USERNAME%}. The trimmed name is
        ' escaped before it is inserted, and this line runs outside the Try.
        searchURL = searchURLuserList.Replace("{%USERNAME%}", Uri.EscapeDataString(findUser.Trim))
        ''fire off the search


        Dim username As String
        Dim description As String
        Dim vidurl As String
        Dim tmpStr As String
        Dim tmpInt As Integer

        userSearchForm.ListBoxResults.Items.Clear()

        userSearchForm.StatusBarPanel.Visible = True
        ' Update repaints the form at once, so the status text shows while the rest of the method
        ' keeps the UI thread busy.
        userSearchForm.StatusBarLabel.Text = "clearing results..." : userSearchForm.Update()

        Dim response As HttpWebResponse = Nothing
        Try
            Dim request As HttpWebRequest = HttpWebRequest.Create(searchURL)
            response = CType(request.GetResponse(), HttpWebResponse)

            ' Get response stream.
            Dim readStream As Stream = response.GetResponseStream()

            Dim doc As New XmlDocument
            Dim rows As XmlNodeList
            Dim rowCount As Integer
            Dim singleNode As XmlNode

            rowCount = 0

            doc.Load(readStream)

            ' Only record elements directly under a records root element match. A response of any
            ' other shape gives an empty list, no results and a return of 0.
            rows = doc.SelectNodes("records/record")
            userSearchForm.StatusBarPanel.Visible = True

            userSearchForm.StatusBarLabel.Text = "searching..." : userSearchForm.Update()

            Dim userCount As Integer = 0


            For n As Integer = 0 To rows.Count - 1

                ' rowcounter counts every record, while userCount counts only records whose
                ' username node was read, so the two can differ.
                rowcounter = rowcounter + 1

                username = ""

                tmpStr = ""

                tmpInt = 0

                singleNode = Nothing

                singleNode = rows.Item(n).SelectSingleNode("username")

                If Not singleNode.Equals(Nothing) Then
                    username = singleNode.InnerText
                    tmpInt = tmpInt + 1
                    userCount = userCount + 1
                End If


                tmpStr = ""
                ' With 3 usernames read, the label becomes "searching... 3 users found". Before
                ' the first one it is just "searching... ".
                If userCount = 1 Then
                    tmpStr = userCount & " user found"
                ElseIf userCount > 1 Then
                    tmpStr = userCount & " users found"
                End If

                userSearchForm.StatusBarPanel.Visible = True

                userSearchForm.StatusBarLabel.Text = "searching... " & tmpStr : userSearchForm.Update()

                ' tmpInt is reset for each record, so only a record whose username was read adds a
                ' line. The same name appearing twice is added twice.
                If tmpInt > 0 Then userSearchForm.ListBoxResults.Items.Add(username)


            Next n


            UserSearch = rowcounter


            ' Close stream.
            response.Close()

            userSearchForm.StatusBarPanel.Visible = False
            userSearchForm.StatusBarLabel.Text = "" : userSearchForm.Update()
        Catch ex As Exception
            If response IsNot Nothing Then response.Close()

            userSearchForm.StatusBarPanel.Visible = True
            userSearchForm.StatusBarLabel.Text = "user search failed..." : userSearchForm.Update()
        End Try


    End Function


    ''' <summary>
    ''' Fetches the user list for the trimmed name and fills userProfileForm from each record whose
    ''' username matches. Returns the number of records in the response, or 0 when the request or
    ''' the parsing throws. In that case the status bar keeps its "retrieving" text.
    ''' </summary>
    Public Shared Function GetUserInfo(ByVal username As String) As Integer
        Dim rowcounter As Integer = 0
        Dim sURL As String = ""
        Dim singleNode As XmlNode


        sURL = searchURLuserList.Replace("{%USERNAME%}", username.Trim)

        userProfileForm.StatusBarPanel.Visible = True
        userProfileForm.StatusBarLabel.Text = "retrieving user info..." : userProfileForm.Update()


        Dim response As HttpWebResponse = Nothing
        Try

            Dim request As HttpWebRequest = HttpWebRequest.Create(sURL)
            response = CType(request.GetResponse(), HttpWebResponse)

            ' Get response stream.
            Dim readStream As Stream = response.GetResponseStream()

            Dim doc As New XmlDocument
            Dim rows As XmlNodeList
            Dim rowCount As Integer
            Dim userCount As Integer = 0


            rowCount = 0

            doc.Load(readStream)

            rows = doc.SelectNodes("records/record")

            Dim tmpInt As Integer

            Dim vidURL As String
            Dim vidDesc As String
            Dim vidFName As String
            Dim vidLName As String
            Dim vidTitle As String
            Dim vidDate As String
            Dim vidThumb As String
            Dim vidPAth As String
            Dim vidVideoSwf As String
            Dim vidLocation As String

            For k As Integer = 0 To rows.Count - 1

                rowcounter = rowcounter + 1

                vidTitle = ""
                vidDesc = ""
                vidFName = ""
                vidLName = ""
                vidLocation = ""
                vidThumb = ""
                vidVideoSwf = ""
                vidLocation = ""


                tmpInt = 0

                singleNode = Nothing

                ' A blank username skips every record: the form is left untouched, but the record
                ' count is still returned.
                If username.Trim.Length > 0 Then

                    Try
                        singleNode = rows.Item(k).SelectSingleNode("username")
                        If Not singleNode.Equals(Nothing) Then
                            vidTitle = singleNode.InnerText
                            tmpInt = tmpInt + 1
                        End If
                    Catch ex As Exception

                    End Try

                    ' The comparison trims and lower-cases both sides, so " Alice" matches
                    ' "alice". Every matching record writes to the form, so with duplicates the
                    ' last record's non-blank fields win.
                    If vidTitle.Trim.ToLower = username.Trim.ToLower Then

                        ' Each field read sits in its own Try, so an error on one field leaves
                        ' only that field empty and the remaining fields are still read.
                        Try
                            singleNode = rows.Item(k).SelectSingleNode("first-name")
                            If Not singleNode.Equals(Nothing) Then
                                vidFName = singleNode.InnerText
                                tmpInt = tmpInt + 1
                            End If
                        Catch ex As Exception

                        End Try

                        Try
                            singleNode = rows.Item(k).SelectSingleNode("last-name")
                            If Not singleNode.Equals(Nothing) Then
                                vidLName = singleNode.InnerText
                                tmpInt = tmpInt + 1
                            End If
                        Catch ex As Exception

                        End Try

                        Try
                            singleNode = rows.Item(k).SelectSingleNode("description")
                            If Not singleNode.Equals(Nothing) Then
                                vidDesc = singleNode.InnerText
                                tmpInt = tmpInt + 1
                            End If
                        Catch ex As Exception

                        End Try

                        Try
                            singleNode = rows.Item(k).SelectSingleNode("url-profile-image")
                            If Not singleNode.Equals(Nothing) Then
                                vidThumb = singleNode.InnerText
                                tmpInt = tmpInt + 1
                            End If
                        Catch ex As Exception

                        End Try

                        Try
                            singleNode = rows.Item(k).SelectSingleNode("url-profile-video")
                            If Not singleNode.Equals(Nothing) Then
                                vidVideoSwf = singleNode.InnerText
                                tmpInt = tmpInt + 1
                            End If
                        Catch ex As Exception

                        End Try

                        Try
                            singleNode = rows.Item(k).SelectSingleNode("location")
                            If Not singleNode.Equals(Nothing) Then
                                vidLocation = singleNode.InnerText
                                tmpInt = tmpInt + 1
                            End If
                        Catch ex As Exception

                        End Try

                        If tmpInt > 0 Then


                            ' The picture is loaded through ReturnThumb only when
                            ' GetUserProfileThumbnail returns a non-blank string for the image
                            ' URL.
                            Dim tmpStr As String = GetUserProfileThumbnail(vidThumb, "path")
                            If tmpStr.Trim.Length > 0 Then userProfileForm.ProfileThumb.Image = ReturnThumb(tmpStr)

                            ' The profile video URL is kept in the panel's Tag for code that reads
                            ' it later, not shown directly.
                            If vidVideoSwf.Trim.Length > 0 Then userProfileForm.ProfilePanel.Tag = vidVideoSwf.Trim

                            ' Only non-blank values overwrite the controls, so a missing field
                            ' keeps what the form showed before. A record with only a last name
                            ' trims to just that name.
                            Dim fullname As String = vidFName & " " & vidLName
                            If fullname.Trim.Length > 0 Then userProfileForm.ProfileName.Text = fullname.Trim
                            If vidDesc.Trim.Length > 0 Then userProfileForm.ProfileDescription.Text = vidDesc
                            If vidLocation.Trim.Length > 0 Then userProfileForm.ProfileLocation.Text = vidLocation

                        End If
                    End If

                End If

            Next k

            GetUserInfo = rowcounter

            ' Close stream.
            response.Close()


            userProfileForm.StatusBarPanel.Visible = False
            userProfileForm.StatusBarLabel.Text = "" : userProfileForm.Update()
        Catch ex As Exception
            If response IsNot Nothing Then response.Close()

        End Try

    End Function


    ''' <summary>
    ''' Gets a video ID from the page through GetPage, requests that video's XML and returns its
    ''' url-flv rewritten to mp4. Returns an empty string when the request fails, the source server
    ''' differs or no URL is found.
    ''' </summary>
    Public Shared Function GetProfileVideoURL(ByVal pageURL As String) As String
        GetProfileVideoURL = ""

        Dim currentVideoURL As String = ""
        Dim currentVideoThumbURL As String = ""

        'http://valrovik.com/api/1.3/threads/get.xml?vid=cq542

        Dim videoResult As XmlNode
        Dim vSERVER As String = ""

        Dim vPATH As String = ""
        Dim vID As String = ""
        Dim vFILE As String = ""
        Dim tmpVID As String

        'Get the Video ID
        tmpVID = GetPage(pageURL)

        ' urlVID holds the per-video request URL with a {%VIDEOID%} placeholder. The ID is trimmed
        ' before it is inserted.
        vFILE = urlVID.Replace("{%VIDEOID%}", tmpVID.Trim)

        Dim response As HttpWebResponse = Nothing
        Try

            Dim request As HttpWebRequest = HttpWebRequest.Create(vFILE)
            response = CType(request.GetResponse(), HttpWebResponse)

            ' Get response stream.
            Dim readStream As Stream = response.GetResponseStream()

            Dim doc As New XmlDocument
            Dim rows As XmlNodeList
            Dim rowCount As Integer
            Dim entryCount As Integer = 0


            rowCount = 0

            doc.Load(readStream)

            ' "hash" is evaluated from the document node, so it matches at most the single root
            ' element, and rows holds zero or one node.
            rows = doc.SelectNodes("hash")


            Dim tmpInt As Integer

            Dim vidURL As String
            Dim vidThumb As String

            For k As Integer = 0 To rows.Count - 1

                rowCount = rowCount + 1

                vidURL = ""
                vidThumb = ""

                tmpInt = 0

                Dim singleNode As XmlNode
                Dim tmpStr As String

                singleNode = Nothing

                tmpStr = ""
                singleNode = rows.Item(k).SelectSingleNode("source-server")
                If singleNode IsNot Nothing Then tmpStr = singleNode.InnerText.Trim.ToLower


                ' The URL is read only from the first hash, and only when its trimmed, lower-cased
                ' source-server text equals the fixed server string. Because of ToLower, server
                ' text in another letter case still matches.
                If tmpStr = "http://v.valrovik.com" And rowCount = 1 Then

                    entryCount = entryCount + 1

                    singleNode = rows.Item(k).SelectSingleNode("url-flv")
                    If Not singleNode.Equals(Nothing) Then
                        vidURL = singleNode.InnerText
                        ' Both the folder and the extension are rewritten, e.g. ".../flv/abc.flv"
                        ' becomes ".../mp4/abc.mp4".
                        vidURL = vidURL.Replace("/flv/", "/mp4/")
                        vidURL = vidURL.Replace(".flv", ".mp4")

                        tmpInt = tmpInt + 1
                    End If


                    currentVideoURL = vidURL


                End If

            Next k

            response.Close()


        Catch ex As Exception
            If response IsNot Nothing Then response.Close()

        End Try

        ' This assignment sits after the Try, so any failure returns the initial empty string.
        GetProfileVideoURL = currentVideoURL

    End Function

    ''' <summary>
    ''' Requests the thread's XML and copies its thumbnail, owner, creation date, privacy flag and
    ''' language into threadForm. Returns True only when those fields were written; otherwise it
    ''' returns False and threadForm keeps its earlier values.
    ''' </summary>
    Public Shared Function SetThreadAttributes(ByVal threadID As String) As Boolean
        SetThreadAttributes = False

        Dim vSERVER As String = ""
        Dim vPATH As String = ""
        Dim vID As String = ""
        Dim vFILE As String = ""

        Dim tmpVID As String = threadID.Trim

        vFILE = urlVID.Replace("{%VIDEOID%}", tmpVID.Trim)

        Dim response As HttpWebResponse = Nothing
        Try

            Dim request As HttpWebRequest = HttpWebRequest.Create(vFILE)
            response = CType(request.GetResponse(), HttpWebResponse)

            ' Get response stream.
            Dim readStream As Stream = response.GetResponseStream()

            Dim doc As New XmlDocument
            Dim rows As XmlNodeList
            Dim rowCount As Integer

            Dim entryCount As Integer = 0


            Dim vidCreateDate As String
            Dim vidProtected As Boolean
            Dim vidPFlag As String
            Dim vidThumb As String
            Dim vidUser As String
            Dim vidLang As String


            rowCount = 0

            doc.Load(readStream)

            rows = doc.SelectNodes("hash")

            Dim tmpInt As Integer

            For k As Integer = 0 To rows.Count - 1

                rowCount = rowCount + 1

                vidThumb = ""
                vidPFlag = ""
                vidProtected = False
                vidCreateDate = ""
                vidUser = ""
                vidLang = ""


                tmpInt = 0

                Dim singleNode As XmlNode
                Dim tmpStr As String

                singleNode = Nothing


                If rowCount = 1 Then

                    Try
                        singleNode = rows.Item(k).SelectSingleNode("is-private")

                        If Not singleNode.Equals(Nothing) Then
                            vidPFlag = singleNode.InnerText
                            ' Only the text "true", in any case and with any surrounding spaces,
                            ' marks the thread private. Any other text or a failed read leaves it
                            ' False.
                            If vidPFlag.Trim.ToLower = "true" Then vidProtected = True
                        End If

                    Catch ex As Exception

                    End Try


                    singleNode = rows.Item(k).SelectSingleNode("url-thumbnail")

                    If Not singleNode.Equals(Nothing) Then
                        vidThumb = singleNode.InnerText
                        tmpInt = tmpInt + 1
                    End If

                    singleNode = rows.Item(k).SelectSingleNode("username")
                    If Not singleNode.Equals(Nothing) Then
                        vidUser = singleNode.InnerText
                        tmpInt = tmpInt + 1
                    End If

                    singleNode = rows.Item(k).SelectSingleNode("created-at")
                    If Not singleNode.Equals(Nothing) Then
                        vidCreateDate = singleNode.InnerText
                        tmpInt = tmpInt + 1
                    End If

                    ' Language is optional: it does not count toward tmpInt, and when the read
                    ' fails it stays empty.
                    Try
                        singleNode = rows.Item(k).SelectSingleNode("language")

                        If Not singleNode.Equals(Nothing) Then
                            vidLang = singleNode.InnerText

                        End If

                    Catch ex As Exception

                    End Try

                    ' All three of url-thumbnail, username and created-at must have been read,
                    ' which makes tmpInt exactly 3, before anything is written to threadForm.
                    If tmpInt = 3 Then


                        threadForm.threadThumbURL = vidThumb
                        threadForm.threadUser = vidUser.Trim
                        threadForm.threadDate = vidCreateDate.Trim
                        threadForm.threadIsPrivate = vidProtected


                        threadForm.threadLang = vidLang.Trim



                        SetThreadAttributes = True

                    End If

                End If

            Next k



            response.Close()

        Catch ex As Exception
            If response IsNot Nothing Then response.Close()

        End Try

    End Function


    ''' <summary>
    ''' Start info that opens the target, a link or a file, with the desktop's opener: shell execute
    ''' on Windows; under Mono, whose shell execute does not reach xdg-open, xdg-open itself.
    ''' </summary>
    Public Shared Function OpenerStartInfo(ByVal target As String) As ProcessStartInfo
        Dim startInfo As New ProcessStartInfo(target)
        startInfo.UseShellExecute = True
        ' On Unix the start info is replaced so that xdg-open runs directly. The target is wrapped
        ' in double quotes so that a path with spaces stays one argument.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            startInfo = New ProcessStartInfo("xdg-open", """" & target & """")
            startInfo.UseShellExecute = False
        End If
        Return startInfo
    End Function

    ''' <summary>
    ''' Returns True once the opener process has been started. A string Uri cannot parse, a start
    ''' that throws, or a scheme that is not http or https, returns False.
    ''' </summary>
    Public Shared Function launchURL(ByVal url As String) As Boolean

        Dim param As String = url


        Try
            Dim target As New Uri(param.Trim)
            ' An existing local file, such as the downloaded video, is passed on by its path on this
            ' system; otherwise only http and https are passed on, and any other scheme returns False.
            If target.IsFile AndAlso IO.File.Exists(target.LocalPath) Then
                param = target.LocalPath
            ElseIf target.Scheme <> Uri.UriSchemeHttp AndAlso target.Scheme <> Uri.UriSchemeHttps Then
                Return False
            End If

            ' The opener is the handler the system has registered for the address or file.
            Dim processInfo As ProcessStartInfo = OpenerStartInfo(param)

            ' The opener is not waited for: it may hand the address to a program that is already
            ' running and return no process, and a player stays open while the video plays.
            Process.Start(processInfo)
            launchURL = True

        Catch ex As Exception

        End Try

    End Function


    ''' <summary>
    ''' Drag-scrolls mainForm.PanelBody by 30 pixels per call toward the side the pointer has moved.
    ''' The step size does not depend on how far the pointer is from startYcoordinate, and X is
    ''' always reset to 0.
    ''' </summary>
    Public Shared Sub moveBody(ByVal startYcoordinate As Integer)
        ' Only a drag scrolls: a mouse moving with no button held leaves the list where it is.
        If Control.MouseButtons = MouseButtons.None Then Exit Sub
        Dim shiftyAmount As Integer = Math.Abs(Control.MousePosition.Y - startYcoordinate)
        Dim stepper As Integer = 30
        Dim newY As Integer

        If Control.MousePosition.Y < startYcoordinate Then
            newY = mainForm.PanelBody.Location.Y - stepper
            ' The step is taken only if the new top stays above maxNegHeight; otherwise the panel
            ' stays where it is, and a partial step to the bound is never made.
            If newY > mainForm.maxNegHeight Then
                mainForm.PanelBody.Location = New Point(0, newY)
            End If


        End If

        If Control.MousePosition.Y > startYcoordinate Then
            newY = mainForm.PanelBody.Location.Y + stepper
            ' Scrolling back down stops before the top would pass 0. With the top at -40, one step
            ' gives -10; the next step would give 20 and is refused, so the top stays at -10.
            If newY < 1 Then
                mainForm.PanelBody.Location = New Point(0, newY)
            End If


        End If

    End Sub

    ''' <summary>
    ''' Applies the same 30-pixel drag scrolling to threadForm.PanelBody, bounded by
    ''' threadForm.maxNegHeight and a top of at most 0.
    ''' </summary>
    Public Shared Sub moveThreadBody(ByVal startYcoordinate As Integer)
        If Control.MouseButtons = MouseButtons.None Then Exit Sub
        Dim shiftyAmount As Integer = Math.Abs(Control.MousePosition.Y - startYcoordinate)
        Dim stepper As Integer = 30
        Dim newY As Integer

        If Control.MousePosition.Y < startYcoordinate Then
            newY = threadForm.PanelBody.Location.Y - stepper
            If newY > threadForm.maxNegHeight Then
                threadForm.PanelBody.Location = New Point(0, newY)
            End If


        End If

        If Control.MousePosition.Y > startYcoordinate Then
            newY = threadForm.PanelBody.Location.Y + stepper
            If newY < 1 Then
                threadForm.PanelBody.Location = New Point(0, newY)
            End If


        End If

    End Sub

    ''' <summary>
    ''' Applies the same drag scrolling to userProfileForm.PanelBody. Here the top may come down to
    ''' at most 80, which keeps room above the panel.
    ''' </summary>
    Public Shared Sub moveProfileVideoBody(ByVal startYcoordinate As Integer)
        If Control.MouseButtons = MouseButtons.None Then Exit Sub
        Dim shiftyAmount As Integer = Math.Abs(Control.MousePosition.Y - startYcoordinate)
        Dim stepper As Integer = 30
        Dim newY As Integer

        If Control.MousePosition.Y < startYcoordinate Then
            newY = userProfileForm.PanelBody.Location.Y - stepper
            If newY > userProfileForm.maxNegHeight Then
                userProfileForm.PanelBody.Location = New Point(0, newY)
            End If


        End If

        If Control.MousePosition.Y > startYcoordinate Then
            newY = userProfileForm.PanelBody.Location.Y + stepper
            If newY < 81 Then
                userProfileForm.PanelBody.Location = New Point(0, newY)
            End If


        End If

    End Sub

    ''' <summary>
    ''' Applies the same 30-pixel drag scrolling to bookmarkForm.PanelBody, bounded by its
    ''' maxNegHeight and a top of at most 0.
    ''' </summary>
    Public Shared Sub moveBookmarkBody(ByVal startYcoordinate As Integer)
        If Control.MouseButtons = MouseButtons.None Then Exit Sub
        Dim shiftyAmount As Integer = Math.Abs(Control.MousePosition.Y - startYcoordinate)
        Dim stepper As Integer = 30
        Dim newY As Integer

        If Control.MousePosition.Y < startYcoordinate Then
            newY = bookmarkForm.PanelBody.Location.Y - stepper
            If newY > bookmarkForm.maxNegHeight Then
                bookmarkForm.PanelBody.Location = New Point(0, newY)
            End If


        End If

        If Control.MousePosition.Y > startYcoordinate Then
            newY = bookmarkForm.PanelBody.Location.Y + stepper
            If newY < 1 Then
                bookmarkForm.PanelBody.Location = New Point(0, newY)
            End If


        End If

    End Sub

    ''' <summary>
    ''' Strips reply prefixes from a title and, when add is True, puts back exactly one.
    ''' </summary>
    Public Shared Function ReString(ByVal title As String, ByVal add As Boolean) As String
        ReString = title.Trim

        ' Replace removes these prefixes anywhere in the title, not only at the start: "Re: Re:
        ' hi" becomes "hi", then "Re: hi" when add is set. "RE: " is kept.
        ReString = ReString.Replace("Re: ", "")
        ReString = ReString.Replace("re: ", "")

        If add = True Then ReString = "Re: " & ReString

    End Function

    ''' <summary>
    ''' Formats a reply count as "&gt; 3 replies". A count of 1, 0 or less uses the singular, e.g.
    ''' "&gt; 0 reply".
    ''' </summary>
    Public Shared Function ReNumber(ByVal number As Integer) As String
        ReNumber = ""

        Dim reply As String = ""
        Dim grammar As String = ""

        If number > 1 Then
            grammar = " replies"
        Else
            grammar = " reply"
        End If

        ReNumber = "> " & number & grammar


    End Function

    ''' <summary>
    ''' Returns only the whole-hour part of the local UTC offset: +5:30 gives 5 and -3:30 gives -3.
    ''' </summary>
    Public Shared Function GetClientTimeZone() As Integer

        GetClientTimeZone = 0

        Dim currentDateAndTime As DateTime = DateTime.Now
        Dim currentTimeZone As TimeZone = TimeZone.CurrentTimeZone
        Dim difference As TimeSpan = currentTimeZone.GetUtcOffset(currentDateAndTime)

        Dim tmpA As Integer = GetClientTimeZone
        tmpA = difference.Hours

        GetClientTimeZone = tmpA


    End Function

    ''' <summary>
    ''' Turns an ISO-style date string into a short age label such as "just now", "5mins", "2days",
    ''' "3wk", "2mo" or "1yr". Returns an empty string for a blank date or a date that is not in the
    ''' past.
    ''' </summary>
    Public Shared Function TimelineDateLabel(ByVal strDate As String, ByVal timezoneOffset As Integer) As String
        TimelineDateLabel = ""

        Dim folderPlaceHolder As Label
        Dim datePlaceHolder As Label

        Dim booDisplayDate As Boolean = False
        Dim booDisplayDay As Boolean = False

        Dim mainDate As String = ""
        Dim mainTime As String = ""

        Dim datePart As String = ""
        Dim timePart As String = ""
        Dim clipSplit As Integer = 0

        Dim tmpStr As String = strDate.ToUpper
        ' Upper-casing first lets a lowercase t split too. "2010-05-04T10:20:30" gives the date
        ' "2010-05-04" and a time taken from the second part through RemoveFileExtension; any
        ' third part is ignored.
        Dim tmpSplit() As String = tmpStr.Split("T"c)

        For Each s As Object In tmpSplit

            clipSplit = clipSplit + 1
            If clipSplit = 1 Then mainDate = s.ToString.Trim
            If clipSplit = 2 Then mainTime = RemoveFileExtension(s.ToString)

        Next s

        If mainDate.Trim.Length > 0 Then

            ' A date with no time part is treated as noon.
            If mainTime.Trim.Length < 1 Then mainTime = "12:00:00"
            datePart = mainDate.Trim & " " & mainTime.Trim

        End If


        'Get the Date Time
        If datePart.Trim.Length > 0 Then

            ' The implicit String to Date conversion follows the current culture. A string it
            ' cannot parse throws here, and with no Try the exception reaches the caller.
            Dim videoDate As Date = datePart


            'Sub a datetime, or nothing due to timezoneOffset
            Dim videoSubtractedDate As Date = videoDate.AddHours(timezoneOffset)

            ' The offset is added to both sides and cancels out. The difference is simply UtcNow
            ' minus the parsed date, so the parsed string is treated as UTC.
            Dim videoTime As DateTime = DateTime.UtcNow.AddHours(timezoneOffset)

            Dim difference As TimeSpan = videoTime.Subtract(videoSubtractedDate)

            Dim DifSec As Integer = difference.Seconds
            Dim DifMin As Integer = difference.Minutes
            Dim DifHour As Integer = difference.Hours
            Dim DifDay As Integer = difference.Days
            Dim DifMode As Integer = 0

            booDisplayDate = False
            booDisplayDay = False

            Dim folderText As String

            Dim tagText As String = ""

            Dim isWeek As Boolean = False
            Dim isMon As Boolean = False
            Dim isYear As Boolean = False

            ' Each larger unit overwrites the tag, so the largest non-zero component wins: 2 days
            ' 5 hours gives "2days". Only a non-zero seconds part gives "just now". A future date
            ' gives all components at or below zero and returns "".
            If DifSec > 0 Then tagText = "just now"

            If DifMin > 0 Then

                Dim letter_M As String = "mins"
                If DifMin = 1 Then letter_M = "min"
                DifMode = DifMin
                tagText = DifMode & letter_M

            End If

            If DifHour > 0 Then

                Dim letter_h As String = "hrs"
                ' Inside this block DifHour is at least 1, so the singular applies exactly when it
                ' is 1.
                If DifHour = 1 Or DifHour < 2 Then letter_h = "hr"
                DifMode = DifHour
                tagText = DifMode & letter_h

            End If

            If DifDay > 0 Then

                Dim letter_d As String = "days"
                If DifDay = 1 Or DifDay < 2 Then letter_d = "day"
                DifMode = DifDay
                tagText = DifMode & letter_d

                If DifDay > 6 Then

                    isWeek = True

                    Dim letter_w As String = "wk"

                    ' The division is done in Double and then rounded on assignment to Integer,
                    ' with halves going to even. So 10 days gives "1wk", 11 days gives "2wk", 45
                    ' days gives "2mo" and 547 days gives "1yr".
                    DifMode = (DifDay / 7)
                    tagText = DifMode & letter_w

                End If

                If DifDay > 29 Then
                    isMon = True
                    Dim letter_mo As String = "mo"

                    DifMode = (DifDay / 30)
                    tagText = DifMode & letter_mo


                End If

                If DifDay > 364 Then
                    isYear = True
                    Dim letter_y As String = "yr"

                    DifMode = (DifDay / 365)
                    tagText = DifMode & letter_y


                End If

            End If

            TimelineDateLabel = tagText

        End If


    End Function


    ''' <summary>
    ''' Pairs a display text with any value. ToString returns Text, so a list or combo box shows the
    ''' text while Value carries the data.
    ''' </summary>
    Public Class ListItemObject

        Public Value As Object
        Public Text As String

        Public Sub New(ByVal valueStr As Object, ByVal textStr As String)
            Me.Value = valueStr
            Me.Text = textStr
        End Sub

        Public Overrides Function ToString() As String
            Return Me.Text
        End Function
    End Class

    ''' <summary>
    ''' Orders FileInfo objects by last write time, oldest first, for use with a non-generic sort.
    ''' Any item that is not a FileInfo makes the cast throw.
    ''' </summary>
    Public Class compareFileInfoAscend
        Implements IComparer
        Public Function Compare(ByVal xFile As Object, ByVal yFile As Object) As Integer Implements IComparer.Compare
            Dim file1 As FileInfo = CType(xFile, FileInfo)
            Dim file2 As FileInfo = CType(yFile, FileInfo)
            ' DateTime.Compare returns negative, zero or positive, which is exactly the IComparer
            ' contract, so no mapping is needed.
            Return DateTime.Compare(file1.LastWriteTime, file2.LastWriteTime)
        End Function
    End Class

    'Sort by last write time in reverse order.
    'That is, sort with most recently changed file at top of list.
    Public Class compareFileInfoDescend
        Implements IComparer
        Public Function Compare(ByVal xFile As Object, ByVal yFile As Object) As Integer Implements IComparer.Compare
            Dim file1 As FileInfo = CType(xFile, FileInfo)
            Dim file2 As FileInfo = CType(yFile, FileInfo)
            ' Swapping the arguments reverses the order without negating the result.
            Return DateTime.Compare(file2.LastWriteTime, file1.LastWriteTime)
        End Function
    End Class


    ''' <summary>
    ''' Inside commonClass the name WebClient resolves to this nested class rather than the one in
    ''' System.Net.
    ''' </summary>
    Public Class WebClient
        ''' <summary>
        ''' Copies one stream to another until Read returns 0, then closes both. The caller must not
        ''' use either stream afterwards.
        ''' </summary>
        Public Shared Sub ReadWriteStream(ByVal readStream As Stream, ByVal writeStream As Stream)
            Dim bufferSize As Integer = 256
            ' A VB array bound is the upper index, so this allocates 257 bytes; reads fill at most
            ' 256 of them.
            Dim buffer(bufferSize) As Byte
            Dim bytesRead As Integer
            bytesRead = readStream.Read(buffer, 0, bufferSize)
            While (bytesRead > 0)
                writeStream.Write(buffer, 0, bytesRead)
                bytesRead = readStream.Read(buffer, 0, bufferSize)
            End While
            readStream.Close()
            writeStream.Close()
        End Sub 'ReadWriteStream

        'Function which downloads a file fromt the
        'Input: The address of the file to be d/ed
        '       The Location to be d/ed to
        Public Shared Function DownloadFile(ByVal address As String, ByVal fileName As String) As Boolean
            ' Returns True only after the whole response body has been copied to fileName. Any
            ' failure after the Uri is built returns False.
            DownloadFile = False

            ' The Uri is built outside the Try, so a malformed address throws to the caller
            ' instead of returning False.
            Dim myUri As Uri = New Uri(address.Trim)

            Try
                'Creating the HttpWebRequest
                Dim request As HttpWebRequest = CType(WebRequest.Create(myUri), HttpWebRequest)
                request.Method = "GET"
                ' Timeout is in milliseconds, so the request waits up to 100 seconds for the
                ' response.
                request.Timeout = 100000

                'Getting the HttpWebResponse. 
                Dim response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)
                'Receives the Response Stream
                Dim responseStream As Stream = response.GetResponseStream()
                ' Create File Stream to save the file locally
                Dim fileStream As FileStream = Nothing

                Try
                    'Create the file same as on the server
                    fileStream = File.Open(fileName, FileMode.Create, FileAccess.Write)
                    'Call the Helper fucntion to read the stream and write.
                    ReadWriteStream(responseStream, fileStream)
                    ' This is set before the Close calls below, so the copy counts as done once
                    ' ReadWriteStream returns.
                    DownloadFile = True

                    ' ReadWriteStream has already closed both streams. Closing a stream again is
                    ' allowed, and this also closes the response.
                    fileStream.Close()
                    response.Close()
                Catch e As Exception
                    If fileStream IsNot Nothing Then fileStream.Close()
                    response.Close()
                End Try
            Catch e As Exception
            End Try

        End Function

    End Class


End Class

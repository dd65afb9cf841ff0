' Loads one page of a user's profile videos from an XML web feed and paints them into the fixed
' numbered slots of the user profile form. GetUserProfileVideos first clears the slots and
' optionally cleans files and cache. It then builds the request URL from a template plus an offset
' and reads each record element. Records that pass the form's title filter and whose source-server
' matches the video host are written into up to twenty label, panel and picture box sets. It
' shares state with userProfileForm through its status bar, its profileFilter text and its
' maxNegHeight scroll limit, and relies on other commonClass helpers for thumbnails, dates and
' reply counts.
Imports System.Xml
Imports System.IO
Imports System.Net
Imports StringWriter = System.IO.StringWriter
Imports Microsoft.WindowsCE.Forms
Imports System.Security.Cryptography

Partial Public Class commonClass

#Region "Routines"

#Region "Commands"

    ''' <summary>
    ''' Returns the number of record elements in the response, counted whether or not a record
    ''' passed the filter or came from the video host. It returns 0 whenever the request, parsing or
    ''' painting throws, because vidX is only assigned after the loop completes. All work, including
    ''' the network round trip, runs on the calling thread, so the form is blocked until this
    ''' returns.
    ''' </summary>
    Public Shared Function GetUserProfileVideos(ByVal username As String, ByVal offset As Integer) As Integer

        'declarations
        Dim vidX As Integer = 0 'returned record count
        ' Chosen before the request so the status bar shows whether a filtered or unfiltered load
        ' is under way.
        Dim vidLoadStatus As String
        ' Built below from the searchURLuserVideos template; starts empty so the concatenation
        ' never sees Nothing.
        Dim searchURL As String = ""

        'clear profile videos before
        ClearProfileVideos()

        'auto-clean files and cache
        If mainForm.autoClean = True Then
            ' Runs only when the main form's autoClean flag is set. Files are cleared before the
            ' cache, and both happen before any network work, so a later failure does not undo
            ' them.
            ClearFiles()
            ClearCache()
        End If

        'update video loading status
        vidLoadStatus = "updating user videos..."
        ' Because of the Trim, a filter made only of spaces gets the plain message here rather
        ' than the filtered one.
        If userProfileForm.profileFilter.Trim.Length > 0 Then
            vidLoadStatus = "updating filtered user videos..."
        End If

        userProfileForm.StatusBarPanel.Visible = True
        userProfileForm.StatusBarLabel.Text = vidLoadStatus
        ' Update forces an immediate repaint so the new text is visible before the blocking
        ' request below starts.
        userProfileForm.Update()

        'set search url
        searchURL = searchURLuserVideos.Replace("{%USERNAME%}", username.Trim)
        ' The offset is appended as a query string only when it is positive. For example, offset
        ' 20 appends ?offset=20, while 0 or a negative value requests the template URL unchanged.
        If offset > 0 Then
            searchURL = searchURL & "?offset=" & offset
        End If

        ' Declared outside the Try so the Catch can still close a response that was obtained
        ' before a later step threw.
        Dim response As HttpWebResponse = Nothing
        Try

            'create http request
            Dim request As HttpWebRequest = HttpWebRequest.Create(searchURL)
            ' GetResponse throws on network failures and on HTTP error statuses. That sends
            ' control straight to the Catch, with no slot written and a return value of 0.
            response = request.GetResponse
            Dim streamIN As Stream = response.GetResponseStream
            Dim xmlDOC As New XmlDocument
            Dim nodeRecord As XmlNodeList

            'status update
            userProfileForm.StatusBarPanel.Visible = True
            ' Second status message, shown once the response has arrived and before parsing
            ' starts.
            userProfileForm.StatusBarLabel.Text = "opening user videos..."
            userProfileForm.Update()

            'set vars
            Dim i As Integer
            ' Counts every record element in the loop, regardless of filter or host, and becomes
            ' the return value.
            Dim recordX As Integer = 0
            ' The whole stream is parsed into memory at once; malformed XML throws here and ends
            ' in the failure message.
            xmlDOC.Load(streamIN)
            ' The path is relative to the document, so the root element must be named records. Any
            ' other root gives an empty list, so the loop never runs and the function returns 0.
            nodeRecord = xmlDOC.SelectNodes("records/record")

            'set timezone
            Dim tzCode As Object = GetClientTimeZone()

            'reset found video count
            Dim vidFound As Integer = 0

            'get xml data
            For i = 0 To (nodeRecord.Count - 1)

                'count records
                recordX = recordX + 1

                'reset vars
                Dim vidTitle As String = ""
                ' Stays 0 when the thread-posts element is missing, which keeps the replies badge
                ' hidden for that item.
                Dim vidPost As Integer = 0
                Dim vidPostID As String = ""
                Dim vidIsPrivate As Boolean = False
                Dim vidThreadID As String = ""
                Dim vidUser As String = ""
                Dim vidURL As String = ""
                Dim vidTHUMB As String = ""
                Dim vidDate As String = ""
                Dim vidLang As String = ""
                ' Tally that starts at 1 when the record passes the filter and gains 1 for each
                ' optional element present. The painting step requires more than 1. A record that
                ' passes the filter but is not from the video host stays at 1 and is never
                ' painted. A video record with at least one present child element, for example
                ' video-id, reaches 2 and is painted.
                Dim vidExpectedElements As Integer = 0
                Dim nodeVal As XmlNode = Nothing
                Dim vidSourceServer As String = ""
                ' Recomputed for every record from the form's current profileFilter. The filter is
                ' read live from the form rather than captured once before the loop.
                Dim haveFilter As Boolean
                Dim passFilter As Boolean

                'get data
                nodeVal = nodeRecord.Item(i).SelectSingleNode("source-server")
                If nodeVal IsNot Nothing Then
                    ' Trimmed and lower-cased so the host comparison further down ignores letter
                    ' case and surrounding whitespace; a missing element leaves an empty string,
                    ' which never matches.
                    vidSourceServer = nodeVal.InnerText.Trim.ToLower
                End If

                'set filter vars
                haveFilter = False
                passFilter = False
                ' Tests the untrimmed length, so any non-empty filter text, even spaces, turns
                ' filtering on for the records.
                If userProfileForm.profileFilter.Length > 0 Then
                    haveFilter = True
                End If

                ' The title is read before the filter test because the filter matches against it.
                ' A missing title leaves an empty string, which fails any non-empty filter.
                nodeVal = nodeRecord.Item(i).SelectSingleNode("title")
                If nodeVal IsNot Nothing Then
                    vidTitle = nodeVal.InnerText
                End If

                'filter test
                If haveFilter = True Then

                    'evaluate record
                    If InStr(vidTitle.ToLower, userProfileForm.profileFilter.ToLower) > 0 Then
                        ' InStr returns a 1-based position, or 0 when the text is absent.
                        ' Lower-casing both sides makes the match case-insensitive, so filter
                        ' "cat" passes title "My Cat Video". Passing supplies the first expected
                        ' element.
                        passFilter = True
                        vidExpectedElements = vidExpectedElements + 1
                    Else
                        ' A failing record is skipped entirely: it is not counted in vidFound and
                        ' takes no slot, though it still counts toward the return value.
                        passFilter = False
                    End If

                Else

                    'no filtering
                    passFilter = True
                    ' With no filter, every record passes and starts with one expected element, so
                    ' only the host test and the element tally decide whether it is painted.
                    vidExpectedElements = vidExpectedElements + 1

                End If

                'run if filter passed
                If passFilter = True Then

                    'only find video entries
                    If vidSourceServer = "http://v.valrovik.com" Then

                        'increment result count
                        vidFound = vidFound + 1

                        'show status
                        Dim statusMessageInner As String = ""

                        ' Chooses singular or plural wording. vidFound is at least 1 here because
                        ' it was just incremented.
                        If vidFound = 1 Then
                            statusMessageInner = vidFound & " video found"
                        ElseIf vidFound > 1 Then
                            statusMessageInner = vidFound & " videos found"
                        End If

                        userProfileForm.StatusBarPanel.Visible = True
                        ' Shows the running count during the loop, so the user sees progress while
                        ' thumbnails and other helpers do their work per item.
                        userProfileForm.StatusBarLabel.Text = "updating... " & statusMessageInner
                        userProfileForm.Update()

                        nodeVal = nodeRecord.Item(i).SelectSingleNode("thread-posts")
                        If nodeVal IsNot Nothing Then
                            ' CInt throws on text that is not a number. That exception is not
                            ' caught locally, so the outer Catch ends the whole update with the
                            ' failure message and a return of 0.
                            vidPost = CInt(nodeVal.InnerText)
                            vidExpectedElements = vidExpectedElements + 1
                        End If

                        nodeVal = nodeRecord.Item(i).SelectSingleNode("video-id")
                        If nodeVal IsNot Nothing Then
                            vidPostID = nodeVal.InnerText
                            vidExpectedElements = vidExpectedElements + 1
                        End If

                        ' Given its own Try so that any exception while reading this element
                        ' leaves vidIsPrivate False and the record continues to be processed as
                        ' public.
                        Try
                            nodeVal = nodeRecord.Item(i).SelectSingleNode("is-private")
                            If nodeVal IsNot Nothing Then
                                ' The comparison is trimmed and case-insensitive, so "True" or "
                                ' TRUE " marks the video private. Any other text, including "1",
                                ' leaves it public.
                                If nodeVal.InnerText.Trim.ToLower = "true" Then
                                    vidIsPrivate = True
                                End If
                                ' Counted whenever the element exists, whether its value made the
                                ' video private or not.
                                vidExpectedElements = vidExpectedElements + 1
                            End If
                        Catch errNotValid As Exception
                            'just assume video is public
                        End Try

                        nodeVal = nodeRecord.Item(i).SelectSingleNode("username")
                        If nodeVal IsNot Nothing Then
                            vidUser = nodeVal.InnerText
                            vidExpectedElements = vidExpectedElements + 1
                        End If

                        nodeVal = nodeRecord.Item(i).SelectSingleNode("thread-id")
                        If nodeVal IsNot Nothing Then
                            vidThreadID = nodeVal.InnerText
                            vidExpectedElements = vidExpectedElements + 1
                        End If

                        nodeVal = nodeRecord.Item(i).SelectSingleNode("url-flv")
                        ' Only this element supplies the URL stored on the item panel; when it is
                        ' missing the panel's Tag receives an empty string.
                        If nodeVal IsNot Nothing Then

                            'prase url value
                            vidURL = nodeVal.InnerText

                            'account for mp4 (end result)
                            vidURL = vidURL.Replace("/flv/", "/mp4/")
                            ' Both replacements act on every occurrence. For example, a value
                            ' ending in /flv/clip.flv becomes /mp4/clip.mp4, so the stored URL
                            ' points at the mp4 form of the same path.
                            vidURL = vidURL.Replace(".flv", ".mp4")

                            'increment expected data count
                            vidExpectedElements = vidExpectedElements + 1
                        End If

                        ' This is the remote thumbnail address; it is converted to a local path by
                        ' GetThumbnail before display.
                        nodeVal = nodeRecord.Item(i).SelectSingleNode("url-thumbnail")
                        If nodeVal IsNot Nothing Then
                            vidTHUMB = nodeVal.InnerText
                            vidExpectedElements = vidExpectedElements + 1
                        End If

                        ' Kept as the raw feed text; turning it into a display label is left to
                        ' TimelineDateLabel with the time zone fetched before the loop.
                        nodeVal = nodeRecord.Item(i).SelectSingleNode("created-at")
                        If nodeVal IsNot Nothing Then
                            vidDate = nodeVal.InnerText
                            vidExpectedElements = vidExpectedElements + 1
                        End If

                        ' Shown later in parentheses; a missing element gives an empty pair "()".
                        nodeVal = nodeRecord.Item(i).SelectSingleNode("language")
                        If nodeVal IsNot Nothing Then
                            vidLang = nodeVal.InnerText
                            vidExpectedElements = vidExpectedElements + 1
                        End If

                    End If

                    'finish data collection - write videos to profile
                    If vidExpectedElements > 1 Then

                        'record found item data
                        userProfileForm.PanelBody.Visible = True

                        'format data
                        Dim vidTitle_fmtd As String = vidTitle.Trim

                        'get video reply count
                        Dim isRe As Integer = 0

                        ' Binary comparison is case-sensitive, so "Re: " and "re: " are checked
                        ' separately. Either one anywhere in the title, not only at its start,
                        ' sets isRe.
                        If InStr(vidTitle_fmtd, "Re: ", CompareMethod.Binary) > 0 Then
                            isRe = isRe + 1
                        End If

                        If InStr(vidTitle_fmtd, "re: ", CompareMethod.Binary) > 0 Then
                            isRe = isRe + 1
                        End If

                        ' Every "Re: " is removed and a single one is put in front. For example,
                        ' "Clip Re: Re: fun" becomes "Re: Clip fun". The removal is
                        ' case-sensitive, so a "re: " in the title is left where it is.
                        If isRe > 0 Then
                            ' Replace here uses its default binary comparison, which is why only
                            ' the capitalised form is stripped.
                            vidTitle_fmtd = Replace(vidTitle_fmtd, "Re: ", "")
                            vidTitle_fmtd = "Re: " & vidTitle_fmtd
                        End If

                        'get video thumb local path
                        Dim vidTHUMB_local As String = GetThumbnail(vidTHUMB, "path")

                        'set form data
                        Dim vidThreadID_fmtd As String = vidThreadID.Trim
                        ' Thread id, video id, user, URL and language are trimmed before display;
                        ' the date text and title are used as already formatted.
                        Dim vidPostID_fmtd As String = vidPostID.Trim
                        Dim vidTitle_fmtdX As String = vidTitle_fmtd
                        Dim vidPost_fmtd As Integer = vidPost
                        Dim vidUser_fmtd As String = vidUser.Trim
                        Dim vidURL_fmtd As String = vidURL.Trim
                        Dim vidLang_fmtd As String = vidLang.Trim
                        ' Holds the local path from GetThumbnail rather than the feed URL, and is
                        ' what ReturnThumb receives for the slot image.
                        Dim vidTHUMB_fmtd As String = vidTHUMB_local
                        Dim vidIsPrivate_fmtd As Boolean = vidIsPrivate
                        Dim vidDate_fmtd As String = vidDate

                        'write to form controls
                        If vidFound = 1 Then

                            ' Slot 1 receives the first video that passes both the filter and the
                            ' host test. The slot number is vidFound, so the order of records in
                            ' the feed decides the order on screen.
                            userProfileForm.LabelItem01.Text = vidTitle_fmtdX
                            ' The Tag properties carry data that is not displayed: the item panel
                            ' holds the video URL, the user label holds the thread id and the
                            ' thumbnail holds the video id.
                            userProfileForm.PanelItem01.Tag = vidURL_fmtd
                            userProfileForm.LabelUser01.Text = vidUser_fmtd
                            userProfileForm.LabelUser01.Tag = vidThreadID_fmtd
                            ' The language is wrapped in parentheses for display even when it is
                            ' empty.
                            userProfileForm.LabelLang01.Text = "(" & vidLang_fmtd & ")"
                            ' The image is produced from the local thumbnail path for each slot
                            ' separately, so every painted item triggers its own ReturnThumb call.
                            userProfileForm.PictureBoxThumb01.Image = ReturnThumb(vidTHUMB_fmtd)
                            userProfileForm.PictureBoxThumb01.Tag = vidPostID_fmtd
                            ' tzCode was fetched once before the loop and is reused for every
                            ' item's date label.
                            userProfileForm.LabelDate01.Text = TimelineDateLabel(vidDate_fmtd, tzCode)

                            ' The badge shows vidPost minus one, so 1 post shows no badge, while 4
                            ' posts pass 3 to ReNumber. The badge is only ever turned on here,
                            ' never hidden, so slot reset depends on ClearProfileVideos having run
                            ' first.
                            If vidPost_fmtd > 1 Then
                                userProfileForm.LabelReplies01.Text = ReNumber(vidPost_fmtd - 1)
                                userProfileForm.LabelReplies01.Visible = True
                                userProfileForm.LabelReplies01.BackColor = Color.Crimson
                            End If

                            ' The slot's panel is made visible only after all its labels, tags and
                            ' image are set.
                            userProfileForm.PanelItem01.Visible = True
                            ' Private videos get a crimson border. Public ones leave the border
                            ' colour untouched, so resetting it also relies on the clearing done
                            ' at the start.
                            If vidIsPrivate_fmtd = True Then
                                userProfileForm.PanelBorder01.BackColor = Color.Crimson
                            End If

                        End If
                        ' Slots 2 to 20 repeat the slot 1 block with their own numbered controls.
                        ' The tests are separate Ifs, but vidFound has one value per pass, so
                        ' exactly one block runs for a painted record.
                        If vidFound = 2 Then

                            userProfileForm.LabelItem02.Text = vidTitle_fmtdX
                            userProfileForm.PanelItem02.Tag = vidURL_fmtd
                            userProfileForm.LabelUser02.Text = vidUser_fmtd
                            userProfileForm.LabelUser02.Tag = vidThreadID_fmtd
                            userProfileForm.LabelLang02.Text = "(" & vidLang_fmtd & ")"
                            userProfileForm.PictureBoxThumb02.Image = ReturnThumb(vidTHUMB_fmtd)
                            userProfileForm.PictureBoxThumb02.Tag = vidPostID_fmtd
                            userProfileForm.LabelDate02.Text = TimelineDateLabel(vidDate_fmtd, tzCode)

                            If vidPost_fmtd > 1 Then
                                userProfileForm.LabelReplies02.Text = ReNumber(vidPost_fmtd - 1)
                                userProfileForm.LabelReplies02.Visible = True
                                userProfileForm.LabelReplies02.BackColor = Color.Crimson
                            End If

                            userProfileForm.PanelItem02.Visible = True
                            If vidIsPrivate_fmtd = True Then
                                userProfileForm.PanelBorder02.BackColor = Color.Crimson
                            End If

                        End If
                        ' Any change to what a slot shows must be repeated in every numbered
                        ' block, because each one writes its own controls directly.
                        If vidFound = 3 Then

                            userProfileForm.LabelItem03.Text = vidTitle_fmtdX
                            userProfileForm.PanelItem03.Tag = vidURL_fmtd
                            userProfileForm.LabelUser03.Text = vidUser_fmtd
                            userProfileForm.LabelUser03.Tag = vidThreadID_fmtd
                            userProfileForm.LabelLang03.Text = "(" & vidLang_fmtd & ")"
                            userProfileForm.PictureBoxThumb03.Image = ReturnThumb(vidTHUMB_fmtd)
                            userProfileForm.PictureBoxThumb03.Tag = vidPostID_fmtd
                            userProfileForm.LabelDate03.Text = TimelineDateLabel(vidDate_fmtd, tzCode)

                            If vidPost_fmtd > 1 Then
                                userProfileForm.LabelReplies03.Text = ReNumber(vidPost_fmtd - 1)
                                userProfileForm.LabelReplies03.Visible = True
                                userProfileForm.LabelReplies03.BackColor = Color.Crimson
                            End If

                            userProfileForm.PanelItem03.Visible = True
                            If vidIsPrivate_fmtd = True Then
                                userProfileForm.PanelBorder03.BackColor = Color.Crimson
                            End If

                        End If
                        If vidFound = 4 Then

                            userProfileForm.LabelItem04.Text = vidTitle_fmtdX
                            userProfileForm.PanelItem04.Tag = vidURL_fmtd
                            userProfileForm.LabelUser04.Text = vidUser_fmtd
                            userProfileForm.LabelUser04.Tag = vidThreadID_fmtd
                            userProfileForm.LabelLang04.Text = "(" & vidLang_fmtd & ")"
                            userProfileForm.PictureBoxThumb04.Image = ReturnThumb(vidTHUMB_fmtd)
                            userProfileForm.PictureBoxThumb04.Tag = vidPostID_fmtd
                            userProfileForm.LabelDate04.Text = TimelineDateLabel(vidDate_fmtd, tzCode)

                            If vidPost_fmtd > 1 Then
                                userProfileForm.LabelReplies04.Text = ReNumber(vidPost_fmtd - 1)
                                userProfileForm.LabelReplies04.Visible = True
                                userProfileForm.LabelReplies04.BackColor = Color.Crimson
                            End If

                            userProfileForm.PanelItem04.Visible = True
                            If vidIsPrivate_fmtd = True Then
                                userProfileForm.PanelBorder04.BackColor = Color.Crimson
                            End If

                        End If
                        If vidFound = 5 Then

                            userProfileForm.LabelItem05.Text = vidTitle_fmtdX
                            userProfileForm.PanelItem05.Tag = vidURL_fmtd
                            userProfileForm.LabelUser05.Text = vidUser_fmtd
                            userProfileForm.LabelUser05.Tag = vidThreadID_fmtd
                            userProfileForm.LabelLang05.Text = "(" & vidLang_fmtd & ")"
                            userProfileForm.PictureBoxThumb05.Image = ReturnThumb(vidTHUMB_fmtd)
                            userProfileForm.PictureBoxThumb05.Tag = vidPostID_fmtd
                            userProfileForm.LabelDate05.Text = TimelineDateLabel(vidDate_fmtd, tzCode)

                            If vidPost_fmtd > 1 Then
                                userProfileForm.LabelReplies05.Text = ReNumber(vidPost_fmtd - 1)
                                userProfileForm.LabelReplies05.Visible = True
                                userProfileForm.LabelReplies05.BackColor = Color.Crimson
                            End If

                            userProfileForm.PanelItem05.Visible = True
                            If vidIsPrivate_fmtd = True Then
                                userProfileForm.PanelBorder05.BackColor = Color.Crimson
                            End If

                        End If
                        If vidFound = 6 Then

                            userProfileForm.LabelItem06.Text = vidTitle_fmtdX
                            userProfileForm.PanelItem06.Tag = vidURL_fmtd
                            userProfileForm.LabelUser06.Text = vidUser_fmtd
                            userProfileForm.LabelUser06.Tag = vidThreadID_fmtd
                            userProfileForm.LabelLang06.Text = "(" & vidLang_fmtd & ")"
                            userProfileForm.PictureBoxThumb06.Image = ReturnThumb(vidTHUMB_fmtd)
                            userProfileForm.PictureBoxThumb06.Tag = vidPostID_fmtd
                            userProfileForm.LabelDate06.Text = TimelineDateLabel(vidDate_fmtd, tzCode)

                            If vidPost_fmtd > 1 Then
                                userProfileForm.LabelReplies06.Text = ReNumber(vidPost_fmtd - 1)
                                userProfileForm.LabelReplies06.Visible = True
                                userProfileForm.LabelReplies06.BackColor = Color.Crimson
                            End If

                            userProfileForm.PanelItem06.Visible = True
                            If vidIsPrivate_fmtd = True Then
                                userProfileForm.PanelBorder06.BackColor = Color.Crimson
                            End If

                        End If
                        If vidFound = 7 Then

                            userProfileForm.LabelItem07.Text = vidTitle_fmtdX
                            userProfileForm.PanelItem07.Tag = vidURL_fmtd
                            userProfileForm.LabelUser07.Text = vidUser_fmtd
                            userProfileForm.LabelUser07.Tag = vidThreadID_fmtd
                            userProfileForm.LabelLang07.Text = "(" & vidLang_fmtd & ")"
                            userProfileForm.PictureBoxThumb07.Image = ReturnThumb(vidTHUMB_fmtd)
                            userProfileForm.PictureBoxThumb07.Tag = vidPostID_fmtd
                            userProfileForm.LabelDate07.Text = TimelineDateLabel(vidDate_fmtd, tzCode)

                            If vidPost_fmtd > 1 Then
                                userProfileForm.LabelReplies07.Text = ReNumber(vidPost_fmtd - 1)
                                userProfileForm.LabelReplies07.Visible = True
                                userProfileForm.LabelReplies07.BackColor = Color.Crimson
                            End If

                            userProfileForm.PanelItem07.Visible = True
                            If vidIsPrivate_fmtd = True Then
                                userProfileForm.PanelBorder07.BackColor = Color.Crimson
                            End If

                        End If
                        If vidFound = 8 Then

                            userProfileForm.LabelItem08.Text = vidTitle_fmtdX
                            userProfileForm.PanelItem08.Tag = vidURL_fmtd
                            userProfileForm.LabelUser08.Text = vidUser_fmtd
                            userProfileForm.LabelUser08.Tag = vidThreadID_fmtd
                            userProfileForm.LabelLang08.Text = "(" & vidLang_fmtd & ")"
                            userProfileForm.PictureBoxThumb08.Image = ReturnThumb(vidTHUMB_fmtd)
                            userProfileForm.PictureBoxThumb08.Tag = vidPostID_fmtd
                            userProfileForm.LabelDate08.Text = TimelineDateLabel(vidDate_fmtd, tzCode)

                            If vidPost_fmtd > 1 Then
                                userProfileForm.LabelReplies08.Text = ReNumber(vidPost_fmtd - 1)
                                userProfileForm.LabelReplies08.Visible = True
                                userProfileForm.LabelReplies08.BackColor = Color.Crimson
                            End If

                            userProfileForm.PanelItem08.Visible = True
                            If vidIsPrivate_fmtd = True Then
                                userProfileForm.PanelBorder08.BackColor = Color.Crimson
                            End If

                        End If
                        If vidFound = 9 Then

                            userProfileForm.LabelItem09.Text = vidTitle_fmtdX
                            userProfileForm.PanelItem09.Tag = vidURL_fmtd
                            userProfileForm.LabelUser09.Text = vidUser_fmtd
                            userProfileForm.LabelUser09.Tag = vidThreadID_fmtd
                            userProfileForm.LabelLang09.Text = "(" & vidLang_fmtd & ")"
                            userProfileForm.PictureBoxThumb09.Image = ReturnThumb(vidTHUMB_fmtd)
                            userProfileForm.PictureBoxThumb09.Tag = vidPostID_fmtd
                            userProfileForm.LabelDate09.Text = TimelineDateLabel(vidDate_fmtd, tzCode)

                            If vidPost_fmtd > 1 Then
                                userProfileForm.LabelReplies09.Text = ReNumber(vidPost_fmtd - 1)
                                userProfileForm.LabelReplies09.Visible = True
                                userProfileForm.LabelReplies09.BackColor = Color.Crimson
                            End If

                            userProfileForm.PanelItem09.Visible = True
                            If vidIsPrivate_fmtd = True Then
                                userProfileForm.PanelBorder09.BackColor = Color.Crimson
                            End If

                        End If
                        If vidFound = 10 Then

                            userProfileForm.LabelItem10.Text = vidTitle_fmtdX
                            userProfileForm.PanelItem10.Tag = vidURL_fmtd
                            userProfileForm.LabelUser10.Text = vidUser_fmtd
                            userProfileForm.LabelUser10.Tag = vidThreadID_fmtd
                            userProfileForm.LabelLang10.Text = "(" & vidLang_fmtd & ")"
                            userProfileForm.PictureBoxThumb10.Image = ReturnThumb(vidTHUMB_fmtd)
                            userProfileForm.PictureBoxThumb10.Tag = vidPostID_fmtd
                            userProfileForm.LabelDate10.Text = TimelineDateLabel(vidDate_fmtd, tzCode)

                            If vidPost_fmtd > 1 Then
                                userProfileForm.LabelReplies10.Text = ReNumber(vidPost_fmtd - 1)
                                userProfileForm.LabelReplies10.Visible = True
                                userProfileForm.LabelReplies10.BackColor = Color.Crimson
                            End If

                            userProfileForm.PanelItem10.Visible = True
                            If vidIsPrivate_fmtd = True Then
                                userProfileForm.PanelBorder10.BackColor = Color.Crimson
                            End If

                        End If
                        ' Same mapping as slot 1: title, URL, user and thread id, language,
                        ' thumbnail and video id, date, replies badge and private border.
                        If vidFound = 11 Then

                            userProfileForm.LabelItem11.Text = vidTitle_fmtdX
                            userProfileForm.PanelItem11.Tag = vidURL_fmtd
                            userProfileForm.LabelUser11.Text = vidUser_fmtd
                            userProfileForm.LabelUser11.Tag = vidThreadID_fmtd
                            userProfileForm.LabelLang11.Text = "(" & vidLang_fmtd & ")"
                            userProfileForm.PictureBoxThumb11.Image = ReturnThumb(vidTHUMB_fmtd)
                            userProfileForm.PictureBoxThumb11.Tag = vidPostID_fmtd
                            userProfileForm.LabelDate11.Text = TimelineDateLabel(vidDate_fmtd, tzCode)

                            If vidPost_fmtd > 1 Then
                                userProfileForm.LabelReplies11.Text = ReNumber(vidPost_fmtd - 1)
                                userProfileForm.LabelReplies11.Visible = True
                                userProfileForm.LabelReplies11.BackColor = Color.Crimson
                            End If

                            userProfileForm.PanelItem11.Visible = True
                            If vidIsPrivate_fmtd = True Then
                                userProfileForm.PanelBorder11.BackColor = Color.Crimson
                            End If

                        End If
                        If vidFound = 12 Then

                            userProfileForm.LabelItem12.Text = vidTitle_fmtdX
                            userProfileForm.PanelItem12.Tag = vidURL_fmtd
                            userProfileForm.LabelUser12.Text = vidUser_fmtd
                            userProfileForm.LabelUser12.Tag = vidThreadID_fmtd
                            userProfileForm.LabelLang12.Text = "(" & vidLang_fmtd & ")"
                            userProfileForm.PictureBoxThumb12.Image = ReturnThumb(vidTHUMB_fmtd)
                            userProfileForm.PictureBoxThumb12.Tag = vidPostID_fmtd
                            userProfileForm.LabelDate12.Text = TimelineDateLabel(vidDate_fmtd, tzCode)

                            If vidPost_fmtd > 1 Then
                                userProfileForm.LabelReplies12.Text = ReNumber(vidPost_fmtd - 1)
                                userProfileForm.LabelReplies12.Visible = True
                                userProfileForm.LabelReplies12.BackColor = Color.Crimson
                            End If

                            userProfileForm.PanelItem12.Visible = True
                            If vidIsPrivate_fmtd = True Then
                                userProfileForm.PanelBorder12.BackColor = Color.Crimson
                            End If

                        End If
                        If vidFound = 13 Then

                            userProfileForm.LabelItem13.Text = vidTitle_fmtdX
                            userProfileForm.PanelItem13.Tag = vidURL_fmtd
                            userProfileForm.LabelUser13.Text = vidUser_fmtd
                            userProfileForm.LabelUser13.Tag = vidThreadID_fmtd
                            userProfileForm.LabelLang13.Text = "(" & vidLang_fmtd & ")"
                            userProfileForm.PictureBoxThumb13.Image = ReturnThumb(vidTHUMB_fmtd)
                            userProfileForm.PictureBoxThumb13.Tag = vidPostID_fmtd
                            userProfileForm.LabelDate13.Text = TimelineDateLabel(vidDate_fmtd, tzCode)

                            If vidPost_fmtd > 1 Then
                                userProfileForm.LabelReplies13.Text = ReNumber(vidPost_fmtd - 1)
                                userProfileForm.LabelReplies13.Visible = True
                                userProfileForm.LabelReplies13.BackColor = Color.Crimson
                            End If

                            userProfileForm.PanelItem13.Visible = True
                            If vidIsPrivate_fmtd = True Then
                                userProfileForm.PanelBorder13.BackColor = Color.Crimson
                            End If

                        End If
                        If vidFound = 14 Then

                            userProfileForm.LabelItem14.Text = vidTitle_fmtdX
                            userProfileForm.PanelItem14.Tag = vidURL_fmtd
                            userProfileForm.LabelUser14.Text = vidUser_fmtd
                            userProfileForm.LabelUser14.Tag = vidThreadID_fmtd
                            userProfileForm.LabelLang14.Text = "(" & vidLang_fmtd & ")"
                            userProfileForm.PictureBoxThumb14.Image = ReturnThumb(vidTHUMB_fmtd)
                            userProfileForm.PictureBoxThumb14.Tag = vidPostID_fmtd
                            userProfileForm.LabelDate14.Text = TimelineDateLabel(vidDate_fmtd, tzCode)

                            If vidPost_fmtd > 1 Then
                                userProfileForm.LabelReplies14.Text = ReNumber(vidPost_fmtd - 1)
                                userProfileForm.LabelReplies14.Visible = True
                                userProfileForm.LabelReplies14.BackColor = Color.Crimson
                            End If

                            userProfileForm.PanelItem14.Visible = True
                            If vidIsPrivate_fmtd = True Then
                                userProfileForm.PanelBorder14.BackColor = Color.Crimson
                            End If

                        End If
                        If vidFound = 15 Then

                            userProfileForm.LabelItem15.Text = vidTitle_fmtdX
                            userProfileForm.PanelItem15.Tag = vidURL_fmtd
                            userProfileForm.LabelUser15.Text = vidUser_fmtd
                            userProfileForm.LabelUser15.Tag = vidThreadID_fmtd
                            userProfileForm.LabelLang15.Text = "(" & vidLang_fmtd & ")"
                            userProfileForm.PictureBoxThumb15.Image = ReturnThumb(vidTHUMB_fmtd)
                            userProfileForm.PictureBoxThumb15.Tag = vidPostID_fmtd
                            userProfileForm.LabelDate15.Text = TimelineDateLabel(vidDate_fmtd, tzCode)

                            If vidPost_fmtd > 1 Then
                                userProfileForm.LabelReplies15.Text = ReNumber(vidPost_fmtd - 1)
                                userProfileForm.LabelReplies15.Visible = True
                                userProfileForm.LabelReplies15.BackColor = Color.Crimson
                            End If

                            userProfileForm.PanelItem15.Visible = True
                            If vidIsPrivate_fmtd = True Then
                                userProfileForm.PanelBorder15.BackColor = Color.Crimson
                            End If

                        End If
                        If vidFound = 16 Then

                            userProfileForm.LabelItem16.Text = vidTitle_fmtdX
                            userProfileForm.PanelItem16.Tag = vidURL_fmtd
                            userProfileForm.LabelUser16.Text = vidUser_fmtd
                            userProfileForm.LabelUser16.Tag = vidThreadID_fmtd
                            userProfileForm.LabelLang16.Text = "(" & vidLang_fmtd & ")"
                            userProfileForm.PictureBoxThumb16.Image = ReturnThumb(vidTHUMB_fmtd)
                            userProfileForm.PictureBoxThumb16.Tag = vidPostID_fmtd
                            userProfileForm.LabelDate16.Text = TimelineDateLabel(vidDate_fmtd, tzCode)

                            If vidPost_fmtd > 1 Then
                                userProfileForm.LabelReplies16.Text = ReNumber(vidPost_fmtd - 1)
                                userProfileForm.LabelReplies16.Visible = True
                                userProfileForm.LabelReplies16.BackColor = Color.Crimson
                            End If

                            userProfileForm.PanelItem16.Visible = True
                            If vidIsPrivate_fmtd = True Then
                                userProfileForm.PanelBorder16.BackColor = Color.Crimson
                            End If

                        End If
                        If vidFound = 17 Then

                            userProfileForm.LabelItem17.Text = vidTitle_fmtdX
                            userProfileForm.PanelItem17.Tag = vidURL_fmtd
                            userProfileForm.LabelUser17.Text = vidUser_fmtd
                            userProfileForm.LabelUser17.Tag = vidThreadID_fmtd
                            userProfileForm.LabelLang17.Text = "(" & vidLang_fmtd & ")"
                            userProfileForm.PictureBoxThumb17.Image = ReturnThumb(vidTHUMB_fmtd)
                            userProfileForm.PictureBoxThumb17.Tag = vidPostID_fmtd
                            userProfileForm.LabelDate17.Text = TimelineDateLabel(vidDate_fmtd, tzCode)

                            If vidPost_fmtd > 1 Then
                                userProfileForm.LabelReplies17.Text = ReNumber(vidPost_fmtd - 1)
                                userProfileForm.LabelReplies17.Visible = True
                                userProfileForm.LabelReplies17.BackColor = Color.Crimson
                            End If

                            userProfileForm.PanelItem17.Visible = True
                            If vidIsPrivate_fmtd = True Then
                                userProfileForm.PanelBorder17.BackColor = Color.Crimson
                            End If

                        End If
                        If vidFound = 18 Then

                            userProfileForm.LabelItem18.Text = vidTitle_fmtdX
                            userProfileForm.PanelItem18.Tag = vidURL_fmtd
                            userProfileForm.LabelUser18.Text = vidUser_fmtd
                            userProfileForm.LabelUser18.Tag = vidThreadID_fmtd
                            userProfileForm.LabelLang18.Text = "(" & vidLang_fmtd & ")"
                            userProfileForm.PictureBoxThumb18.Image = ReturnThumb(vidTHUMB_fmtd)
                            userProfileForm.PictureBoxThumb18.Tag = vidPostID_fmtd
                            userProfileForm.LabelDate18.Text = TimelineDateLabel(vidDate_fmtd, tzCode)

                            If vidPost_fmtd > 1 Then
                                userProfileForm.LabelReplies18.Text = ReNumber(vidPost_fmtd - 1)
                                userProfileForm.LabelReplies18.Visible = True
                                userProfileForm.LabelReplies18.BackColor = Color.Crimson
                            End If

                            userProfileForm.PanelItem18.Visible = True
                            If vidIsPrivate_fmtd = True Then
                                userProfileForm.PanelBorder18.BackColor = Color.Crimson
                            End If

                        End If
                        If vidFound = 19 Then

                            userProfileForm.LabelItem19.Text = vidTitle_fmtdX
                            userProfileForm.PanelItem19.Tag = vidURL_fmtd
                            userProfileForm.LabelUser19.Text = vidUser_fmtd
                            userProfileForm.LabelUser19.Tag = vidThreadID_fmtd
                            userProfileForm.LabelLang19.Text = "(" & vidLang_fmtd & ")"
                            userProfileForm.PictureBoxThumb19.Image = ReturnThumb(vidTHUMB_fmtd)
                            userProfileForm.PictureBoxThumb19.Tag = vidPostID_fmtd
                            userProfileForm.LabelDate19.Text = TimelineDateLabel(vidDate_fmtd, tzCode)

                            If vidPost_fmtd > 1 Then
                                userProfileForm.LabelReplies19.Text = ReNumber(vidPost_fmtd - 1)
                                userProfileForm.LabelReplies19.Visible = True
                                userProfileForm.LabelReplies19.BackColor = Color.Crimson
                            End If

                            userProfileForm.PanelItem19.Visible = True
                            If vidIsPrivate_fmtd = True Then
                                userProfileForm.PanelBorder19.BackColor = Color.Crimson
                            End If

                        End If
                        ' Slot 20 is the last one with controls. A 21st or later matching video is
                        ' still counted in vidFound but is never painted. Showing more would need
                        ' both new numbered controls on the form and a matching block here.
                        If vidFound = 20 Then

                            userProfileForm.LabelItem20.Text = vidTitle_fmtdX
                            userProfileForm.PanelItem20.Tag = vidURL_fmtd
                            userProfileForm.LabelUser20.Text = vidUser_fmtd
                            userProfileForm.LabelUser20.Tag = vidThreadID_fmtd
                            userProfileForm.LabelLang20.Text = "(" & vidLang_fmtd & ")"
                            userProfileForm.PictureBoxThumb20.Image = ReturnThumb(vidTHUMB_fmtd)
                            userProfileForm.PictureBoxThumb20.Tag = vidPostID_fmtd
                            userProfileForm.LabelDate20.Text = TimelineDateLabel(vidDate_fmtd, tzCode)

                            If vidPost_fmtd > 1 Then
                                userProfileForm.LabelReplies20.Text = ReNumber(vidPost_fmtd - 1)
                                userProfileForm.LabelReplies20.Visible = True
                                userProfileForm.LabelReplies20.BackColor = Color.Crimson
                            End If

                            ' As in every slot, visibility comes last so a partly filled item is
                            ' not shown.
                            userProfileForm.PanelItem20.Visible = True
                            If vidIsPrivate_fmtd = True Then
                                userProfileForm.PanelBorder20.BackColor = Color.Crimson
                            End If

                        End If

                    End If

                End If

            Next

            'set scroll max
            Dim vidquotient As Integer = ((vidFound - 1) * 54) + 6
            ' The scroll limit is the negated height of all found videos at 54 units each, minus
            ' one, plus 6. For example, 5 videos give (4 × 54) + 6 = 222, so maxNegHeight becomes
            ' -222. With 0 videos the formula gives -48, which becomes +48.
            Dim maxNegHeightCalc As Integer = vidquotient * -1
            ' Written to the form only after the loop succeeds, so a failure leaves the previous
            ' limit in place.
            userProfileForm.maxNegHeight = maxNegHeightCalc

            'set return value
            vidX = recordX

            'close the response
            response.Close()

        Catch ex As Exception

            ' response is Nothing when the failure happened in creating the request or in
            ' GetResponse, so it is only closed when it was obtained.
            If response IsNot Nothing Then
                response.Close()
            End If

            ' Replaces whatever progress text was showing. Slots already painted before the
            ' exception stay visible, and the scroll limit is not updated.
            userProfileForm.StatusBarPanel.Visible = True
            userProfileForm.StatusBarLabel.Text = "updating user videos failed..."
            userProfileForm.Update()

        End Try

        ' vidX is still 0 here after a failure, because it is only assigned once the loop and the
        ' scroll calculation have finished.
        Return vidX

    End Function

#End Region

#End Region

End Class

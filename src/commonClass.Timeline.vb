Imports System
Imports System.Xml

Partial Public Class commonClass

    ''' <summary>
    ''' Loads one page of the chosen feed into the twenty fixed post slots on mainForm and returns
    ''' how many records the server sent, including ones hidden by the keyword filter or by source.
    ''' It returns 0 when fetching or parsing fails, and the status bar says so. Type is matched
    ''' after trimming and lowercasing, and every type but "public" needs a non-blank username.
    ''' </summary>
    Public Shared Function GetTimeline(ByVal type As String, ByVal username As String, ByVal offset As Integer) As Integer
        ' result is set from itemCount only after the whole page has been parsed, so every failure
        ' inside the Try returns this starting 0.
        Dim result As Integer = 0

        'update user profile
        Dim sidobj As Object
        ' Starting empty matters because none of the type checks below sets url for an unknown
        ' type, and the empty string then reaches WebRequest.Create.
        Dim url As String = ""
        ' Each status change is followed by Update so the label repaints before the next blocking
        ' step; without it nothing new shows until the method returns.
        mainForm.StatusBarPanel.Visible = True
        mainform.StatusBarLabel.Text = "clearing timeline..."
        mainform.Update()
        ' ClearThumbs always runs, and ClearFiles and ClearCache run when autoClean is set. All
        ' three run before Auth and the request, so they take effect even when the fetch later
        ' fails and the method returns 0.
        ClearThumbs()

        If mainform.autoClean Then
            ClearFiles()
            ClearCache()
        End If

        ' The message is chosen before Auth is called, so the label already names the kind of
        ' update while the login call is running.
        Dim tmpMsg As String = "updating timeline..."
        ' The trim here only chooses the status text; the filter itself is tested untrimmed
        ' further down.
        If mainform.timelineFilter.Trim.Length > 0 Then tmpMsg = "updating filtered timeline..."

        ' A filter made only of spaces shows the plain "updating timeline..." here. It still
        ' filters below, because the later test does not trim, so a title without that space is
        ' then skipped.
        mainForm.StatusBarPanel.Visible = True
        mainform.StatusBarLabel.Text = tmpMsg
        mainForm.Update()


        ' Auth is called outside the Try below, so anything it throws reaches the caller instead
        ' of the "retrieving feed failed" message. Its sid is appended only to the private and
        ' sent URLs.
        sidobj = valrovikClass.Auth(mainForm.loginUsername, mainForm.loginPassword)
        ' With an unknown type, or a blank username for any type but public, url stays empty;
        ' WebRequest.Create then throws inside the Try and the method returns 0.
        If type.Trim.ToLower() = "public" Then url = feedURL
        ' And, unlike AndAlso, evaluates both sides, so username.Trim runs on each of these lines
        ' whatever the type. A Nothing username therefore throws here, outside the Try, even for
        ' the public feed.
        If type.Trim.ToLower() = "private" And (username.Trim.Length > 0) Then url = feedURLreplies.Replace("{%USERNAME%}", username.Trim.ToLower()) & "?sid=" & sidobj
        If type.Trim.ToLower() = "sent" And (username.Trim.Length > 0) Then url = feedURLuser.Replace("{%USERNAME%}", username.Trim.ToLower()) & "?sid=" & sidobj
        ' Each of these checks tests a different type string, so at most one of them assigns url.
        ' The username is trimmed and lowercased before substitution, so " Bob " and "BOB" both
        ' put "bob" into the {%USERNAME%} place.
        If type.Trim.ToLower() = "following" And (username.Trim.Length > 0) Then url = feedURLfollows.Replace("{%USERNAME%}", username.Trim.ToLower())
        If type.Trim.ToLower() = "followers" And (username.Trim.Length > 0) Then url = feedURLfollowers.Replace("{%USERNAME%}", username.Trim.ToLower())
        ' Private and sent URLs already carry "?sid=", so the offset joins them with "&"; for the
        ' other feeds it has to be the first query parameter, hence "?". An offset of 0 or less
        ' adds nothing.
        If offset > 0 Then
            ' The type is retested with the same Trim and ToLower, so the separator always agrees
            ' with the URL chosen above. For example, type "following" with offset 40 appends
            ' "?offset=40", while type "sent" appends "&offset=40" after the sid.
            If (type.Trim.ToLower() = "private") Then
                url = url & "&offset=" & offset
            ElseIf (type.Trim.ToLower() = "sent") Then
                url = url & "&offset=" & offset
            Else
                ' With an unknown type url is still empty at this point and becomes only
                ' "?offset=N". That is not an absolute URI, so WebRequest.Create throws inside the
                ' Try just as it does for the empty string.
                url = url & "?offset=" & offset
            End If

        End If

        ' res is declared before the Try and starts as Nothing, so the Finally can test it and
        ' close it whether or not GetResponse got that far.
        Dim res As System.Net.HttpWebResponse = Nothing
        ' Everything from building the request to setting maxNegHeight is inside this Try. A page
        ' that fails partway therefore leaves maxNegHeight at its previous value.
        Try
            Dim req As System.Net.HttpWebRequest
            ' Create returns a WebRequest that is stored in an HttpWebRequest variable. That
            ' narrowing needs Option Strict off, and a URL whose scheme does not give an HTTP
            ' request throws an invalid cast, which the Catch below handles.
            req = net.WebRequest.Create(url)

            ' GetResponse blocks until the server answers; a network failure or an HTTP error
            ' status throws and ends in the Catch.
            res = req.GetResponse()

            Dim Stream As IO.Stream
            ' The stream belongs to the response and is read to the end by Load below; closing res
            ' later releases it.
            Stream = res.GetResponseStream()
            Dim objXmlDoc As New Xml.XmlDocument()

            mainForm.StatusBarPanel.Visible = True
            mainform.StatusBarLabel.Text = "opening timeline..."
            mainform.Update()

            Dim itemCount As Integer = 0
            Dim i As Integer
            Dim totHeight As Integer
            ' Load reads the whole response; malformed XML throws here and nothing from this page
            ' is drawn.
            objXmlDoc.Load(Stream)

            ' "loading data..." shows once the document is in memory and before the records are
            ' walked; the per-video messages inside the loop then replace it.
            mainForm.StatusBarPanel.Visible = True
            mainform.StatusBarLabel.Text = "loading data..."
            mainform.Update()

            ' Only record elements directly under a root named records are read; any other layout
            ' gives an empty list, no slots filled and a return of 0.
            Dim recordList As XmlNodeList = objXmlDoc.SelectNodes("records/record")
            ' The time zone is looked up once per page and reused for every date label.
            Dim tz As Object = GetClientTimeZone()
            ' vidCount starts at 0 on every call and rises only for video-source records that pass
            ' the filter. The first such record fills slot 1, the second fills slot 2, and so on
            ' up to slot 20.
            Dim vidCount As Integer = 0
            ' These holders are declared once, outside the loop, so their values would carry over
            ' between records unless reset at the top of each pass.
            Dim videoID, videoTitle, videoAuthor, videoReplies, videoThreadID As String
            Dim videoThumb, videoLang, videoUrl, videoDate As String
            Dim isPrivate, newUpdate As Boolean
            Dim videoRepliesCount As Integer

            ' Records are walked in document order, so slot order follows the order the server
            ' sent. With an empty list the body never runs and vidCount stays 0.
            For i = 0 To (recordList.Count - 1)
                ' itemCount counts every record before the filter and source checks, so the return
                ' value can be larger than the number of posts shown.
                itemCount += 1
                ' Resetting every field is needed because the holders outlive each pass. Without
                ' it, a record missing, say, username would show the previous record's author in
                ' its slot.
                videoTitle = ""
                videoRepliesCount = 0
                videoID = ""
                isPrivate = False
                videoThreadID = ""
                videoAuthor = ""
                videoUrl = ""
                videoReplies = ""
                videoThumb = ""
                videoDate = ""
                videoLang = ""
                ' tmpCount scores how much of the record was found: 1 for passing the filter, plus
                ' 1 for each video field present. Only records scoring above 1 are drawn.
                Dim tmpCount As Integer = 0
                ' One node variable serves every lookup. Each If tests it right after its own
                ' SelectSingleNode, which gives Nothing when the element is absent, so a node
                ' found for an earlier field is never read by mistake.
                Dim xmlRecordNode As XmlNode = Nothing
                Dim tmpSource As String = ""

                'read check/add source
                xmlRecordNode = recordList.Item(i).SelectSingleNode("source-server")
                ' Trimming and lowercasing make the source comparison ignore case and surrounding
                ' spaces. A record without source-server keeps an empty tmpSource and is never
                ' treated as a video.
                If xmlRecordNode IsNot Nothing Then tmpSource = xmlRecordNode.InnerText.Trim.ToLower

                Dim usekeyword As Boolean = False
                ' keywordFound decides whether the record is looked at any further; usekeyword
                ' only records that a filter is set.
                Dim keywordFound As Boolean = False
                ' The filter is tested untrimmed here, so any leading or trailing spaces in it
                ' must also appear in the title.
                If mainForm.timelineFilter.Length > 0 Then usekeyword = True

                'read check/add tag/title
                xmlRecordNode = recordList.Item(i).SelectSingleNode("title")
                ' A missing title leaves videoTitle empty, which no non-empty filter can match.
                ' Such a record is skipped whenever a filter is set; with no filter, a video
                ' record is drawn with empty title text.
                If xmlRecordNode IsNot Nothing Then videoTitle = xmlRecordNode.InnerText
                If usekeyword Then
                    ' This is a case-insensitive substring match on the title only; author,
                    ' language and the other fields are not searched. InStr gives 0 when the text
                    ' is absent.
                    If (InStr(videoTitle.ToLower(), mainForm.timelineFilter.ToLower()) > 0) Then
                        keywordFound = True
                        ' Passing the filter earns the record its first point. For example, the
                        ' filter "cat" matches the title "My CAT video" because both sides are
                        ' lowercased first.
                        tmpCount += 1
                    Else
                        keywordFound = False
                    End If
                Else
                    ' With no filter every record passes and takes the same first point, so the
                    ' later tmpCount > 1 test then depends on the video fields alone.
                    keywordFound = True
                    tmpCount += 1
                End If

                ' A record that fails the filter also skips the source check, so it neither raises
                ' vidCount nor takes a slot. The next matching video moves into the slot it would
                ' have had.
                If (keywordFound) Then


                    'read check/add category/source
                    If tmpSource = "http://v.valrovik.com" Then
                        ' vidCount picks the slot and is raised before the fields are checked, so
                        ' a video record with none of its fields still uses up a slot number
                        ' without filling it.
                        vidCount += 1

                        ' The text comes from the running count: "1 video found" for the first and
                        ' "N videos found" after that. vidCount is already at least 1 here, so the
                        ' empty default never reaches the label.
                        Dim tmpItemTitle As String = ""
                        If vidCount = 1 Then
                            tmpItemTitle = vidCount & " video found"
                        ElseIf vidCount > 1 Then
                            tmpItemTitle = vidCount & " videos found"
                        End If
                        mainForm.StatusBarPanel.Visible = True
                        mainform.StatusBarLabel.Text = "updating... " & tmpItemTitle
                        ' Update here makes the running count appear while later records are still
                        ' being read.
                        mainform.Update()

                        'read thread-posts
                        xmlRecordNode = recordList.Item(i).SelectSingleNode("thread-posts")
                        ' A missing thread-posts leaves videoRepliesCount at 0, so the reply test
                        ' in the slot blocks never sets the badge for this record.
                        If xmlRecordNode IsNot Nothing Then
                            ' CType throws on non-numeric text. That goes to the outer Catch and
                            ' ends the whole page, not only this record.
                            videoRepliesCount = CType(xmlRecordNode.InnerText, Integer)

                            tmpCount += 1
                        End If

                        'read check/add video-id
                        xmlRecordNode = recordList.Item(i).SelectSingleNode("video-id")
                        ' video-id is stored untrimmed here; it is trimmed later before going into
                        ' the thumbnail's Tag.
                        If xmlRecordNode IsNot Nothing Then
                            videoID = xmlRecordNode.InnerText
                            tmpCount += 1
                        End If

                        'read check/add private
                        Try
                            ' Only this block has its own Try, so a failure here is swallowed and
                            ' reading of the record goes on. After trimming and lowercasing, any
                            ' text other than "true", such as "1" or "yes", leaves isPrivate False
                            ' but still adds a point because the element exists.
                            xmlRecordNode = recordList.Item(i).SelectSingleNode("is-private")
                            If xmlRecordNode IsNot Nothing Then
                                If xmlRecordNode.InnerText.Trim.ToLower = "true" Then isPrivate = True
                                tmpCount += 1
                            End If
                        Catch ex As Exception

                        End Try

                        'read check/add username
                        xmlRecordNode = recordList.Item(i).SelectSingleNode("username")
                        ' A present but empty element still scores, since SelectSingleNode finds
                        ' the node and InnerText is then "". Presence, not content, is what drives
                        ' tmpCount for each of these fields.
                        If xmlRecordNode IsNot Nothing Then
                            videoAuthor = xmlRecordNode.InnerText
                            tmpCount += 1
                        End If

                        'read check/add thread-id
                        xmlRecordNode = recordList.Item(i).SelectSingleNode("thread-id")
                        ' thread-id ends up in the author label's Tag rather than in any visible
                        ' text.
                        If xmlRecordNode IsNot Nothing Then
                            videoThreadID = xmlRecordNode.InnerText
                            tmpCount += 1
                        End If

                        'read check/add url-flv
                        xmlRecordNode = recordList.Item(i).SelectSingleNode("url-flv")
                        ' The point for url-flv is given because the element is present, whatever
                        ' the rewrite below changes.
                        If xmlRecordNode IsNot Nothing Then
                            'modify flv to mp4 url
                            videoReplies = xmlRecordNode.InnerText
                            ' The flv link is turned into the mp4 one by rewriting both the folder
                            ' and the extension. Replace changes every occurrence, so
                            ' ".../flv/a.flv" becomes ".../mp4/a.mp4". The result is kept in
                            ' videoReplies and ends up in the slot's panel Tag.
                            videoReplies = videoReplies.Replace("/flv/", "/mp4/")
                            ' String.Replace is case-sensitive, so only a lowercase ".flv" is
                            ' rewritten; a link ending "A.FLV" stays as it is.
                            videoReplies = videoReplies.Replace(".flv", ".mp4")
                            tmpCount += 1
                        End If

                        'read check/add thumbnail
                        xmlRecordNode = recordList.Item(i).SelectSingleNode("url-thumbnail")
                        ' The thumbnail text is kept raw here and is only passed to GetThumbnail
                        ' once the record is drawn.
                        If xmlRecordNode IsNot Nothing Then
                            videoThumb = xmlRecordNode.InnerText
                            tmpCount += 1
                        End If


                        'read check/add created-at
                        xmlRecordNode = recordList.Item(i).SelectSingleNode("created-at")
                        ' created-at is kept as raw text and not parsed here, so an unusual date
                        ' cannot end the page at this step; it is passed as is to
                        ' TimelineDateLabel.
                        If xmlRecordNode IsNot Nothing Then
                            videoDate = xmlRecordNode.InnerText
                            tmpCount += 1
                        End If

                        'read check/add language
                        xmlRecordNode = recordList.Item(i).SelectSingleNode("language")
                        ' A missing language leaves videoLang empty, so the slot shows just "()".
                        If xmlRecordNode IsNot Nothing Then
                            videoLang = xmlRecordNode.InnerText
                            tmpCount += 1
                        End If

                    End If

                    ' Non-video records never score above 1, so this check is what keeps them off
                    ' the screen.
                    If (tmpCount > 1) Then


                        ' This runs for every drawn record; repeating it changes nothing after the
                        ' first.
                        mainForm.PictureBoxLogo.Visible = False
                        ' These two changes happen only when a record is drawn. A page with no
                        ' drawn records leaves the logo and body as they were.
                        mainForm.PanelBody.Visible = True

                        'extract data for page
                        Dim tmpThumbPath As String
                        ' The slot blocks read these copies, which are filled afresh for each
                        ' drawn record.
                        Dim tmpThumbnail As String
                        Dim tmpThreadID As String
                        Dim tmpVideoID As String
                        Dim tmpTitle As String
                        Dim tmpPost As String
                        Dim tmpVideoUrl As String
                        Dim tmpAuthor As String
                        Dim tmpLang As String
                        Dim tmpReplies As Integer
                        Dim tmpDate As String

                        'parse item text for first reply case
                        tmpTitle = videoTitle.Trim

                        'declare counter for character search
                        Dim TitleCountSmallF As Integer = 0
                        ' Either capitalisation triggers the rewrite, but only "Re: " is removed
                        ' before a single "Re: " is put in front. For example "Re: Re: hi" becomes
                        ' "Re: hi", and "hi Re: x" becomes "Re: hi x".
                        If InStr(tmpTitle, "Re: ") > 0 Then TitleCountSmallF += 1
                        ' Both checks add to the same counter, so a title with both spellings
                        ' gives 2; any value above 0 has the same effect below.
                        If InStr(tmpTitle, "re: ") > 0 Then TitleCountSmallF += 1

                        If TitleCountSmallF > 0 Then
                            ' VB's Replace compares case-sensitively by default, so a lowercase
                            ' prefix stays in place. For example, "re: hi" becomes "Re: re: hi".
                            tmpTitle = Replace(tmpTitle, "Re: ", "")
                            tmpTitle = "Re: " & tmpTitle
                        End If

                        ' GetThumbnail is called only for drawn records, with the "path" argument,
                        ' and its result is what ReturnThumb receives in the slot blocks.
                        tmpThumbPath = GetThumbnail(videoThumb, "path")

                        ' The fields are already strings, so CType leaves them unchanged and Trim
                        ' does the work. Trim never meets Nothing, because each field starts as ""
                        ' and InnerText always gives a string.
                        tmpThreadID = (CType(videoThreadID, String)).Trim
                        tmpVideoID = (CType(videoID, String)).Trim
                        tmpPost = tmpTitle
                        tmpReplies = videoRepliesCount
                        tmpAuthor = (CType(videoAuthor, String)).Trim
                        tmpVideoUrl = (CType(videoReplies, String)).Trim
                        tmpLang = (CType(videoLang, String)).Trim
                        tmpThumbnail = tmpThumbPath
                        ' Private posts are the ones highlighted in crimson in the slot code
                        ' below.
                        newUpdate = isPrivate
                        ' The date text is passed on untrimmed, unlike the other fields.
                        tmpDate = videoDate

                        'binary to frontpage - calls declaration from last variable returned
                        If vidCount = 1 Then
                            ' Each of the twenty vidCount blocks tests a different number, so at
                            ' most one matches a record, and a value above 20 matches none. Apart
                            ' from the slot number, every block sets the same controls in the same
                            ' order.
                            mainForm.LabelItem01.Text = tmpPost
                            ' The panel's Tag holds the rewritten mp4 link, the author label's Tag
                            ' holds the thread id, and the thumbnail's Tag holds the video id.
                            ' Each slot therefore keeps its record's identifiers on its own
                            ' controls.
                            mainForm.PanelItem01.Tag = tmpVideoUrl
                            mainForm.LabelUser01.Text = tmpAuthor
                            mainForm.LabelUser01.Tag = tmpThreadID
                            mainForm.LabelLang01.Text = "(" & tmpLang & ")"
                            mainForm.PictureBoxThumb01.Image = ReturnThumb(tmpThumbnail)
                            mainForm.PictureBoxThumb01.Tag = tmpVideoID
                            ' Every slot's date label receives the same tz, from the single lookup
                            ' made before the loop.
                            mainForm.LabelDate01.Text = TimelineDateLabel(tmpDate, tz)

                            ' The badge shows thread-posts minus one and is not set for 0 or 1;
                            ' for example 4 gives ReNumber(3).
                            If tmpReplies > 1 Then
                                ' The badge text and colour are set only inside this test, so with
                                ' 0 or 1 thread-posts the label keeps whatever Text and BackColor
                                ' it had before.
                                mainForm.LabelReplies01.Text = ReNumber(tmpReplies - 1)
                                mainForm.LabelReplies01.Visible = True
                                mainForm.LabelReplies01.BackColor = Color.Crimson
                            End If

                            ' The panel is made visible only after its labels and image are set,
                            ' so it appears already filled.
                            mainForm.PanelItem01.Visible = True

                            'show update requirement, unread reply/s on post
                            If newUpdate Then
                                ' In slots 1 and 2, a private post also makes the reply badge
                                ' visible, even when the reply test above did not set the badge's
                                ' text.
                                mainForm.PanelBorder01.BackColor = color.crimson
                                mainForm.LabelReplies01.Visible = True
                            End If
                        End If

                        ' Slot 2 repeats slot 1 exactly, including showing the badge for private
                        ' posts.
                        If vidCount = 2 Then
                            mainForm.LabelItem02.Text = tmpPost
                            mainForm.PanelItem02.Tag = tmpVideoUrl
                            mainForm.LabelUser02.Text = tmpAuthor
                            mainForm.LabelUser02.Tag = tmpThreadID
                            mainForm.LabelLang02.Text = "(" & tmpLang & ")"
                            mainForm.PictureBoxThumb02.Image = ReturnThumb(tmpThumbnail)
                            mainForm.PictureBoxThumb02.Tag = tmpVideoID
                            mainForm.LabelDate02.Text = TimelineDateLabel(tmpDate, tz)

                            If tmpReplies > 1 Then
                                mainForm.LabelReplies02.Text = ReNumber(tmpReplies - 1)
                                mainForm.LabelReplies02.Visible = True
                                mainForm.LabelReplies02.BackColor = Color.Crimson
                            End If

                            mainForm.PanelItem02.Visible = True
                            If newUpdate Then
                                mainForm.PanelBorder02.BackColor = color.crimson
                                mainForm.LabelReplies02.Visible = True
                            End If
                        End If

                        If vidCount = 3 Then
                            mainForm.LabelItem03.Text = tmpPost
                            mainForm.PanelItem03.Tag = tmpVideoUrl
                            mainForm.LabelUser03.Text = tmpAuthor
                            mainForm.LabelUser03.Tag = tmpThreadID
                            mainForm.LabelLang03.Text = "(" & tmpLang & ")"
                            mainForm.PictureBoxThumb03.Image = ReturnThumb(tmpThumbnail)
                            mainForm.PictureBoxThumb03.Tag = tmpVideoID
                            mainForm.LabelDate03.Text = TimelineDateLabel(tmpDate, tz)

                            If tmpReplies > 1 Then
                                mainForm.LabelReplies03.Text = ReNumber(tmpReplies - 1)
                                mainForm.LabelReplies03.Visible = True
                                mainForm.LabelReplies03.BackColor = Color.Crimson
                            End If

                            mainForm.PanelItem03.Visible = True
                            ' From slot 3 onward, a private post only colours the border; the
                            ' badge's visibility depends on the reply count alone.
                            If newUpdate Then mainForm.PanelBorder03.BackColor = color.crimson
                        End If

                        ' Slots 4 to 20 follow the slot 3 pattern, differing only in the control
                        ' numbers.
                        If vidCount = 4 Then
                            mainForm.LabelItem04.Text = tmpPost
                            mainForm.PanelItem04.Tag = tmpVideoUrl
                            mainForm.LabelUser04.Text = tmpAuthor
                            mainForm.LabelUser04.Tag = tmpThreadID
                            mainForm.LabelLang04.Text = "(" & tmpLang & ")"
                            mainForm.PictureBoxThumb04.Image = ReturnThumb(tmpThumbnail)
                            mainForm.PictureBoxThumb04.Tag = tmpVideoID
                            mainForm.LabelDate04.Text = TimelineDateLabel(tmpDate, tz)

                            If tmpReplies > 1 Then
                                mainForm.LabelReplies04.Text = ReNumber(tmpReplies - 1)
                                mainForm.LabelReplies04.Visible = True
                                mainForm.LabelReplies04.BackColor = Color.Crimson
                            End If

                            mainForm.PanelItem04.Visible = True
                            If newUpdate Then mainForm.PanelBorder04.BackColor = color.crimson
                        End If

                        If vidCount = 5 Then
                            mainForm.LabelItem05.Text = tmpPost
                            mainForm.PanelItem05.Tag = tmpVideoUrl
                            mainForm.LabelUser05.Text = tmpAuthor
                            mainForm.LabelUser05.Tag = tmpThreadID
                            mainForm.LabelLang05.Text = "(" & tmpLang & ")"
                            mainForm.PictureBoxThumb05.Image = ReturnThumb(tmpThumbnail)
                            mainForm.PictureBoxThumb05.Tag = tmpVideoID
                            mainForm.LabelDate05.Text = TimelineDateLabel(tmpDate, tz)

                            If tmpReplies > 1 Then
                                mainForm.LabelReplies05.Text = ReNumber(tmpReplies - 1)
                                mainForm.LabelReplies05.Visible = True
                                mainForm.LabelReplies05.BackColor = Color.Crimson
                            End If

                            mainForm.PanelItem05.Visible = True
                            If newUpdate Then mainForm.PanelBorder05.BackColor = color.crimson
                        End If

                        If vidCount = 6 Then
                            mainForm.LabelItem06.Text = tmpPost
                            mainForm.PanelItem06.Tag = tmpVideoUrl
                            mainForm.LabelUser06.Text = tmpAuthor
                            mainForm.LabelUser06.Tag = tmpThreadID
                            mainForm.LabelLang06.Text = "(" & tmpLang & ")"
                            mainForm.PictureBoxThumb06.Image = ReturnThumb(tmpThumbnail)
                            mainForm.PictureBoxThumb06.Tag = tmpVideoID
                            mainForm.LabelDate06.Text = TimelineDateLabel(tmpDate, tz)

                            If tmpReplies > 1 Then
                                mainForm.LabelReplies06.Text = ReNumber(tmpReplies - 1)
                                mainForm.LabelReplies06.Visible = True
                                mainForm.LabelReplies06.BackColor = Color.Crimson
                            End If
                            mainForm.PanelItem06.Visible = True
                            If newUpdate Then mainForm.PanelBorder06.BackColor = color.crimson
                        End If

                        If vidCount = 7 Then
                            mainForm.LabelItem07.Text = tmpPost
                            mainForm.PanelItem07.Tag = tmpVideoUrl
                            mainForm.LabelUser07.Text = tmpAuthor
                            mainForm.LabelUser07.Tag = tmpThreadID
                            mainForm.LabelLang07.Text = "(" & tmpLang & ")"
                            mainForm.PictureBoxThumb07.Image = ReturnThumb(tmpThumbnail)
                            mainForm.PictureBoxThumb07.Tag = tmpVideoID
                            mainForm.LabelDate07.Text = TimelineDateLabel(tmpDate, tz)

                            If tmpReplies > 1 Then
                                mainForm.LabelReplies07.Text = ReNumber(tmpReplies - 1)
                                mainForm.LabelReplies07.Visible = True
                                mainForm.LabelReplies07.BackColor = Color.Crimson
                            End If
                            mainForm.PanelItem07.Visible = True
                            If newUpdate Then mainForm.PanelBorder07.BackColor = color.crimson
                        End If

                        If vidCount = 8 Then
                            mainForm.LabelItem08.Text = tmpPost
                            mainForm.PanelItem08.Tag = tmpVideoUrl
                            mainForm.LabelUser08.Text = tmpAuthor
                            mainForm.LabelUser08.Tag = tmpThreadID
                            mainForm.LabelLang08.Text = "(" & tmpLang & ")"
                            mainForm.PictureBoxThumb08.Image = ReturnThumb(tmpThumbnail)
                            mainForm.PictureBoxThumb08.Tag = tmpVideoID
                            mainForm.LabelDate08.Text = TimelineDateLabel(tmpDate, tz)

                            If tmpReplies > 1 Then
                                mainForm.LabelReplies08.Text = ReNumber(tmpReplies - 1)
                                mainForm.LabelReplies08.Visible = True
                                mainForm.LabelReplies08.BackColor = Color.Crimson
                            End If
                            mainForm.PanelItem08.Visible = True
                            If newUpdate Then mainForm.PanelBorder08.BackColor = color.crimson
                        End If

                        If vidCount = 9 Then
                            mainForm.LabelItem09.Text = tmpPost
                            mainForm.PanelItem09.Tag = tmpVideoUrl
                            mainForm.LabelUser09.Text = tmpAuthor
                            mainForm.LabelUser09.Tag = tmpThreadID
                            mainForm.LabelLang09.Text = "(" & tmpLang & ")"
                            mainForm.PictureBoxThumb09.Image = ReturnThumb(tmpThumbnail)
                            mainForm.PictureBoxThumb09.Tag = tmpVideoID
                            mainForm.LabelDate09.Text = TimelineDateLabel(tmpDate, tz)

                            If tmpReplies > 1 Then
                                mainForm.LabelReplies09.Text = ReNumber(tmpReplies - 1)
                                mainForm.LabelReplies09.Visible = True
                                mainForm.LabelReplies09.BackColor = Color.Crimson
                            End If
                            mainForm.PanelItem09.Visible = True
                            If newUpdate Then mainForm.PanelBorder09.BackColor = color.crimson
                        End If

                        If vidCount = 10 Then
                            mainForm.LabelItem10.Text = tmpPost
                            mainForm.PanelItem10.Tag = tmpVideoUrl
                            mainForm.LabelUser10.Text = tmpAuthor
                            mainForm.LabelUser10.Tag = tmpThreadID
                            mainForm.LabelLang10.Text = "(" & tmpLang & ")"
                            mainForm.PictureBoxThumb10.Image = ReturnThumb(tmpThumbnail)
                            mainForm.PictureBoxThumb10.Tag = tmpVideoID
                            mainForm.LabelDate10.Text = TimelineDateLabel(tmpDate, tz)

                            If tmpReplies > 1 Then
                                mainForm.LabelReplies10.Text = ReNumber(tmpReplies - 1)
                                mainForm.LabelReplies10.Visible = True
                                mainForm.LabelReplies10.BackColor = Color.Crimson
                            End If
                            mainForm.PanelItem10.Visible = True
                            If newUpdate Then mainForm.PanelBorder10.BackColor = color.crimson
                        End If

                        If vidCount = 11 Then
                            mainForm.LabelItem11.Text = tmpPost
                            mainForm.PanelItem11.Tag = tmpVideoUrl
                            mainForm.LabelUser11.Text = tmpAuthor
                            mainForm.LabelUser11.Tag = tmpThreadID
                            mainForm.LabelLang11.Text = "(" & tmpLang & ")"
                            mainForm.PictureBoxThumb11.Image = ReturnThumb(tmpThumbnail)
                            mainForm.PictureBoxThumb11.Tag = tmpVideoID
                            mainForm.LabelDate11.Text = TimelineDateLabel(tmpDate, tz)

                            If tmpReplies > 1 Then
                                mainForm.LabelReplies11.Text = ReNumber(tmpReplies - 1)
                                mainForm.LabelReplies11.Visible = True
                                mainForm.LabelReplies11.BackColor = Color.Crimson
                            End If
                            mainForm.PanelItem11.Visible = True
                            If newUpdate Then mainForm.PanelBorder11.BackColor = color.crimson
                        End If

                        If vidCount = 12 Then
                            mainForm.LabelItem12.Text = tmpPost
                            mainForm.PanelItem12.Tag = tmpVideoUrl
                            mainForm.LabelUser12.Text = tmpAuthor
                            mainForm.LabelUser12.Tag = tmpThreadID
                            mainForm.LabelLang12.Text = "(" & tmpLang & ")"
                            mainForm.PictureBoxThumb12.Image = ReturnThumb(tmpThumbnail)
                            mainForm.PictureBoxThumb12.Tag = tmpVideoID
                            mainForm.LabelDate12.Text = TimelineDateLabel(tmpDate, tz)

                            If tmpReplies > 1 Then
                                mainForm.LabelReplies12.Text = ReNumber(tmpReplies - 1)
                                mainForm.LabelReplies12.Visible = True
                                mainForm.LabelReplies12.BackColor = Color.Crimson
                            End If
                            mainForm.PanelItem12.Visible = True
                            If newUpdate Then mainForm.PanelBorder12.BackColor = color.crimson
                        End If

                        If vidCount = 13 Then
                            mainForm.LabelItem13.Text = tmpPost
                            mainForm.PanelItem13.Tag = tmpVideoUrl
                            mainForm.LabelUser13.Text = tmpAuthor
                            mainForm.LabelUser13.Tag = tmpThreadID
                            mainForm.LabelLang13.Text = "(" & tmpLang & ")"
                            mainForm.PictureBoxThumb13.Image = ReturnThumb(tmpThumbnail)
                            mainForm.PictureBoxThumb13.Tag = tmpVideoID
                            mainForm.LabelDate13.Text = TimelineDateLabel(tmpDate, tz)

                            If tmpReplies > 1 Then
                                mainForm.LabelReplies13.Text = ReNumber(tmpReplies - 1)
                                mainForm.LabelReplies13.Visible = True
                                mainForm.LabelReplies13.BackColor = Color.Crimson
                            End If
                            mainForm.PanelItem13.Visible = True
                            If newUpdate Then mainForm.PanelBorder13.BackColor = color.crimson
                        End If

                        If vidCount = 14 Then
                            mainForm.LabelItem14.Text = tmpPost
                            mainForm.PanelItem14.Tag = tmpVideoUrl
                            mainForm.LabelUser14.Text = tmpAuthor
                            mainForm.LabelUser14.Tag = tmpThreadID
                            mainForm.LabelLang14.Text = "(" & tmpLang & ")"
                            mainForm.PictureBoxThumb14.Image = ReturnThumb(tmpThumbnail)
                            mainForm.PictureBoxThumb14.Tag = tmpVideoID
                            mainForm.LabelDate14.Text = TimelineDateLabel(tmpDate, tz)

                            If tmpReplies > 1 Then
                                mainForm.LabelReplies14.Text = ReNumber(tmpReplies - 1)
                                mainForm.LabelReplies14.Visible = True
                                mainForm.LabelReplies14.BackColor = Color.Crimson
                            End If
                            mainForm.PanelItem14.Visible = True
                            If newUpdate Then mainForm.PanelBorder14.BackColor = color.crimson
                        End If

                        If vidCount = 15 Then
                            mainForm.LabelItem15.Text = tmpPost
                            mainForm.PanelItem15.Tag = tmpVideoUrl
                            mainForm.LabelUser15.Text = tmpAuthor
                            mainForm.LabelUser15.Tag = tmpThreadID
                            mainForm.LabelLang15.Text = "(" & tmpLang & ")"
                            mainForm.PictureBoxThumb15.Image = ReturnThumb(tmpThumbnail)
                            mainForm.PictureBoxThumb15.Tag = tmpVideoID
                            mainForm.LabelDate15.Text = TimelineDateLabel(tmpDate, tz)

                            If tmpReplies > 1 Then
                                mainForm.LabelReplies15.Text = ReNumber(tmpReplies - 1)
                                mainForm.LabelReplies15.Visible = True
                                mainForm.LabelReplies15.BackColor = Color.Crimson
                            End If
                            mainForm.PanelItem15.Visible = True
                            If newUpdate Then mainForm.PanelBorder15.BackColor = color.crimson
                        End If

                        If vidCount = 16 Then
                            mainForm.LabelItem16.Text = tmpPost
                            mainForm.PanelItem16.Tag = tmpVideoUrl
                            mainForm.LabelUser16.Text = tmpAuthor
                            mainForm.LabelUser16.Tag = tmpThreadID
                            mainForm.LabelLang16.Text = "(" & tmpLang & ")"
                            mainForm.PictureBoxThumb16.Image = ReturnThumb(tmpThumbnail)
                            mainForm.PictureBoxThumb16.Tag = tmpVideoID
                            mainForm.LabelDate16.Text = TimelineDateLabel(tmpDate, tz)

                            If tmpReplies > 1 Then
                                mainForm.LabelReplies16.Text = ReNumber(tmpReplies - 1)
                                mainForm.LabelReplies16.Visible = True
                                mainForm.LabelReplies16.BackColor = Color.Crimson
                            End If
                            mainForm.PanelItem16.Visible = True
                            If newUpdate Then mainForm.PanelBorder16.BackColor = color.crimson
                        End If

                        If vidCount = 17 Then
                            mainForm.LabelItem17.Text = tmpPost
                            mainForm.PanelItem17.Tag = tmpVideoUrl
                            mainForm.LabelUser17.Text = tmpAuthor
                            mainForm.LabelUser17.Tag = tmpThreadID
                            mainForm.LabelLang17.Text = "(" & tmpLang & ")"
                            mainForm.PictureBoxThumb17.Image = ReturnThumb(tmpThumbnail)
                            mainForm.PictureBoxThumb17.Tag = tmpVideoID
                            mainForm.LabelDate17.Text = TimelineDateLabel(tmpDate, tz)

                            If tmpReplies > 1 Then
                                mainForm.LabelReplies17.Text = ReNumber(tmpReplies - 1)
                                mainForm.LabelReplies17.Visible = True
                                mainForm.LabelReplies17.BackColor = Color.Crimson
                            End If
                            mainForm.PanelItem17.Visible = True
                            If newUpdate Then mainForm.PanelBorder17.BackColor = color.crimson
                        End If

                        If vidCount = 18 Then
                            mainForm.LabelItem18.Text = tmpPost
                            mainForm.PanelItem18.Tag = tmpVideoUrl
                            mainForm.LabelUser18.Text = tmpAuthor
                            mainForm.LabelUser18.Tag = tmpThreadID
                            mainForm.LabelLang18.Text = "(" & tmpLang & ")"
                            mainForm.PictureBoxThumb18.Image = ReturnThumb(tmpThumbnail)
                            mainForm.PictureBoxThumb18.Tag = tmpVideoID
                            mainForm.LabelDate18.Text = TimelineDateLabel(tmpDate, tz)

                            If tmpReplies > 1 Then
                                mainForm.LabelReplies18.Text = ReNumber(tmpReplies - 1)
                                mainForm.LabelReplies18.Visible = True
                                mainForm.LabelReplies18.BackColor = Color.Crimson
                            End If
                            mainForm.PanelItem18.Visible = True
                            If newUpdate Then mainForm.PanelBorder18.BackColor = color.crimson
                        End If

                        If vidCount = 19 Then
                            mainForm.LabelItem19.Text = tmpPost
                            mainForm.PanelItem19.Tag = tmpVideoUrl
                            mainForm.LabelUser19.Text = tmpAuthor
                            mainForm.LabelUser19.Tag = tmpThreadID
                            mainForm.LabelLang19.Text = "(" & tmpLang & ")"
                            mainForm.PictureBoxThumb19.Image = ReturnThumb(tmpThumbnail)
                            mainForm.PictureBoxThumb19.Tag = tmpVideoID
                            mainForm.LabelDate19.Text = TimelineDateLabel(tmpDate, tz)

                            If tmpReplies > 1 Then
                                mainForm.LabelReplies19.Text = ReNumber(tmpReplies - 1)
                                mainForm.LabelReplies19.Visible = True
                                mainForm.LabelReplies19.BackColor = Color.Crimson
                            End If
                            mainForm.PanelItem19.Visible = True
                            If newUpdate Then mainForm.PanelBorder19.BackColor = color.crimson
                        End If

                        ' Slot 20 is the last one. A twenty-first matching video still raises
                        ' vidCount and passes the tmpCount test, but it fills nothing.
                        If vidCount = 20 Then
                            mainForm.LabelItem20.Text = tmpPost
                            mainForm.PanelItem20.Tag = tmpVideoUrl
                            mainForm.LabelUser20.Text = tmpAuthor
                            mainForm.LabelUser20.Tag = tmpThreadID
                            mainForm.LabelLang20.Text = "(" & tmpLang & ")"
                            mainForm.PictureBoxThumb20.Image = ReturnThumb(tmpThumbnail)
                            mainForm.PictureBoxThumb20.Tag = tmpVideoID
                            mainForm.LabelDate20.Text = TimelineDateLabel(tmpDate, tz)

                            If tmpReplies > 1 Then
                                mainForm.LabelReplies20.Text = ReNumber(tmpReplies - 1)
                                mainForm.LabelReplies20.Visible = True
                                mainForm.LabelReplies20.BackColor = Color.Crimson
                            End If
                            mainForm.PanelItem20.Visible = True
                            If newUpdate Then mainForm.PanelBorder20.BackColor = color.crimson
                        End If

                    End If
                End If

            Next

            'calculate total height for scrollbar (54 height for each item)
            totHeight = ((vidCount - 1) * (54) + 6) * -1
            ' Each post takes 54 pixels, plus a 6 pixel margin, and the result is stored as a
            ' negative scroll limit. For example 3 videos give -(2*54+6) = -114 and 1 video gives
            ' -6. With no videos the value becomes +48. The count includes matching videos past
            ' the twentieth slot even though they are not drawn.
            mainform.maxNegHeight = totHeight

            ' This is the raw record count, not the number of posts drawn.
            result = itemCount

            ' On success the response is closed here, inside the Try; the Finally below closes it
            ' again on every path.
            res.Close()
        Catch ex As Exception
            ' Any failure after the request, whether network, XML or a non-numeric thread-posts,
            ' leaves the result at 0. Slots already filled before the failing record stay on
            ' screen.
            mainForm.StatusBarPanel.Visible = True
            ' This message replaces whatever status the failure interrupted, such as a partly
            ' finished "updating..." count.
            mainform.StatusBarLabel.Text = "retrieving feed failed..."
            mainform.Update()
        Finally
            ' res is still Nothing when Create or GetResponse threw, so this test skips Close in
            ' that case.
            If res IsNot Nothing Then res.Close()
        End Try

        ' Exceptions from Auth, or from a Nothing type, username or filter, are thrown before the
        ' Try and never reach this line. Every path that does reach it returns either itemCount or
        ' 0.
        Return result

    End Function


End Class

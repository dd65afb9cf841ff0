Imports System.Net
Imports System.IO
Imports System.Xml
Partial Public Class commonClass

    ''' <summary>
    ''' Fetches one page of a conversation's records and fills up to twenty row slots on threadForm.
    ''' Returns the number of records in the response. That count is taken before the title filter
    ''' and the server check, so it can exceed the rows shown. It returns 0 when the request or
    ''' parsing fails before the count is assigned. An offset of 0 or less requests the first page.
    ''' </summary>
    Public Shared Function GetThread(ByVal videoID As String, ByVal offset As Integer) As Integer

        Dim sidSTR As Object
        Dim i As Integer
        Dim objNodeList As XmlNodeList
        Dim sMsg As String = ""

        Dim currentLABEL As String
        Dim totalLIST As Integer
        Dim totalFOUND As Integer

        Dim objRequest As System.Net.HttpWebRequest
        Dim objResponse As System.Net.HttpWebResponse = Nothing
        Dim sr As Stream
        Dim objDocument As XmlDocument

        Dim convNAME As String
        Dim convID As String
        Dim convTITLE As String

        Dim convTHREADID As String
        Dim convUSERNAME As String
        Dim convFLV As String
        Dim convTHUMB As String
        Dim convDATE As String
        Dim convREFURL As String

        Dim convPRIVATE As Boolean

        Dim convTIMEZONE As Object
        Dim convPARTS As Integer
        Dim nodeFOUND As XmlNode
        Dim convLANGUAGE As String
        Dim vidSERVER As String
        Dim blnTITLE As Boolean
        Dim blnFILTERED As Boolean
        Dim totalITEMS As Integer

        ' Everything here runs on the calling thread, so each Update forces the status text to
        ' paint before the next blocking step.
        threadForm.StatusBarPanel.Visible = True
        threadForm.StatusBarLabel.Text = "clearing thread..."
        ' The status text is painted here, before ClearThread and the optional cleanup run, so it
        ' stays on screen while those calls block.
        threadForm.Update()

        ' Clearing runs before the request, so it happens even when the fetch later fails.
        ClearThread()
        ' The autoClean flag on mainForm decides whether ClearFiles and ClearCache run as well.
        ' Both run before the request is sent, so their effect stays even when no rows come back.
        If (mainForm.autoClean = True) Then
            ClearFiles()
            ClearCache()
        End If

        ' The label depends on the trimmed filter, while the per-record test further down checks
        ' the untrimmed length. The label is only status text and does not decide which records
        ' pass.
        currentLABEL = "updating thread..."
        If (threadForm.threadFilter.Trim.Length > 0) Then
            currentLABEL = "updating filtered thread..."
        End If

        ' This is the second status update before the request. It replaces "clearing thread..."
        ' once the clearing calls have returned.
        threadForm.StatusBarPanel.Visible = True
        threadForm.StatusBarLabel.Text = currentLABEL
        threadForm.Update()

        ' Authentication runs on every call and sits outside the Try, so its exceptions reach the
        ' caller.
        sidSTR = valrovikClass.Auth(mainForm.loginUsername, mainForm.loginPassword)

        ' Example: a template ".../{%VIDEOID%}/thread" with the id " abc " becomes
        ' ".../abc/thread?sid=" followed by the session id.
        sMsg = urlVIDthread.Replace("{%VIDEOID%}", videoID.Trim) + "?sid=" & sidSTR

        ' Zero or a negative offset leaves the parameter out entirely.
        If (offset > 0) Then
            ' The & operator turns the Integer into its decimal text. For example, an offset of 20
            ' appends "&offset=20" after the session id.
            sMsg = sMsg + "&offset=" & offset
        End If

        ' The Try covers the request, the XML load and the filling of every row. Authentication
        ' and building the address happen earlier, so their exceptions are not caught here.
        Try

            ' WebRequest.Create chooses the request type from the address scheme. The cast to
            ' HttpWebRequest needs an http or https address built from urlVIDthread; any other
            ' scheme makes the cast fail and control goes to the Catch.
            objRequest = CType(WebRequest.Create(sMsg), HttpWebRequest)

            ' For HttpWebRequest, GetResponse throws a WebException on a failed connection or a
            ' non-success status code. That path skips the loop, leaves the result at 0 and leaves
            ' objResponse at Nothing.
            objResponse = CType(objRequest.GetResponse(), HttpWebResponse)
            ' The stream belongs to the response. It is not closed on its own but is released when
            ' objResponse is closed after the loop or in the Finally.
            sr = objResponse.GetResponseStream()
            objDocument = New XmlDocument()

            ' At this point the response headers have arrived, but the body has not been parsed
            ' yet.
            threadForm.StatusBarPanel.Visible = True
            threadForm.StatusBarLabel.Text = "opening thread..."
            threadForm.Update()

            ' The per-record counter starts at zero just before parsing. If Load throws, this
            ' value never reaches the function result.
            totalFOUND = 0

            ' Load reads the whole stream before any node is examined. Malformed XML raises an
            ' exception that goes to the Catch, so no rows are filled and 0 is returned.
            objDocument.Load(sr)
            ' The path is relative to the document, so the root element must be named records. Any
            ' other root yields an empty list and no rows.
            objNodeList = objDocument.SelectNodes("records/record")

            ' Read once and reused for every row's date label.
            convTIMEZONE = GetClientTimeZone()

            ' i is the 1-based slot index. It grows only for records that pass the filter and come
            ' from the accepted server, including those beyond the twentieth.
            i = 0

            ' Records are visited in document order, so the order in the response decides which
            ' slot each accepted record takes. An empty list skips the loop, and i stays 0.
            For totalLIST = 0 To objNodeList.Count - 1

                ' Counts every record, shown or not; this is the value returned.
                totalFOUND = totalFOUND + 1

                ' Each field is assigned only when its node is found, so every field is reset
                ' here. Without the reset, a record missing a node would show the previous
                ' record's value in its row.
                convTITLE = ""
                convNAME = ""
                convID = ""
                convPRIVATE = False
                convTHREADID = ""
                convUSERNAME = ""
                convREFURL = ""
                convFLV = ""
                convTHUMB = ""
                convDATE = ""
                convLANGUAGE = ""

                ' One point for passing the filter plus one per field found. A row is rendered
                ' only when the tally reaches 2.
                totalITEMS = 0

                'node VARIABLES
                nodeFOUND = Nothing

                'server VARIABLES
                vidSERVER = ""

                ' A record with no source-server node keeps an empty vidSERVER. That never equals
                ' the accepted server text, so the record passes the filter but takes no slot.
                nodeFOUND = objNodeList.Item(totalLIST).SelectSingleNode("source-server")
                If nodeFOUND IsNot Nothing Then
                    ' Trimmed and lowercased so the comparison with the lowercase server literal
                    ' ignores case and surrounding spaces.
                    vidSERVER = nodeFOUND.InnerText.Trim.ToLower
                End If

                ' Both flags are reset for each record. blnTITLE only repeats whether a filter
                ' exists, which is the same for every record on the page.
                blnTITLE = False
                blnFILTERED = False

                ' This checks the raw filter length. Any non-empty filter, even one made only of
                ' spaces, switches on title matching, and the lowercase substring search then
                ' looks for those spaces.
                If (threadForm.threadFilter.Length > 0) Then
                    blnTITLE = True
                End If

                ' The title is read before the server check, because the filter decides first
                ' whether a record gets any further.
                nodeFOUND = objNodeList.Item(totalLIST).SelectSingleNode("title")
                If Not nodeFOUND.Equals(Nothing) Then
                    convTITLE = nodeFOUND.InnerText
                End If

                ' Exactly one of the two branches adds the filter point. Only a passing record
                ' leaves this block with a tally of 1.
                If (blnTITLE = True) Then
                    ' Case-insensitive substring match. InStr is 1-based and returns 0 when the
                    ' text is absent. Example: the filter "CAT" matches the title "Re: my cats".
                    If (InStr(convTITLE.ToLower, threadForm.threadFilter.ToLower) > 0) Then
                        ' A match gives the record its first point. Its other fields are still
                        ' read only if the server test also passes.
                        blnFILTERED = True
                        totalITEMS = totalITEMS + 1
                    Else
                        ' A failed match leaves the tally at 0 and blnFILTERED False, so the
                        ' record skips the server test and the rendering block completely.
                        blnFILTERED = False
                    End If
                Else
                    ' With no filter every record passes.
                    blnFILTERED = True
                    totalITEMS = totalITEMS + 1
                End If

                ' Records rejected by the filter skip the whole block. They take no slot, do not
                ' change i, and appear only in totalFOUND.
                If (blnFILTERED = True) Then

                    'displaying valrovik videos only
                    If (vidSERVER = "http://v.valrovik.com") Then

                        ' Only records from this server take a slot. Others still count in
                        ' totalFOUND but leave i unchanged.
                        i = i + 1

                        ' This text is built for the running status label only. Its number is the
                        ' accepted count so far, not the total number of records.
                        Dim convFOUND As String

                        convFOUND = ""

                        ' i is at least 1 here, so one of the two branches always sets the text.
                        If (i = 1) Then
                            ' For example, the first accepted record shows "updating... 1 video
                            ' found" and the fourth shows "updating... 4 videos found".
                            convFOUND = i & " video found"
                        ElseIf (i > 1) Then
                            convFOUND = i & " videos found"
                        End If

                        'running update label
                        threadForm.StatusBarPanel.Visible = True
                        ' The label is repainted for every accepted record, including those past
                        ' the twentieth that take no slot. The count shown can therefore go above
                        ' 20.
                        threadForm.StatusBarLabel.Text = "updating... " + convFOUND
                        threadForm.Update()

                        ' The video id ends up in the thumbnail Tag of the row.
                        nodeFOUND = objNodeList.Item(totalLIST).SelectSingleNode("video-id")
                        If Not nodeFOUND.Equals(Nothing) Then
                            convID = nodeFOUND.InnerText
                            totalITEMS = totalITEMS + 1
                        End If

                        ' A failing lookup is swallowed and leaves the row public. Only the text
                        ' "true", in any case and with any surrounding spaces, marks it private.
                        Try
                            ' A private record still counts a point, because the point is added
                            ' for any is-private node, whatever its text.
                            nodeFOUND = objNodeList.Item(totalLIST).SelectSingleNode("is-private")
                            If Not nodeFOUND.Equals(Nothing) Then
                                If (nodeFOUND.InnerText.Trim.ToLower = "true") Then
                                    convPRIVATE = True
                                End If
                                totalITEMS = totalITEMS + 1
                            End If
                        Catch ex As Exception
                            'unable to find node
                        End Try

                        ' The username becomes the row's user label text, trimmed.
                        nodeFOUND = objNodeList.Item(totalLIST).SelectSingleNode("username")
                        If Not nodeFOUND.Equals(Nothing) Then
                            convUSERNAME = nodeFOUND.InnerText
                            totalITEMS = totalITEMS + 1
                        End If

                        ' The thread id is stored trimmed in the user label Tag rather than shown
                        ' as text.
                        nodeFOUND = objNodeList.Item(totalLIST).SelectSingleNode("thread-id")
                        If Not nodeFOUND.Equals(Nothing) Then
                            convTHREADID = nodeFOUND.InnerText
                            totalITEMS = totalITEMS + 1
                        End If

                        ' The address is rewritten before it is trimmed and stored in the panel
                        ' Tag. Each slot's panel therefore carries the mp4 form and never the
                        ' original flv address.
                        nodeFOUND = objNodeList.Item(totalLIST).SelectSingleNode("url-flv")
                        If Not nodeFOUND.Equals(Nothing) Then
                            convFLV = nodeFOUND.InnerText
                            ' Both replacements apply to every occurrence. Example:
                            ' ".../flv/a.flv" becomes ".../mp4/a.mp4".
                            convFLV = convFLV.Replace("/flv/", "/mp4/")
                            convFLV = convFLV.Replace(".flv", ".mp4")
                            totalITEMS = totalITEMS + 1
                        End If

                        ' The thumbnail address goes to GetThumbnail untrimmed.
                        nodeFOUND = objNodeList.Item(totalLIST).SelectSingleNode("url-thumbnail")
                        If Not nodeFOUND.Equals(Nothing) Then
                            convTHUMB = nodeFOUND.InnerText
                            totalITEMS = totalITEMS + 1
                        End If

                        ' The date text is kept exactly as received. Parsing and formatting happen
                        ' in TimelineDateLabel together with the time zone read before the loop.
                        nodeFOUND = objNodeList.Item(totalLIST).SelectSingleNode("created-at")
                        If Not nodeFOUND.Equals(Nothing) Then
                            convDATE = nodeFOUND.InnerText
                            totalITEMS = totalITEMS + 1
                        End If

                        ' The language is shown in parentheses in the row. Only its presence adds
                        ' a point; its value is not checked.
                        nodeFOUND = objNodeList.Item(totalLIST).SelectSingleNode("language")
                        If Not nodeFOUND.Equals(Nothing) Then
                            convLANGUAGE = nodeFOUND.InnerText
                            totalITEMS = totalITEMS + 1
                        End If

                    End If

                    ' Records from other servers reach this point with a tally of at most 1. This
                    ' test keeps them from overwriting the slot of the previous accepted record.
                    ' An accepted record needs at least one field found.
                    If (totalITEMS > 1) Then

                        ' The body panel is made visible only here. A page where no record reaches
                        ' a tally of 2 never sets it in this method.
                        threadForm.PanelBody.Visible = True

                        Dim mTitle As String
                        Dim mIndex As Integer

                        ' The title is trimmed before the "Re: " handling. A title with leading
                        ' spaces and a prefix is therefore normalised the same way as one without
                        ' spaces.
                        mTitle = convTITLE.Trim

                        mIndex = 0
                        ' Any title containing "Re: " or "re: " is rewritten to start with a
                        ' single "Re: ". Example: "Re: Re: hello" becomes "Re: hello". Replace is
                        ' case-sensitive here, so only the capitalised form is removed.
                        If (InStr(mTitle, "Re: ") > 0) Then
                            ' mIndex only records whether either spelling occurs somewhere in the
                            ' title. Its exact value, 1 or 2, does not matter to the test below.
                            mIndex = mIndex + 1
                        End If
                        If (InStr(mTitle, "re: ") > 0) Then
                            mIndex = mIndex + 1
                        End If

                        ' Every capitalised "Re: " is removed, including ones in the middle of the
                        ' title, before one prefix is put back at the start. For example, "A Re:
                        ' B" becomes "Re: A B".
                        If (mIndex > 0) Then
                            mTitle = Replace(mTitle, "Re: ", "")
                            mTitle = "Re: " + mTitle
                        End If

                        ' GetThumbnail runs for every accepted record before the slot test, so it
                        ' is called even when i is above 20 and no slot uses its result.
                        Dim objparam0 As String
                        ' Only the resulting value reaches ReturnThumb for the picture box.
                        objparam0 = GetThumbnail(convTHUMB, "path")

                        'clean Thumb TAG
                        Dim convTHREADIDlocal As String
                        ' These locals hold the trimmed values for one row. The same set is then
                        ' applied to whichever of the twenty slot blocks matches i.
                        Dim convIDlocal As String
                        Dim convTITLElocal As String
                        Dim convUSERNAMElocal As String
                        Dim convFLVlocal As String
                        Dim convLANGUAGElocal As String
                        Dim objparam1 As String
                        Dim objparam2 As Boolean
                        Dim objparam3 As String

                        ' The thread id, video id, username, flv address and language are trimmed
                        ' here. The date is passed on untrimmed, and the title was trimmed
                        ' earlier.
                        convTHREADIDlocal = convTHREADID.Trim
                        convIDlocal = convID.Trim
                        convTITLElocal = mTitle
                        convUSERNAMElocal = convUSERNAME.Trim
                        convFLVlocal = convFLV.Trim
                        convLANGUAGElocal = convLANGUAGE.Trim
                        objparam1 = objparam0
                        objparam2 = convPRIVATE
                        ' objparam3 carries the raw created-at text, which stays empty when that
                        ' node was missing.
                        objparam3 = convDATE

                        ' There are twenty fixed slots. For i above 20 no slot matches and the
                        ' record is not shown, though i keeps counting. Each slot stores the mp4
                        ' address in the panel Tag, the thread id in the user label Tag and the
                        ' video id in the thumbnail Tag.
                        If (i = 1) Then

                            ' Slot one sets its text, Tags, image and date, and only then makes
                            ' the panel visible. Every later block repeats the same steps with its
                            ' own numbered controls, so a change to one slot has to be copied to
                            ' all twenty.
                            threadForm.LabelItem01.Text = convTITLElocal
                            threadForm.PanelItem01.Tag = convFLVlocal
                            threadForm.LabelUser01.Text = convUSERNAMElocal
                            threadForm.LabelUser01.Tag = convTHREADIDlocal
                            ' An empty language still shows as "()".
                            threadForm.LabelLang01.Text = "(" + convLANGUAGElocal + ")"
                            ' ReturnThumb is called only inside a matching slot. It turns the
                            ' value from GetThumbnail into the image for this row's picture box.
                            threadForm.PictureBoxThumb01.Image = ReturnThumb(objparam1)
                            threadForm.PictureBoxThumb01.Tag = convIDlocal
                            ' The date label uses the time zone read once before the loop,
                            ' together with this record's raw date text.
                            threadForm.LabelDate01.Text = TimelineDateLabel(objparam3, convTIMEZONE)
                            ' The item panel is made visible last, after all of its controls hold
                            ' the new record's values.
                            threadForm.PanelItem01.Visible = True

                            ' Only private rows change the border; other rows leave the slot's
                            ' border colour as it already is.
                            If (objparam2 = True) Then
                                threadForm.PanelBorder01.BackColor = System.Drawing.Color.Crimson
                            End If

                        End If

                        ' The slot tests are separate If blocks rather than ElseIf, so all twenty
                        ' comparisons run for each rendered record, and at most one of them
                        ' matches.
                        If (i = 2) Then

                            threadForm.LabelItem02.Text = convTITLElocal
                            threadForm.PanelItem02.Tag = convFLVlocal
                            threadForm.LabelUser02.Text = convUSERNAMElocal
                            threadForm.LabelUser02.Tag = convTHREADIDlocal
                            threadForm.LabelLang02.Text = "(" + convLANGUAGElocal + ")"
                            threadForm.PictureBoxThumb02.Image = ReturnThumb(objparam1)
                            threadForm.PictureBoxThumb02.Tag = convIDlocal
                            threadForm.LabelDate02.Text = TimelineDateLabel(objparam3, convTIMEZONE)
                            threadForm.PanelItem02.Visible = True

                            If (objparam2 = True) Then
                                threadForm.PanelBorder02.BackColor = System.Drawing.Color.Crimson
                            End If

                        End If

                        ' Slot three follows the same pattern, and so do the blocks that follow.
                        ' Only the two-digit suffix on each control name changes.
                        If (i = 3) Then

                            threadForm.LabelItem03.Text = convTITLElocal
                            threadForm.PanelItem03.Tag = convFLVlocal
                            threadForm.LabelUser03.Text = convUSERNAMElocal
                            threadForm.LabelUser03.Tag = convTHREADIDlocal

                            threadForm.LabelLang03.Text = "(" + convLANGUAGElocal + ")"
                            threadForm.PictureBoxThumb03.Image = ReturnThumb(objparam1)
                            threadForm.PictureBoxThumb03.Tag = convIDlocal
                            threadForm.LabelDate03.Text = TimelineDateLabel(objparam3, convTIMEZONE)
                            threadForm.PanelItem03.Visible = True

                            If (objparam2 = True) Then
                                threadForm.PanelBorder03.BackColor = System.Drawing.Color.Crimson
                            End If

                        End If

                        ' Slot four stores the same values in the same places as slot one.
                        If (i = 4) Then

                            threadForm.LabelItem04.Text = convTITLElocal
                            threadForm.PanelItem04.Tag = convFLVlocal
                            threadForm.LabelUser04.Text = convUSERNAMElocal
                            threadForm.LabelUser04.Tag = convTHREADIDlocal
                            threadForm.LabelLang04.Text = "(" + convLANGUAGElocal + ")"
                            threadForm.PictureBoxThumb04.Image = ReturnThumb(objparam1)
                            threadForm.PictureBoxThumb04.Tag = convIDlocal
                            threadForm.LabelDate04.Text = TimelineDateLabel(objparam3, convTIMEZONE)
                            threadForm.PanelItem04.Visible = True

                            If (objparam2 = True) Then
                                threadForm.PanelBorder04.BackColor = System.Drawing.Color.Crimson
                            End If

                        End If

                        ' Slot five follows the same pattern.
                        If (i = 5) Then

                            threadForm.LabelItem05.Text = convTITLElocal
                            threadForm.PanelItem05.Tag = convFLVlocal
                            threadForm.LabelUser05.Text = convUSERNAMElocal
                            threadForm.LabelUser05.Tag = convTHREADIDlocal
                            threadForm.LabelLang05.Text = "(" + convLANGUAGElocal + ")"
                            threadForm.PictureBoxThumb05.Image = ReturnThumb(objparam1)
                            threadForm.PictureBoxThumb05.Tag = convIDlocal
                            threadForm.LabelDate05.Text = TimelineDateLabel(objparam3, convTIMEZONE)
                            threadForm.PanelItem05.Visible = True

                            If (objparam2 = True) Then
                                threadForm.PanelBorder05.BackColor = System.Drawing.Color.Crimson
                            End If

                        End If

                        ' Slot six follows the same pattern.
                        If (i = 6) Then

                            threadForm.LabelItem06.Text = convTITLElocal
                            threadForm.PanelItem06.Tag = convFLVlocal
                            threadForm.LabelUser06.Text = convUSERNAMElocal
                            threadForm.LabelUser06.Tag = convTHREADIDlocal
                            threadForm.LabelLang06.Text = "(" + convLANGUAGElocal + ")"
                            threadForm.PictureBoxThumb06.Image = ReturnThumb(objparam1)
                            threadForm.PictureBoxThumb06.Tag = convIDlocal
                            threadForm.LabelDate06.Text = TimelineDateLabel(objparam3, convTIMEZONE)
                            threadForm.PanelItem06.Visible = True

                            If (objparam2 = True) Then
                                threadForm.PanelBorder06.BackColor = System.Drawing.Color.Crimson
                            End If

                        End If

                        ' Slot seven follows the same pattern.
                        If (i = 7) Then

                            threadForm.LabelItem07.Text = convTITLElocal
                            threadForm.PanelItem07.Tag = convFLVlocal
                            threadForm.LabelUser07.Text = convUSERNAMElocal
                            threadForm.LabelUser07.Tag = convTHREADIDlocal
                            threadForm.LabelLang07.Text = "(" + convLANGUAGElocal + ")"
                            threadForm.PictureBoxThumb07.Image = ReturnThumb(objparam1)
                            threadForm.PictureBoxThumb07.Tag = convIDlocal
                            threadForm.LabelDate07.Text = TimelineDateLabel(objparam3, convTIMEZONE)
                            threadForm.PanelItem07.Visible = True

                            If (objparam2 = True) Then
                                threadForm.PanelBorder07.BackColor = System.Drawing.Color.Crimson
                            End If

                        End If

                        ' Slot eight follows the same pattern.
                        If (i = 8) Then

                            threadForm.LabelItem08.Text = convTITLElocal
                            threadForm.PanelItem08.Tag = convFLVlocal
                            threadForm.LabelUser08.Text = convUSERNAMElocal
                            threadForm.LabelUser08.Tag = convTHREADIDlocal
                            threadForm.LabelLang08.Text = "(" + convLANGUAGElocal + ")"
                            threadForm.PictureBoxThumb08.Image = ReturnThumb(objparam1)
                            threadForm.PictureBoxThumb08.Tag = convIDlocal
                            threadForm.LabelDate08.Text = TimelineDateLabel(objparam3, convTIMEZONE)
                            threadForm.PanelItem08.Visible = True

                            If (objparam2 = True) Then
                                threadForm.PanelBorder08.BackColor = System.Drawing.Color.Crimson
                            End If

                        End If

                        ' Slot nine follows the same pattern.
                        If (i = 9) Then

                            threadForm.LabelItem09.Text = convTITLElocal
                            threadForm.PanelItem09.Tag = convFLVlocal
                            threadForm.LabelUser09.Text = convUSERNAMElocal
                            threadForm.LabelUser09.Tag = convTHREADIDlocal
                            threadForm.LabelLang09.Text = "(" + convLANGUAGElocal + ")"
                            threadForm.PictureBoxThumb09.Image = ReturnThumb(objparam1)
                            threadForm.PictureBoxThumb09.Tag = convIDlocal
                            threadForm.LabelDate09.Text = TimelineDateLabel(objparam3, convTIMEZONE)
                            threadForm.PanelItem09.Visible = True

                            If (objparam2 = True) Then
                                threadForm.PanelBorder09.BackColor = System.Drawing.Color.Crimson
                            End If

                        End If

                        ' From slot ten on, the control suffix has two significant digits; the
                        ' pattern stays the same.
                        If (i = 10) Then

                            threadForm.LabelItem10.Text = convTITLElocal
                            threadForm.PanelItem10.Tag = convFLVlocal
                            threadForm.LabelUser10.Text = convUSERNAMElocal
                            threadForm.LabelUser10.Tag = convTHREADIDlocal
                            threadForm.LabelLang10.Text = "(" + convLANGUAGElocal + ")"
                            threadForm.PictureBoxThumb10.Image = ReturnThumb(objparam1)
                            threadForm.PictureBoxThumb10.Tag = convIDlocal
                            threadForm.LabelDate10.Text = TimelineDateLabel(objparam3, convTIMEZONE)
                            threadForm.PanelItem10.Visible = True

                            If (objparam2 = True) Then
                                threadForm.PanelBorder10.BackColor = System.Drawing.Color.Crimson
                            End If

                        End If

                        ' Slot eleven follows the same pattern.
                        If (i = 11) Then

                            threadForm.LabelItem11.Text = convTITLElocal
                            threadForm.PanelItem11.Tag = convFLVlocal
                            threadForm.LabelUser11.Text = convUSERNAMElocal
                            threadForm.LabelUser11.Tag = convTHREADIDlocal
                            threadForm.LabelLang11.Text = "(" + convLANGUAGElocal + ")"
                            threadForm.PictureBoxThumb11.Image = ReturnThumb(objparam1)
                            threadForm.PictureBoxThumb11.Tag = convIDlocal
                            threadForm.LabelDate11.Text = TimelineDateLabel(objparam3, convTIMEZONE)
                            threadForm.PanelItem11.Visible = True

                            If (objparam2 = True) Then
                                threadForm.PanelBorder11.BackColor = System.Drawing.Color.Crimson
                            End If

                        End If

                        ' Slot twelve follows the same pattern.
                        If (i = 12) Then

                            threadForm.LabelItem12.Text = convTITLElocal
                            threadForm.PanelItem12.Tag = convFLVlocal
                            threadForm.LabelUser12.Text = convUSERNAMElocal
                            threadForm.LabelUser12.Tag = convTHREADIDlocal
                            threadForm.LabelLang12.Text = "(" + convLANGUAGElocal + ")"
                            threadForm.PictureBoxThumb12.Image = ReturnThumb(objparam1)
                            threadForm.PictureBoxThumb12.Tag = convIDlocal
                            threadForm.LabelDate12.Text = TimelineDateLabel(objparam3, convTIMEZONE)
                            threadForm.PanelItem12.Visible = True

                            If (objparam2 = True) Then
                                threadForm.PanelBorder12.BackColor = System.Drawing.Color.Crimson
                            End If

                        End If

                        ' Slot thirteen follows the same pattern.
                        If (i = 13) Then

                            threadForm.LabelItem13.Text = convTITLElocal
                            threadForm.PanelItem13.Tag = convFLVlocal
                            threadForm.LabelUser13.Text = convUSERNAMElocal
                            threadForm.LabelUser13.Tag = convTHREADIDlocal
                            threadForm.LabelLang13.Text = "(" + convLANGUAGElocal + ")"
                            threadForm.PictureBoxThumb13.Image = ReturnThumb(objparam1)
                            threadForm.PictureBoxThumb13.Tag = convIDlocal
                            threadForm.LabelDate13.Text = TimelineDateLabel(objparam3, convTIMEZONE)
                            threadForm.PanelItem13.Visible = True

                            If (objparam2 = True) Then
                                threadForm.PanelBorder13.BackColor = System.Drawing.Color.Crimson
                            End If

                        End If

                        ' Slot fourteen follows the same pattern.
                        If (i = 14) Then

                            threadForm.LabelItem14.Text = convTITLElocal
                            threadForm.PanelItem14.Tag = convFLVlocal
                            threadForm.LabelUser14.Text = convUSERNAMElocal
                            threadForm.LabelUser14.Tag = convTHREADIDlocal
                            threadForm.LabelLang14.Text = "(" + convLANGUAGElocal + ")"
                            threadForm.PictureBoxThumb14.Image = ReturnThumb(objparam1)
                            threadForm.PictureBoxThumb14.Tag = convIDlocal
                            threadForm.LabelDate14.Text = TimelineDateLabel(objparam3, convTIMEZONE)
                            threadForm.PanelItem14.Visible = True

                            If (objparam2 = True) Then
                                threadForm.PanelBorder14.BackColor = System.Drawing.Color.Crimson
                            End If

                        End If

                        ' Slot fifteen follows the same pattern.
                        If (i = 15) Then

                            threadForm.LabelItem15.Text = convTITLElocal
                            threadForm.PanelItem15.Tag = convFLVlocal
                            threadForm.LabelUser15.Text = convUSERNAMElocal
                            threadForm.LabelUser15.Tag = convTHREADIDlocal
                            threadForm.LabelLang15.Text = "(" + convLANGUAGElocal + ")"
                            threadForm.PictureBoxThumb15.Image = ReturnThumb(objparam1)
                            threadForm.PictureBoxThumb15.Tag = convIDlocal
                            threadForm.LabelDate15.Text = TimelineDateLabel(objparam3, convTIMEZONE)
                            threadForm.PanelItem15.Visible = True

                            If (objparam2 = True) Then
                                threadForm.PanelBorder15.BackColor = System.Drawing.Color.Crimson
                            End If

                        End If

                        ' Slot sixteen follows the same pattern.
                        If (i = 16) Then

                            threadForm.LabelItem16.Text = convTITLElocal
                            threadForm.PanelItem16.Tag = convFLVlocal
                            threadForm.LabelUser16.Text = convUSERNAMElocal
                            threadForm.LabelUser16.Tag = convTHREADIDlocal
                            threadForm.LabelLang16.Text = "(" + convLANGUAGElocal + ")"
                            threadForm.PictureBoxThumb16.Image = ReturnThumb(objparam1)
                            threadForm.PictureBoxThumb16.Tag = convIDlocal
                            threadForm.LabelDate16.Text = TimelineDateLabel(objparam3, convTIMEZONE)
                            threadForm.PanelItem16.Visible = True

                            If (objparam2 = True) Then
                                threadForm.PanelBorder16.BackColor = System.Drawing.Color.Crimson
                            End If

                        End If

                        ' Slot seventeen follows the same pattern.
                        If (i = 17) Then

                            threadForm.LabelItem17.Text = convTITLElocal
                            threadForm.PanelItem17.Tag = convFLVlocal
                            threadForm.LabelUser17.Text = convUSERNAMElocal
                            threadForm.LabelUser17.Tag = convTHREADIDlocal
                            threadForm.LabelLang17.Text = "(" + convLANGUAGElocal + ")"
                            threadForm.PictureBoxThumb17.Image = ReturnThumb(objparam1)
                            threadForm.PictureBoxThumb17.Tag = convIDlocal
                            threadForm.LabelDate17.Text = TimelineDateLabel(objparam3, convTIMEZONE)
                            threadForm.PanelItem17.Visible = True

                            If (objparam2 = True) Then
                                threadForm.PanelBorder17.BackColor = System.Drawing.Color.Crimson
                            End If

                        End If

                        ' Slot eighteen follows the same pattern.
                        If (i = 18) Then

                            threadForm.LabelItem18.Text = convTITLElocal
                            threadForm.PanelItem18.Tag = convFLVlocal
                            threadForm.LabelUser18.Text = convUSERNAMElocal
                            threadForm.LabelUser18.Tag = convTHREADIDlocal
                            threadForm.LabelLang18.Text = "(" + convLANGUAGElocal + ")"
                            threadForm.PictureBoxThumb18.Image = ReturnThumb(objparam1)
                            threadForm.PictureBoxThumb18.Tag = convIDlocal
                            threadForm.LabelDate18.Text = TimelineDateLabel(objparam3, convTIMEZONE)
                            threadForm.PanelItem18.Visible = True

                            If (objparam2 = True) Then
                                threadForm.PanelBorder18.BackColor = System.Drawing.Color.Crimson
                            End If

                        End If

                        ' Slot nineteen follows the same pattern.
                        If (i = 19) Then

                            threadForm.LabelItem19.Text = convTITLElocal
                            threadForm.PanelItem19.Tag = convFLVlocal
                            threadForm.LabelUser19.Text = convUSERNAMElocal
                            threadForm.LabelUser19.Tag = convTHREADIDlocal
                            threadForm.LabelLang19.Text = "(" + convLANGUAGElocal + ")"
                            threadForm.PictureBoxThumb19.Image = ReturnThumb(objparam1)
                            threadForm.PictureBoxThumb19.Tag = convIDlocal
                            threadForm.LabelDate19.Text = TimelineDateLabel(objparam3, convTIMEZONE)
                            threadForm.PanelItem19.Visible = True

                            If (objparam2 = True) Then
                                threadForm.PanelBorder19.BackColor = System.Drawing.Color.Crimson
                            End If

                        End If

                        ' This is the last slot. The twenty-first accepted record matches no block
                        ' and gets only the status update and the GetThumbnail call.
                        If (i = 20) Then

                            threadForm.LabelItem20.Text = convTITLElocal
                            threadForm.PanelItem20.Tag = convFLVlocal
                            threadForm.LabelUser20.Text = convUSERNAMElocal
                            threadForm.LabelUser20.Tag = convTHREADIDlocal
                            threadForm.LabelLang20.Text = "(" + convLANGUAGElocal + ")"
                            threadForm.PictureBoxThumb20.Image = ReturnThumb(objparam1)
                            threadForm.PictureBoxThumb20.Tag = convIDlocal
                            threadForm.LabelDate20.Text = TimelineDateLabel(objparam3, convTIMEZONE)
                            threadForm.PanelItem20.Visible = True

                            If (objparam2 = True) Then
                                threadForm.PanelBorder20.BackColor = System.Drawing.Color.Crimson
                            End If

                        End If

                    End If

                End If

            Next

            ' A negative height derived from the number of accepted records. Example: i = 3 gives
            ' -((2 * 54) + 6) = -114. i = 25 gives -1302, even though only twenty rows are filled.
            ' i = 0 gives +48.
            convPARTS = (((i - 1) * 54) + 6) * -1
            ' The height is written to a field on threadForm and is not used any further in this
            ' method.
            threadForm.maxNegHeight = convPARTS

            ' Assigned only after the loop completes, so any earlier failure leaves the function
            ' result at 0.
            GetThread = totalFOUND

            'close document
            objResponse.Close()

        Catch eX As Exception

            ' Any failure in the request, the XML load or filling the rows lands here. Rows filled
            ' before the failure stay on screen.
            threadForm.StatusBarPanel.Visible = True
            ' The status text stays on "updating thread failed..." after the method returns 0. Any
            ' rows, body panel or border colours set before the failure are not undone.
            threadForm.StatusBarLabel.Text = "updating thread failed..."
            threadForm.Update()

        Finally

            ' Here objResponse is Nothing only when the request failed before a response was
            ' returned. On the failure paths after that point, this is the only place the response
            ' is closed.
            If objResponse IsNot Nothing Then
                objResponse.Close()
            End If

        End Try

        ' GetThread is the implicit function variable; as an Integer result it starts at 0.
        Return GetThread

    End Function

End Class

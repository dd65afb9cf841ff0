Imports System.IO
Imports System.Xml

Partial Public Class commonClass


#Region "bookmarks"

    ''' <summary>
    ''' Returns the number of .bml files in the bookmarks folder, and fills the form's item slots
    ''' with one page of them as a side effect. It shows status text, clears the slots, and runs the
    ''' optional cleanup. It then lists and sorts the files, opens only the page's window of files,
    ''' scores each bookmark node, and writes qualifying ones into slots 1 to 20. mRefresh_Click
    ''' compares the returned count with offsetStart + 20 to decide whether Next is enabled.
    ''' </summary>
    Public Shared Function GetBookmarks(ByVal offset As Integer) As Integer

        ' Holds the value returned at the end, and is assigned only when the folder was listed.
        Dim totalThreads As Integer = 0
        ' The offset is the number of files before this page, so counting starts from the file
        ' after it in sorted order; a negative offset counts from the first file.
        If offset < 0 Then offset = 0
        ' File positions are 1-based here, so an offset of 20 makes file 21 the first one opened.
        Dim currentThread As Integer = offset + 1
        ' This is an exclusive upper bound, so the window spans 20 file positions. For example,
        ' offset 20 gives positions 21 to 40, matching the twenty item slots on the form.
        Dim maxThreads As Integer = currentThread + 20

        ' This is the first of several status texts. Each overwrites the last as the load moves
        ' through its stages.
        bookmarkForm.StatusBarPanel.Visible = True
        bookmarkForm.StatusBarLabel.Text = "clearing thread..."
        ' Update forces an immediate repaint. Without it, each status message would not be seen
        ' while the long load below keeps the thread busy.
        bookmarkForm.Update()
        ' The slots below are written only for bookmarks that qualify. Whatever an unused slot
        ' shows on a shorter page depends on the state this call leaves.
        ClearBookmarks()
        ' The cleanup depends on the flag on mainForm. When it is set, the cleanup runs on every
        ' page load, including Next, Previous and Refresh, and always before any bookmark file is
        ' read.
        If mainForm.autoClean Then
            ClearFiles()
            ' It runs after ClearFiles and before the folder is listed, so the listing sees the
            ' folder as it is after both cleanups.
            ClearCache()
        End If

        ' This default is replaced only when a non-blank filter is set.
        Dim statusMsg As String = "updating bookmarks..."
        ' The filter is trimmed for this check, so a filter of only spaces shows the unfiltered
        ' message.
        If bookmarkForm.bookmarkFilter.Trim.Length > 0 Then statusMsg = "updating filtered bookmarks..."
        ' The panel is set visible again, so this message shows even if something between the two
        ' updates hid it.
        bookmarkForm.StatusBarPanel.Visible = True
        bookmarkForm.StatusBarLabel.Text = statusMsg
        bookmarkForm.Update()

        ' A blank or whitespace-only path skips the folder entirely. No slot is filled, and the
        ' function returns 0.
        If mainForm.appBookmarksPath.Trim.Length > 0 Then
            ' A missing folder is treated the same as a blank path, with no error shown in the
            ' status bar.
            If System.IO.Directory.Exists(mainForm.appBookmarksPath) Then

                ' The DirectoryInfo is built from the same path that was just checked for
                ' existence.
                Dim directoryInfo As New DirectoryInfo(mainForm.appBookmarksPath)
                ' Only files with the .bml extension are read and counted. Other files in the
                ' folder are ignored.
                Dim Threadslist As FileInfo() = directoryInfo.GetFiles("*.bml")
                ' The order from compareFileInfoDescend decides which file is counted first. That
                ' order settles which files fall before the offset and which slot each bookmark
                ' fills.
                Array.Sort(Threadslist, New compareFileInfoDescend())

                ' This message replaces the "updating" text once the file list is sorted and
                ' reading is about to start.
                bookmarkForm.StatusBarPanel.Visible = True
                bookmarkForm.StatusBarLabel.Text = "loading bookmarks..."
                bookmarkForm.Update()

                ' After its increment, this is the 1-based position of the current file in the
                ' sorted list. It is compared against currentThread and maxThreads.
                Dim threadCount As Integer = 0
                ' This is recomputed for every file, so its starting value never affects which
                ' files are read.
                Dim continueProcess As Boolean = False
                ' This counts included bookmark nodes across all files opened in this call. It
                ' drives the slot number, the status count and the scroll height.
                Dim validThreadCount As Integer = 0
                ' This is declared outside the loop and reused as the loop variable for each file.
                Dim thread As FileInfo
                ' Every file is visited so that threadCount reaches the full file count. Files
                ' past the window are only counted, never opened.
                For Each thread In Threadslist
                    threadCount = threadCount + 1
                    ' Files numbered below offset are counted toward the total but never opened.
                    continueProcess = (threadCount >= currentThread And threadCount < maxThreads)
                    ' The window is chosen by file position, not by matches. With a filter set, a
                    ' page can show fewer than 20 bookmarks while later files still hold matches.
                    If continueProcess Then

                        ' These are re-initialized for each file, so a title, id or private flag
                        ' from one file never carries into the next.
                        Dim threadTitle As String = ""
                        ' The thread id read here ends up in the slot's user-label Tag.
                        Dim threadId As String = ""
                        ' This stays empty when the node has no url-thumbnail element, and is
                        ' still passed on to GetThumbnail.
                        Dim threadThumbnail As String = ""
                        ' This is set True only by an "is-private" value of "true", compared after
                        ' trimming and lowering case.
                        Dim threadPrivate As Boolean = False
                        ' The username is trimmed later, before it reaches the label.
                        Dim threadUsername As String = ""
                        ' The date text is passed to TimelineDateLabel without trimming.
                        Dim thredDate As String = ""
                        ' An empty language still produces a label, as the comment at the slot
                        ' fill notes.
                        Dim threadLang As String = ""
                        ' This is reset for every node. The value left after the loop belongs to
                        ' the last node visited.
                        Dim bookmarkFilterDetected As Integer = 0
                        ' This counts bookmark nodes visited in this file, included or not, and is
                        ' checked against 1 after the loop.
                        Dim safeIteration As Integer = 0
                        ' The time zone value is fetched once per opened file and handed to every
                        ' TimelineDateLabel call for that file.
                        Dim ClientDate As Object = GetClientTimeZone()

                        ' The Try covers loading and reading the file, but not the slot fill that
                        ' follows it.
                        Try
                            Dim threadXml As New XmlDocument()
                            ' A file that is not well-formed XML throws on Load and lands in the
                            ' Catch below. No node of that file is counted.
                            threadXml.Load(thread.FullName)
                            ' The XPath is relative to the document, so only bookmark elements
                            ' directly under a root element named "bookmarks" are found. A file
                            ' with a different root yields an empty list and is not shown.
                            Dim TheNodes As XmlNodeList = threadXml.SelectNodes("bookmarks/bookmark")
                            ' With an empty node list this loop body never runs, so safeIteration
                            ' stays 0 and the file fills no slot.
                            For CurrentNodeCount As Integer = 0 To TheNodes.Count - 1
                                ' This increments before the filter test, so rejected nodes still
                                ' count toward the one-node-per-file rule.
                                safeIteration = safeIteration + 1
                                ' This resets the score for each node.
                                bookmarkFilterDetected = 0
                                ' This is reused for every child lookup below. Each
                                ' SelectSingleNode call replaces it.
                                Dim xNode As XmlNode = Nothing
                                ' This is recomputed for each node from the current filter,
                                ' although the filter cannot change during the loop.
                                Dim xFilterDetected As Boolean = False
                                ' The node is included only when one of the branches below sets
                                ' this to True.
                                Dim xIncludeBookmark As Boolean = False

                                ' The filter is not trimmed here, unlike the status-text check. A
                                ' filter made only of spaces still keeps only titles that contain
                                ' those spaces.
                                If bookmarkForm.bookmarkFilter.Length > 0 Then xFilterDetected = True

                                ' Only the direct child named "title" is read. When it is missing,
                                ' threadTitle keeps its earlier value, which is "" for a file's
                                ' first node.
                                xNode = TheNodes.Item(CurrentNodeCount).SelectSingleNode("title")
                                If xNode IsNot Nothing Then
                                    threadTitle = xNode.InnerText
                                End If

                                ' With no filter set, every node is included and scores 1 before
                                ' its other fields are read.
                                If xFilterDetected = True Then
                                    ' The match is a case-insensitive substring test. A filter of
                                    ' "cat" includes a title such as "My Cat Video".
                                    If InStr(threadTitle.ToLower, bookmarkForm.bookmarkFilter.ToLower) > 0 Then
                                        ' Inclusion and the first score point are set together in
                                        ' both branches, so an included node always starts at 1.
                                        xIncludeBookmark = True
                                        bookmarkFilterDetected = bookmarkFilterDetected + 1
                                    Else
                                        ' A rejected node skips all the field reads below and
                                        ' keeps a score of 0.
                                        xIncludeBookmark = False
                                    End If
                                Else
                                    ' This is the unfiltered path. The node is included regardless
                                    ' of its title.
                                    xIncludeBookmark = True
                                    ' This first point is the one the later check needs more than
                                    ' of. For a node to qualify, at least one further field has to
                                    ' be found.
                                    bookmarkFilterDetected = bookmarkFilterDetected + 1
                                End If

                                ' Only included nodes reach the field reads and the status count.
                                If xIncludeBookmark = True Then
                                    ' This counts every included node in every file that is read,
                                    ' whether or not it ends up shown. The same count picks the
                                    ' display slot and the singular or plural status text.
                                    validThreadCount = validThreadCount + 1

                                    ' validThreadCount is at least 1 here, so one of the two
                                    ' branches always fills this.
                                    Dim statusMessage As String = ""
                                    If validThreadCount = 1 Then
                                        ' A count of 1 gives "1 bookmark found"; 2 gives "2
                                        ' bookmarks found".
                                        statusMessage = CType(validThreadCount, String) & " bookmark found"
                                    ElseIf validThreadCount > 1 Then
                                        ' This is the plural form for every count above 1.
                                        statusMessage = CType(validThreadCount, String) & " bookmarks found"
                                    End If
                                    ' The panel is made visible each time, so the running count
                                    ' shows even if other code hid it.
                                    bookmarkForm.StatusBarPanel.Visible = True
                                    ' The status bar repaints for each included node, so the count
                                    ' rises visibly during a long load.
                                    bookmarkForm.StatusBarLabel.Text = "updating... " & statusMessage
                                    ' Without this repaint, the label would show only the final
                                    ' count once the load finished.
                                    bookmarkForm.Update()

                                    ' The private marker is read inside its own Try. An error here
                                    ' leaves threadPrivate False, and the username, id, thumbnail,
                                    ' date and language are still read.
                                    Try
                                        ' When the element is absent, the next line raises an
                                        ' exception that the empty Catch absorbs. In that case
                                        ' neither the flag nor the score changes.
                                        xNode = TheNodes.Item(CurrentNodeCount).SelectSingleNode("is-private")
                                        If xNode.Equals(Nothing) = False Then
                                            ' The comparison trims and lowers case, so " TRUE "
                                            ' also marks the bookmark as private.
                                            If xNode.InnerText.Trim.ToLower = "true" Then threadPrivate = True
                                            ' The point is added whenever the element exists,
                                            ' whether its value is true or false.
                                            bookmarkFilterDetected = bookmarkFilterDetected + 1
                                        End If
                                    Catch ex As Exception
                                    End Try

                                    ' Each remaining field adds one point only when its element
                                    ' exists, even if its text is empty.
                                    xNode = TheNodes.Item(CurrentNodeCount).SelectSingleNode("username")
                                    If xNode IsNot Nothing Then
                                        ' The raw text is kept here and trimmed later, when the
                                        ' label value is built.
                                        threadUsername = xNode.InnerText
                                        bookmarkFilterDetected = bookmarkFilterDetected + 1
                                    End If

                                    ' The thread id becomes the slot's Tag. The double-click
                                    ' handlers then use it as the thread id and the bookmark file
                                    ' name.
                                    xNode = TheNodes.Item(CurrentNodeCount).SelectSingleNode("thread-id")
                                    If xNode IsNot Nothing Then
                                        ' An empty id still adds its point, and would produce a
                                        ' Tag of "".
                                        threadId = xNode.InnerText
                                        bookmarkFilterDetected = bookmarkFilterDetected + 1
                                    End If

                                    ' The thumbnail text is resolved later through GetThumbnail
                                    ' and ReturnThumb.
                                    xNode = TheNodes.Item(CurrentNodeCount).SelectSingleNode("url-thumbnail")
                                    If xNode IsNot Nothing Then
                                        threadThumbnail = xNode.InnerText
                                        bookmarkFilterDetected = bookmarkFilterDetected + 1
                                    End If

                                    ' The element's text is stored unparsed and formatted later by
                                    ' TimelineDateLabel.
                                    xNode = TheNodes.Item(CurrentNodeCount).SelectSingleNode("created-at")
                                    If xNode IsNot Nothing Then
                                        thredDate = xNode.InnerText
                                        bookmarkFilterDetected = bookmarkFilterDetected + 1
                                    End If

                                    ' This is the last field read, so a node with every element
                                    ' present ends at a score of 7.
                                    xNode = TheNodes.Item(CurrentNodeCount).SelectSingleNode("language")
                                    If xNode IsNot Nothing Then
                                        ' The language text is copied unchanged and trimmed only
                                        ' when the label value is built.
                                        threadLang = xNode.InnerText
                                        bookmarkFilterDetected = bookmarkFilterDetected + 1
                                    End If

                                End If
                            Next
                        Catch ex As Exception
                            ' Any exception while loading or reading this file ends its node loop
                            ' at this point. The score check below still runs with whatever fields
                            ' were read before the error.
                            bookmarkForm.StatusBarPanel.Visible = True
                            ' The message stays up until a later status text replaces it. No timer
                            ' is started here.
                            bookmarkForm.StatusBarLabel.Text = "updating thread failed..."
                            bookmarkForm.Update()
                        End Try

                        ' A bookmark gets a slot only when its file held exactly one bookmark node
                        ' (safeIteration = 1) and that node scored above 1. Inclusion adds 1 and
                        ' each field found adds 1, so an included node with all six other fields
                        ' scores 7, and a node the filter rejects scores 0. A file that failed
                        ' before its first node leaves safeIteration at 0 and shows nothing.
                        If bookmarkFilterDetected > 1 And safeIteration = 1 Then

                            ' The body panel is shown as soon as any bookmark qualifies. If none
                            ' does, its visibility is left as it was.
                            bookmarkForm.PanelBody.Visible = True

                            ' The title is trimmed before the prefix check, so leading and
                            ' trailing spaces never reach the label.
                            Dim threadTitleClean As String = threadTitle.Trim
                            ' This counts how many of the two prefix forms appear, and the only
                            ' question asked of it is whether it is above 0.
                            Dim threadTitleFormated As Integer = 0
                            ' Any "Re: " or "re: " anywhere in the title produces exactly one
                            ' leading "Re: ", so "Re: Re: Hello" becomes "Re: Hello". Replace is
                            ' case-sensitive, so only the capitalized form is stripped before the
                            ' prefix is added.
                            If InStr(threadTitleClean, "Re: ") > 0 Then threadTitleFormated = threadTitleFormated + 1
                            ' This lowercase check only decides whether a leading "Re: " is added.
                            ' Replace below does not remove this form.
                            If InStr(threadTitleClean, "re: ") > 0 Then threadTitleFormated = threadTitleFormated + 1
                            If threadTitleFormated > 0 Then
                                ' This removes every "Re: " in the title, not only a leading one,
                                ' so "Hello Re: World" becomes "Re: Hello World".
                                threadTitleClean = Replace(threadTitleClean, "Re: ", "")
                                ' The single prefix is added after stripping, so a title never
                                ' carries two capitalized prefixes.
                                threadTitleClean = "Re: " & threadTitleClean
                            End If

                            ' The "path" argument selects what GetThumbnail returns. Its result
                            ' goes to ReturnThumb for the slot's image.
                            Dim thumbItem As String = GetThumbnail(threadThumbnail, "path")
                            ' The id is trimmed, so the Tag, and the bookmark file path built from
                            ' it, carry no surrounding spaces.
                            Dim threadIdTag As String = threadId.Trim
                            ' The title was already trimmed and prefixed above, so it is used as
                            ' it is.
                            Dim threadTitleTag As String = threadTitleClean
                            ' The username is trimmed here, since it was stored untrimmed.
                            Dim threadUsernameTag As String = threadUsername.Trim
                            ' The language is trimmed before being wrapped in parentheses.
                            Dim threadLangTag As String = threadLang.Trim
                            Dim threadThumbTag As String = thumbItem
                            ' These copies give the slot code below one set of names for all
                            ' twenty blocks.
                            Dim threadPrivateTag As Boolean = threadPrivate
                            ' The date is passed through untrimmed, unlike the other text fields.
                            Dim threadDateTag As String = thredDate

                            ' Slots exist for counts 1 to 20 only. A count above 20 fills no slot,
                            ' although the bookmark still adds to the count.
                            If validThreadCount = 1 Then
                                ' Each block writes only to controls whose numbers match the
                                ' running count.
                                bookmarkForm.LabelItem01.Text = threadTitleTag
                                bookmarkForm.LabelUser01.Text = threadUsernameTag
                                ' PictureBoxThumb01_DoubleClick later reads this Tag to set
                                ' threadForm.threadID and to build currentBookmarkFile.
                                bookmarkForm.LabelUser01.Tag = threadIdTag
                                ' The language is wrapped in parentheses even when it is empty,
                                ' which shows "()".
                                bookmarkForm.LabelLang01.Text = "(" + threadLangTag + ")"
                                ' The thumbnail path is turned into an image at fill time, once
                                ' for each shown bookmark.
                                bookmarkForm.PictureBoxThumb01.Image = ReturnThumb(threadThumbTag)
                                ' The same ClientDate fetched for this file is used, so dates
                                ' within one file share a time zone value.
                                bookmarkForm.LabelDate01.Text = TimelineDateLabel(threadDateTag, ClientDate)
                                ' The item panel is revealed only after all its labels and its
                                ' image are set.
                                bookmarkForm.PanelItem01.Visible = True
                                ' Only the private case sets a border color. A non-private
                                ' bookmark leaves the border color as it is here.
                                If threadPrivateTag = True Then bookmarkForm.PanelBorder01.BackColor = Color.Crimson
                            End If

                            ' Slots follow the running count, not the number shown. If the first
                            ' file opened holds two included nodes, the count reaches 2 without
                            ' filling a slot, and the next one-node file fills slot 3.
                            If validThreadCount = 2 Then
                                bookmarkForm.LabelItem02.Text = threadTitleTag
                                bookmarkForm.LabelUser02.Text = threadUsernameTag
                                bookmarkForm.LabelUser02.Tag = threadIdTag
                                bookmarkForm.LabelLang02.Text = "(" + threadLangTag + ")"
                                bookmarkForm.PictureBoxThumb02.Image = ReturnThumb(threadThumbTag)
                                bookmarkForm.LabelDate02.Text = TimelineDateLabel(threadDateTag, ClientDate)
                                bookmarkForm.PanelItem02.Visible = True
                                If threadPrivateTag = True Then bookmarkForm.PanelBorder02.BackColor = Color.Crimson
                            End If

                            If validThreadCount = 3 Then
                                bookmarkForm.LabelItem03.Text = threadTitleTag
                                bookmarkForm.LabelUser03.Text = threadUsernameTag
                                bookmarkForm.LabelUser03.Tag = threadIdTag
                                bookmarkForm.LabelLang03.Text = "(" + threadLangTag + ")"
                                bookmarkForm.PictureBoxThumb03.Image = ReturnThumb(threadThumbTag)
                                bookmarkForm.LabelDate03.Text = TimelineDateLabel(threadDateTag, ClientDate)
                                bookmarkForm.PanelItem03.Visible = True
                                If threadPrivateTag = True Then bookmarkForm.PanelBorder03.BackColor = Color.Crimson
                            End If

                            If validThreadCount = 4 Then
                                bookmarkForm.LabelItem04.Text = threadTitleTag
                                bookmarkForm.LabelUser04.Text = threadUsernameTag
                                bookmarkForm.LabelUser04.Tag = threadIdTag
                                bookmarkForm.LabelLang04.Text = "(" + threadLangTag + ")"
                                bookmarkForm.PictureBoxThumb04.Image = ReturnThumb(threadThumbTag)
                                bookmarkForm.LabelDate04.Text = TimelineDateLabel(threadDateTag, ClientDate)
                                bookmarkForm.PanelItem04.Visible = True
                                If threadPrivateTag = True Then bookmarkForm.PanelBorder04.BackColor = Color.Crimson
                            End If

                            If validThreadCount = 5 Then
                                bookmarkForm.LabelItem05.Text = threadTitleTag
                                bookmarkForm.LabelUser05.Text = threadUsernameTag
                                bookmarkForm.LabelUser05.Tag = threadIdTag
                                bookmarkForm.LabelLang05.Text = "(" + threadLangTag + ")"
                                bookmarkForm.PictureBoxThumb05.Image = ReturnThumb(threadThumbTag)
                                bookmarkForm.LabelDate05.Text = TimelineDateLabel(threadDateTag, ClientDate)
                                bookmarkForm.PanelItem05.Visible = True
                                If threadPrivateTag = True Then bookmarkForm.PanelBorder05.BackColor = Color.Crimson
                            End If

                            If validThreadCount = 6 Then
                                bookmarkForm.LabelItem06.Text = threadTitleTag
                                bookmarkForm.LabelUser06.Text = threadUsernameTag
                                bookmarkForm.LabelUser06.Tag = threadIdTag
                                bookmarkForm.LabelLang06.Text = "(" + threadLangTag + ")"
                                bookmarkForm.PictureBoxThumb06.Image = ReturnThumb(threadThumbTag)
                                bookmarkForm.LabelDate06.Text = TimelineDateLabel(threadDateTag, ClientDate)
                                bookmarkForm.PanelItem06.Visible = True
                                If threadPrivateTag = True Then bookmarkForm.PanelBorder06.BackColor = Color.Crimson
                            End If

                            If validThreadCount = 7 Then
                                bookmarkForm.LabelItem07.Text = threadTitleTag
                                bookmarkForm.LabelUser07.Text = threadUsernameTag
                                bookmarkForm.LabelUser07.Tag = threadIdTag
                                bookmarkForm.LabelLang07.Text = "(" + threadLangTag + ")"
                                bookmarkForm.PictureBoxThumb07.Image = ReturnThumb(threadThumbTag)
                                bookmarkForm.LabelDate07.Text = TimelineDateLabel(threadDateTag, ClientDate)
                                bookmarkForm.PanelItem07.Visible = True
                                If threadPrivateTag = True Then bookmarkForm.PanelBorder07.BackColor = Color.Crimson
                            End If

                            If validThreadCount = 8 Then
                                bookmarkForm.LabelItem08.Text = threadTitleTag
                                bookmarkForm.LabelUser08.Text = threadUsernameTag
                                bookmarkForm.LabelUser08.Tag = threadIdTag
                                bookmarkForm.LabelLang08.Text = "(" + threadLangTag + ")"
                                bookmarkForm.PictureBoxThumb08.Image = ReturnThumb(threadThumbTag)
                                bookmarkForm.LabelDate08.Text = TimelineDateLabel(threadDateTag, ClientDate)
                                bookmarkForm.PanelItem08.Visible = True
                                If threadPrivateTag = True Then bookmarkForm.PanelBorder08.BackColor = Color.Crimson
                            End If

                            If validThreadCount = 9 Then
                                bookmarkForm.LabelItem09.Text = threadTitleTag
                                bookmarkForm.LabelUser09.Text = threadUsernameTag
                                bookmarkForm.LabelUser09.Tag = threadIdTag
                                bookmarkForm.LabelLang09.Text = "(" + threadLangTag + ")"
                                bookmarkForm.PictureBoxThumb09.Image = ReturnThumb(threadThumbTag)
                                bookmarkForm.LabelDate09.Text = TimelineDateLabel(threadDateTag, ClientDate)
                                bookmarkForm.PanelItem09.Visible = True
                                If threadPrivateTag = True Then bookmarkForm.PanelBorder09.BackColor = Color.Crimson
                            End If

                            If validThreadCount = 10 Then
                                bookmarkForm.LabelItem10.Text = threadTitleTag
                                bookmarkForm.LabelUser10.Text = threadUsernameTag
                                bookmarkForm.LabelUser10.Tag = threadIdTag
                                bookmarkForm.LabelLang10.Text = "(" + threadLangTag + ")"
                                bookmarkForm.PictureBoxThumb10.Image = ReturnThumb(threadThumbTag)
                                bookmarkForm.LabelDate10.Text = TimelineDateLabel(threadDateTag, ClientDate)
                                bookmarkForm.PanelItem10.Visible = True
                                If threadPrivateTag = True Then bookmarkForm.PanelBorder10.BackColor = Color.Crimson
                            End If

                            If validThreadCount = 11 Then
                                bookmarkForm.LabelItem11.Text = threadTitleTag
                                bookmarkForm.LabelUser11.Text = threadUsernameTag
                                bookmarkForm.LabelUser11.Tag = threadIdTag
                                bookmarkForm.LabelLang11.Text = "(" + threadLangTag + ")"
                                bookmarkForm.PictureBoxThumb11.Image = ReturnThumb(threadThumbTag)
                                bookmarkForm.LabelDate11.Text = TimelineDateLabel(threadDateTag, ClientDate)
                                bookmarkForm.PanelItem11.Visible = True
                                If threadPrivateTag = True Then bookmarkForm.PanelBorder11.BackColor = Color.Crimson
                            End If

                            If validThreadCount = 12 Then
                                bookmarkForm.LabelItem12.Text = threadTitleTag
                                bookmarkForm.LabelUser12.Text = threadUsernameTag
                                bookmarkForm.LabelUser12.Tag = threadIdTag
                                bookmarkForm.LabelLang12.Text = "(" + threadLangTag + ")"
                                bookmarkForm.PictureBoxThumb12.Image = ReturnThumb(threadThumbTag)
                                bookmarkForm.LabelDate12.Text = TimelineDateLabel(threadDateTag, ClientDate)
                                bookmarkForm.PanelItem12.Visible = True
                                If threadPrivateTag = True Then bookmarkForm.PanelBorder12.BackColor = Color.Crimson
                            End If

                            If validThreadCount = 13 Then
                                bookmarkForm.LabelItem13.Text = threadTitleTag
                                bookmarkForm.LabelUser13.Text = threadUsernameTag
                                bookmarkForm.LabelUser13.Tag = threadIdTag
                                bookmarkForm.LabelLang13.Text = "(" + threadLangTag + ")"
                                bookmarkForm.PictureBoxThumb13.Image = ReturnThumb(threadThumbTag)
                                bookmarkForm.LabelDate13.Text = TimelineDateLabel(threadDateTag, ClientDate)
                                bookmarkForm.PanelItem13.Visible = True
                                If threadPrivateTag = True Then bookmarkForm.PanelBorder13.BackColor = Color.Crimson
                            End If

                            If validThreadCount = 14 Then
                                bookmarkForm.LabelItem14.Text = threadTitleTag
                                bookmarkForm.LabelUser14.Text = threadUsernameTag
                                bookmarkForm.LabelUser14.Tag = threadIdTag
                                bookmarkForm.LabelLang14.Text = "(" + threadLangTag + ")"
                                bookmarkForm.PictureBoxThumb14.Image = ReturnThumb(threadThumbTag)
                                bookmarkForm.LabelDate14.Text = TimelineDateLabel(threadDateTag, ClientDate)
                                bookmarkForm.PanelItem14.Visible = True
                                If threadPrivateTag = True Then bookmarkForm.PanelBorder14.BackColor = Color.Crimson
                            End If

                            If validThreadCount = 15 Then
                                bookmarkForm.LabelItem15.Text = threadTitleTag
                                bookmarkForm.LabelUser15.Text = threadUsernameTag
                                bookmarkForm.LabelUser15.Tag = threadIdTag
                                bookmarkForm.LabelLang15.Text = "(" + threadLangTag + ")"
                                bookmarkForm.PictureBoxThumb15.Image = ReturnThumb(threadThumbTag)
                                bookmarkForm.LabelDate15.Text = TimelineDateLabel(threadDateTag, ClientDate)
                                bookmarkForm.PanelItem15.Visible = True
                                If threadPrivateTag = True Then bookmarkForm.PanelBorder15.BackColor = Color.Crimson
                            End If

                            If validThreadCount = 16 Then
                                bookmarkForm.LabelItem16.Text = threadTitleTag
                                bookmarkForm.LabelUser16.Text = threadUsernameTag
                                bookmarkForm.LabelUser16.Tag = threadIdTag
                                bookmarkForm.LabelLang16.Text = "(" + threadLangTag + ")"
                                bookmarkForm.PictureBoxThumb16.Image = ReturnThumb(threadThumbTag)
                                bookmarkForm.LabelDate16.Text = TimelineDateLabel(threadDateTag, ClientDate)
                                bookmarkForm.PanelItem16.Visible = True
                                If threadPrivateTag = True Then bookmarkForm.PanelBorder16.BackColor = Color.Crimson
                            End If

                            If validThreadCount = 17 Then
                                bookmarkForm.LabelItem17.Text = threadTitleTag
                                bookmarkForm.LabelUser17.Text = threadUsernameTag
                                bookmarkForm.LabelUser17.Tag = threadIdTag
                                bookmarkForm.LabelLang17.Text = "(" + threadLangTag + ")"
                                bookmarkForm.PictureBoxThumb17.Image = ReturnThumb(threadThumbTag)
                                bookmarkForm.LabelDate17.Text = TimelineDateLabel(threadDateTag, ClientDate)
                                bookmarkForm.PanelItem17.Visible = True
                                If threadPrivateTag = True Then bookmarkForm.PanelBorder17.BackColor = Color.Crimson
                            End If

                            If validThreadCount = 18 Then
                                bookmarkForm.LabelItem18.Text = threadTitleTag
                                bookmarkForm.LabelUser18.Text = threadUsernameTag
                                bookmarkForm.LabelUser18.Tag = threadIdTag
                                bookmarkForm.LabelLang18.Text = "(" + threadLangTag + ")"
                                bookmarkForm.PictureBoxThumb18.Image = ReturnThumb(threadThumbTag)
                                bookmarkForm.LabelDate18.Text = TimelineDateLabel(threadDateTag, ClientDate)
                                bookmarkForm.PanelItem18.Visible = True
                                If threadPrivateTag = True Then bookmarkForm.PanelBorder18.BackColor = Color.Crimson
                            End If

                            If validThreadCount = 19 Then
                                bookmarkForm.LabelItem19.Text = threadTitleTag
                                bookmarkForm.LabelUser19.Text = threadUsernameTag
                                bookmarkForm.LabelUser19.Tag = threadIdTag
                                bookmarkForm.LabelLang19.Text = "(" + threadLangTag + ")"
                                bookmarkForm.PictureBoxThumb19.Image = ReturnThumb(threadThumbTag)
                                bookmarkForm.LabelDate19.Text = TimelineDateLabel(threadDateTag, ClientDate)
                                bookmarkForm.PanelItem19.Visible = True
                                If threadPrivateTag = True Then bookmarkForm.PanelBorder19.BackColor = Color.Crimson
                            End If

                            ' Twenty is also the width of the file window, so one page opens at
                            ' most twenty files. Each shown file counts at least one node, so a
                            ' filled slot number never goes above 20.
                            If validThreadCount = 20 Then
                                bookmarkForm.LabelItem20.Text = threadTitleTag
                                bookmarkForm.LabelUser20.Text = threadUsernameTag
                                bookmarkForm.LabelUser20.Tag = threadIdTag
                                bookmarkForm.LabelLang20.Text = "(" + threadLangTag + ")"
                                bookmarkForm.PictureBoxThumb20.Image = ReturnThumb(threadThumbTag)
                                bookmarkForm.LabelDate20.Text = TimelineDateLabel(threadDateTag, ClientDate)
                                bookmarkForm.PanelItem20.Visible = True
                                If threadPrivateTag = True Then bookmarkForm.PanelBorder20.BackColor = Color.Crimson
                            End If

                        End If
                        ' The scroll limit grows by 54 per counted bookmark plus 6. For example,
                        ' three bookmarks give -((2 * 54) + 6) = -114. It is rewritten after every
                        ' file that is read, so the value left behind belongs to the final count.
                        Dim TotalNegHeight As Integer = ((((validThreadCount - 1) * 54) + 6) * -1)
                        ' This is set only for files inside the window. A page that opens no file
                        ' leaves the previous value in place. With a count of 0, the formula gives
                        ' -((-54) + 6) = 48.
                        bookmarkForm.maxNegHeight = TotalNegHeight

                    End If
                Next
                ' This returns the number of .bml files found in the folder, whatever the filter
                ' or offset. It stays 0 when the path is empty or the folder does not exist.
                totalThreads = threadCount
            End If
        End If

        ' Assigning to the function name sets the return value. The count covers every .bml file,
        ' so with a filter set, Next can stay enabled even when no later file matches.
        GetBookmarks = totalThreads

    End Function

#End Region

End Class

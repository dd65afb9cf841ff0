' Resets two twenty-slot item grids, one on threadForm and one on userProfileForm, to an empty
' state. Both shared functions run the same fixed sequence on slots 01 through 20: hide each item
' panel, blank its three labels, empty the panel's Tag, paint its border white, and point every
' thumbnail PictureBox's Tag at one default image. The default image is read from the path in
' mainForm.defaultThumbFile and is fetched through commonClass.WebClient only when that file is
' absent. Each function ends by repainting the form's PanelBody and returns True.
Imports System.Drawing

Partial Public Class commonClass

    ''' <summary>
    ''' Works directly on threadForm's controls, so they must already exist when this is called.
    ''' Returns True once every step has run. An exception from the download or the image load
    ''' propagates to the caller instead, leaving the slots partly reset: panels hidden and labels
    ''' blank, but thumbnail Tags unchanged.
    ''' </summary>
    Public Shared Function ClearThread() As Boolean

        ' The control names fix the slot count at twenty, so a new slot needs a line in every
        ' block below and in ClearProfileVideos. A panel hidden here stays hidden until other code
        ' sets Visible back to True.
        threadForm.PanelItem01.Visible = False
        threadForm.PanelItem02.Visible = False
        threadForm.PanelItem03.Visible = False
        threadForm.PanelItem04.Visible = False
        threadForm.PanelItem05.Visible = False
        threadForm.PanelItem06.Visible = False
        threadForm.PanelItem07.Visible = False
        threadForm.PanelItem08.Visible = False
        threadForm.PanelItem09.Visible = False
        threadForm.PanelItem10.Visible = False
        threadForm.PanelItem11.Visible = False
        threadForm.PanelItem12.Visible = False
        threadForm.PanelItem13.Visible = False
        threadForm.PanelItem14.Visible = False
        threadForm.PanelItem15.Visible = False
        threadForm.PanelItem16.Visible = False
        threadForm.PanelItem17.Visible = False
        threadForm.PanelItem18.Visible = False
        threadForm.PanelItem19.Visible = False
        threadForm.PanelItem20.Visible = False

        ' Blanks the item text of every slot; the language and user blocks that follow do the same
        ' for the other two text fields. After these blocks, no slot shows text from the previous
        ' listing.
        threadForm.LabelItem01.Text = ""
        threadForm.LabelItem02.Text = ""
        threadForm.LabelItem03.Text = ""
        threadForm.LabelItem04.Text = ""
        threadForm.LabelItem05.Text = ""
        threadForm.LabelItem06.Text = ""
        threadForm.LabelItem07.Text = ""
        threadForm.LabelItem08.Text = ""
        threadForm.LabelItem09.Text = ""
        threadForm.LabelItem10.Text = ""
        threadForm.LabelItem11.Text = ""
        threadForm.LabelItem12.Text = ""
        threadForm.LabelItem13.Text = ""
        threadForm.LabelItem14.Text = ""
        threadForm.LabelItem15.Text = ""
        threadForm.LabelItem16.Text = ""
        threadForm.LabelItem17.Text = ""
        threadForm.LabelItem18.Text = ""
        threadForm.LabelItem19.Text = ""
        threadForm.LabelItem20.Text = ""

        ' Language labels are cleared separately from the item labels. A slot that is filled later
        ' but given no language keeps an empty label rather than an old one.
        threadForm.LabelLang01.Text = ""
        threadForm.LabelLang02.Text = ""
        threadForm.LabelLang03.Text = ""
        threadForm.LabelLang04.Text = ""
        threadForm.LabelLang05.Text = ""
        threadForm.LabelLang06.Text = ""
        threadForm.LabelLang07.Text = ""
        threadForm.LabelLang08.Text = ""
        threadForm.LabelLang09.Text = ""
        threadForm.LabelLang10.Text = ""
        threadForm.LabelLang11.Text = ""
        threadForm.LabelLang12.Text = ""
        threadForm.LabelLang13.Text = ""
        threadForm.LabelLang14.Text = ""
        threadForm.LabelLang15.Text = ""
        threadForm.LabelLang16.Text = ""
        threadForm.LabelLang17.Text = ""
        threadForm.LabelLang18.Text = ""
        threadForm.LabelLang19.Text = ""
        threadForm.LabelLang20.Text = ""

        ' User labels are the last of the three text fields per slot to be blanked.
        threadForm.LabelUser01.Text = ""
        threadForm.LabelUser02.Text = ""
        threadForm.LabelUser03.Text = ""
        threadForm.LabelUser04.Text = ""
        threadForm.LabelUser05.Text = ""
        threadForm.LabelUser06.Text = ""
        threadForm.LabelUser07.Text = ""
        threadForm.LabelUser08.Text = ""
        threadForm.LabelUser09.Text = ""
        threadForm.LabelUser10.Text = ""
        threadForm.LabelUser11.Text = ""
        threadForm.LabelUser12.Text = ""
        threadForm.LabelUser13.Text = ""
        threadForm.LabelUser14.Text = ""
        threadForm.LabelUser15.Text = ""
        threadForm.LabelUser16.Text = ""
        threadForm.LabelUser17.Text = ""
        threadForm.LabelUser18.Text = ""
        threadForm.LabelUser19.Text = ""
        threadForm.LabelUser20.Text = ""


        ' Each panel's Tag becomes an empty string instead of keeping the previous slot's value,
        ' so code that reads the Tag of a cleared slot gets "".
        threadForm.PanelItem01.Tag = ""
        threadForm.PanelItem02.Tag = ""
        threadForm.PanelItem03.Tag = ""
        threadForm.PanelItem04.Tag = ""
        threadForm.PanelItem05.Tag = ""
        threadForm.PanelItem06.Tag = ""
        threadForm.PanelItem07.Tag = ""
        threadForm.PanelItem08.Tag = ""
        threadForm.PanelItem09.Tag = ""
        threadForm.PanelItem10.Tag = ""
        threadForm.PanelItem11.Tag = ""
        threadForm.PanelItem12.Tag = ""
        threadForm.PanelItem13.Tag = ""
        threadForm.PanelItem14.Tag = ""
        threadForm.PanelItem15.Tag = ""
        threadForm.PanelItem16.Tag = ""
        threadForm.PanelItem17.Tag = ""
        threadForm.PanelItem18.Tag = ""
        threadForm.PanelItem19.Tag = ""
        threadForm.PanelItem20.Tag = ""

        ' Each border panel goes back to Color.White, whatever BackColor it had before this call.
        threadForm.PanelBorder01.BackColor = Color.White
        threadForm.PanelBorder02.BackColor = Color.White
        threadForm.PanelBorder03.BackColor = Color.White
        threadForm.PanelBorder04.BackColor = Color.White
        threadForm.PanelBorder05.BackColor = Color.White
        threadForm.PanelBorder06.BackColor = Color.White
        threadForm.PanelBorder07.BackColor = Color.White
        threadForm.PanelBorder08.BackColor = Color.White
        threadForm.PanelBorder09.BackColor = Color.White
        threadForm.PanelBorder10.BackColor = Color.White
        threadForm.PanelBorder11.BackColor = Color.White
        threadForm.PanelBorder12.BackColor = Color.White
        threadForm.PanelBorder13.BackColor = Color.White
        threadForm.PanelBorder14.BackColor = Color.White
        threadForm.PanelBorder15.BackColor = Color.White
        threadForm.PanelBorder16.BackColor = Color.White
        threadForm.PanelBorder17.BackColor = Color.White
        threadForm.PanelBorder18.BackColor = Color.White
        threadForm.PanelBorder19.BackColor = Color.White
        threadForm.PanelBorder20.BackColor = Color.White

        ' The existence test uses the path exactly as stored. The Bitmap below opens a copy with
        ' backslashes swapped for the platform separator. On Windows, where the separator is a
        ' backslash, both strings name the same file.
        Dim t As String = mainForm.defaultThumbFile
        ' The download runs only when the file is missing, so after one successful fetch the image
        ' is read from disk on every call. DownloadFile writes to mainForm.defaultThumbFile, the
        ' same path that was tested.
        If Not (IO.File.Exists(t)) Then
            commonClass.WebClient.DownloadFile("http://www.videothumbs.example/images/_racoonthumb.jpg", mainForm.defaultThumbFile)
        End If
        ' The file is read into a new Bitmap on each call. System.Drawing throws if the file does
        ' not exist or is not a readable image, which ends the method before any thumbnail Tag is
        ' touched. Replacing backslashes with IO.Path.DirectorySeparatorChar turns a relative path
        ' such as images\thumb.jpg into images/thumb.jpg where the separator is '/'.
        Dim m As Bitmap = New Bitmap(mainForm.defaultThumbFile.Replace("\", IO.Path.DirectorySeparatorChar))

        ' All twenty Tags receive the same Bitmap object by reference, not twenty copies. Any
        ' change made to the image through one Tag is therefore visible through every other.
        threadForm.PictureBoxThumb01.Tag = m
        threadForm.PictureBoxThumb02.Tag = m
        threadForm.PictureBoxThumb03.Tag = m
        threadForm.PictureBoxThumb04.Tag = m
        threadForm.PictureBoxThumb05.Tag = m
        threadForm.PictureBoxThumb06.Tag = m
        threadForm.PictureBoxThumb07.Tag = m
        threadForm.PictureBoxThumb08.Tag = m
        threadForm.PictureBoxThumb09.Tag = m
        threadForm.PictureBoxThumb10.Tag = m
        threadForm.PictureBoxThumb11.Tag = m
        threadForm.PictureBoxThumb12.Tag = m
        threadForm.PictureBoxThumb13.Tag = m
        threadForm.PictureBoxThumb14.Tag = m
        threadForm.PictureBoxThumb15.Tag = m
        threadForm.PictureBoxThumb16.Tag = m
        threadForm.PictureBoxThumb17.Tag = m
        threadForm.PictureBoxThumb18.Tag = m
        threadForm.PictureBoxThumb19.Tag = m
        threadForm.PictureBoxThumb20.Tag = m

        ' Refresh invalidates PanelBody and its child controls and redraws them at once. The
        ' cleared state appears immediately rather than at the next paint cycle.
        threadForm.PanelBody.Refresh()

        ' True is the only value returned; a failure surfaces as an exception, not as False.
        Return True

    End Function

    ''' <summary>
    ''' Performs the same reset as ClearThread, step for step, on userProfileForm; the two must be
    ''' edited together if the slot layout changes. As there, the form's controls must exist, the
    ''' function returns True on completion, and exceptions from fetching or loading the default
    ''' image propagate.
    ''' </summary>
    Public Shared Function ClearProfileVideos() As Boolean

        ' Hides all twenty profile item panels; they stay hidden until other code makes them
        ' visible again.
        userProfileForm.PanelItem01.Visible = False
        userProfileForm.PanelItem02.Visible = False
        userProfileForm.PanelItem03.Visible = False
        userProfileForm.PanelItem04.Visible = False
        userProfileForm.PanelItem05.Visible = False
        userProfileForm.PanelItem06.Visible = False
        userProfileForm.PanelItem07.Visible = False
        userProfileForm.PanelItem08.Visible = False
        userProfileForm.PanelItem09.Visible = False
        userProfileForm.PanelItem10.Visible = False
        userProfileForm.PanelItem11.Visible = False
        userProfileForm.PanelItem12.Visible = False
        userProfileForm.PanelItem13.Visible = False
        userProfileForm.PanelItem14.Visible = False
        userProfileForm.PanelItem15.Visible = False
        userProfileForm.PanelItem16.Visible = False
        userProfileForm.PanelItem17.Visible = False
        userProfileForm.PanelItem18.Visible = False
        userProfileForm.PanelItem19.Visible = False
        userProfileForm.PanelItem20.Visible = False

        userProfileForm.LabelItem01.Text = ""
        userProfileForm.LabelItem02.Text = ""
        userProfileForm.LabelItem03.Text = ""
        userProfileForm.LabelItem04.Text = ""
        userProfileForm.LabelItem05.Text = ""
        userProfileForm.LabelItem06.Text = ""
        userProfileForm.LabelItem07.Text = ""
        userProfileForm.LabelItem08.Text = ""
        userProfileForm.LabelItem09.Text = ""
        userProfileForm.LabelItem10.Text = ""
        userProfileForm.LabelItem11.Text = ""
        userProfileForm.LabelItem12.Text = ""
        userProfileForm.LabelItem13.Text = ""
        userProfileForm.LabelItem14.Text = ""
        userProfileForm.LabelItem15.Text = ""
        userProfileForm.LabelItem16.Text = ""
        userProfileForm.LabelItem17.Text = ""
        userProfileForm.LabelItem18.Text = ""
        userProfileForm.LabelItem19.Text = ""
        userProfileForm.LabelItem20.Text = ""

        ' Clears the language label of each profile slot, just as the item labels above.
        userProfileForm.LabelLang01.Text = ""
        userProfileForm.LabelLang02.Text = ""
        userProfileForm.LabelLang03.Text = ""
        userProfileForm.LabelLang04.Text = ""
        userProfileForm.LabelLang05.Text = ""
        userProfileForm.LabelLang06.Text = ""
        userProfileForm.LabelLang07.Text = ""
        userProfileForm.LabelLang08.Text = ""
        userProfileForm.LabelLang09.Text = ""
        userProfileForm.LabelLang10.Text = ""
        userProfileForm.LabelLang11.Text = ""
        userProfileForm.LabelLang12.Text = ""
        userProfileForm.LabelLang13.Text = ""
        userProfileForm.LabelLang14.Text = ""
        userProfileForm.LabelLang15.Text = ""
        userProfileForm.LabelLang16.Text = ""
        userProfileForm.LabelLang17.Text = ""
        userProfileForm.LabelLang18.Text = ""
        userProfileForm.LabelLang19.Text = ""
        userProfileForm.LabelLang20.Text = ""

        ' Clears the user label of each profile slot, the third text field per slot.
        userProfileForm.LabelUser01.Text = ""
        userProfileForm.LabelUser02.Text = ""
        userProfileForm.LabelUser03.Text = ""
        userProfileForm.LabelUser04.Text = ""
        userProfileForm.LabelUser05.Text = ""
        userProfileForm.LabelUser06.Text = ""
        userProfileForm.LabelUser07.Text = ""
        userProfileForm.LabelUser08.Text = ""
        userProfileForm.LabelUser09.Text = ""
        userProfileForm.LabelUser10.Text = ""
        userProfileForm.LabelUser11.Text = ""
        userProfileForm.LabelUser12.Text = ""
        userProfileForm.LabelUser13.Text = ""
        userProfileForm.LabelUser14.Text = ""
        userProfileForm.LabelUser15.Text = ""
        userProfileForm.LabelUser16.Text = ""
        userProfileForm.LabelUser17.Text = ""
        userProfileForm.LabelUser18.Text = ""
        userProfileForm.LabelUser19.Text = ""
        userProfileForm.LabelUser20.Text = ""

        ' Empties the profile panels' Tags, so a cleared slot reads back "".
        userProfileForm.PanelItem01.Tag = ""
        userProfileForm.PanelItem02.Tag = ""
        userProfileForm.PanelItem03.Tag = ""
        userProfileForm.PanelItem04.Tag = ""
        userProfileForm.PanelItem05.Tag = ""
        userProfileForm.PanelItem06.Tag = ""
        userProfileForm.PanelItem07.Tag = ""
        userProfileForm.PanelItem08.Tag = ""
        userProfileForm.PanelItem09.Tag = ""
        userProfileForm.PanelItem10.Tag = ""
        userProfileForm.PanelItem11.Tag = ""
        userProfileForm.PanelItem12.Tag = ""
        userProfileForm.PanelItem13.Tag = ""
        userProfileForm.PanelItem14.Tag = ""
        userProfileForm.PanelItem15.Tag = ""
        userProfileForm.PanelItem16.Tag = ""
        userProfileForm.PanelItem17.Tag = ""
        userProfileForm.PanelItem18.Tag = ""
        userProfileForm.PanelItem19.Tag = ""
        userProfileForm.PanelItem20.Tag = ""

        ' Returns every profile border to white, whatever color it had before.
        userProfileForm.PanelBorder01.BackColor = Color.White
        userProfileForm.PanelBorder02.BackColor = Color.White
        userProfileForm.PanelBorder03.BackColor = Color.White
        userProfileForm.PanelBorder04.BackColor = Color.White
        userProfileForm.PanelBorder05.BackColor = Color.White
        userProfileForm.PanelBorder06.BackColor = Color.White
        userProfileForm.PanelBorder07.BackColor = Color.White
        userProfileForm.PanelBorder08.BackColor = Color.White
        userProfileForm.PanelBorder09.BackColor = Color.White
        userProfileForm.PanelBorder10.BackColor = Color.White
        userProfileForm.PanelBorder11.BackColor = Color.White
        userProfileForm.PanelBorder12.BackColor = Color.White
        userProfileForm.PanelBorder13.BackColor = Color.White
        userProfileForm.PanelBorder14.BackColor = Color.White
        userProfileForm.PanelBorder15.BackColor = Color.White
        userProfileForm.PanelBorder16.BackColor = Color.White
        userProfileForm.PanelBorder17.BackColor = Color.White
        userProfileForm.PanelBorder18.BackColor = Color.White
        userProfileForm.PanelBorder19.BackColor = Color.White
        userProfileForm.PanelBorder20.BackColor = Color.White

        ' This existence check and download are independent of ClearThread's. Whichever function
        ' first runs with the file missing performs the download; the other then finds the file
        ' present.
        Dim t As String = mainForm.defaultThumbFile
        If Not (IO.File.Exists(t)) Then
            commonClass.WebClient.DownloadFile("http://www.videothumbs.example/images/_racoonthumb.jpg", mainForm.defaultThumbFile)
        End If
        ' Loads a second Bitmap, separate from the one ClearThread gives threadForm's thumbnails,
        ' so these two calls never share an image object between the forms.
        Dim m As Bitmap = New Bitmap(mainForm.defaultThumbFile.Replace("\", IO.Path.DirectorySeparatorChar))

        ' As on threadForm, one Bitmap instance is stored in all twenty thumbnail Tags of this
        ' form.
        userProfileForm.PictureBoxThumb01.Tag = m
        userProfileForm.PictureBoxThumb02.Tag = m
        userProfileForm.PictureBoxThumb03.Tag = m
        userProfileForm.PictureBoxThumb04.Tag = m
        userProfileForm.PictureBoxThumb05.Tag = m
        userProfileForm.PictureBoxThumb06.Tag = m
        userProfileForm.PictureBoxThumb07.Tag = m
        userProfileForm.PictureBoxThumb08.Tag = m
        userProfileForm.PictureBoxThumb09.Tag = m
        userProfileForm.PictureBoxThumb10.Tag = m
        userProfileForm.PictureBoxThumb11.Tag = m
        userProfileForm.PictureBoxThumb12.Tag = m
        userProfileForm.PictureBoxThumb13.Tag = m
        userProfileForm.PictureBoxThumb14.Tag = m
        userProfileForm.PictureBoxThumb15.Tag = m
        userProfileForm.PictureBoxThumb16.Tag = m
        userProfileForm.PictureBoxThumb17.Tag = m
        userProfileForm.PictureBoxThumb18.Tag = m
        userProfileForm.PictureBoxThumb19.Tag = m
        userProfileForm.PictureBoxThumb20.Tag = m


        ' Repaints only userProfileForm's PanelBody; this function never touches threadForm.
        userProfileForm.PanelBody.Refresh()

        ' As in ClearThread, reaching this line means every earlier step completed without an
        ' exception.
        Return True

    End Function

End Class

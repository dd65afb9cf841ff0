' Resets the twenty-slot bookmark display on bookmarkForm, empties the application's cache folder,
' and loads thumbnail bitmaps from disk. ClearBookmarks works through every slot: it hides the
' item panel, blanks the item, language and user labels, empties the panel tag and turns the
' border white. It then gives each thumbnail picture box one shared default Bitmap, downloading
' the file to mainForm.defaultThumbFile first if it is not on disk. ClearCache deletes each file
' directly inside mainForm.appCachePath and reports whether any were removed. ReturnThumb loads a
' bitmap only for a non-blank path that exists and returns Nothing otherwise.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Partial Public Class commonClass

    ' Function to clear the bookmark items
    Public Shared Function ClearBookmarks() As Boolean

        ' Hide the item panels
        bookmarkForm.PanelItem01.Visible = False
        ' Slots 01 through 20 are named one by one rather than looped over, so a slot added to the
        ' form needs a matching line in every block below, or it keeps its old content after a
        ' clear.
        bookmarkForm.PanelItem02.Visible = False
        bookmarkForm.PanelItem03.Visible = False
        bookmarkForm.PanelItem04.Visible = False
        bookmarkForm.PanelItem05.Visible = False
        bookmarkForm.PanelItem06.Visible = False
        bookmarkForm.PanelItem07.Visible = False
        bookmarkForm.PanelItem08.Visible = False
        bookmarkForm.PanelItem09.Visible = False
        bookmarkForm.PanelItem10.Visible = False
        bookmarkForm.PanelItem11.Visible = False
        bookmarkForm.PanelItem12.Visible = False
        bookmarkForm.PanelItem13.Visible = False
        bookmarkForm.PanelItem14.Visible = False
        bookmarkForm.PanelItem15.Visible = False
        bookmarkForm.PanelItem16.Visible = False
        bookmarkForm.PanelItem17.Visible = False
        bookmarkForm.PanelItem18.Visible = False
        bookmarkForm.PanelItem19.Visible = False
        bookmarkForm.PanelItem20.Visible = False

        ' Clear any labels
        bookmarkForm.LabelItem01.Text = ""
        ' The item and language labels of each slot are set to an empty string rather than
        ' Nothing, so reading their Text after a clear gives a zero-length string.
        bookmarkForm.LabelItem02.Text = ""
        bookmarkForm.LabelItem03.Text = ""
        bookmarkForm.LabelItem04.Text = ""
        bookmarkForm.LabelItem05.Text = ""
        bookmarkForm.LabelItem06.Text = ""
        bookmarkForm.LabelItem07.Text = ""
        bookmarkForm.LabelItem08.Text = ""
        bookmarkForm.LabelItem09.Text = ""
        bookmarkForm.LabelItem10.Text = ""
        bookmarkForm.LabelItem11.Text = ""
        bookmarkForm.LabelItem12.Text = ""
        bookmarkForm.LabelItem13.Text = ""
        bookmarkForm.LabelItem14.Text = ""
        bookmarkForm.LabelItem15.Text = ""
        bookmarkForm.LabelItem16.Text = ""
        bookmarkForm.LabelItem17.Text = ""
        bookmarkForm.LabelItem18.Text = ""
        bookmarkForm.LabelItem19.Text = ""
        bookmarkForm.LabelItem20.Text = ""
        bookmarkForm.LabelLang01.Text = ""
        bookmarkForm.LabelLang02.Text = ""
        bookmarkForm.LabelLang03.Text = ""
        bookmarkForm.LabelLang04.Text = ""
        bookmarkForm.LabelLang05.Text = ""
        bookmarkForm.LabelLang06.Text = ""
        bookmarkForm.LabelLang07.Text = ""
        bookmarkForm.LabelLang08.Text = ""
        bookmarkForm.LabelLang09.Text = ""
        bookmarkForm.LabelLang10.Text = ""
        bookmarkForm.LabelLang11.Text = ""
        bookmarkForm.LabelLang12.Text = ""
        bookmarkForm.LabelLang13.Text = ""
        bookmarkForm.LabelLang14.Text = ""
        bookmarkForm.LabelLang15.Text = ""
        bookmarkForm.LabelLang16.Text = ""
        bookmarkForm.LabelLang17.Text = ""
        bookmarkForm.LabelLang18.Text = ""
        bookmarkForm.LabelLang19.Text = ""
        bookmarkForm.LabelLang20.Text = ""

        ' Clear any labels
        bookmarkForm.LabelUser01.Text = ""
        ' The user labels follow the same pattern, one line per slot from 01 to 20.
        bookmarkForm.LabelUser02.Text = ""
        bookmarkForm.LabelUser03.Text = ""
        bookmarkForm.LabelUser04.Text = ""
        bookmarkForm.LabelUser05.Text = ""
        bookmarkForm.LabelUser06.Text = ""
        bookmarkForm.LabelUser07.Text = ""
        bookmarkForm.LabelUser08.Text = ""
        bookmarkForm.LabelUser09.Text = ""
        bookmarkForm.LabelUser10.Text = ""
        bookmarkForm.LabelUser11.Text = ""
        bookmarkForm.LabelUser12.Text = ""
        bookmarkForm.LabelUser13.Text = ""
        bookmarkForm.LabelUser14.Text = ""
        bookmarkForm.LabelUser15.Text = ""
        bookmarkForm.LabelUser16.Text = ""
        bookmarkForm.LabelUser17.Text = ""
        bookmarkForm.LabelUser18.Text = ""
        bookmarkForm.LabelUser19.Text = ""
        bookmarkForm.LabelUser20.Text = ""

        ' Clear the tags
        bookmarkForm.PanelItem01.Tag = ""
        ' Each panel Tag becomes an empty string rather than Nothing, so code that reads a Tag
        ' after a clear gets a string object and not a null reference.
        bookmarkForm.PanelItem02.Tag = ""
        bookmarkForm.PanelItem03.Tag = ""
        bookmarkForm.PanelItem04.Tag = ""
        bookmarkForm.PanelItem05.Tag = ""
        bookmarkForm.PanelItem06.Tag = ""
        bookmarkForm.PanelItem07.Tag = ""
        bookmarkForm.PanelItem08.Tag = ""
        bookmarkForm.PanelItem09.Tag = ""
        bookmarkForm.PanelItem10.Tag = ""
        bookmarkForm.PanelItem11.Tag = ""
        bookmarkForm.PanelItem12.Tag = ""
        bookmarkForm.PanelItem13.Tag = ""
        bookmarkForm.PanelItem14.Tag = ""
        bookmarkForm.PanelItem15.Tag = ""
        bookmarkForm.PanelItem16.Tag = ""
        bookmarkForm.PanelItem17.Tag = ""
        bookmarkForm.PanelItem18.Tag = ""
        bookmarkForm.PanelItem19.Tag = ""
        bookmarkForm.PanelItem20.Tag = ""

        ' Reset the border color
        bookmarkForm.PanelBorder01.BackColor = Color.White
        ' Border panels go back to white, whatever color they held before this call.
        bookmarkForm.PanelBorder02.BackColor = Color.White
        bookmarkForm.PanelBorder03.BackColor = Color.White
        bookmarkForm.PanelBorder04.BackColor = Color.White
        bookmarkForm.PanelBorder05.BackColor = Color.White
        bookmarkForm.PanelBorder06.BackColor = Color.White
        bookmarkForm.PanelBorder07.BackColor = Color.White
        bookmarkForm.PanelBorder08.BackColor = Color.White
        bookmarkForm.PanelBorder09.BackColor = Color.White
        bookmarkForm.PanelBorder10.BackColor = Color.White
        bookmarkForm.PanelBorder11.BackColor = Color.White
        bookmarkForm.PanelBorder12.BackColor = Color.White
        bookmarkForm.PanelBorder13.BackColor = Color.White
        bookmarkForm.PanelBorder14.BackColor = Color.White
        bookmarkForm.PanelBorder15.BackColor = Color.White
        bookmarkForm.PanelBorder16.BackColor = Color.White
        bookmarkForm.PanelBorder17.BackColor = Color.White
        bookmarkForm.PanelBorder18.BackColor = Color.White
        bookmarkForm.PanelBorder19.BackColor = Color.White
        bookmarkForm.PanelBorder20.BackColor = Color.White

        ' Make sure we have the default thumbnail
        If File.Exists(mainForm.defaultThumbFile) = False Then

            ' Download the default Thumbnail
            WebClient.DownloadFile("http://www.mobileclient.example/images/_racoonthumb.jpg", mainForm.defaultThumbFile)

        End If

        ' Default thumb
        Dim defaultThumb As Bitmap = New Bitmap(mainForm.defaultThumbFile.Replace("\", IO.Path.DirectorySeparatorChar))

        ' Set the thumbnails as the default
        bookmarkForm.PictureBoxThumb01.Tag = defaultThumb
        ' All twenty Tags point to the same Bitmap object made just above, so disposing it through
        ' one Tag affects every slot, and each call to ClearBookmarks creates a new Bitmap. Before
        ' loading, backslashes in the path are swapped for the platform's separator, which changes
        ' nothing where the separator is already a backslash.
        bookmarkForm.PictureBoxThumb02.Tag = defaultThumb
        bookmarkForm.PictureBoxThumb03.Tag = defaultThumb
        bookmarkForm.PictureBoxThumb04.Tag = defaultThumb
        bookmarkForm.PictureBoxThumb05.Tag = defaultThumb
        bookmarkForm.PictureBoxThumb06.Tag = defaultThumb
        bookmarkForm.PictureBoxThumb07.Tag = defaultThumb
        bookmarkForm.PictureBoxThumb08.Tag = defaultThumb
        bookmarkForm.PictureBoxThumb09.Tag = defaultThumb
        bookmarkForm.PictureBoxThumb10.Tag = defaultThumb
        bookmarkForm.PictureBoxThumb11.Tag = defaultThumb
        bookmarkForm.PictureBoxThumb12.Tag = defaultThumb
        bookmarkForm.PictureBoxThumb13.Tag = defaultThumb
        bookmarkForm.PictureBoxThumb14.Tag = defaultThumb
        bookmarkForm.PictureBoxThumb15.Tag = defaultThumb
        bookmarkForm.PictureBoxThumb16.Tag = defaultThumb
        bookmarkForm.PictureBoxThumb17.Tag = defaultThumb
        bookmarkForm.PictureBoxThumb18.Tag = defaultThumb
        bookmarkForm.PictureBoxThumb19.Tag = defaultThumb
        bookmarkForm.PictureBoxThumb20.Tag = defaultThumb

        ' Refresh the display
        bookmarkForm.PanelBody.Refresh()

        ' Return
        Return True

    End Function

    ' Function to clear the cached files
    Public Shared Function ClearCache() As Boolean

        ' Initiate counter
        Dim CounterInteger As Integer = 0

        ' Delete all the cached files
        For Each FileString In Directory.GetFiles(mainForm.appCachePath)

            ' Delete the file
            File.Delete(FileString)

            ' Increment the counter
            CounterInteger += 1

        Next

        ' Return
        If CounterInteger > 0 Then
            ' True means at least one file was deleted; for example three cached files leave the
            ' counter at 3, so the result is True.
            Return True
        Else
            ' False is returned when the cache folder holds no files, because the loop body never
            ' runs and the counter stays 0. If File.Delete throws partway through, the exception
            ' leaves the loop and neither value is returned.
            Return False
        End If

    End Function

    ' Function to return a thumb if it exists
    Public Shared Function ReturnThumb(ByVal filePath As String) As Bitmap

        ' Default return as nothing
        Dim ReturnBitmap As Bitmap = Nothing

        ' Check we have a string and we can find the file to load
        If filePath.Trim.Length > 0 And File.Exists(filePath) = True Then
            ' Blank, whitespace-only or missing paths leave the result as Nothing, so callers must
            ' handle Nothing. Because the test uses And rather than AndAlso, File.Exists is called
            ' even when the trimmed path is empty. A Bitmap made from a file path keeps that file
            ' open while the Bitmap is alive.
            ReturnBitmap = New Bitmap(filePath.Replace("\", IO.Path.DirectorySeparatorChar))
        End If

        ' Give back what ever we found
        Return ReturnBitmap

    End Function

End Class

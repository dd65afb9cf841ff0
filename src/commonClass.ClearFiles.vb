' Resets the main form's thumbnail area between listings. ClearFiles empties the thumbnail
' directory on disk, apart from two reserved file names. ClearThumbs returns each of the twenty
' item slots on mainForm to a blank state and points every thumbnail picture box's Tag at one
' default image. Both methods are Shared and act directly on mainForm's controls and paths. No
' call order between them is enforced.
Imports symezo.com.valrovik.api
Imports symezo.net.hammerhead
Imports System.Net
Imports System.IO

Partial Public Class commonClass

    ''' <summary>
    ''' Deletes each file in appThumbsPath whose GetFile value, trimmed and lower-cased, is neither
    ''' "_thumb.jpg" nor "_thumb-sq.jpg". It returns True only when at least one file was deleted.
    ''' For example, a directory holding _thumb.jpg, a.jpg and b.jpg loses two files and yields
    ''' True, while one holding only the two reserved files, or nothing, yields False. A failing
    ''' File.Delete throws out of the loop, so files already removed stay removed and no result is
    ''' returned.
    ''' </summary>
    Public Shared Function ClearFiles() As Boolean
        Dim oDownloadFileCount As Integer = 0
        Dim isDeletable As Boolean
        Dim resultFiles As Boolean = False
        Dim f As Object
        ' Directory.GetFiles lists only the files directly in the folder and does not recurse, so
        ' subfolders and their contents are left alone.
        For Each f In Directory.GetFiles(mainForm.appThumbsPath)
            isDeletable = True
            ' Trim and ToLower make the match ignore case and surrounding spaces, so a name such
            ' as "_Thumb.JPG" is also kept.
            If GetFile(f).Trim.ToLower = "_thumb.jpg" Then
                isDeletable = False
            End If
            If GetFile(f).Trim.ToLower = "_thumb-sq.jpg" Then
                isDeletable = False
            End If
            ' isDeletable is reset to True at the top of each pass, so a kept file never affects
            ' the decision for the next one.
            If isDeletable Then
                File.Delete(f)
                oDownloadFileCount = oDownloadFileCount + 1
            End If
        Next
        ' The count only feeds this check; its exact value is not returned to the caller.
        If (oDownloadFileCount > 0) Then
            resultFiles = True
        End If
        Return resultFiles
    End Function

    ''' <summary>
    ''' Blanks all twenty slots, 01 through 20. Panels and reply labels are hidden, the item,
    ''' language, user and reply label texts are emptied, panel Tags are set to "" and borders go
    ''' white. It then loads the default thumbnail and shares it as each picture box's Tag. It
    ''' returns True whenever it finishes; a failed download or image load throws instead.
    ''' </summary>
    Public Shared Function ClearThumbs() As Boolean
        mainForm.PanelItem01.Visible = False
        mainForm.PanelItem02.Visible = False
        mainForm.PanelItem03.Visible = False
        mainForm.PanelItem04.Visible = False
        mainForm.PanelItem05.Visible = False
        mainForm.PanelItem06.Visible = False
        mainForm.PanelItem07.Visible = False
        mainForm.PanelItem08.Visible = False
        mainForm.PanelItem09.Visible = False
        mainForm.PanelItem10.Visible = False
        mainForm.PanelItem11.Visible = False
        mainForm.PanelItem12.Visible = False
        mainForm.PanelItem13.Visible = False
        mainForm.PanelItem14.Visible = False
        mainForm.PanelItem15.Visible = False
        mainForm.PanelItem16.Visible = False
        mainForm.PanelItem17.Visible = False
        mainForm.PanelItem18.Visible = False
        mainForm.PanelItem19.Visible = False
        mainForm.PanelItem20.Visible = False

        ' Every block below repeats the same step for slots 01 to 20, so adding or removing a slot
        ' means changing its control in each block.
        mainForm.LabelItem01.Text = "" : mainForm.LabelItem02.Text = "" : mainForm.LabelItem03.Text = "" : mainForm.LabelItem04.Text = "" : mainForm.LabelItem05.Text = ""
        mainForm.LabelItem06.Text = "" : mainForm.LabelItem07.Text = "" : mainForm.LabelItem08.Text = "" : mainForm.LabelItem09.Text = "" : mainForm.LabelItem10.Text = ""
        mainForm.LabelItem11.Text = "" : mainForm.LabelItem12.Text = "" : mainForm.LabelItem13.Text = "" : mainForm.LabelItem14.Text = "" : mainForm.LabelItem15.Text = ""
        mainForm.LabelItem16.Text = "" : mainForm.LabelItem17.Text = "" : mainForm.LabelItem18.Text = "" : mainForm.LabelItem19.Text = "" : mainForm.LabelItem20.Text = ""

        mainForm.LabelLang01.Text = "" : mainForm.LabelLang02.Text = "" : mainForm.LabelLang03.Text = "" : mainForm.LabelLang04.Text = "" : mainForm.LabelLang05.Text = ""
        mainForm.LabelLang06.Text = "" : mainForm.LabelLang07.Text = "" : mainForm.LabelLang08.Text = "" : mainForm.LabelLang09.Text = "" : mainForm.LabelLang10.Text = ""
        mainForm.LabelLang11.Text = "" : mainForm.LabelLang12.Text = "" : mainForm.LabelLang13.Text = "" : mainForm.LabelLang14.Text = "" : mainForm.LabelLang15.Text = ""
        mainForm.LabelLang16.Text = "" : mainForm.LabelLang17.Text = "" : mainForm.LabelLang18.Text = "" : mainForm.LabelLang19.Text = "" : mainForm.LabelLang20.Text = ""

        mainForm.LabelUser01.Text = "" : mainForm.LabelUser02.Text = "" : mainForm.LabelUser03.Text = "" : mainForm.LabelUser04.Text = "" : mainForm.LabelUser05.Text = ""
        mainForm.LabelUser06.Text = "" : mainForm.LabelUser07.Text = "" : mainForm.LabelUser08.Text = "" : mainForm.LabelUser09.Text = "" : mainForm.LabelUser10.Text = ""
        mainForm.LabelUser11.Text = "" : mainForm.LabelUser12.Text = "" : mainForm.LabelUser13.Text = "" : mainForm.LabelUser14.Text = "" : mainForm.LabelUser15.Text = ""
        mainForm.LabelUser16.Text = "" : mainForm.LabelUser17.Text = "" : mainForm.LabelUser18.Text = "" : mainForm.LabelUser19.Text = "" : mainForm.LabelUser20.Text = ""

        ' Panel Tags become an empty string rather than Nothing, so reading a cleared slot's Tag
        ' gives "".
        mainForm.PanelItem01.Tag = "" : mainForm.PanelItem02.Tag = "" : mainForm.PanelItem03.Tag = "" : mainForm.PanelItem04.Tag = "" : mainForm.PanelItem05.Tag = ""
        mainForm.PanelItem06.Tag = "" : mainForm.PanelItem07.Tag = "" : mainForm.PanelItem08.Tag = "" : mainForm.PanelItem09.Tag = "" : mainForm.PanelItem10.Tag = ""
        mainForm.PanelItem11.Tag = "" : mainForm.PanelItem12.Tag = "" : mainForm.PanelItem13.Tag = "" : mainForm.PanelItem14.Tag = "" : mainForm.PanelItem15.Tag = ""
        mainForm.PanelItem16.Tag = "" : mainForm.PanelItem17.Tag = "" : mainForm.PanelItem18.Tag = "" : mainForm.PanelItem19.Tag = "" : mainForm.PanelItem20.Tag = ""

        mainForm.PanelBorder01.BackColor = Color.White : mainForm.PanelBorder02.BackColor = Color.White : mainForm.PanelBorder03.BackColor = Color.White
        mainForm.PanelBorder04.BackColor = Color.White : mainForm.PanelBorder05.BackColor = Color.White : mainForm.PanelBorder06.BackColor = Color.White
        mainForm.PanelBorder07.BackColor = Color.White : mainForm.PanelBorder08.BackColor = Color.White : mainForm.PanelBorder09.BackColor = Color.White
        mainForm.PanelBorder10.BackColor = Color.White : mainForm.PanelBorder11.BackColor = Color.White : mainForm.PanelBorder12.BackColor = Color.White
        mainForm.PanelBorder13.BackColor = Color.White : mainForm.PanelBorder14.BackColor = Color.White : mainForm.PanelBorder15.BackColor = Color.White
        mainForm.PanelBorder16.BackColor = Color.White : mainForm.PanelBorder17.BackColor = Color.White : mainForm.PanelBorder18.BackColor = Color.White
        mainForm.PanelBorder19.BackColor = Color.White : mainForm.PanelBorder20.BackColor = Color.White

        mainForm.LabelReplies01.Visible = False : mainForm.LabelReplies02.Visible = False : mainForm.LabelReplies03.Visible = False : mainForm.LabelReplies04.Visible = False
        mainForm.LabelReplies05.Visible = False : mainForm.LabelReplies06.Visible = False : mainForm.LabelReplies07.Visible = False : mainForm.LabelReplies08.Visible = False
        mainForm.LabelReplies09.Visible = False : mainForm.LabelReplies10.Visible = False : mainForm.LabelReplies11.Visible = False : mainForm.LabelReplies12.Visible = False
        mainForm.LabelReplies13.Visible = False : mainForm.LabelReplies14.Visible = False : mainForm.LabelReplies15.Visible = False : mainForm.LabelReplies16.Visible = False
        mainForm.LabelReplies17.Visible = False : mainForm.LabelReplies18.Visible = False : mainForm.LabelReplies19.Visible = False : mainForm.LabelReplies20.Visible = False

        mainForm.LabelReplies01.Text = "" : mainForm.LabelReplies02.Text = "" : mainForm.LabelReplies03.Text = "" : mainForm.LabelReplies04.Text = "" : mainForm.LabelReplies05.Text = ""
        mainForm.LabelReplies06.Text = "" : mainForm.LabelReplies07.Text = "" : mainForm.LabelReplies08.Text = "" : mainForm.LabelReplies09.Text = "" : mainForm.LabelReplies10.Text = ""
        mainForm.LabelReplies11.Text = "" : mainForm.LabelReplies12.Text = "" : mainForm.LabelReplies13.Text = "" : mainForm.LabelReplies14.Text = "" : mainForm.LabelReplies15.Text = ""
        mainForm.LabelReplies16.Text = "" : mainForm.LabelReplies17.Text = "" : mainForm.LabelReplies18.Text = "" : mainForm.LabelReplies19.Text = "" : mainForm.LabelReplies20.Text = ""

        'SAVE THUMBS IF NOT EXISTS AND SET THEM THROUGH THE BODY
        If (Not File.Exists(mainForm.defaultThumbFile)) Then
            ' The image is downloaded from a fixed web address only when the local file is
            ' missing, so later runs reuse the copy on disk. A download failure raises an
            ' exception before any picture box Tag is set.
            WebClient.DownloadFile("http://www.mobilevideo.example/images/_racoonthumb.jpg", mainForm.defaultThumbFile)
        End If
        ' Replacing backslashes with the platform's separator leaves the path unchanged on Windows
        ' and converts it elsewhere. A Bitmap created from a file keeps that file locked until it
        ' is disposed, so defaultThumbFile cannot be overwritten or deleted while this image is
        ' alive.
        Dim bmp As New Bitmap(mainForm.defaultThumbFile.Replace("\", IO.Path.DirectorySeparatorChar))
        ' All twenty Tags refer to this one Bitmap object, so disposing or changing it through one
        ' picture box affects every slot.
        mainForm.PictureBoxThumb01.Tag = bmp
        mainForm.PictureBoxThumb02.Tag = bmp
        mainForm.PictureBoxThumb03.Tag = bmp
        mainForm.PictureBoxThumb04.Tag = bmp
        mainForm.PictureBoxThumb05.Tag = bmp
        mainForm.PictureBoxThumb06.Tag = bmp
        mainForm.PictureBoxThumb07.Tag = bmp
        mainForm.PictureBoxThumb08.Tag = bmp
        mainForm.PictureBoxThumb09.Tag = bmp
        mainForm.PictureBoxThumb10.Tag = bmp
        mainForm.PictureBoxThumb11.Tag = bmp
        mainForm.PictureBoxThumb12.Tag = bmp
        mainForm.PictureBoxThumb13.Tag = bmp
        mainForm.PictureBoxThumb14.Tag = bmp
        mainForm.PictureBoxThumb15.Tag = bmp
        mainForm.PictureBoxThumb16.Tag = bmp
        mainForm.PictureBoxThumb17.Tag = bmp
        mainForm.PictureBoxThumb18.Tag = bmp
        mainForm.PictureBoxThumb19.Tag = bmp
        mainForm.PictureBoxThumb20.Tag = bmp
        ' PanelBody is repainted once, after every change, so all cleared slots are drawn
        ' together.
        mainForm.PanelBody.Refresh()
        Return True
    End Function

End Class

' Keeps every user-interface text in public shared string fields that start with English defaults.
' It overwrites those fields from an XML language pack and copies them onto the forms' controls.
' LoadBaseVars walks a pack's graft/config, graft/class and graft/interfaces sections, copying
' each recognised child element's text into its field and the pack version into
' mainForm.baseVersion. SetLoadedBaseVars copies only the pack's name, code and version into
' mainForm. MapLanguage then assigns the fields to the controls of one named form, or of all
' forms, when base.lng exists in mainForm.appPath. A form shows loaded text only if it is mapped
' after the load, and elements a pack leaves out keep the earlier values.
Option Strict On
Option Explicit On

''' <summary>
''' Every member is Shared, so one set of texts serves the whole process. No instance is created,
''' and callers read the languageClass.lp_ fields directly. A load therefore changes what every
''' later MapLanguage call applies to any form.
''' </summary>
Public Class languageClass

#Region "language pack pulling variables..."
    ''' <summary>
    ''' The lp_Common fields hold texts that several forms share, and they are filled from
    ''' graft/interfaces/common. MapLanguage applies some of them as given and some lowercased. For
    ''' example, lp_CommonRefresh lands unchanged on four menus, while lp_CommonSet is shown as set
    ''' on the filter buttons. The case a pack gives is therefore not always what the user sees.
    ''' </summary>
    Public Shared lp_CommonRefresh As String = "Refresh"
    Public Shared lp_CommonPrevious As String = "Previous"
    Public Shared lp_CommonNext As String = "Next"
    ''' <summary>
    ''' lp_CommonOptions labels the mTLOptions item on four forms, as well as mainForm.mOptions and
    ''' postForm.mOptions.
    ''' </summary>
    Public Shared lp_CommonOptions As String = "Options"
    Public Shared lp_CommonApplyFilter As String = "Apply Filter"
    Public Shared lp_CommonBookmark As String = "Bookmark"
    ''' <summary>
    ''' lp_CommonBack labels the mReturn item of every form that MapLanguage handles except the main
    ''' form.
    ''' </summary>
    Public Shared lp_CommonBack As String = "Back"
    ''' <summary>
    ''' These four texts label the main form's timeline menu items. Lowercased, they also fill the
    ''' options form's default-timeline list, so a pack's wording appears in both places.
    ''' </summary>
    Public Shared lp_CommonPublic As String = "Public"
    Public Shared lp_CommonFollowing As String = "Following"
    Public Shared lp_CommonInbox As String = "Inbox"
    Public Shared lp_CommonSent As String = "Sent"
    Public Shared lp_CommonSet As String = "Set"
    Public Shared lp_CommonClose As String = "Close"
    Public Shared lp_CommonShowThread As String = "Show Thread"
    Public Shared lp_CommonPlayVideo As String = "Play Video"
    Public Shared lp_CommonPostReply As String = "Post Reply"
    Public Shared lp_CommonRemove As String = "Remove"
    Public Shared lp_CommonSave As String = "Save"
    ''' <summary>
    ''' From here down to lp_CommonFormStatusOpeningThread the fields are progress and result texts.
    ''' Each is read from an element named status plus the rest of its name in lower case, e.g.
    ''' statusloading, statusdownloadfailed and statusopeningthread. MapLanguage assigns none of
    ''' them.
    ''' </summary>
    Public Shared lp_CommonFormStatusLoading As String = "loading..."
    Public Shared lp_CommonFormStatusUpdating As String = "updating... "
    Public Shared lp_CommonStatusBookmarking As String = "bookmarking..."
    Public Shared lp_CommonStatusPlaying As String = "playing..."
    Public Shared lp_CommonStatusSavingVideo As String = "saving video..."
    Public Shared lp_CommonStatusDownloadingVideo As String = "downloading video..."
    Public Shared lp_CommonStatusDownloadFailed As String = "could not download video"
    Public Shared lp_CommonStatusOpeningUserProfile As String = "opening user profile..."
    Public Shared lp_CommonFormStatusOpeningThread As String = "opening thread..."
    Public Shared lp_CommonReplyToVideo As String = "reply to video"
    Public Shared lp_CommonReplyTo As String = "reply to"
    Public Shared lp_CommonSendTo As String = "send to"
    ''' <summary>
    ''' Singular and plural are separate fields, read from videofound and videosfound. A pack
    ''' therefore supplies both forms outright, and the code never builds one by adding a suffix to
    ''' the other.
    ''' </summary>
    Public Shared lp_CommonVideoFound As String = "video found"
    Public Shared lp_CommonVideosFound As String = "videos found"

    ''' <summary>
    ''' The lp_commonClass fields are filled from graft/class/common. Each one comes from an element
    ''' whose name is the part of the field name after lp_commonClass, in lower case. For example,
    ''' downloadnewclient fills lp_commonClassDownloadNewClient and searchingusersfailed fills
    ''' lp_commonClassSearchingUsersFailed. MapLanguage applies none of these fields to controls.
    ''' </summary>
    Public Shared lp_commonClassDownloadNewClient As String = "Download the new client?"
    Public Shared lp_commonClassClientUpdate As String = "Client Update"
    Public Shared lp_commonClassPleaseExitUpdate As String = "Please exit before updating."
    Public Shared lp_commonClassDownloadingUpdate As String = "Downloading update..."
    Public Shared lp_commonClassDownloadingClient As String = "Downloading Client"
    Public Shared lp_commonClassAttemptFailed As String = "attempt failed"
    Public Shared lp_commonClassUpdate As String = "Update..."
    Public Shared lp_commonClassYouHaveTheLatestVersion As String = "You have the latest version or an update was not available."
    Public Shared lp_commonClassClearingTimeline As String = "clearing timeline..."
    Public Shared lp_commonClassUpdatingTimeline As String = "updating timeline..."
    Public Shared lp_commonClassUpdatingFilteredTimeline As String = "updating filtered timeline..."
    Public Shared lp_commonClassOpeningTimeline As String = "opening timeline..."
    Public Shared lp_commonClassClearingThread As String = "clearing thread..."
    Public Shared lp_commonClassUpdatingThread As String = "updating thread..."
    Public Shared lp_commonClassUpdatingFilteredThread As String = "updating filtered thread..."
    ''' <summary>
    ''' The default text here speaks of user videos, although the field is read from the element
    ''' updatinguserprofile. Matching depends only on the element name, never on the wording.
    ''' </summary>
    Public Shared lp_commonClassUpdatingUserProfile As String = "updating user videos..."
    Public Shared lp_commonClassUpdatingFilteredUserProfile As String = "updating filtered user videos..."
    Public Shared lp_commonClassOpeningUserVideos As String = "opening user videos..."
    Public Shared lp_commonClassClearingBookmarks As String = "clearing bookmarks..."
    Public Shared lp_commonClassUpdatingBookmarks As String = "updating bookmarks..."
    Public Shared lp_commonClassUpdatingFilteredBookmarks As String = "updating filtered bookmarks..."
    Public Shared lp_commonClassClearingResults As String = "clearing results..."
    Public Shared lp_commonClassSearching As String = "searching..."
    Public Shared lp_commonClassRetrievingUserInfo As String = "retrieving user info..."
    ''' <summary>
    ''' reply and replies are kept as a singular and plural pair, like the bookmark found pair
    ''' further down, so a pack gives both forms.
    ''' </summary>
    Public Shared lp_commonClassReply As String = "reply"
    Public Shared lp_commonClassReplies As String = "replies"
    Public Shared lp_commonClassLoadingData As String = "loading data..."
    Public Shared lp_commonClassLoadingBookmarks As String = "loading bookmarks..."
    Public Shared lp_commonClassFeedRetrievalFailed As String = "retrieving feed failed..."
    Public Shared lp_commonClassUpdatingThreadFailed As String = "updating thread failed..."
    Public Shared lp_commonClassUpdatingUserProfileFailed As String = "updating user videos failed..."
    Public Shared lp_commonClassUpdatingBookmarksFailed As String = "updating bookmarks failed..."
    Public Shared lp_commonClassSearchingUsersFailed As String = "user search failed..."
    Public Shared lp_commonClassBookmarkFound As String = "bookmark found"
    Public Shared lp_commonClassBookmarksFound As String = "bookmarks found"

    ''' <summary>
    ''' Read from graft/class/valrovik.
    ''' </summary>
    Public Shared lp_ValrovikClassStartingUpload As String = "starting upload..."
    Public Shared lp_ValrovikClassUploading As String = "uploading..."
    Public Shared lp_ValrovikClassUploadFailed As String = "upload did not complete"

    ''' <summary>
    ''' Main form texts come from graft/interfaces/main. The element name is the part after
    ''' lp_mainfForm or lp_mainForm, in lower case. So lp_mainfFormAboutVersion is read from
    ''' aboutversion and lp_mainFormMenuSearchUser from menusearchuser.
    ''' </summary>
    Public Shared lp_mainfFormAboutVersion As String = "version"
    Public Shared lp_mainfFormAboutCreatedBy As String = "created by"
    Public Shared lp_mainfFormAboutCopyright As String = "copyright"
    Public Shared lp_mainFormMenuTimeline As String = "Timeline"
    Public Shared lp_mainFormMenuTimelines As String = "Timelines"
    Public Shared lp_mainFormMenuBookmarks As String = "Bookmarks..."
    Public Shared lp_mainFormMenuSearchUser As String = "Search User"
    Public Shared lp_mainFormMenuPost As String = "Post"
    Public Shared lp_mainFormMenuUserProfile As String = "User Profile"
    Public Shared lp_mainFormMenu As String = "Menu"
    Public Shared lp_mainFormMenuAbout As String = "About"
    Public Shared lp_mainFormMenuLogin As String = "Login"
    Public Shared lp_mainFormMenuExit As String = "Exit"
    ''' <summary>
    ''' This field has the same default as lp_CommonFormStatusOpeningThread but is read separately,
    ''' from statusopenthread in the main section. A pack can therefore word the two differently.
    ''' </summary>
    Public Shared lp_mainFormStatusOpenThread As String = "opening thread..."
    Public Shared lp_mainFormStatusOpeningBookmarks As String = "opening bookmarks..."

    ''' <summary>
    ''' Login form texts are read from graft/interfaces/login, each from an element named as the
    ''' field after lp_loginForm in lower case (title, labelusername, statuslogininfosaved).
    ''' MapLanguage shows the title and the validate button lowercased.
    ''' </summary>
    Public Shared lp_loginFormTitle As String = "login"
    Public Shared lp_loginFormLabelUsername As String = "Username"
    Public Shared lp_loginFormLabelPassword As String = "Password"
    Public Shared lp_loginFormButtonValidate As String = "validate"
    Public Shared lp_loginFormStatusAuthenticating As String = "authenticating..."
    Public Shared lp_loginFormStatusLoginValidated As String = "login validated"
    Public Shared lp_loginFormStatusLoginFailed As String = "login incorrect"
    Public Shared lp_loginFormStatusLoginInfoSaved As String = "sign-in info saved"

    ''' <summary>
    ''' Options form texts come from graft/interfaces/options, with elements named as the field
    ''' after lp_optionsForm in lower case, e.g. checkboxclearcache. MapLanguage lowercases the
    ''' title, the three buttons and the four check boxes, but shows tab and label texts as given.
    ''' </summary>
    Public Shared lp_optionsFormTitle As String = "options"
    Public Shared lp_optionsFormLabelDefaultTimeline As String = "Default (timeline)"
    Public Shared lp_optionsFormLabelGlobalOptions As String = "Global (options)"
    Public Shared lp_optionsFormLabelStartOptions As String = "Start (options)"
    Public Shared lp_optionsFormLabelLanguages As String = "Languages"
    Public Shared lp_optionsFormButtonInstall As String = "install"
    Public Shared lp_optionsFormButtonFind As String = "find"
    Public Shared lp_optionsFormCheckboxClearCache As String = "clear cache on refresh"
    Public Shared lp_optionsFormCheckboxUpdateTwitter As String = "always update twitter"
    Public Shared lp_optionsFormCheckboxRefreshTimeline As String = "auto refresh timeline"
    Public Shared lp_optionsFormCheckboxCheckUpdates As String = "check for updates"
    Public Shared lp_optionsFormButtonCheckNow As String = "check now"
    Public Shared lp_optionsFormTabTimeline As String = "Timeline"
    Public Shared lp_optionsFormTabMisc As String = "Misc"
    Public Shared lp_optionsFormTabLanguages As String = "Languages"
    Public Shared lp_optionsFormStatusOptionsSaved As String = "options saved"
    Public Shared lp_optionsFormStatusCheckVersion As String = "checking for updates now..."
    Public Shared lp_optionsFormStatusLoadingLanguages As String = "loading languages..."
    Public Shared lp_optionsFormStatusDownloadingLanguagePack As String = "downloading language pack..."
    Public Shared lp_optionsFormStatusInstallingLanguagePack As String = "installing language pack..."
    Public Shared lp_optionsFormStatusInstallationComplete As String = "installation complete"
    Public Shared lp_optionsFormStatusCouldNotLocateLanguagePack As String = "could not locate language pack"
    Public Shared lp_optionsFormStatusInstallationFailed As String = "installation failed"
    Public Shared lp_optionsFormStatusDownloadLangaugePackFailed As String = "downloading language pack failed"

    ''' <summary>
    ''' Bookmark form texts are read from a section named bookmarks, graft/interfaces/bookmarks,
    ''' with elements named as the field after lp_bookmarkForm in lower case.
    ''' </summary>
    Public Shared lp_bookmarkFormTitle As String = "bookmarks"
    Public Shared lp_bookmarkFormMenuBookmarks As String = "Bookmarks"
    ''' <summary>
    ''' The confirmation caption and the question are two fields, read from titlepleaseconfirm and
    ''' removebookmark. The three status texts after them cover removal, failure and cancellation.
    ''' </summary>
    Public Shared lp_bookmarkFormTitlePleaseConfirm As String = "Please Confirm..."
    Public Shared lp_bookmarkFormRemoveBookmark As String = "Remove this bookmark?"
    Public Shared lp_bookmarkFormStatusRemoved As String = "bookmark removed"
    Public Shared lp_bookmarkFormStatusRemoveFailed As String = "bookmark could not be removed"
    Public Shared lp_bookmarkFormStatusDeleteCancel As String = "bookmark delete cancelled"

    ''' <summary>
    ''' User search texts come from graft/interfaces/usersearch. MapLanguage lowercases the title,
    ''' the minimum-length hint and both buttons.
    ''' </summary>
    Public Shared lp_userSearchFormTitle As String = "search users"
    Public Shared lp_userSearchFormMenuReset As String = "Reset"
    Public Shared lp_userSearchFormLabelSearch As String = "Search"
    Public Shared lp_userSearchFormLabel3CharMin As String = "(3 character minimum to search) no spaces"
    Public Shared lp_userSearchFormButtonProfile As String = "profile"
    Public Shared lp_userSearchFormButtonFind As String = "find"
    ''' <summary>
    ''' The opening-profile status is split into a leading part and a trailing part. They are read
    ''' from statusopeninguserprofile_opening and statusopeninguserprofile_profile, and MapLanguage
    ''' assigns neither of them.
    ''' </summary>
    Public Shared lp_userSearchFormStatusOpeningUserProfile_Opening As String = "opening"
    Public Shared lp_userSearchFormStatusOpeningUserProfile_Profile As String = "'s profile..."

    ''' <summary>
    ''' User profile texts come from graft/interfaces/userprofile. lp_userProfileFormMenuSendVideo
    ''' is what labels the profile form's mReply menu item.
    ''' </summary>
    Public Shared lp_userProfileFormTitle As String = "user profile"
    Public Shared lp_userProfileFormMenuVideos As String = "Videos"
    Public Shared lp_userProfileFormMenuSendVideo As String = "Send Video"
    Public Shared lp_userProfileFormSendVideoToUser As String = "send video to user"

    ''' <summary>
    ''' Thread form texts come from graft/interfaces/thread, each from an element named as the field
    ''' after lp_threadForm in lower case.
    ''' </summary>
    Public Shared lp_threadFormTitle As String = "thread"
    Public Shared lp_threadFormMenuThread As String = "Thread"
    Public Shared lp_threadFormMenuBookmarkThread As String = "Bookmark Thread"
    Public Shared lp_threadFormMenuReply As String = "Reply"
    Public Shared lp_threadFormButtonUserProfile As String = "user profile"
    Public Shared lp_threadFormReplyToThread As String = "reply to thread"

    ''' <summary>
    ''' Post form texts come from graft/interfaces/post. The element names drop lp_postForm and are
    ''' lower case, e.g. errorfileandtitlerequired.
    ''' </summary>
    Public Shared lp_postFormTitle As String = "post a new video"
    Public Shared lp_postFormTitleReply As String = "reply to"
    Public Shared lp_postFormButtonRecord As String = "record"
    Public Shared lp_postFormButtonPreview As String = "preview"
    Public Shared lp_postFormButtonUpload As String = "upload"
    Public Shared lp_postFormMenuMultiMode As String = "multi-mode"
    Public Shared lp_postFormMenuLanguage As String = "language"
    Public Shared lp_postFormMenuMarkPrivate As String = "mark private"
    Public Shared lp_postFormMenuUpdateTwitter As String = "update twitter"
    Public Shared lp_postFormLabelTitle As String = "Title"
    Public Shared lp_postFormLabelFile As String = "File (to upload)"
    Public Shared lp_postFormStatusStartingUpload As String = "starting upload..."
    Public Shared lp_postFormStatusUploadComplete As String = "upload complete"
    Public Shared lp_postFormStatusUploadFailed As String = "upload failed"
    Public Shared lp_postFormStatusPreviewing As String = "previewing..."
    ''' <summary>
    ''' Three separate validation texts exist, for a missing file, a missing title and both missing.
    ''' No message is built by joining two others.
    ''' </summary>
    Public Shared lp_postFormErrorFileRequired As String = "file required"
    Public Shared lp_postFormErrorTitleRequired As String = "title required"
    Public Shared lp_postFormErrorFileAndTitleRequired As String = "file and title required"

#End Region

    ''' <summary>
    ''' Reads the language pack at filePath and overwrites the matching shared fields section by
    ''' section in a fixed order: config, class/common, class/valrovik, then the interface sections
    ''' common, main, login, options, bookmarks, usersearch, userprofile, thread and post. Only
    ''' fields whose element is present change, so loading a partial pack on top of a full one mixes
    ''' the two. No control is updated here; MapLanguage must run afterwards for forms to show the
    ''' new text.
    ''' </summary>
    Public Shared Function LoadBaseVars(ByVal filePath As String) As Integer
        ' Any exception caught by the outer handler leaves the function with this initial value.
        LoadBaseVars = 0
        ' One counter serves every section loop, and each loop starts it from 0 again.
        Dim i As Integer

        Try

            Dim xmlDoc As New System.Xml.XmlDocument()
            ' With no resolver, Load does not fetch external DTDs or entities that the pack refers
            ' to, so the pack is parsed from filePath alone.
            xmlDoc.XmlResolver = Nothing
            ' Load throws for a missing file or malformed XML. No field has been written yet at
            ' that point, so the outer Catch returns with every text unchanged.
            xmlDoc.Load(filePath)
            ' Each section's path starts at the document, so the root element must be named graft.
            ' With any other root, every SelectNodes call returns an empty list and the function
            ' finishes without changing a field.
            Dim elemList As System.Xml.XmlNodeList

            Dim g As Integer = 0

            'config---------------------------------------------------------------------------------
            elemList = xmlDoc.SelectNodes("graft/config")
            ' Every graft/config node is visited. If a pack has several, the version in the last
            ' one wins, because each assignment overwrites the one before.
            For i = 0 To elemList.Count - 1
                ' Declared inside the loop so each node starts without a leftover lookup result.
                Dim xNode As System.Xml.XmlNode = Nothing
                ' Each lookup has its own Try. When the child element is absent, SelectSingleNode
                ' returns Nothing, the Equals call on it throws, and the empty Catch swallows the
                ' exception. The field keeps its old value and the next lookup still runs. The
                ' same pattern repeats for every element below.
                Try
                    xNode = elemList.Item(i).SelectSingleNode("version")
                    ' The pack version is the only config value LoadBaseVars keeps, and it goes to
                    ' mainForm rather than to a field of this class. The name and code are read by
                    ' SetLoadedBaseVars instead.
                    If xNode.Equals(Nothing) = False Then mainForm.baseVersion = xNode.InnerText()
                Catch exNone As Exception
                End Try
            Next

            'class/common-------------------------------------------------------------------------
            i = 0
            g = 0
            ' Matches every common element under every class element of the root, so texts may be
            ' spread over several such nodes. For a name found in more than one node, the later
            ' node in document order wins. Within a single node, a repeated name yields only its
            ' first occurrence, because SelectSingleNode returns the first match.
            elemList = xmlDoc.SelectNodes("graft/class/common")
            ' Element names are matched exactly, including case, as XPath requires. A pack element
            ' spelled ClearingTimeline would not match clearingtimeline, and the default text
            ' would stay.
            For i = 0 To elemList.Count - 1
                Dim xNode As System.Xml.XmlNode = Nothing
                Try
                    ' Worked example: a downloadnewclient element under graft/class/common whose
                    ' text is Get update? sets lp_commonClassDownloadNewClient to Get update?.
                    ' InnerText joins the text of all descendants, so any markup nested inside the
                    ' element is flattened into plain text.
                    xNode = elemList.Item(i).SelectSingleNode("downloadnewclient")
                    If xNode.Equals(Nothing) = False Then lp_commonClassDownloadNewClient = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("clientupdate")
                    If xNode.Equals(Nothing) = False Then lp_commonClassClientUpdate = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("pleaseexitupdate")
                    If xNode.Equals(Nothing) = False Then lp_commonClassPleaseExitUpdate = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("downloadingupdate")
                    If xNode.Equals(Nothing) = False Then lp_commonClassDownloadingUpdate = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("downloadingclient")
                    If xNode.Equals(Nothing) = False Then lp_commonClassDownloadingClient = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("attemptfailed")
                    If xNode.Equals(Nothing) = False Then lp_commonClassAttemptFailed = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    ' The element named update fills lp_commonClassUpdate only. clientupdate and
                    ' downloadingupdate above are different names, and each name maps to exactly
                    ' one field.
                    xNode = elemList.Item(i).SelectSingleNode("update")
                    If xNode.Equals(Nothing) = False Then lp_commonClassUpdate = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("youhavethelatestversion")
                    If xNode.Equals(Nothing) = False Then lp_commonClassYouHaveTheLatestVersion = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    ' The timeline group reads its clearing, updating, filtered-updating and
                    ' opening texts from four separate elements, so each stage can be worded on
                    ' its own.
                    xNode = elemList.Item(i).SelectSingleNode("clearingtimeline")
                    If xNode.Equals(Nothing) = False Then lp_commonClassClearingTimeline = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("updatingtimeline")
                    If xNode.Equals(Nothing) = False Then lp_commonClassUpdatingTimeline = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("updatingfilteredtimeline")
                    If xNode.Equals(Nothing) = False Then lp_commonClassUpdatingFilteredTimeline = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("openingtimeline")
                    If xNode.Equals(Nothing) = False Then lp_commonClassOpeningTimeline = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("clearingthread")
                    If xNode.Equals(Nothing) = False Then lp_commonClassClearingThread = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("updatingthread")
                    If xNode.Equals(Nothing) = False Then lp_commonClassUpdatingThread = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("updatingfilteredthread")
                    If xNode.Equals(Nothing) = False Then lp_commonClassUpdatingFilteredThread = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("updatinguserprofile")
                    If xNode.Equals(Nothing) = False Then lp_commonClassUpdatingUserProfile = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("updatingfiltereduserprofile")
                    If xNode.Equals(Nothing) = False Then lp_commonClassUpdatingFilteredUserProfile = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("openinguservideos")
                    If xNode.Equals(Nothing) = False Then lp_commonClassOpeningUserVideos = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("clearingbookmarks")
                    If xNode.Equals(Nothing) = False Then lp_commonClassClearingBookmarks = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("updatingbookmarks")
                    If xNode.Equals(Nothing) = False Then lp_commonClassUpdatingBookmarks = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("updatingfilteredbookmarks")
                    If xNode.Equals(Nothing) = False Then lp_commonClassUpdatingFilteredBookmarks = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("clearingresults")
                    If xNode.Equals(Nothing) = False Then lp_commonClassClearingResults = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("searching")
                    If xNode.Equals(Nothing) = False Then lp_commonClassSearching = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("retrievinguserinfo")
                    If xNode.Equals(Nothing) = False Then lp_commonClassRetrievingUserInfo = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    ' reply and replies are separate lookups. A pack that supplies only one leaves
                    ' the other in its previous language, since nothing derives one from the
                    ' other.
                    xNode = elemList.Item(i).SelectSingleNode("reply")
                    If xNode.Equals(Nothing) = False Then lp_commonClassReply = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("replies")
                    If xNode.Equals(Nothing) = False Then lp_commonClassReplies = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("loadingdata")
                    If xNode.Equals(Nothing) = False Then lp_commonClassLoadingData = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("loadingbookmarks")
                    If xNode.Equals(Nothing) = False Then lp_commonClassLoadingBookmarks = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    ' The failure texts are read after the progress texts, but the order has no
                    ' effect, because each lookup writes a different field.
                    xNode = elemList.Item(i).SelectSingleNode("feedretrievalfailed")
                    If xNode.Equals(Nothing) = False Then lp_commonClassFeedRetrievalFailed = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("updatingthreadfailed")
                    If xNode.Equals(Nothing) = False Then lp_commonClassUpdatingThreadFailed = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("updatinguserprofilefailed")
                    If xNode.Equals(Nothing) = False Then lp_commonClassUpdatingUserProfileFailed = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("updatingbookmarksfailed")
                    If xNode.Equals(Nothing) = False Then lp_commonClassUpdatingBookmarksFailed = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("searchingusersfailed")
                    If xNode.Equals(Nothing) = False Then lp_commonClassSearchingUsersFailed = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    ' bookmarkfound and bookmarksfound are looked up separately, matching the
                    ' separate singular and plural fields.
                    xNode = elemList.Item(i).SelectSingleNode("bookmarkfound")
                    If xNode.Equals(Nothing) = False Then lp_commonClassBookmarkFound = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("bookmarksfound")
                    If xNode.Equals(Nothing) = False Then lp_commonClassBookmarksFound = xNode.InnerText()
                Catch exNone As Exception
                End Try
            Next

            'class/valrovik------------------------------------------------------------------------
            i = 0
            g = 0
            ' This section supplies the three upload texts stored in the lp_ValrovikClass fields.
            elemList = xmlDoc.SelectNodes("graft/class/valrovik")
            ' Runs once per valrovik node. With none in the pack, the upload texts keep their
            ' defaults or whatever an earlier load put there.
            For i = 0 To elemList.Count - 1
                Dim xNode As System.Xml.XmlNode = Nothing
                Try
                    xNode = elemList.Item(i).SelectSingleNode("startingupload")
                    If xNode.Equals(Nothing) = False Then lp_ValrovikClassStartingUpload = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("uploading")
                    If xNode.Equals(Nothing) = False Then lp_ValrovikClassUploading = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("uploadfailed")
                    If xNode.Equals(Nothing) = False Then lp_ValrovikClassUploadFailed = xNode.InnerText()
                Catch exNone As Exception
                End Try
            Next

            'interfaces/common-------------------------------------------------------------------------
            i = 0
            g = 0
            ' These values reach the most controls, because MapLanguage uses the common texts on
            ' several forms at once.
            elemList = xmlDoc.SelectNodes("graft/interfaces/common")
            For i = 0 To elemList.Count - 1
                Dim xNode As System.Xml.XmlNode = Nothing
                Try
                    xNode = elemList.Item(i).SelectSingleNode("refesh")
                    If xNode.Equals(Nothing) = False Then lp_CommonRefresh = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("previous")
                    ' previous and next are stored without arrows, because MapLanguage adds the
                    ' arrows when it labels the menu items.
                    If xNode.Equals(Nothing) = False Then lp_CommonPrevious = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("next")
                    If xNode.Equals(Nothing) = False Then lp_CommonNext = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("options")
                    If xNode.Equals(Nothing) = False Then lp_CommonOptions = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("applyfilter")
                    If xNode.Equals(Nothing) = False Then lp_CommonApplyFilter = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("bookmark")
                    ' bookmark fills lp_CommonBookmark, which MapLanguage puts lowercased on the
                    ' main form's ButtonBookmark. The thread form's bookmark menu uses
                    ' lp_threadFormMenuBookmarkThread instead.
                    If xNode.Equals(Nothing) = False Then lp_CommonBookmark = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("back")
                    If xNode.Equals(Nothing) = False Then lp_CommonBack = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("public")
                    If xNode.Equals(Nothing) = False Then lp_CommonPublic = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("following")
                    If xNode.Equals(Nothing) = False Then lp_CommonFollowing = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("inbox")
                    If xNode.Equals(Nothing) = False Then lp_CommonInbox = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("sent")
                    If xNode.Equals(Nothing) = False Then lp_CommonSent = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("set")
                    ' set labels the ButtonFilterSet on four forms, always lowercased.
                    If xNode.Equals(Nothing) = False Then lp_CommonSet = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("close")
                    If xNode.Equals(Nothing) = False Then lp_CommonClose = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("showthread")
                    If xNode.Equals(Nothing) = False Then lp_CommonShowThread = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("playvideo")
                    If xNode.Equals(Nothing) = False Then lp_CommonPlayVideo = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("postreply")
                    If xNode.Equals(Nothing) = False Then lp_CommonPostReply = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("remove")
                    If xNode.Equals(Nothing) = False Then lp_CommonRemove = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("save")
                    ' save is reused in two ways. MapLanguage shows it as given on the login and
                    ' options mUpdate items, and lowercased with an ellipsis on the download
                    ' buttons, so Save becomes save... there.
                    If xNode.Equals(Nothing) = False Then lp_CommonSave = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statusloading")
                    If xNode.Equals(Nothing) = False Then lp_CommonFormStatusLoading = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statusupdating")
                    If xNode.Equals(Nothing) = False Then lp_CommonFormStatusUpdating = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statusbookmarking")
                    If xNode.Equals(Nothing) = False Then lp_CommonStatusBookmarking = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statusplaying")
                    If xNode.Equals(Nothing) = False Then lp_CommonStatusPlaying = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statussavingvideo")
                    If xNode.Equals(Nothing) = False Then lp_CommonStatusSavingVideo = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statusdownloadingvideo")
                    If xNode.Equals(Nothing) = False Then lp_CommonStatusDownloadingVideo = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statusdownloadfailed")
                    If xNode.Equals(Nothing) = False Then lp_CommonStatusDownloadFailed = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statusopeninguserprofile")
                    ' statusopeninguserprofile fills the common field only. The user search form's
                    ' two-part wording is read from the usersearch section instead.
                    If xNode.Equals(Nothing) = False Then lp_CommonStatusOpeningUserProfile = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statusopeningthread")
                    If xNode.Equals(Nothing) = False Then lp_CommonFormStatusOpeningThread = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("replytovideo")
                    If xNode.Equals(Nothing) = False Then lp_CommonReplyToVideo = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("v")
                    If xNode.Equals(Nothing) = False Then lp_CommonReplyTo = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("sendto")
                    If xNode.Equals(Nothing) = False Then lp_CommonSendTo = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("videofound")
                    If xNode.Equals(Nothing) = False Then lp_CommonVideoFound = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("videosfound")
                    If xNode.Equals(Nothing) = False Then lp_CommonVideosFound = xNode.InnerText()
                Catch exNone As Exception
                End Try
            Next

            'interfaces/main-------------------------------------------------------------------------
            i = 0
            g = 0
            ' Main form section; its last two elements are status texts, read after the menu
            ' labels.
            elemList = xmlDoc.SelectNodes("graft/interfaces/main")
            For i = 0 To elemList.Count - 1
                Dim xNode As System.Xml.XmlNode = Nothing
                Try
                    xNode = elemList.Item(i).SelectSingleNode("aboutversion")
                    If xNode.Equals(Nothing) = False Then lp_mainfFormAboutVersion = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("aboutcreatedby")
                    If xNode.Equals(Nothing) = False Then lp_mainfFormAboutCreatedBy = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("aboutcopyright")
                    If xNode.Equals(Nothing) = False Then lp_mainfFormAboutCopyright = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("menutimeline")
                    If xNode.Equals(Nothing) = False Then lp_mainFormMenuTimeline = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("menutimelines")
                    If xNode.Equals(Nothing) = False Then lp_mainFormMenuTimelines = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("menubookmarks")
                    ' menubookmarks here fills the main form's menu text. The bookmarks section
                    ' has its own menubookmarks element for lp_bookmarkFormMenuBookmarks. The two
                    ' do not clash, because each lookup runs relative to its own section node.
                    If xNode.Equals(Nothing) = False Then lp_mainFormMenuBookmarks = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("menusearchuser")
                    If xNode.Equals(Nothing) = False Then lp_mainFormMenuSearchUser = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("menupost")
                    If xNode.Equals(Nothing) = False Then lp_mainFormMenuPost = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("menuuserprofile")
                    ' menuuserprofile fills lp_mainFormMenuUserProfile, which MapLanguage puts
                    ' lowercased on mainForm.ButtonProfile.
                    If xNode.Equals(Nothing) = False Then lp_mainFormMenuUserProfile = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("menu")
                    ' The element named menu fills lp_mainFormMenu. SelectSingleNode matches the
                    ' exact name, so menuabout and the other menu elements never satisfy this
                    ' lookup.
                    If xNode.Equals(Nothing) = False Then lp_mainFormMenu = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("menuabout")
                    If xNode.Equals(Nothing) = False Then lp_mainFormMenuAbout = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("menulogin")
                    If xNode.Equals(Nothing) = False Then lp_mainFormMenuLogin = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("menuexit")
                    If xNode.Equals(Nothing) = False Then lp_mainFormMenuExit = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statusopenthread")
                    If xNode.Equals(Nothing) = False Then lp_mainFormStatusOpenThread = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statusopeningbookmarks")
                    If xNode.Equals(Nothing) = False Then lp_mainFormStatusOpeningBookmarks = xNode.InnerText()
                Catch exNone As Exception
                End Try
            Next

            'interfaces/login-------------------------------------------------------------------------
            i = 0
            g = 0
            ' title appears in several interface sections. Because SelectSingleNode runs on the
            ' section node, the login title never fills the options, bookmark or thread title.
            elemList = xmlDoc.SelectNodes("graft/interfaces/login")
            For i = 0 To elemList.Count - 1
                Dim xNode As System.Xml.XmlNode = Nothing
                Try
                    xNode = elemList.Item(i).SelectSingleNode("title")
                    If xNode.Equals(Nothing) = False Then lp_loginFormTitle = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("labelusername")
                    If xNode.Equals(Nothing) = False Then lp_loginFormLabelUsername = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("labelpassword")
                    If xNode.Equals(Nothing) = False Then lp_loginFormLabelPassword = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("buttonvalidate")
                    ' buttonvalidate is stored as given, and MapLanguage lowercases it when
                    ' labelling ButtonValidate.
                    If xNode.Equals(Nothing) = False Then lp_loginFormButtonValidate = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statusauthenticating")
                    If xNode.Equals(Nothing) = False Then lp_loginFormStatusAuthenticating = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statusloginvalidated")
                    If xNode.Equals(Nothing) = False Then lp_loginFormStatusLoginValidated = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statusloginfailed")
                    If xNode.Equals(Nothing) = False Then lp_loginFormStatusLoginFailed = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statuslogininfosaved")
                    If xNode.Equals(Nothing) = False Then lp_loginFormStatusLoginInfoSaved = xNode.InnerText()
                Catch exNone As Exception
                End Try
            Next

            'interfaces/options-------------------------------------------------------------------------
            i = 0
            g = 0
            ' The options section holds the most elements of any interface section. Element order
            ' inside the node does not matter, since each lookup searches the node for its own
            ' child name.
            elemList = xmlDoc.SelectNodes("graft/interfaces/options")
            For i = 0 To elemList.Count - 1
                Dim xNode As System.Xml.XmlNode = Nothing
                Try
                    xNode = elemList.Item(i).SelectSingleNode("title")
                    If xNode.Equals(Nothing) = False Then lp_optionsFormTitle = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("labeldefaulttimeline")
                    If xNode.Equals(Nothing) = False Then lp_optionsFormLabelDefaultTimeline = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("labelglobaloptions")
                    If xNode.Equals(Nothing) = False Then lp_optionsFormLabelGlobalOptions = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("labelstartoptions")
                    If xNode.Equals(Nothing) = False Then lp_optionsFormLabelStartOptions = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("labellanguages")
                    If xNode.Equals(Nothing) = False Then lp_optionsFormLabelLanguages = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("buttoninstall")
                    If xNode.Equals(Nothing) = False Then lp_optionsFormButtonInstall = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("buttonfind")
                    If xNode.Equals(Nothing) = False Then lp_optionsFormButtonFind = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("checkboxclearcache")
                    ' The four checkbox elements feed the options check boxes, which MapLanguage
                    ' labels in lower case.
                    If xNode.Equals(Nothing) = False Then lp_optionsFormCheckboxClearCache = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("checkboxupdatetwitter")
                    If xNode.Equals(Nothing) = False Then lp_optionsFormCheckboxUpdateTwitter = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("checkboxrefreshtimeline")
                    If xNode.Equals(Nothing) = False Then lp_optionsFormCheckboxRefreshTimeline = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("checkboxcheckupdates")
                    If xNode.Equals(Nothing) = False Then lp_optionsFormCheckboxCheckUpdates = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("buttonchecknow")
                    ' buttonchecknow labels optionsForm.buttonCheckVersion, and
                    ' checkboxcheckupdates labels cboxCheckVersion. The control names differ from
                    ' the element names, so the mapping lives only in MapLanguage.
                    If xNode.Equals(Nothing) = False Then lp_optionsFormButtonCheckNow = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("tabtimeline")
                    If xNode.Equals(Nothing) = False Then lp_optionsFormTabTimeline = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("tabmisc")
                    If xNode.Equals(Nothing) = False Then lp_optionsFormTabMisc = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("tablanguages")
                    If xNode.Equals(Nothing) = False Then lp_optionsFormTabLanguages = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statusoptionssaved")
                    If xNode.Equals(Nothing) = False Then lp_optionsFormStatusOptionsSaved = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statuscheckversion")
                    If xNode.Equals(Nothing) = False Then lp_optionsFormStatusCheckVersion = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statusloadinglanguages")
                    If xNode.Equals(Nothing) = False Then lp_optionsFormStatusLoadingLanguages = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statusdownloadinglanguagepack")
                    If xNode.Equals(Nothing) = False Then lp_optionsFormStatusDownloadingLanguagePack = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statusinstallinglanguagepack")
                    If xNode.Equals(Nothing) = False Then lp_optionsFormStatusInstallingLanguagePack = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statusinstallationcomplete")
                    If xNode.Equals(Nothing) = False Then lp_optionsFormStatusInstallationComplete = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statuscouldnotlocatelanguagepack")
                    If xNode.Equals(Nothing) = False Then lp_optionsFormStatusCouldNotLocateLanguagePack = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statusinstallationfailed")
                    If xNode.Equals(Nothing) = False Then lp_optionsFormStatusInstallationFailed = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statusdownloadlangaugepackfailed")
                    If xNode.Equals(Nothing) = False Then lp_optionsFormStatusDownloadLangaugePackFailed = xNode.InnerText()
                Catch exNone As Exception
                End Try
            Next

            'interfaces/bookmarks-------------------------------------------------------------------------
            i = 0
            g = 0
            ' Bookmark form section. The remove confirmation and status texts are read after the
            ' title and menu text.
            elemList = xmlDoc.SelectNodes("graft/interfaces/bookmarks")
            For i = 0 To elemList.Count - 1
                Dim xNode As System.Xml.XmlNode = Nothing
                Try
                    xNode = elemList.Item(i).SelectSingleNode("title")
                    If xNode.Equals(Nothing) = False Then lp_bookmarkFormTitle = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("menubookmarks")
                    If xNode.Equals(Nothing) = False Then lp_bookmarkFormMenuBookmarks = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("titlepleaseconfirm")
                    If xNode.Equals(Nothing) = False Then lp_bookmarkFormTitlePleaseConfirm = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("removebookmark")
                    If xNode.Equals(Nothing) = False Then lp_bookmarkFormRemoveBookmark = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statusremoved")
                    If xNode.Equals(Nothing) = False Then lp_bookmarkFormStatusRemoved = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statusremovefailed")
                    If xNode.Equals(Nothing) = False Then lp_bookmarkFormStatusRemoveFailed = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statusdeletecancel")
                    If xNode.Equals(Nothing) = False Then lp_bookmarkFormStatusDeleteCancel = xNode.InnerText()
                Catch exNone As Exception
                End Try
            Next

            'interfaces/usersearch-------------------------------------------------------------------------
            i = 0
            g = 0
            ' User search section. The two statusopeninguserprofile elements carry an underscore
            ' suffix, which is part of the name the pack must match.
            elemList = xmlDoc.SelectNodes("graft/interfaces/usersearch")
            For i = 0 To elemList.Count - 1
                Dim xNode As System.Xml.XmlNode = Nothing
                Try
                    xNode = elemList.Item(i).SelectSingleNode("title")
                    If xNode.Equals(Nothing) = False Then lp_userSearchFormTitle = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("menureset")
                    If xNode.Equals(Nothing) = False Then lp_userSearchFormMenuReset = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("labelsearch")
                    If xNode.Equals(Nothing) = False Then lp_userSearchFormLabelSearch = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("label3charmin")
                    ' Only the wording of the search hint is read here; no length rule is kept in
                    ' this class.
                    If xNode.Equals(Nothing) = False Then lp_userSearchFormLabel3CharMin = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("buttonprofile")
                    If xNode.Equals(Nothing) = False Then lp_userSearchFormButtonProfile = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("buttonfind")
                    If xNode.Equals(Nothing) = False Then lp_userSearchFormButtonFind = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statusopeninguserprofile_opening")
                    If xNode.Equals(Nothing) = False Then lp_userSearchFormStatusOpeningUserProfile_Opening = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statusopeninguserprofile_profile")
                    If xNode.Equals(Nothing) = False Then lp_userSearchFormStatusOpeningUserProfile_Profile = xNode.InnerText()
                Catch exNone As Exception
                End Try
            Next

            'interfaces/userprofile-------------------------------------------------------------------------
            i = 0
            g = 0
            ' User profile section. menusendvideo becomes the text of the profile form's mReply
            ' item.
            elemList = xmlDoc.SelectNodes("graft/interfaces/userprofile")
            For i = 0 To elemList.Count - 1
                Dim xNode As System.Xml.XmlNode = Nothing
                Try
                    xNode = elemList.Item(i).SelectSingleNode("title")
                    If xNode.Equals(Nothing) = False Then lp_userProfileFormTitle = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("menuvideos")
                    If xNode.Equals(Nothing) = False Then lp_userProfileFormMenuVideos = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("menusendvideo")
                    If xNode.Equals(Nothing) = False Then lp_userProfileFormMenuSendVideo = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("sendvideotouser")
                    If xNode.Equals(Nothing) = False Then lp_userProfileFormSendVideoToUser = xNode.InnerText()
                Catch exNone As Exception
                End Try
            Next

            'interfaces/thread-------------------------------------------------------------------------
            i = 0
            g = 0
            ' Thread section. buttonuserprofile labels the thread form's profile button, whereas
            ' the main form's profile button uses menuuserprofile from the main section.
            elemList = xmlDoc.SelectNodes("graft/interfaces/thread")
            For i = 0 To elemList.Count - 1
                Dim xNode As System.Xml.XmlNode = Nothing
                Try
                    xNode = elemList.Item(i).SelectSingleNode("title")
                    If xNode.Equals(Nothing) = False Then lp_threadFormTitle = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("menuthread")
                    If xNode.Equals(Nothing) = False Then lp_threadFormMenuThread = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("menubookmarkthread")
                    If xNode.Equals(Nothing) = False Then lp_threadFormMenuBookmarkThread = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("menureply")
                    If xNode.Equals(Nothing) = False Then lp_threadFormMenuReply = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("buttonuserprofile")
                    If xNode.Equals(Nothing) = False Then lp_threadFormButtonUserProfile = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("replytothread")
                    If xNode.Equals(Nothing) = False Then lp_threadFormReplyToThread = xNode.InnerText()
                Catch exNone As Exception
                End Try
            Next

            'interfaces/post-------------------------------------------------------------------------
            i = 0
            g = 0
            ' Post section, read last. No earlier section depends on these values, so the order of
            ' sections only matters for fields that two sections share, and none do.
            elemList = xmlDoc.SelectNodes("graft/interfaces/post")
            For i = 0 To elemList.Count - 1
                Dim xNode As System.Xml.XmlNode = Nothing
                Try
                    xNode = elemList.Item(i).SelectSingleNode("title")
                    If xNode.Equals(Nothing) = False Then lp_postFormTitle = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("titlereply")
                    If xNode.Equals(Nothing) = False Then lp_postFormTitleReply = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("buttonrecord")
                    If xNode.Equals(Nothing) = False Then lp_postFormButtonRecord = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("buttonpreview")
                    If xNode.Equals(Nothing) = False Then lp_postFormButtonPreview = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("buttonupload")
                    If xNode.Equals(Nothing) = False Then lp_postFormButtonUpload = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("menumultimode")
                    If xNode.Equals(Nothing) = False Then lp_postFormMenuMultiMode = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("menulanguage")
                    If xNode.Equals(Nothing) = False Then lp_postFormMenuLanguage = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("menumarkprivate")
                    If xNode.Equals(Nothing) = False Then lp_postFormMenuMarkPrivate = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("menuupdatetwitter")
                    If xNode.Equals(Nothing) = False Then lp_postFormMenuUpdateTwitter = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("labeltitle")
                    If xNode.Equals(Nothing) = False Then lp_postFormLabelTitle = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("labelfile")
                    If xNode.Equals(Nothing) = False Then lp_postFormLabelFile = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statusstartingupload")
                    ' statusstartingupload has the same default as the valrovik startingupload
                    ' text but fills a separate field, so the two sections are translated
                    ' independently.
                    If xNode.Equals(Nothing) = False Then lp_postFormStatusStartingUpload = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statusuploadcomplete")
                    If xNode.Equals(Nothing) = False Then lp_postFormStatusUploadComplete = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statusuploadfailed")
                    If xNode.Equals(Nothing) = False Then lp_postFormStatusUploadFailed = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("statuspreviewing")
                    If xNode.Equals(Nothing) = False Then lp_postFormStatusPreviewing = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    ' The three error texts are read as separate elements because the post form
                    ' keeps a separate field for each case.
                    xNode = elemList.Item(i).SelectSingleNode("errorfilerequired")
                    If xNode.Equals(Nothing) = False Then lp_postFormErrorFileRequired = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("errortitlerequired")
                    If xNode.Equals(Nothing) = False Then lp_postFormErrorTitleRequired = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("errorfileandtitlerequired")
                    If xNode.Equals(Nothing) = False Then lp_postFormErrorFileAndTitleRequired = xNode.InnerText()
                Catch exNone As Exception
                End Try
            Next

            LoadBaseVars = g

        Catch ex As Exception
            ' Reached mainly when Load fails. Fields written before the exception keep their new
            ' values, since nothing is rolled back.
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Reads the identity of the pack at filePath (its name, code and version from graft/config)
    ''' and stores it on mainForm. Every lp_ text field is left alone, so calling it does not change
    ''' what MapLanguage applies. A failure to load is swallowed, and mainForm keeps its previous
    ''' values.
    ''' </summary>
    Public Shared Function SetLoadedBaseVars(ByVal filePath As String) As Integer
        ' Returned unchanged when the outer handler catches an exception.
        SetLoadedBaseVars = 0

        Try
            ' The counter and node list mirror LoadBaseVars, but only the config section is read.
            Dim i As Integer
            Dim xmlDoc As New System.Xml.XmlDocument()
            ' As in LoadBaseVars, external DTDs and entities are not resolved while loading.
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(filePath)
            Dim elemList As System.Xml.XmlNodeList
            Dim g As Integer = 0
            Dim step2 As Integer = 0

            ' Values collect in locals and are copied to mainForm only after every config node has
            ' been read, so the three fields change together. A Load failure throws before the
            ' copy, leaving all three untouched.
            Dim loadedlangname As String = ""
            Dim loadedlangcode As String = ""
            Dim loadedlangversion As String = ""

            'config---------------------------------------------------------------------------------
            elemList = xmlDoc.SelectNodes("graft/config")
            ' With several config nodes, each element's last occurrence wins, and a node lacking
            ' an element leaves the value taken from an earlier node.
            For i = 0 To elemList.Count - 1
                step2 = 0
                Dim xNode As System.Xml.XmlNode = Nothing
                Dim done As Boolean = False
                ' A missing element follows the same path as in LoadBaseVars: Nothing comes back,
                ' Equals throws, and the local keeps its previous value.
                Try
                    xNode = elemList.Item(i).SelectSingleNode("name")
                    If xNode.Equals(Nothing) = False Then loadedlangname = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    xNode = elemList.Item(i).SelectSingleNode("code")
                    If xNode.Equals(Nothing) = False Then loadedlangcode = xNode.InnerText()
                Catch exNone As Exception
                End Try
                Try
                    ' This is the same version element that LoadBaseVars copies into
                    ' mainForm.baseVersion; here it goes to loadedLanguageBaseVersion.
                    xNode = elemList.Item(i).SelectSingleNode("version")
                    If xNode.Equals(Nothing) = False Then loadedlangversion = xNode.InnerText()
                Catch exNone As Exception
                End Try
            Next

            ' Assigned even when no config node or element was found. In that case each field
            ' receives the local's initial value rather than keeping its former one.
            mainForm.loadedLanguageBaseName = loadedlangname
            mainForm.loadedLanguageBaseCode = loadedlangcode
            mainForm.loadedLanguageBaseVersion = loadedlangversion

            SetLoadedBaseVars = g

        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Applies the current shared texts to the controls of the form named by formName, or of every
    ''' form for all or an empty name. Only the fields are read, never the pack, so LoadBaseVars
    ''' must run first for translated text to appear; called before any load, it writes the English
    ''' defaults. Nothing is caught here, and Trim is called on formName directly, so formName must
    ''' not be Nothing.
    ''' </summary>
    Public Shared Sub MapLanguage(ByVal formName As String)
        ' One flag per form. doAll only sets the others and is not read after that.
        Dim doAll As Boolean = False
        Dim doMainForm As Boolean = False
        Dim doLoginForm As Boolean = False
        Dim doOptionsForm As Boolean = False
        Dim doBookmarkForm As Boolean = False
        Dim doUserSearchForm As Boolean = False
        Dim doUserProfileForm As Boolean = False
        Dim doThreadForm As Boolean = False
        Dim doPostForm As Boolean = False

        ' The comparison trims and lowercases first, so an argument made of spaces counts as empty
        ' and maps all forms.
        If formName.Trim.ToLower = "" Then doAll = True
        ' all in any case, e.g. ALL or All, also selects every form.
        If formName.Trim.ToLower = "all" Then doAll = True

        If doAll = True Then
            doMainForm = True
            doLoginForm = True
            doOptionsForm = True
            doBookmarkForm = True
            doUserSearchForm = True
            doUserProfileForm = True
            doThreadForm = True
            doPostForm = True
        End If

        ' Specific names add to the flags rather than replacing them. Example: ThreadForm with
        ' surrounding spaces becomes threadform and sets only doThreadForm. An unknown name such
        ' as main sets no flag, and the call changes nothing.
        If formName.Trim.ToLower() = "mainform" Then doMainForm = True
        If formName.Trim.ToLower() = "loginform" Then doLoginForm = True
        If formName.Trim.ToLower() = "optionsform" Then doOptionsForm = True
        If formName.Trim.ToLower() = "bookmarkform" Then doBookmarkForm = True
        If formName.Trim.ToLower() = "usersearchform" Then doUserSearchForm = True
        If formName.Trim.ToLower() = "userprofileform" Then doUserProfileForm = True
        If formName.Trim.ToLower() = "threadform" Then doThreadForm = True
        If formName.Trim.ToLower() = "postform" Then doPostForm = True

        Dim foundBase As Boolean = False
        Dim baseFilePath As String

        ' The path is built with a backslash after appPath. Only the file's existence is checked
        ' here; its contents are not read.
        baseFilePath = mainForm.appPath & "\base.lng"
        ' Without base.lng no control is touched, whatever formName says, so every form keeps the
        ' text it already shows.
        If System.IO.File.Exists(baseFilePath) = True Then

            ' On the main form, menu items get their texts as given, while action buttons get them
            ' lowercased.
            If doMainForm = True Then
                mainForm.mDashboard.Text = lp_mainFormMenuTimeline
                mainForm.mRefresh.Text = lp_CommonRefresh
                ' Arrows are added around the pack texts, so with the defaults the items read <
                ' Previous and Next >. Arrows inside the pack text would therefore appear twice.
                mainForm.mPrevious.Text = "< " & lp_CommonPrevious
                mainForm.mNext.Text = lp_CommonNext & " >"
                mainForm.mTimelines.Text = lp_mainFormMenuTimelines
                mainForm.mTLOptions.Text = lp_CommonOptions
                mainForm.mTLPublic.Text = lp_CommonPublic
                mainForm.mTLFollowing.Text = lp_CommonFollowing
                mainForm.mTLInbox.Text = lp_CommonInbox
                mainForm.mTLSent.Text = lp_CommonSent
                mainForm.mOptions.Text = lp_CommonOptions
                mainForm.mBookmarks.Text = lp_mainFormMenuBookmarks
                mainForm.mSearchUser.Text = lp_mainFormMenuSearchUser
                mainForm.mFilter.Text = lp_CommonApplyFilter
                mainForm.mPost.Text = lp_mainFormMenuPost
                ' Button texts are lowercased at display time, so Set becomes set and Show Thread
                ' becomes show thread. The fields themselves keep the pack's case.
                mainForm.ButtonFilterSet.Text = lp_CommonSet.ToLower
                mainForm.ButtonBookmark.Text = lp_CommonBookmark.ToLower
                mainForm.ButtonClose.Text = lp_CommonClose.ToLower
                mainForm.ButtonThread.Text = lp_CommonShowThread.ToLower
                mainForm.ButtonPlay.Text = lp_CommonPlayVideo.ToLower
                ' The profile button reuses the main menu's user profile text, lowercased.
                mainForm.ButtonProfile.Text = lp_mainFormMenuUserProfile.ToLower
                mainForm.ButtonReply.Text = lp_CommonPostReply.ToLower
                ' With the default text Save, this button reads save... because the ellipsis is
                ' appended here, not taken from the pack.
                mainForm.ButtonDownload.Text = lp_CommonSave.ToLower & "..."
                mainForm.mMenu.Text = lp_mainFormMenu
                mainForm.mAbout.Text = lp_mainFormMenuAbout
                mainForm.mLogin.Text = lp_mainFormMenuLogin
                mainForm.mExit.Text = lp_mainFormMenuExit
            End If

            If doLoginForm = True Then
                ' On the login form, the title and the validate button are lowercased and the
                ' labels are shown as given. Its mUpdate item carries the common save text.
                loginForm.Text = lp_loginFormTitle.ToLower
                loginForm.LabelUsername.Text = lp_loginFormLabelUsername
                loginForm.LabelPassword.Text = lp_loginFormLabelPassword
                loginForm.ButtonValidate.Text = lp_loginFormButtonValidate.ToLower
                loginForm.mReturn.Text = lp_CommonBack
                loginForm.mUpdate.Text = lp_CommonSave
            End If

            If doOptionsForm = True Then
                ' On the options form, the caption, buttons and check boxes are lowercased, while
                ' tabs and labels are shown as given.
                optionsForm.Text = lp_optionsFormTitle.ToLower
                optionsForm.TabPageTimeline.Text = lp_optionsFormTabTimeline
                optionsForm.TabPageMisc.Text = lp_optionsFormTabMisc
                optionsForm.TabPageLanguages.Text = lp_optionsFormTabLanguages
                optionsForm.LabelTimeline.Text = lp_optionsFormLabelDefaultTimeline
                optionsForm.LabelGlobal.Text = lp_optionsFormLabelGlobalOptions
                optionsForm.LabelLanguages.Text = lp_optionsFormLabelLanguages
                optionsForm.LabelStart.Text = lp_optionsFormLabelStartOptions
                optionsForm.ButtonFind.Text = lp_optionsFormButtonFind.ToLower
                optionsForm.ButtonInstall.Text = lp_optionsFormButtonInstall.ToLower
                optionsForm.buttonCheckVersion.Text = lp_optionsFormButtonCheckNow.ToLower
                optionsForm.cboxCheckVersion.Text = lp_optionsFormCheckboxCheckUpdates.ToLower
                optionsForm.CheckBoxClean.Text = lp_optionsFormCheckboxClearCache.ToLower
                optionsForm.CheckBoxRefresh.Text = lp_optionsFormCheckboxRefreshTimeline.ToLower
                optionsForm.CheckBoxTwitter.Text = lp_optionsFormCheckboxUpdateTwitter.ToLower

                ' The timeline choices are rebuilt from the common texts. Clearing first stops a
                ' repeated call from adding a second set of four items.
                optionsForm.ComboBoxTimeline.Items.Clear()
                optionsForm.ComboBoxTimeline.Items.Add(lp_CommonPublic.ToLower)
                optionsForm.ComboBoxTimeline.Items.Add(lp_CommonFollowing.ToLower)
                optionsForm.ComboBoxTimeline.Items.Add(lp_CommonInbox.ToLower)
                optionsForm.ComboBoxTimeline.Items.Add(lp_CommonSent.ToLower)
                ' defaultTimeline holds an untranslated key, matched after trimming and
                ' lowercasing, and the matching translated item becomes the visible text; the key
                ' private maps to the inbox label. Example: a stored value of Private shows inbox
                ' with the default texts. Any key other than these four sets no text here.
                If mainForm.defaultTimeline.Trim.ToLower = "public" Then optionsForm.ComboBoxTimeline.Text = lp_CommonPublic.ToLower
                If mainForm.defaultTimeline.Trim.ToLower = "private" Then optionsForm.ComboBoxTimeline.Text = lp_CommonInbox.ToLower
                If mainForm.defaultTimeline.Trim.ToLower = "sent" Then optionsForm.ComboBoxTimeline.Text = lp_CommonSent.ToLower
                If mainForm.defaultTimeline.Trim.ToLower = "following" Then optionsForm.ComboBoxTimeline.Text = lp_CommonFollowing.ToLower

                optionsForm.mReturn.Text = lp_CommonBack
                optionsForm.mUpdate.Text = lp_CommonSave
            End If

            If doBookmarkForm = True Then
                ' On the bookmark form, the main menu item uses lp_bookmarkFormMenuBookmarks. The
                ' navigation items reuse the common texts, with the same arrows as on the main
                ' form.
                bookmarkForm.Text = lp_bookmarkFormTitle.ToLower
                bookmarkForm.mDashboard.Text = lp_bookmarkFormMenuBookmarks
                bookmarkForm.mRefresh.Text = lp_CommonRefresh
                bookmarkForm.mPrevious.Text = "< " & lp_CommonPrevious
                bookmarkForm.mNext.Text = lp_CommonNext & " >"
                bookmarkForm.mTLOptions.Text = lp_CommonOptions
                bookmarkForm.mFilter.Text = lp_CommonApplyFilter
                bookmarkForm.mReturn.Text = lp_CommonBack

                bookmarkForm.ButtonFilterSet.Text = lp_CommonSet.ToLower
                bookmarkForm.ButtonThread.Text = lp_CommonShowThread.ToLower
                ' The remove button is labelled only on this form, lowercased.
                bookmarkForm.ButtonRemove.Text = lp_CommonRemove.ToLower
                bookmarkForm.ButtonClose.Text = lp_CommonClose.ToLower
            End If

            If doUserSearchForm = True Then
                ' On the user search form, the minimum-length hint is lowercased along with the
                ' title and buttons, so the default hint appears entirely in lower case.
                userSearchForm.Text = lp_userSearchFormTitle.ToLower
                userSearchForm.mReturn.Text = lp_CommonBack
                userSearchForm.mReset.Text = lp_userSearchFormMenuReset
                userSearchForm.LabelSearch.Text = lp_userSearchFormLabelSearch
                userSearchForm.Label3charInfo.Text = lp_userSearchFormLabel3CharMin.ToLower
                userSearchForm.ButtonProfile.Text = lp_userSearchFormButtonProfile.ToLower
                userSearchForm.ButtonFind.Text = lp_userSearchFormButtonFind.ToLower
            End If

            If doUserProfileForm = True Then
                ' The user profile form mirrors the bookmark form's menus. Its mReply item carries
                ' the send video text, while ButtonReply uses the common post reply text.
                userProfileForm.Text = lp_userProfileFormTitle.ToLower
                userProfileForm.mDashboard.Text = lp_userProfileFormMenuVideos
                userProfileForm.mRefresh.Text = lp_CommonRefresh
                userProfileForm.mPrevious.Text = "< " & lp_CommonPrevious
                userProfileForm.mNext.Text = lp_CommonNext & " >"
                userProfileForm.mTLOptions.Text = lp_CommonOptions
                userProfileForm.mFilter.Text = lp_CommonApplyFilter
                userProfileForm.mReply.Text = lp_userProfileFormMenuSendVideo
                userProfileForm.mReturn.Text = lp_CommonBack

                userProfileForm.ButtonClose.Text = lp_CommonClose.ToLower
                userProfileForm.ButtonFilterSet.Text = lp_CommonSet.ToLower
                userProfileForm.ButtonThread.Text = lp_CommonShowThread.ToLower
                userProfileForm.ButtonPlay.Text = lp_CommonPlayVideo.ToLower
                userProfileForm.ButtonReply.Text = lp_CommonPostReply.ToLower
            End If

            If doThreadForm = True Then
                ' On the thread form, ButtonUpdate is labelled with the show thread text, and the
                ' profile button uses the thread section's own text. The download button gets the
                ' same lowercase save... label as on the main form.
                threadForm.Text = lp_threadFormTitle.ToLower
                threadForm.mDashboard.Text = lp_threadFormMenuThread
                threadForm.mRefresh.Text = lp_CommonRefresh
                threadForm.mPrevious.Text = "< " & lp_CommonPrevious
                threadForm.mNext.Text = lp_CommonNext & " >"
                threadForm.mTLOptions.Text = lp_CommonOptions
                threadForm.mFilter.Text = lp_CommonApplyFilter
                threadForm.mReturn.Text = lp_CommonBack
                threadForm.mReply.Text = lp_threadFormMenuReply
                threadForm.mBookmark.Text = lp_threadFormMenuBookmarkThread

                threadForm.ButtonClose.Text = lp_CommonClose.ToLower
                threadForm.ButtonPlay.Text = lp_CommonPlayVideo.ToLower
                threadForm.ButtonReply.Text = lp_CommonPostReply.ToLower
                threadForm.ButtonUpdate.Text = lp_CommonShowThread.ToLower
                threadForm.ButtonProfile.Text = lp_threadFormButtonUserProfile.ToLower
                threadForm.ButtonDownload.Text = lp_CommonSave.ToLower & "..."
                threadForm.ButtonFilterSet.Text = lp_CommonSet.ToLower
            End If

            If doPostForm = True Then
                ' On the post form, the caption, the three buttons and the four option items are
                ' lowercased. The title and file labels and the common back and options items are
                ' shown as given.
                postForm.Text = lp_postFormTitle.ToLower
                postForm.LabelTitle.Text = lp_postFormLabelTitle
                postForm.LabelFile.Text = lp_postFormLabelFile
                postForm.ButtonRecord.Text = lp_postFormButtonRecord.ToLower
                postForm.ButtonPreview.Text = lp_postFormButtonPreview.ToLower
                postForm.ButtonUpload.Text = lp_postFormButtonUpload.ToLower
                postForm.mReturn.Text = lp_CommonBack
                postForm.mOptions.Text = lp_CommonOptions
                postForm.mMultiMode.Text = lp_postFormMenuMultiMode.ToLower
                postForm.mLanguage.Text = lp_postFormMenuLanguage.ToLower
                postForm.mPrivate.Text = lp_postFormMenuMarkPrivate.ToLower
                postForm.mTwitter.Text = lp_postFormMenuUpdateTwitter.ToLower
            End If

        End If

    End Sub

End Class

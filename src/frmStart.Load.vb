' Sets up the main form when it first loads: it builds the song list's 25 columns in code and
' binds each to a model property by name. It then loads settings, turns debug logging on or off,
' and picks the interface language, asking the user on first run. Next it checks for the
' mobile-device library and iTunes, and attaches image renderers for the rating and file-type
' columns. Last, it registers the device connect and disconnect handlers and starts a 500 ms
' polling timer. The order matters: settings load before the debug menu item is read, and the
' language is set before any localized message is shown.
Option Explicit On

Imports System.IO

Imports PodLib


Imports BrightIdeasSoftware



Imports SkinSoft.VisualStyler


Imports System.Data.SqlClient

Imports System.Security.Cryptography

Imports System.Runtime.InteropServices




Partial Public Class frmStart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once, before the form is first shown, so every column and renderer is in place before
    ''' any songs can be loaded into olvSongs.
    ''' </summary>
    Private Sub frmStart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Turns off, for the whole process, the check that throws InvalidOperationException when a
        ' control is touched from a thread other than the one that created it.
        Control.CheckForIllegalCrossThreadCalls = False

        ' -----------------------------Empty--StartUp --------------------------------------------
        olvSongs.AllColumns.Add(Me.olvEmpty)

        ' AllColumns is the ObjectListView master list, which also holds hidden columns. It is
        ' filled in the same order as the Columns.AddRange call below, so both lists hold the same
        ' 25 columns.
        olvSongs.AllColumns.Add(Me.olvGetXTN)
        olvSongs.AllColumns.Add(Me.olvTitle)
        olvSongs.AllColumns.Add(Me.olvArtist)
        olvSongs.AllColumns.Add(Me.olvAlbum)
        olvSongs.AllColumns.Add(Me.olvGenre)
        olvSongs.AllColumns.Add(Me.olvYear)
        olvSongs.AllColumns.Add(Me.olvRating)
        olvSongs.AllColumns.Add(Me.olvComment)
        olvSongs.AllColumns.Add(Me.olvDescriptionText)
        olvSongs.AllColumns.Add(Me.olvBitrate)
        olvSongs.AllColumns.Add(Me.olvMediaType)
        olvSongs.AllColumns.Add(Me.olvFileSize)
        olvSongs.AllColumns.Add(Me.olvIsCompilation)
        olvSongs.AllColumns.Add(Me.olvTrackNumber)
        olvSongs.AllColumns.Add(Me.olvTotalTracks)
        olvSongs.AllColumns.Add(Me.olvDiscNumber)
        olvSongs.AllColumns.Add(Me.olvTotalDiscCount)
        olvSongs.AllColumns.Add(Me.olvDateAdded)
        olvSongs.AllColumns.Add(Me.olvLength)
        olvSongs.AllColumns.Add(Me.olvFilePath)
        olvSongs.AllColumns.Add(Me.olvId)
        olvSongs.AllColumns.Add(Me.olvDBId)
        olvSongs.AllColumns.Add(Me.olvFileType)
        olvSongs.AllColumns.Add(Me.olvTag)

        ' This colour only shows because UseAlternatingBackColors is turned on further down.
        olvSongs.AlternateRowBackColor = System.Drawing.Color.FromArgb(220, 234, 245)
        olvSongs.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        olvSongs.BackColor = System.Drawing.Color.White
        olvSongs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        olvSongs.CheckBoxes = True
        ' Adding the columns to Columns makes them visible headers; AllColumns alone would leave
        ' them out of the view.
        olvSongs.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.olvEmpty, Me.olvGetXTN, Me.olvTitle, Me.olvArtist, Me.olvAlbum, Me.olvGenre, Me.olvYear, Me.olvRating, Me.olvComment, Me.olvDescriptionText, Me.olvBitrate, Me.olvMediaType, Me.olvFileSize, Me.olvIsCompilation, Me.olvTrackNumber, Me.olvTotalTracks, Me.olvDiscNumber, Me.olvTotalDiscCount, _
                            Me.olvDateAdded, Me.olvLength, Me.olvFilePath, Me.olvId, Me.olvDBId, Me.olvFileType, Me.olvTag})
        olvSongs.ContextMenuStrip = Me.mnuPopUp
        ' With no data source the list starts empty, so EmptyListMsg is drawn until songs are
        ' loaded.
        olvSongs.DataSource = Nothing
        olvSongs.EmptyListMsg = "Click File | Connect Player or Right Click on Load Ipod Songs"
        olvSongs.EmptyListMsgFont = New System.Drawing.Font("Perpetua", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        olvSongs.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        olvSongs.FullRowSelect = True
        olvSongs.HasCollapsibleGroups = False
        olvSongs.HeaderUsesThemes = False
        olvSongs.Location = New System.Drawing.Point(7, 43)
        olvSongs.Name = "olvSongs"
        ' Renderers such as the MappedImageRenderer set later only draw when the list is
        ' owner-drawn; this is set again just before they are attached.
        olvSongs.OwnerDraw = True
        ' An alpha of 15 out of 255 gives only a faint grey tint, and it is used because
        ' TintSortColumn is on.
        olvSongs.SelectedColumnTint = System.Drawing.Color.FromArgb(15, 224, 224, 224)
        olvSongs.ShowGroups = False
        olvSongs.Size = New System.Drawing.Size(850, 433)
        olvSongs.SortGroupItemsByPrimaryColumn = False
        olvSongs.Sorting = System.Windows.Forms.SortOrder.Ascending
        olvSongs.TabIndex = 7
        olvSongs.TintSortColumn = True
        olvSongs.UseAlternatingBackColors = True
        olvSongs.UseCompatibleStateImageBehavior = False
        olvSongs.UseFilterIndicator = True
        ' Filtering, together with the filter indicator, lets the user filter rows from the column
        ' header menus.
        olvSongs.UseFiltering = True
        olvSongs.View = System.Windows.Forms.View.Details

        olvEmpty.CellPadding = Nothing
        olvEmpty.Text = ""
        olvEmpty.Width = 20
        ' AspectName names the model property whose value the cell shows. olvGetXTN and
        ' olvFileType both read FileType, but the AspectGetter set later on olvGetXTN takes the
        ' place of this lookup.
        olvGetXTN.AspectName = "FileType"
        olvGetXTN.CellPadding = Nothing
        olvGetXTN.IsEditable = False
        olvGetXTN.Text = ""
        olvGetXTN.Width = 20
        olvTitle.AspectName = "Title"
        olvTitle.CellPadding = Nothing
        ' ImageAspectName names the property the cell image is read from; here it is the same
        ' property as the text.
        olvTitle.ImageAspectName = "Title"
        olvTitle.IsEditable = False
        olvTitle.Text = "Title"
        olvTitle.Width = 240
        olvArtist.AspectName = "Artist"
        olvArtist.CellPadding = Nothing
        olvArtist.ImageAspectName = "Artist"
        olvArtist.IsEditable = False
        olvArtist.Text = "Artist"
        olvArtist.Width = 240
        olvAlbum.AspectName = "Album"
        olvAlbum.CellPadding = Nothing
        olvAlbum.ImageAspectName = "Album"
        olvAlbum.IsEditable = False
        olvAlbum.Text = "Album"
        olvAlbum.Width = 240
        olvGenre.AspectName = "Genre"
        olvGenre.CellPadding = Nothing
        olvGenre.IsEditable = False
        olvGenre.Text = "Genre"
        olvGenre.Width = 130
        olvYear.AspectName = "Year"
        olvYear.CellPadding = Nothing
        olvYear.IsEditable = False
        olvYear.Text = "Year"
        ' Rating leaves IsEditable at its default. Its value later comes from GetRating through an
        ' AspectGetter, not from this property name.
        olvRating.AspectName = "Rating"
        olvRating.AspectToStringFormat = ""
        olvRating.CellPadding = Nothing
        olvRating.Text = "Rating"
        olvRating.Width = 80
        olvComment.AspectName = "Comment"
        olvComment.CellPadding = Nothing
        olvComment.IsEditable = False
        olvComment.Text = "Comment"
        olvComment.Width = 85
        olvDescriptionText.AspectName = "DescriptionText"
        olvDescriptionText.CellPadding = Nothing
        olvDescriptionText.IsEditable = False
        olvDescriptionText.Text = "DescriptionText"
        olvDescriptionText.Width = 95
        olvBitrate.AspectName = "BitRate"
        olvBitrate.CellPadding = Nothing
        olvBitrate.IsEditable = False
        olvBitrate.Text = "Bit Rate"
        olvBitrate.Width = 75
        olvMediaType.AspectName = "MediaType"
        olvMediaType.CellPadding = Nothing
        olvMediaType.ImageAspectName = "MediaType"
        olvMediaType.IsEditable = False
        olvMediaType.Text = "Media Type"
        olvMediaType.Width = 120
        olvFileSize.AspectName = "FileSize"
        olvFileSize.CellPadding = Nothing
        olvFileSize.IsEditable = False
        olvFileSize.Text = "File Size"
        olvFileSize.Width = 78
        olvIsCompilation.AspectName = "IsCompilation"
        olvIsCompilation.CellPadding = Nothing
        ' Draws the IsCompilation value as a check box in the cell instead of as text.
        olvIsCompilation.CheckBoxes = True
        olvIsCompilation.IsEditable = False
        olvIsCompilation.Text = "IsCompilation"
        olvIsCompilation.Width = 100
        olvTrackNumber.AspectName = "TrackNumber"
        olvTrackNumber.CellPadding = Nothing
        olvTrackNumber.IsEditable = False
        olvTrackNumber.Text = "Track Number"
        olvTrackNumber.Width = 80
        olvTotalTracks.AspectName = "TotalTracks"
        olvTotalTracks.CellPadding = Nothing
        olvTotalTracks.ImageAspectName = ""
        olvTotalTracks.IsEditable = False
        olvTotalTracks.Text = "Total Tracks"
        olvTotalTracks.Width = 80
        olvDiscNumber.AspectName = "DiscNumber"
        olvDiscNumber.CellPadding = Nothing
        olvDiscNumber.ImageAspectName = ""
        olvDiscNumber.IsEditable = False
        olvDiscNumber.Text = "Disc Number"
        olvDiscNumber.Width = 100
        olvTotalDiscCount.AspectName = "TotalDiscCount"
        olvTotalDiscCount.CellPadding = Nothing
        olvTotalDiscCount.ImageAspectName = ""
        olvTotalDiscCount.IsEditable = False
        olvTotalDiscCount.Text = "Disc Count"
        olvTotalDiscCount.Width = 100
        olvDateAdded.AspectName = "DateAdded"
        olvDateAdded.CellPadding = Nothing
        olvDateAdded.IsEditable = False
        olvDateAdded.Text = "Date Added"
        olvDateAdded.Width = 140
        olvLength.AspectName = "Length"
        olvLength.CellPadding = Nothing
        olvLength.IsEditable = False
        olvLength.Text = "Length"
        olvLength.Width = 74
        olvFilePath.AspectName = "FilePath"
        olvFilePath.CellPadding = Nothing
        olvFilePath.IsEditable = False
        olvFilePath.Text = "File Path"
        ' A width of 2 leaves the column in the list but all but invisible. DBId below uses the
        ' same width.
        olvFilePath.Width = 2
        olvId.AspectName = "Id"
        olvId.CellPadding = Nothing
        olvId.IsEditable = False
        olvId.Text = "Id"
        olvDBId.AspectName = "DBId"
        olvDBId.CellPadding = Nothing
        olvDBId.IsEditable = False
        olvDBId.Text = "DBId"
        olvDBId.Width = 2
        olvFileType.AspectName = "FileType"
        olvFileType.CellPadding = Nothing
        olvFileType.Groupable = False
        olvFileType.Text = ""
        olvFileType.Width = 20
        olvTag.AspectName = "Tag"
        olvTag.CellPadding = Nothing
        olvTag.Text = ""
        olvTag.Width = 20



        ' Settings are loaded first because the debug menu item and the saved language are read
        ' right after.
        LoadSettings()

        ' When debugging is on, the old log is stopped and deleted, and then logging restarts.
        ' Each run therefore starts a fresh file in My Documents.
        If mnuDebugOn2.Checked = True Then
            DebugOn = True

            Try
                ' Any failure while stopping the log or deleting the file is swallowed, for
                ' example when no log exists yet.
                DebugLogger.StopLogging()

                '-- Delete File
                System.IO.File.Delete(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\iDumpClassic_log.txt")
            Catch ex As Exception

            End Try


            Try
                ' Logging uses the same path that was just deleted. LogUnhandledException also
                ' serves as a plain log line here.
                DebugLogger.StartLogging(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\iDumpClassic_log.txt")
                DebugLogger.LogUnhandledException("iDump! -- Logging is on")
            Catch ex As Exception
            End Try
        Else
            ' With debugging off, the flag is cleared and any running log is stopped.
            DebugOn = False
            DebugLogger.StopLogging()

        End If

        ' An empty default means no language has been saved yet, which sends the user to the
        ' language dialog.
        rLanguage = GetSetting(AppName, AppSettings, "language", "")

        If rLanguage = "" Then

            ' Shown modally; the choice is read from Action once the dialog closes.
            frmLanguage.ShowDialog()

            ' Processes pending window messages left from the closed dialog before loading
            ' continues.
            Application.DoEvents()
            ' LanguageChange below ticks and saves the language that rLanguage names.
            rLanguage = Action

            ' Only these four values apply a language here. Any other Action, including an empty
            ' one, skips language() but is still stored in rLanguage.
            Select Case Action
                Case "English"
                    language("English")
                Case "Spanish"
                    language("Spanish")
                Case "German"
                    language("German")
                Case "French"
                    language("French")
            End Select

        Else
            ' A saved language is passed straight to language() without asking the user.
            language(rLanguage)
        End If


        ' Runs on both paths, after a language has been chosen or read from the settings.
        LanguageChange()


        ' ------------------------- Check to see if MobileDevice.dll and main ProgramFiles are installed OK ---------------------------------------------------------

        If isMobileDeviceDLLOK() = True Then

        ElseIf IsiTunesInstalled() = False And miTunesInstalledMSG = False Then

            ' Reached only when the library check failed, iTunes is reported missing and no
            ' message has been shown yet. The flag keeps the message to one showing, and False is
            ' saved to the registry under iDump!Classic\Options.
            miTunesInstalledMSG = True
            SaveSetting("iDump!Classic", "Options", "miTunesInstalled", False)
            ' The text comes from LangText, so it is looked up only after the language was set
            ' above.
            MsgBox(LangText(108), MsgBoxStyle.OkOnly, "iTunes")

        ElseIf isMobileDeviceDLLOK() = False And miTunesInstalledMSG = False Then
            ' Reached when the library check fails, iTunes is reported installed and no message
            ' has been shown yet. isMobileDeviceDLLOK is called a second time on this path.
            miTunesInstalledMSG = True
            SaveSetting("iDump!Classic", "Options", "miTunesInstalled", False)
            MsgBox(LangText(109), MsgBoxStyle.OkOnly, "MobileDevice.dll")

        End If

        '----------------------------------------------------------- OwnerDraw

        olvSongs.OwnerDraw = True

        ' -------- Ratings and images ------------------------------------------------

        olvRating.Renderer = New MappedImageRenderer(New Object() {"", My.Resources.Rating1, _
                                                                   "1", My.Resources.Rating_01, _
                                                                   "2", My.Resources.Rating_02, _
                                                                   "3", My.Resources.Rating_03, _
                                                                   "4", My.Resources.Rating_04, _
                                                                   "5", My.Resources.Rating_05})
        '-------------------------------------------------------------

        olvRating.AspectGetter = AddressOf GetRating

        ' Maps each extension string returned by GetFileXTN to an icon; for example, ".m4p" draws
        ' the g_m4a image and "" draws a blank one. The rating map works the same way, so
        ' GetRating must return "" or "1" to "5" for an image to appear. ".mp4" is listed twice,
        ' both times with the same image.
        olvGetXTN.Renderer = New MappedImageRenderer(New Object() {".m4v", My.Resources.g_mp4, _
                                                                    ".mp4", My.Resources.g_mp4, _
                                                                    ".mp3", My.Resources.g_mp3, _
                                                                    ".m4a", My.Resources.g_m4a, _
                                                                   ".m4p", My.Resources.g_m4a, _
                                                                    ".wav", My.Resources.g_wav, _
                                                                     ".aac", My.Resources.g_m4a, _
                                                                    ".mp4", My.Resources.g_mp4, _
                                                                    ".mov", My.Resources.g_mov, _
                                                                    ".caf", My.Resources.g_caf, _
                                                                     ".aif", My.Resources.g_aiff, _
                                                                     ".aiff", My.Resources.g_aiff, _
                                                                    ".flac", My.Resources.g_flac, _
                                                                    ".ogg", My.Resources.g_ogg, _
                                                                      "", My.Resources.g_blank})
        '-----------------------------------------------------------------

        olvGetXTN.AspectGetter = AddressOf GetFileXTN

        ' -- Watch out for this Global setting
        gNotifyUserStats = "1"

        ' ---------------------------------Check to see when a device is plugged in and ask if they to open it ------------------------------------------------------ 

        Try

            ' Both handlers are attached before ListenForDeviceChanges starts, so a device change
            ' cannot arrive before anything is listening for it.
            DebugLogger.LogUnhandledException("iDump!Classic -- launching ListenForDevice Handle")

            AddHandler Device.IPodConnected, AddressOf Device_IPodConnected

            DebugLogger.LogUnhandledException("iDump!Classic -- launching IPodDisconnected")

            AddHandler Device.IPodDisconnected, AddressOf Device_IPodDisconnected

            DebugLogger.LogUnhandledException("iDump!Classic -Me.Handledtartup")

            ' Passes the form's window handle, which already exists during Load, for device change
            ' notifications.
            Device.ListenForDeviceChanges(Me.Handle)

        Catch ex As Exception

            ' A failure while registering is logged but not raised, so the form still loads and
            ' the timer below still starts.
            DebugLogger.LogUnhandledException("iDump!Classic Exeption " + ex.Message)
            DebugLogger.LogUnhandledException("iDump!Classic -- end of ListenfroDevicesChanges")


        End Try

        ' Saved as True on every load, whatever value it had before.
        SaveSetting("iDump!Classic", "Options", "CheckiDisk", True)

        ' The interval is set before the timer is enabled, so the first tick comes 500 ms after
        ' load.
        Me.tmrListenForDevices.Interval = 500
        Me.tmrListenForDevices.Enabled = True

    End Sub

End Class

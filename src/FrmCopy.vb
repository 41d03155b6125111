' Copies the tracks in CopyTracks from the device into an output folder, builds each file name
' from the frmStart output-format template, settles clashes with files already there, then writes
' tags and cover art with TagLib. Load hooks the device copy-progress event and starts tmrStart,
' whose single tick runs the whole copy loop on the UI thread. Inside the loop, DoEvents keeps the
' form responsive, so tmrTimer can animate the activity bar and cmdCancel can set userStop, which
' the loop checks once per track. FormClosing removes the progress handler and deletes the
' leftover temporary tag files.
Imports System.IO
Imports PodLib.IPodDevice.Tracks
Imports PodLib.Parsers.iTunesDB
Imports PodLib.IPodDevice.FileSystems
Imports PodLib
Imports System.Threading

Public Class FrmCopy
    'define a frmcopy form, no surprises there
    Dim frmCopyActive As Boolean 'this flag stores the activity state of THIS form
    ''' <summary>
    ''' Set by cmdCancel while a run is going; the copy loop reads it near the top of each track and
    ''' jumps to the results, so the file in progress still finishes.
    ''' </summary>
    Dim userStop As Boolean ' this is our userstop button

    ''' <summary>
    ''' Reset to 0 at each run start, and raised by one each time an existing destination file is
    ''' left in place under a cancel choice.
    ''' </summary>
    Dim errCount As Long 'store the no. of errors here

    ''' <summary>
    ''' Existing-file mode: 0 shows the FrmCopyError prompt, 1 lets the old file be replaced, and 2
    ''' leaves it alone and counts an error. Set back to 0 at the start of each run.
    ''' </summary>
    Dim ExistOpts As Integer 'stores the H.O.O Existing output options here

    ''' <summary>
    ''' Cleared at the start of each run.
    ''' </summary>
    Dim sErrorList As New List(Of String)
    ''' <summary>
    ''' Temporary JPEG of the current track's cover art, named after the artist and album. It is
    ''' written during artwork extraction, embedded by the tagging step, and deleted again after
    ''' each track.
    ''' </summary>
    Dim sPicPath As String
    Dim sLyricsPath As String
    ''' <summary>
    ''' Message table filled by MakeErrorList; it has 201 slots, 0 to 200.
    ''' </summary>
    Dim sLastError(200) As Object
    Dim booCdRequestAlbumInfo As Boolean
    Dim booCdRequestPictureFailed As Boolean
    Dim booCdLyricsAvailable As Boolean
    Dim bExportCompleted As Boolean

    ''' <summary>
    ''' Index n holds the text for code 1000 + n; for example, sLastError(9) is "ERROR #1009 - Disk
    ''' full". Slot 0 holds a prompt rather than a code. Slots 91 to 97 and those above 100 are
    ''' never assigned and stay Nothing.
    ''' </summary>
    Public Sub MakeErrorList() 'errors (and their code #) here.
        sLastError(0) = "Please select a destination output folder."
        'more errors next
        sLastError(1) = "ERROR #1001 - Cannot find file"
        sLastError(2) = "ERROR #1002 - Bad file name or number"
        sLastError(3) = "ERROR #1003 - File already in use"
        sLastError(4) = "ERROR #1004 - File access denied"
        sLastError(5) = "ERROR #1005 - Path too long"
        sLastError(6) = "ERROR #1006 - File I/O Error"
        sLastError(7) = "ERROR #1007 - Permission denied"
        sLastError(8) = "ERROR #1008 - Wrong record length"
        sLastError(9) = "ERROR #1009 - Disk full"
        sLastError(10) = "ERROR #1010 - disk full or quota error"
        sLastError(11) = "ERROR #1011 - Out of memory"
        sLastError(12) = "ERROR #1012 - Path/File access error"
        sLastError(13) = "ERROR #1013 - Permission denied"
        sLastError(14) = "ERROR #1014 - Device Unavailable"
        sLastError(15) = "ERROR #1015 - Smart Index Error"
        sLastError(16) = "ERROR #1016 - File truncated on copy"
        sLastError(17) = "ERROR #1017 - Invalid path name"
        sLastError(18) = "ERROR #1018 - Status byte missing"
        sLastError(19) = "ERROR #1019 - Bad element data type"
        sLastError(20) = "ERROR #1020 - Bad element tag"
        sLastError(21) = "ERROR #1021 - Bad element length"
        sLastError(22) = "ERROR #1022 - playlist has element fields"
        sLastError(23) = "ERROR #1023 - mhits has unknown elements"
        sLastError(24) = "ERROR #1024 - Bad playlist type data"
        sLastError(25) = "ERROR #1025 - Bad mhit header data"
        sLastError(26) = "ERROR #1026 - Bad mhit track reference data"
        sLastError(27) = "ERROR #1027 - Bad mhsd header"
        sLastError(28) = "ERROR #1028 - Bad mhip type"
        sLastError(29) = "ERROR #1029 - Bad mhip header data"
        sLastError(30) = "ERROR #1030 - mhip has unknown header elements"
        sLastError(31) = "ERROR #1031 - mhbd has too many playlists"
        sLastError(32) = "ERROR #1032 - mhit has unknown header elements"
        sLastError(33) = "ERROR #1033 - mhsd has unknown header data"
        sLastError(34) = "ERROR #1034 - mhlp has too many playlists"
        sLastError(35) = "ERROR #1035 - mhbd has too many track elements"
        sLastError(36) = "ERROR #1036 - mhsd header data is malformed"
        sLastError(37) = "ERROR #1037 - mhlt header data is malformed"
        sLastError(38) = "ERROR #1038 - Error reading and processing element field."
        sLastError(39) = "ERROR #1039 - mhlp playlist has unknown header elements"
        sLastError(40) = "ERROR #1040 - mhyp header missing"
        sLastError(41) = "ERROR #1041 - mhlt element has wrong number of mhits and should not be parsed"
        sLastError(42) = "ERROR #1042 - Error getting playlist track references"
        sLastError(43) = "ERROR #1043 - Playlist missing mhip elements"
        sLastError(44) = "ERROR #1044 - Error parsing element mhip"
        sLastError(45) = "ERROR #1045 - Error parsing element mhod type 1"
        sLastError(46) = "ERROR #1046 - Error parsing element mhod type 2"
        sLastError(47) = "ERROR #1047 - Error parsing element mhod type 4"
        sLastError(48) = "ERROR #1048 - Error parsing element mhod type 5 103"
        sLastError(49) = "ERROR #1049 - Error parsing element 2000 track artwork database"
        sLastError(50) = "ERROR #1050 - Error parsing element 3000 file type 1"
        sLastError(51) = "ERROR #1051 - Error parsing element 3000 file type 2"
        sLastError(52) = "ERROR #1052 - Error parsing element 3999 FileDb Type 2"
        sLastError(53) = "ERROR #1053 - Error parsing element 5000 AlbumList table"
        sLastError(54) = "ERROR #1054 - Error parsing element 5001 ArtistList table"
        sLastError(55) = "ERROR #1055 - Error parsing element 5003 GenreList table"
        sLastError(56) = "ERROR #1056 - Error parsing element 5002 TrackList table"
        sLastError(57) = "ERROR #1057 - Error parsing PlayList table"
        sLastError(58) = "ERROR #1058 - Error parsing element mhit type 2"
        sLastError(59) = "ERROR #1059 - Error parsing element mhiz type 3"
        sLastError(60) = "ERROR #1060 - mhif does not contain an mhii listing"
        sLastError(61) = "ERROR #1061 - Error parsing element mhif"
        sLastError(62) = "ERROR #1062 - Error parsing element mhba"
        sLastError(63) = "ERROR #1063 - No album artwork data"
        sLastError(64) = "ERROR #1064 - No ithmbs parsed"
        sLastError(65) = "ERROR #1065 - Error parsing element mhaa"
        sLastError(66) = "ERROR #1066 - Malformed mhaa element"
        sLastError(67) = "ERROR #1067 - Error parsing mhii"
        sLastError(68) = "ERROR #1068 - album image number of mhiis unknown"
        sLastError(69) = "ERROR #1069 - Error parsing mhaa element children"
        sLastError(70) = "ERROR #1070 - Error parsing album MHIA"
        sLastError(71) = "ERROR #1071 - mhba contains mhaas pointing to unknown IDs"
        sLastError(72) = "ERROR #1072 - mhba no valid images where found. Unsupported device"
        sLastError(73) = "ERROR #1073 - Error parsing mhni"
        sLastError(74) = "ERROR #1074 - Error parsing album image type 13"
        sLastError(75) = "ERROR #1075 - No slideshow data"
        sLastError(76) = "ERROR #1076 - Error parsing slideshow mhna"
        sLastError(77) = "ERROR #1077 - Error parsing slideshow mhni"
        sLastError(78) = "ERROR #1078 - slideshow image number of mhods unknown"
        sLastError(79) = "ERROR #1079 - slideshow mhni holds a mhod of type other"
        sLastError(80) = "ERROR #1080 - Slideshow mhni is not an image"
        sLastError(81) = "ERROR #1081 - mhla Contains mhias pointing to non existant IDs"
        sLastError(82) = "ERROR #1082 - No track artwork data available"
        sLastError(83) = "ERROR #1083 - Error parsing 1061 has to few mhod sub elements"
        sLastError(84) = "ERROR #1084 - Error parsing mhbaa"
        sLastError(85) = "ERROR #1085 - mhba contains mhaas pointing to unknown IDs"
        sLastError(86) = "ERROR #1086 - Error parsing mhii"
        sLastError(87) = "ERROR #1087 - Album image number of mhods unknown"
        sLastError(88) = "ERROR #1088 - mhba contains mhaas pointing to unknown IDs"
        sLastError(89) = "ERROR #1089 - Error parsing ArtworkData on iPhone"
        sLastError(90) = "ERROR #1090 - No mhii tags could be found on iPhone"
        sLastError(98) = "ERROR #1098 - The specified file is not a valid database file"
        sLastError(99) = "ERROR #1099 - There are no records in the database"
        sLastError(100) = "ERROR #1100 - Album artwork has been adjusted, you need to perform a reset and re-add the album artwork"
    End Sub

    ''' <summary>
    ''' While a run is active the button caption is still LangText(9), so a click sets userStop,
    ''' shows LangText(55) and greys out the button until the loop reaches its results. The results
    ''' step re-enables the button with the LangText(15) caption, so the next click closes the form.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
2390:   On Error GoTo Err_

2400:   lblCurrentFile.Text = "" 'clear any file notification

2410:   If cmdCancel.Text = LangText(9) Then 'if we are still copying then when we cancel
2420:       userStop = True 'we flag the userstop to true
2430:       lblCopying.Text = LangText(55)
2440:       cmdCancel.Text = LangText(15) 'close
2450:       cmdCancel.Enabled = False
        Else
2470:       Me.Close()
        End If

2490:   Exit Sub

' Logs the error description and Erl, then resumes at the next statement, so a failing UI update
' never stops the cancel or the close.
Err_:
2500:   DebugLogger.LogUnhandledException(Err.Description & " in cmdCancel_Click on line:  " & Erl)

2510:   Resume Next

    End Sub

    ''' <summary>
    ''' Reads the "temp" environment variable, which gives Nothing if that variable is not set.
    ''' </summary>
    Public Function GetTempDirectory() As String
        Return System.Environment.GetEnvironmentVariable("temp")
    End Function

    ''' <summary>
    ''' Start our copy process after 1 second 
    ''' </summary>
    Private Sub tmrStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStart.Tick
        ' Disabled first because the loop below pumps messages with DoEvents; a timer still
        ' enabled would tick again and start a second run on top of this one.
        tmrStart.Enabled = False

        If DebugMode Then DebugLogger.LogUnhandledException("BEGIN OF COPY SUB")

        Dim iCount As Long
        Dim sArtistname As String
        Dim sAlbumName As String
        Dim sTrackNumber As String
        Dim sGenre As String
        Dim sTrackTitle As String
        Dim sYear As String
        Dim sFullPath As String
        Dim sSrcPath As String
        Dim bExists As Boolean
        Dim sAction As String
        Dim sTempAction As String
        Dim sCopyDir As String
        Dim sCdCopySource As String

        bExists = False
        sAction = ""
        sTempAction = ""

        ' Per-run state is reset here, because the form keeps its fields between runs.
        sErrorList.Clear()

        sSrcPath = ""
        sFullPath = ""

        ' Starts the cycling activity bar (see tmrTimer_Tick), which keeps moving until the
        ' results step turns it off.
        tmrTimer.Enabled = True

        frmCopyActive = True

        ExistOpts = 0
        errCount = 0

        ' An empty destination shows LangText(64) and ends the run before any track is touched:
        ' the activity bar stops and the window closes, as the Close button does after a run.
        If Trim(frmStart.txtBrowsePath.Text) = "" Then
            MsgBox(LangText(64))
            tmrTimer.Enabled = False
            Me.Close()
            Exit Sub
        End If

        If DebugMode Then DebugLogger.LogUnhandledException("Create File System")
        ' Set again here as well as in Load, so every run starts with failsafe mode off whatever
        ' else changed it.
        iPod.FileSystem.FailsafeMode = False
        Dim bData As Boolean = True
        Try

            bData = True

            Dim sSaveLocation As String = ""
            Dim bCreateFile As Boolean = True

            Dim sPictureFile As String = ""

            Dim sOutputDir As String = ""
            ' Example: a destination of "D:\Music" becomes "D:\Music\" on the next line, so every
            ' path is built by plain concatenation.
            sOutputDir = Trim(frmStart.txtBrowsePath.Text)

            If Strings.Right(sOutputDir, 1) <> "\" Then sOutputDir = sOutputDir & "\"

            ' Drops a trailing backslash from the shared iPodDrive value, so "E:\" becomes "E:".
            If Strings.Right(iPodDrive, 1) = "\" Then
                iPodDrive = Strings.Left(iPodDrive, Len(iPodDrive) - 1)
            End If 'ipoddriveRight
            ensureValidFileString(sOutputDir, True)
            If DebugMode Then DebugLogger.LogUnhandledException("GetOutputDir and do outputdirectory checks.")

            ' Kept to show the start time next to the end time in the final summary.
            Dim sStartTime As Object = GetTime() 'get the start time before we do anything 

            '========================= begin summary code ================================
            DebugLog("=======================SUMMARY LIST=" & vbCrLf & "")

            DebugLog("=============== End of Summary of Selected Tracks" & vbCrLf & "")

            '============================= end of summary code ================================

            'now we can actually start to copy files 

            If DebugMode Then DebugLogger.LogUnhandledException("Start copy tracks")
            ' bCopyOK, bSkipFile and bExists are declared outside the track loop and are never
            ' reset per track, so any branch that sets none of them keeps the previous track's
            ' values. bCopyOK=True deletes an existing destination first, and bSkipFile=True is
            ' the flag that makes the copy run.
            Dim bCopyOK As Boolean = False 'set our flag for copyok if the device says we are ok
            Dim bSkipFile As Boolean = False

            Dim bCopied As Boolean = False

            ' Seconds field of the clock (0 to 59), fixed for the whole run; it becomes a
            ' two-digit suffix for untitled tracks, so 7 gives LangText(66) & "07".
            Dim iNumSecs As Long = Second(Date.Now)

            ' When no playlist with the chosen name exists, the name becomes "%EMPTY%".
            Dim sPlaylistName As String = frmStart.cboPlaylists.Text.Trim
            Dim mePlaylist As Playlist = iPod.Playlists.GetPlaylistByName(sPlaylistName)
            If mePlaylist IsNot Nothing Then
            Else
                sPlaylistName = "%EMPTY%"
            End If

            If DebugMode Then DebugLogger.LogUnhandledException("Start Copy track loop.")
            For Each track As PodLib.Parsers.iTunesDB.Track In CopyTracks
                ' Moves the main list's selection to the track being copied; a failure here is
                ' ignored so the copy itself is never stopped.
                Try
                    frmStart.olvSongs.DeselectAll()
                    frmStart.olvSongs.EnsureModelVisible(track)
                    frmStart.olvSongs.SelectObject(track, True)
                Catch ex As Exception

                End Try
                If DebugMode Then DebugLogger.LogUnhandledException("Copy Loop=" & track.Title)

                ' The other flags are not reset here, only bCopied; it records whether this
                ' track's device copy succeeded and decides, together with bSkipFile, whether the
                ' track is unchecked at the end.
                bCopied = False

                sCdCopySource = ""
                sCopyDir = ""
                ' Running position used for the "Copying n of total" label and the overall gauge.
                iCount = (iCount + 1)
                Dim iColon As Long = 0

                lblCopying.Text = "Copying " + iCount.ToString + " of " + CopyTracks.Count.ToString
                lblCurrentFile.Text = track.Artist & " - " & track.Title
                XPBar0.Value = 0
                System.Windows.Forms.Application.DoEvents()

                'better safe than sorry check the full path and the copy status as well
                Dim j As Long = Len(track.FilePath)
                If DebugMode Then DebugLogger.LogUnhandledException("isEmpty=")

                ' Tracks with no device path get two lines in lstErrors and go straight to
                ' Continue_to_Next, so they are neither copied nor unchecked.
                If Trim(track.FilePath) = "" Then
                    lstErrors.Items.Add(GetTime() + " Empty Path in iPod Database.")

                    lstErrors.Items.Add(GetTime() + " SKIPPING FILE" & " " + track.Title + " BY " + track.Artist)
                    GoTo Continue_to_Next
                End If

                ' A path with no colon at all is passed over without an error line, which also
                ' keeps the search loop below from running forever.
                If InStr(track.FilePath, ":") = 0 Then
                    GoTo Continue_to_Next
                End If
                ' InStr starting at position j finds a colon at or after j, and j falls from the
                ' end of the path, so the first hit is the last colon. Mid then takes up to 10
                ' characters from that colon, including the colon. Example:
                ' ":iPod_Control:Music:F01:ABCD.mp3" gives ":ABCD.mp3", which later becomes the
                ' end of the output file name.
                Do
                    iColon = InStr(CInt(j), track.FilePath, ":", CompareMethod.Text)
                    If iColon > 0 Then
                        'have found root directory using ":" so, 
                        sSrcPath = Mid(track.FilePath, CInt(iColon), 10)
                        Exit Do
                    End If
                    j = j - 1
                Loop

                ' Checked after the path parsing but before any file work, so a stop request takes
                ' effect between tracks and goes straight to the summary.
                If userStop = True Then 'if we have pressed cancel 
                    cmdCancel.Enabled = False
                    lstErrors.Items.Add(GetTime() & LangText(241)) 'We are stopping the copy operation 
                    DebugLog("User Stop - Ending copy")
                    GoTo Show_Results
                End If

                Try
                    ' A track with neither artist nor album goes into a LangText(66) folder under
                    ' its cleaned title, and the template is not used.
                    If track.Artist = "" And track.Album = "" Then
                        ' The device file name (sSrcPath) is added below, as for every track.
                        sFullPath = LangText(66) & ("\") & GetCleanFile(track.Title, False, True)
                    Else
                        ' Adds "\filepath" to the template on the form itself when it is missing,
                        ' so the change lasts for later tracks and later runs.
                        If InStr(frmStart.txtOutPutFormat.Text, "\filepath", CompareMethod.Text) = 0 Then
                            frmStart.txtOutPutFormat.Text = Trim(frmStart.txtOutPutFormat.Text) + "\filepath"
                        End If

                        If DebugMode Then DebugLogger.LogUnhandledException("try.sFullPath")
                        Dim sForceCleanTrack As String = track.Title
                        ensureValidFileString(sForceCleanTrack, False)

                        Try
                            ' Each tag value is cleaned before it goes into the template. If any
                            ' call throws, the later ones keep the previous track's values,
                            ' because these variables live outside the loop.
                            sArtistname = GetCleanFile(Trim(track.Artist), False, True)
                            sAlbumName = GetCleanFile(Trim(track.Album), False, True)

                            sTrackTitle = GetCleanFile(Trim(track.Title), False, True)

                            sGenre = GetCleanFile(Trim(track.Genre), False, True)
                            sTrackNumber = GetCleanFile(Trim(CStr(track.TrackNumber)), False, True)
                            sYear = GetCleanFile(Trim(CStr(track.Year)), False, True)


                        Catch ex As Exception

                        End Try
                        Try
                            ' Replace compares case-sensitively by default, which is why Load
                            ' lowercases the template. "\artist" is replaced first and leaves
                            ' "\albumartist" whole, because in that token "artist" follows "album"
                            ' rather than a backslash. Example: "\artist\albumartist\title" with
                            ' Abba/Gold/SOS gives "Abba\Gold\SOS".
                            sFullPath = Replace(frmStart.txtOutPutFormat.Text, "\artist", sArtistname)
                            sFullPath = Replace(sFullPath, "\albumartist", sAlbumName)
                            sFullPath = Replace(sFullPath, "\title", sTrackTitle)
                            sFullPath = Replace(sFullPath, "\genre", sGenre)
                            sFullPath = Replace(sFullPath, "\track#", sTrackNumber)
                            sFullPath = Replace(sFullPath, "\year", sYear)

                            ' The whole path is cleaned again after the tokens are replaced, with
                            ' the last argument False where the single values above used True.
                            sFullPath = GetCleanFile(sFullPath, False, False)
                        Catch ex As Exception

                        End Try

                        Try
                            ' A directory form of the template, with "\folder" removed and no
                            ' "\title" replacement.
                            sCopyDir = Replace(frmStart.txtOutPutFormat.Text, "\artist", sArtistname)

                            sCopyDir = Replace(sCopyDir, "\folder", "")

                            sCopyDir = Replace(sCopyDir, "\albumartist", sAlbumName)
                            sCopyDir = Replace(sCopyDir, "\genre", sGenre)
                            sCopyDir = Replace(sCopyDir, "\track#", sTrackNumber)
                            sCopyDir = Replace(sCopyDir, "\year", sYear)
                        Catch ex As Exception

                        End Try

                    End If

                    Try
                        ' Every relative path is rooted in the destination folder here. The device
                        ' file name from the colon search is then appended, so the output keeps
                        ' the device's own file name after the template part.
                        sCopyDir = sOutputDir & sCopyDir 'remeber our copy dir 
                        sFullPath = sOutputDir & sFullPath
                        sFullPath = sFullPath + sSrcPath
                        sFullPath = GetDosPath(sFullPath)
                    Catch ex As Exception

                    End Try

                    Try

                        ' The names are cleaned again for the cover-art file name. If a call
                        ' throws, only the names still Nothing get the LangText(66) placeholder.
                        sArtistname = GetCleanFile(Trim(track.Artist), False, True)
                        sAlbumName = GetCleanFile(Trim(track.Album), False, True)

                        sTrackTitle = GetCleanFile(Trim(track.Title), False, True)
                    Catch ex As Exception
                        If sArtistname Is Nothing Then
                            sArtistname = LangText(66)
                        End If

                        If sAlbumName Is Nothing Then
                            sAlbumName = LangText(66)
                        End If

                        If sTrackTitle Is Nothing Then
                            sTrackTitle = LangText(66) & Format(iNumSecs, "00")
                        End If
                    End Try
                Catch ex As Exception
                    If DebugMode Then DebugLogger.LogUnhandledException("Error building output path")
                End Try

                Try

                    ' Blank names get placeholders, so the art file is never named " - .jpg"; an
                    ' empty title becomes LangText(66) followed by the two-digit seconds value.
                    If sArtistname.Trim = "" Then
                        sArtistname = LangText(66)
                    End If

                    If sAlbumName.Trim = "" Then
                        sAlbumName = LangText(66)
                    End If

                    If sTrackTitle.Trim = "" Then
                        sTrackTitle = LangText(66) & Format(iNumSecs, "00")

                    End If



                Catch ex As Exception
                    ' Reached when a name is still Nothing and .Trim throws; each missing name
                    ' gets the same placeholder as a blank one.
                    If sArtistname Is Nothing Then
                        sArtistname = LangText(66)
                    End If

                    If sAlbumName Is Nothing Then
                        sAlbumName = LangText(66)
                    End If

                    If sTrackTitle Is Nothing Then
                        sTrackTitle = LangText(66) & Format(iNumSecs, "00")
                    End If
                End Try

                'now safely create a directory 
                For iDir As Long = Len(sFullPath) To 1 Step -1

                    ' Scans right to left for the last backslash and creates everything before it,
                    ' which is the file's folder. Example: "D:\Out\Abba\Gold\SOS.mp3" creates
                    ' "D:\Out\Abba\Gold". If that creation throws, the scan goes on left and tries
                    ' a shorter parent instead.
                    If Mid(sFullPath, CInt(iDir), 1) = "\" Then
                        Try

                            System.IO.Directory.CreateDirectory(Strings.Left(sFullPath, CInt(iDir - 1)))

                            Exit For

                        Catch ex As Exception

                        End Try

                    End If
                Next iDir
                Try

                    Dim sDirName As String

                    Dim oStartDir As DirectoryInfo

                    ' A second check on the parent folder: it is created again if the loop above
                    ' left it missing, and any failure is only logged.
                    oStartDir = System.IO.Directory.GetParent(sFullPath)
                    ' Get the full name of current folder.
                    sDirName = oStartDir.FullName

                    If System.IO.Directory.Exists(sDirName) = False Then
                        Try
                            If DebugMode Then DebugLogger.LogUnhandledException(" CREATE IT AGAIN:" & sDirName)
                            System.IO.Directory.CreateDirectory(sDirName)
                        Catch ex As Exception
                            DebugLogger.LogUnhandledException("Couldn't create directory: " & ex.Message)
                        End Try
                    End If
                Catch ex As Exception
                    If DebugMode Then DebugLogger.LogUnhandledException("EXERCISE")
                End Try

                Dim lExistCount As Long = 0

                ' In attended mode existing files are settled through ExistOpts, the FrmCopyError
                ' prompt and ModMain.Action. In unattended mode only the unOpt1 and unOpt2 choices
                ' apply.
                If Not frmStart.optUnattended.Checked Then

                    ' Once a track has set bExists, later tracks skip this File.Exists check and
                    ' go straight to the ModMain.Action choice in the Else branch.
                    If bExists = False Then
                        If System.IO.File.Exists(sFullPath) Then

                            If frmStart.optUnattended.Checked Then

                                If frmStart.unOpt1.Checked Then ExistOpts = 1
                                If frmStart.unOpt2.Checked Then ExistOpts = 2
                            End If

                            ' Mode 0 opens the prompt, mode 1 marks the file to be deleted and
                            ' copied again, and mode 2 counts an error and clears both flags.
                            Select Case ExistOpts
                                Case 0
                                    ' The prompt gets only the bare file name to rename. Nothing
                                    ' it returns is read here; the flags come from the
                                    ' ModMain.Action Select that follows.
                                    Dim frmErrorDialog As New FrmCopyError 'define a copy error form

                                    frmErrorDialog.StartPosition = FormStartPosition.CenterParent

                                    'give our copy dialog the filename to rename.. 
                                    'but remove the directory structure from it

                                    frmErrorDialog.txtRename.Text = System.IO.Path.GetFileName(sFullPath)

                                    frmErrorDialog.ShowDialog()
                                    System.Windows.Forms.Application.DoEvents()

                                Case 1
                                    bCopyOK = True

                                    bSkipFile = True
                                    bExists = True
                                    ExistOpts = 1
                                Case 2
                                    bExists = True

                                    errCount = errCount + 1

                                    bCopyOK = False
                                    ExistOpts = 2

                                    bSkipFile = False

                            End Select

                        Else
                            ' No file is at the destination, so the conflict choices are skipped:
                            ' bSkipFile=True means the file is simply copied.
                            bCopyOK = False
                            bSkipFile = True
                            GoTo Setupcopyfile
                        End If 'if the path+filename exists then
                        ' now  we check the actions based on the  existing checkbox

                        Select Case ModMain.Action 'select case based on what to do
                            ' "OverwriteAll" and "SkipAll" both set bCopyOK and bSkipFile to True,
                            ' which deletes and copies again; the cancel choices clear both flags
                            ' and count an error. Any other Action value leaves the flags as they
                            ' were.
                            Case "OverwriteAll"
                                If DebugMode Then DebugLogger.LogUnhandledException("AlwaysOverwrite")
                                bCopyOK = True
                                bSkipFile = True
                            Case "SkipAll"
                                If DebugMode Then DebugLogger.LogUnhandledException("AlwaysSkip")
                                bExists = True

                                ExistOpts = 1
                                bCopyOK = True
                                bSkipFile = True
                            Case "CancelAll"
                                If DebugMode Then DebugLogger.LogUnhandledException("AllwaysCancel")
                                errCount = errCount + 1
                                bCopyOK = False
                                bSkipFile = False
                            Case "Cancel"
                                If DebugMode Then DebugLogger.LogUnhandledException("CANCEL OUTPUT")
                                errCount = errCount + 1
                                ExistOpts = 2
                                bCopyOK = False
                                bSkipFile = False
                        End Select


                    Else

                        ' Same choices as above for the tracks after bExists was set, so the last
                        ' chosen action keeps being used without a prompt.
                        Select Case ModMain.Action 'select case based on what to do
                            Case "OverwriteAll"
                                If DebugMode Then DebugLogger.LogUnhandledException("AlwaysOverwrite1")
                                bCopyOK = True
                                bSkipFile = True
                            Case "SkipAll"
                                If DebugMode Then DebugLogger.LogUnhandledException("AlwaysSkip1")
                                bExists = True

                                ExistOpts = 1

                                bCopyOK = True
                                bSkipFile = True

                            Case "CancelAll"
                                If DebugMode Then DebugLogger.LogUnhandledException("AllwaysCancel1")

                                errCount = errCount + 1
                                bCopyOK = False
                                bSkipFile = False

                            Case "Cancel"
                                If DebugMode Then DebugLogger.LogUnhandledException("CANCEL QUIETLY")
                                errCount = errCount + 1
                                ExistOpts = 2
                                bCopyOK = False
                                bSkipFile = False
                        End Select

                    End If 'bExists
                Else 'unattended
                    ' unOpt1 deletes and copies again; unOpt2 clears both flags. With neither
                    ' option checked, the flags keep the previous track's values.
                    If frmStart.unOpt1.Checked Then
                        bCopyOK = True
                        bSkipFile = True
                    End If

                    If frmStart.unOpt2.Checked Then
                        bCopyOK = False
                        bSkipFile = False
                        If DebugMode Then DebugLogger.LogUnhandledException("unOpt2")

                    End If
                End If 'not suotattended

Setupcopyfile:

                ' A missing destination always forces a copy, even after a cancel choice above;
                ' this is how unOpt2 still copies new files while leaving existing ones alone.
                If Not System.IO.File.Exists(sFullPath) Then
                    bSkipFile = True
                End If

                ' Removes the old destination so the device copy writes a fresh file; a failure is
                ' logged in lstErrors and the copy is still tried.
                If bCopyOK = True Then
                    If DebugMode Then DebugLogger.LogUnhandledException("AttemptCopy")

                    Try
                        If DebugMode Then DebugLogger.LogUnhandledException("Kill " & sFullPath)
                        System.IO.File.Delete(sFullPath)
                    Catch ex As Exception
                        If DebugMode Then DebugLogger.LogUnhandledException("Exercise:" & ex.Message)
                        If DebugMode Then DebugLogger.LogUnhandledException("Error Making File" & track.Title & " by " & track.Artist)
                        lstErrors.Items.Add(GetTime() + " ERROR: Failed to remove file - " & ex.Message)
                        lstErrors.Items.Add(GetTime() + " ERROR: Making File" & " " & track.Title & " by " & track.Artist)
                    End Try
                End If

                Dim sTempFile As String = ""

                ' bSkipFile=True is what runs the copy, the artwork step and the tagging step.
                If bSkipFile = True Then
                    If DebugMode Then DebugLogger.LogUnhandledException("About to attempt to copy the file.")
                    booCdRequestPictureFailed = False

                    ' A GUID name with the device file's extension. It is recorded in
                    ' sCdCopySource and deleted at the end of the track if such a file exists.
                    sTempFile = GetTempFileGUID() + Path.GetExtension(track.FilePath)
                    If DebugMode Then DebugLogger.LogUnhandledException("IPOD TRACK FILE: " & iPod.FileSystem.DriveLetter & track.FilePath)
                    ' If the device file is missing there is no copy, but the artwork and tag
                    ' steps below still run against sFullPath.
                    If iPod.FileSystem.FileExists(iPod.FileSystem.DriveLetter + track.FilePath) Then 'doesn't seem to like Get...?
                        If DebugMode Then DebugLogger.LogUnhandledException("FILE EXISTS ON IPOWD")
                        'Copy the file
                        If DebugMode Then DebugLogger.LogUnhandledException("Copy File =" & iPod.FileSystem.DriveLetter & track.FilePath & " to " & sFullPath & " ...")

                        Try
                            System.Threading.Thread.Sleep(10)
                            ' Progress reports arrive through the FileCopyProgress handler hooked
                            ' in Load, which drives XPBar0.
                            iPod.FileSystem.CopyFileFromDevice(iPod.FileSystem.DriveLetter + track.FilePath, sFullPath)
                            sCdCopySource = sTempFile

                            sTempFile = sFullPath
                            System.Threading.Thread.Sleep(10)
                            bCopied = True

                            If DebugMode Then DebugLogger.LogUnhandledException("Copy Complete")

                        Catch ex As Exception
                            If DebugMode Then DebugLogger.LogUnhandledException("Copy Failed" & ex.Message)
                            lstErrors.Items.Add("Copy Failed: " & ex.Message)
                            ' A failed copy skips the artwork, the tagging and the temp cleanup.
                            ' bCopied stays False and bSkipFile is True, so the track stays
                            ' checked in the main list.
                            GoTo CopyOK

                        End Try
                    End If

                    If DebugMode Then DebugLogger.LogUnhandledException("About to create albumart dir.")
                    Dim iLargestImage As Long = 0 'index of the largest artwork image
                    Dim iImage As Long = 0 'artwork image we are looking at
                    Dim iLargestWidth As Long = 0 'largest artwork width found so far

                    ' Named after the artist and album, so it only exists between extraction and
                    ' the delete after tagging; the next track of the same album extracts it
                    ' again.
                    sPicPath = System.IO.Path.Combine(GetTempDirectory(), sArtistname + " - " + sAlbumName + ".jpg")

                    If Not System.IO.File.Exists(sPicPath) Then

                        ' Only a track with artwork and no art file already in the temp folder
                        ' gets an image extracted here.
                        If track.Artwork.Count > 0 Then
                            Dim sOriginalDir As String = ""
                            iLargestImage = 0
                            Try
                                ' Picks the widest image, and the strict ">" keeps the first of
                                ' equal widths. Example: widths 56, 320, 140 give iLargestImage = 1
                                ' and iLargestWidth = 320. If every width is 0, image 0 is used.
                                For iImage = 0 To track.Artwork.Count - 1
                                    If track.Artwork(CInt(iImage)).Width > iLargestWidth Then
                                        iLargestWidth = track.Artwork(CInt(iImage)).Width
                                        iLargestImage = iImage
                                    End If
                                Next

                            Catch ex As Exception

                            End Try
                            'get our biggest available image 
                            Dim bTestGetImage As System.Drawing.Bitmap
                            ' If LoadFromFile throws, the error reaches the outer handler of the
                            ' run rather than any per-track Catch.
                            bTestGetImage = track.Artwork(CInt(iLargestImage)).LoadFromFile()
                            If bTestGetImage IsNot Nothing Then

                                Try
                                    bTestGetImage.Save(sPicPath)
                                    If DebugMode Then DebugLogger.LogUnhandledException("Full Image saved")
                                Catch ex As Exception
                                    If DebugMode Then DebugLogger.LogUnhandledException("Artwork Copy failed:" & ex.Message)
                                End Try
                                ' Disposed once saving is done, whether the save worked or not, so
                                ' the bitmap never outlives this step.
                                bTestGetImage.Dispose()

                            End If
                            iLargestImage = 0
                        End If
                    End If

                    Try
                        lblCurrentFile.Text = LangText(244) & Strings.Left(track.Title, 90) & "...." 'Creating TagLib# entry for

                        System.Windows.Forms.Application.DoEvents()

                        ' Opens the copied file for tagging; if the file cannot be opened, the
                        ' outer Catch skips every tag.
                        Dim FileTagLib As TagLib.File = TagLib.File.Create(sFullPath)

                        If DebugMode Then DebugLogger.LogUnhandledException("Started Setting LibTag Data")
                        Try
                            ' Each field has its own Try, so a missing value, such as a Nothing
                            ' composer, skips only that field and the rest are still written.
                            Try
                                FileTagLib.Tag.Title = track.Title.ToString()
                            Catch ex As Exception
                            End Try
                            Dim sNewPerformer(0) As String
                            sNewPerformer(0) = track.Artist
                            Try
                                FileTagLib.Tag.Performers = sNewPerformer
                            Catch ex As Exception
                            End Try


                            Try
                                FileTagLib.Tag.Album = track.Album.ToString()
                            Catch ex As Exception
                            End Try
                            Try
                                Dim NewComposer(0) As String
                                NewComposer(0) = track.Composer.ToString()
                                FileTagLib.Tag.Composers = NewComposer
                            Catch ex As Exception

                            End Try
                            Try
                                Dim NewGenre(0) As String
                                NewGenre(0) = track.Genre.ToString()

                                FileTagLib.Tag.Genres = NewGenre
                            Catch ex As Exception
                            End Try
                            Try
                                FileTagLib.Tag.Track = track.TrackNumber
                            Catch ex As Exception
                            End Try
                            Try
                                FileTagLib.Tag.Year = track.Year
                            Catch ex As Exception
                            End Try
                            Try
                                FileTagLib.Tag.Comment = track.Comment.ToString()
                            Catch ex As Exception
                            End Try
                            Try
                                FileTagLib.Tag.Disc = track.DiscNumber
                            Catch ex As Exception

                            End Try
                            Try
                                FileTagLib.Tag.DiscCount = track.TotalDiscCount
                            Catch ex As Exception
                            End Try
                            Try
                                FileTagLib.Tag.TrackCount = track.AlbumTrackCount
                            Catch ex As Exception
                            End Try
                            Try
                                ' Saves the text tags first; the cover is added and saved
                                ' afterwards, so a bad picture cannot undo the text tags.
                                FileTagLib.Save()
                            Catch ex As Exception
                            End Try
                            ' Shows this file as finished even when some tag writes were skipped.
                            XPBar0.Value = 100
                            Try
                                ' sPicPath was just built by Path.Combine and is never empty here.
                                ' When no art file exists, CreateFromPath throws and the Catch
                                ' leaves the file without a cover.
                                If sPicPath <> "" Then
                                    Dim sPicture As TagLib.Picture = TagLib.Picture.CreateFromPath(sPicPath)
                                    sPicture.Type = TagLib.PictureType.FrontCover
                                    sPicture.Description = "Front Cover"
                                    FileTagLib.Tag.Pictures = New TagLib.IPicture() {sPicture}
                                    If DebugMode Then DebugLogger.LogUnhandledException("About to copy CD file with TAGS")
                                    FileTagLib.Save()
                                    lblCurrentFile.Text = LangText(248) & Strings.Left(track.Title, 90) & "....... " ' For File
                                    System.Windows.Forms.Application.DoEvents()
                                Else
                                End If
                            Catch ex As Exception
                                If sPicPath = "" Then
                                Else
                                End If

                            End Try
                        Catch ex As Exception

                        End Try
                    Catch ex As Exception
                    End Try

                    ' now kill the art 
                    Try
                        ' Removes the art so the next track cannot pick up this album's cover.
                        If System.IO.File.Exists(sPicPath) Then System.IO.File.Delete(sPicPath)
                    Catch ex As Exception
                    End Try

                    Try
                        ' Deletes the temp name recorded before the copy, if a file by that name
                        ' exists.
                        If System.IO.File.Exists(sCdCopySource) Then System.IO.File.Delete(sCdCopySource)
                    Catch ex As Exception
                    End Try

                End If 'bSkipFile

CopyOK:
                Try
                    ' Overall percentage, for example 3 of 12 tracks gives 25. The guard stops the
                    ' value being changed once it has reached 100.
                    If XPBar1.Value < 100 Then XPBar1.Value = CInt((iCount / CopyTracks.Count) * 100) 'show me a percentage
                Catch ex As Exception

                End Try
                ' Unchecks tracks that were copied or knowingly left out (bSkipFile False). An
                ' attempted copy that failed stays checked, so it can be run again.
                If bCopied = True Or bSkipFile = False Then
                    Try
                        '........ if we positively haven't copied the file because we skipped it
                        '         or if the file has actually been successfully copied then continue

                        frmStart.olvSongs.UncheckObject(track)
                    Catch ex As Exception
                    End Try
                End If

                Application.DoEvents()

Continue_to_Next:
                'now confirm we are at 100% loop
                XPBarLoop.Value = 100
                If DebugMode Then DebugLogger.LogUnhandledException("copy count snap=" & iCount & ":" & CopyTracks.Count)

                Try

                    'get rid of whatever we can
                    If iCount Mod 10 = 0 Then
                        ' Forces a garbage collection every tenth track, which frees the bitmaps
                        ' and TagLib objects of a long run.
                        GC.Collect()
                    End If

                Catch ex As Exception

                End Try
                Try

                    ' Deletes the temporary .tagdb files matching this pattern after each track;
                    ' Kill throws when nothing matches, and the Catch ignores that.
                    Kill(Path.GetTempPath + "iDumpClassic2013*.tagdb")

                Catch ex As Exception

                End Try

            Next 'track copy loop
Show_Results:

            ' The results are reached both at the end of the loop and by a user stop, so the
            ' overall gauge is forced to full either way.
            XPBar1.Value = 100 ' old overall gauge 

            If lstErrors.Items.Count > 0 Then

                ' Grows the window to show lstErrors when it has any entries; LinkLabel1 toggles
                ' the same area by hand.
                Me.Height = 370
            End If

            lstErrors.Refresh()
            'here we report the start and end time of the copy

            lblCurrentFile.Text = LangText(54) & ": " & sStartTime & Chr(13) & LangText(10) & ": " & GetTime() 'copy complete
            Me.Refresh()
            frmStart.Refresh()
            ' Done caption. The button caption set below is what makes the next cmdCancel click
            ' close the form.
            lblCopying.Text = LangText(53) 'change to cdone

            cmdCancel.Text = LangText(15)

            DebugLog("******* user stopped copy no error")

            DebugLog("******* overall stopp no errors================================")

            cmdCancel.Enabled = True
            bData = False

            ' Stops the cycling activity bar and leaves it full.
            tmrTimer.Enabled = False
            XPBarLoop.Value = 100

            If DebugMode Then DebugLogger.LogUnhandledException("End Of Copy SUB")

        Catch ex As Exception
            ' Any exception not handled per track ends the run here; it is logged and then passed
            ' to ReportCrash.
            DebugLogger.LogUnhandledException(Err.Description & " in tmrStart_Tick on line:  " & Erl)
            ReportCrash(ex)
        End Try
    End Sub 'timer subcopy

    Private Sub FrmCopy_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

    End Sub

    Private Sub FrmCopy_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Same temp .tagdb cleanup as after each track, so a cancelled or failed run leaves
            ' none behind.
            Kill(Path.GetTempPath + "iDumpClassic2013*.tagdb")

        Catch ex As Exception

        End Try
        ' Unhooks the handler added in Load, so copy progress is no longer sent to this form's
        ' XPBar0 after it closes.
        RemoveHandler iPod.FileSystem.FileCopyProgress, AddressOf FileCopy

    End Sub

    ''' <summary>
    ''' Turns off cross-thread checks, sets the captions, and lowercases the output template so the
    ''' case-sensitive token Replace calls in the copy loop match. It then hooks the progress
    ''' handler and starts tmrStart, which begins the copy once the form has loaded. The LangText(9)
    ''' caption set here is what cmdCancel checks to tell that a run is active.
    ''' </summary>
    Private Sub FrmCopy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
7360:   On Error GoTo Err_
7370:   Control.CheckForIllegalCrossThreadCalls = False
7380:   lstErrors.Items.Clear()

7390:   Me.Text = LangText(56) 'copying
7400:   lblCopying.Text = LangText(8)

7410:   cmdCancel.Text = LangText(9)


7420:   frmStart.txtOutPutFormat.Text = LCase(frmStart.txtOutPutFormat.Text)
7430:   iPod.FileSystem.FailsafeMode = False


7440:   AddHandler iPod.FileSystem.FileCopyProgress, AddressOf FileCopy 'handle our progress bar nicely.


7450:   tmrStart.Enabled = True
7460:   Exit Sub

' Logs the failure and resumes, so one failed setup step does not stop the timer from being
' started.
Err_:

7470:   DebugLogger.LogUnhandledException(Err.Description & " in FrmCopy_Load on line:  " & Erl)

7480:   Resume Next

    End Sub

    ''' <summary>
    ''' Handler for FileCopyProgress; it turns bytes into a percentage, so 2,500,000 of 10,000,000
    ''' gives 25. A zero fileLength makes the division non-finite, and CInt then throws.
    ''' </summary>
    Private Sub FileCopy(ByVal fileLength As Int64, ByVal bytesTransferred As Int64)
        XPBar0.Value = CInt((bytesTransferred / fileLength) * 100)
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Toggles the window between its compact height of 156 and its expanded height of 358, which
    ''' shows or hides the error list.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If Me.Height <= 156 Then
            Me.Height = 358
        Else
            Me.Height = 156
        End If
    End Sub

    ''' <summary>
    ''' Activity indicator that climbs by one per tick and wraps from 100 to 0. It runs only while
    ''' tmrStart_Tick has it enabled.
    ''' </summary>
    Private Sub tmrTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrTimer.Tick
        If XPBarLoop.Value < 100 Then
            XPBarLoop.Value += 1
        Else
            XPBarLoop.Value = 0
        End If
        System.Windows.Forms.Application.DoEvents()

    End Sub
End Class

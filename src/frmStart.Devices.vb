Option Compare Text
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports PodLib
Imports PodLib.Parsers
Imports PodLib.Parsers.Helpers
Imports PodLib.Parsers.iTunesDB
Imports System.Threading
Imports System.IO


Partial Public Class frmStart
    Inherits System.Windows.Forms.Form

    'Also used for searching an iPod

    ''' <summary>
    ''' Rebuilds the device list. It first tries a direct connection, then checks ready removable
    ''' drives that hold a marker file. It fills both combos and binds the first device's songs.
    ''' With no device it offers a retry or exits.
    ''' </summary>
    Private Sub FindiPods()

        Dim iPodisOK As Boolean
' A retry jumps back here, so everything below runs again: the worker is restarted, and the lists,
' combos and grid are cleared before the new scan.
ReSearch:
        ModMain.bInFindiPods = True
        Dim iDrive As DriveInfo

        Try

            PodLib.DebugLogger.LogUnhandledException("FindiPods has started")
            SaveSetting("iDumpClassic", "startup", "iPodFailSafe", "")
            'Wait for the process that runs in the background to be done
            BackgroundWorkerSplash.RunWorkerAsync()

            Dim cnt As Long

            ' Pumps messages for roughly 100 x 15 ms = 1.5 s so the form stays responsive. This is
            ' a fixed delay and does not wait for the worker to finish.
            For cnt = 1 To 100
                Thread.Sleep(15)
                Application.DoEvents()
            Next

        Catch ex As Exception
            'Ignore errors if forms get closed
            PodLib.DebugLogger.LogUnhandledException(ex.Message)
        End Try

        cboiDevices.Items.Clear()
        ModMain.iPods.Clear()
        ModMain.iPodGuid.Clear()
        Me.olvSongs.DataSource = Nothing
        Me.olvSongs.Items.Clear()
        txtSearch.Text = ""
        cboiDevices.Text = ""
        cboPlaylists.Text = ""

        Me.sBarStatus2.Text = "Detecting Devices"

        iPodisOK = False

        'Search for iPods
        mSkipCBOipodupdate = True
        cboiDevices.Items.Clear()

        PodLib.DebugLogger.LogUnhandledException("Searching for iPods")
        PodLib.DebugLogger.LogUnhandledException("Looking at drive C if no iPod found")
        PodLib.DebugLogger.LogUnhandledException("Waiting For 2 iPods to start")

        iPodisOK = False
        PodLib.DebugLogger.LogUnhandledException("Scanning for iPods")
        PodLib.DebugLogger.LogUnhandledException("Scanning for iPods")

        Try
            ' Only IPodNotFoundException is caught here, so any other error from the direct
            ' connection leaves FindiPods.
            ModMain.iPod = IPod.GetConnectedIPhone(IPodLoadAction.ReadOnly)
            ModMain.iPods.Add(ModMain.iPod)
            cboiDevices.Items.Add(ModMain.iPod.Playlists(0).Name)
            iPodisOK = True
            ' iPods and iPodGuid are appended together, so matching positions refer to the same
            ' device.
            ModMain.iPodGuid.Add(ModMain.iPod.DeviceInfo.FirewireId)

            PodLib.DebugLogger.LogUnhandledException("New iPod is " & ModMain.iPod.Playlists(0).Name)
            PodLib.DebugLogger.LogUnhandledException("iPod Found")

            PodLib.DebugLogger.LogUnhandledException("The iPod Control Path is " & ModMain.iPod.FileSystem.IPodControlPath.ToString)
            PodLib.DebugLogger.LogUnhandledException("The iTunes Folder Path is" & ModMain.iPod.FileSystem.ITunesFolderPath.ToString)
            PodLib.DebugLogger.LogUnhandledException("The iTunes Lock is " & ModMain.iPod.FileSystem.ITunesLockPath.ToString)
            PodLib.DebugLogger.LogUnhandledException("The SDDB Path " & ModMain.iPod.FileSystem.ITunesSDPath.ToString)
            PodLib.DebugLogger.LogUnhandledException("The PhotoDBPath " & ModMain.iPod.FileSystem.PhotoDBPath.ToString)
            PodLib.DebugLogger.LogUnhandledException("The PhotoFolderPath is " & ModMain.iPod.FileSystem.PhotoFolderPath.ToString)
            PodLib.DebugLogger.LogUnhandledException("The Play count path is " & ModMain.iPod.FileSystem.PlayCountsPath.ToString)
            PodLib.DebugLogger.LogUnhandledException("The Total Size is " & ModMain.iPod.FileSystem.TotalSize.ToString)
            PodLib.DebugLogger.LogUnhandledException("No of Playlists is " & ModMain.iPod.Playlists.Count)
            PodLib.DebugLogger.LogUnhandledException("No of Tracks is " & ModMain.iPod.Tracks.Count)

        Catch ex As PodLib.Exceptions.IPodNotFoundException
            'An Exception occured because no iPod is connected
            'Usually this is because iTunes is already running
            PodLib.DebugLogger.LogUnhandledException(ex.Message)
        End Try

        'No we look for additional iPod Classics

        PodLib.DebugLogger.LogUnhandledException("Looking for multiple iPod Classics")
        PodLib.DebugLogger.LogUnhandledException("Calling Collection")

        For Each iDrive In System.IO.DriveInfo.GetDrives()
            Try
                ' And does not short-circuit, so DriveType is read even for a drive that is not
                ' ready. Any error from that is swallowed by the outer Catch.
                If iDrive.IsReady And iDrive.DriveType = DriveType.Removable Then
                    PodLib.DebugLogger.LogUnhandledException("Drive " & iDrive.Name.ToString & " Is Ready " & iDrive.IsReady)
                    PodLib.DebugLogger.LogUnhandledException("FREE SPACE " & iDrive.TotalFreeSpace)
                    ' iDrive.Name ends in a separator, such as "E:\", so this checks for
                    ' "E:\idump.obj" in the drive root. Any one of the three marker files
                    ' qualifies the drive.
                    If IO.File.Exists(iDrive.Name.ToString & "idump.obj") _
                        Or IO.File.Exists(iDrive.Name.ToString & "iDumpProgram.lck") _
                        Or IO.File.Exists(iDrive.Name.ToString & "DownloadComplete") Then


                        Try
                            'For iTunes 11 is gets annoying file dialogue boxes when the program is run from an iPod
                            IO.File.Delete(iDrive.Name.ToString & "DownloadComplete")

                        Catch ex As Exception
                            'Do Nothing

                        End Try

                        Try
                            'For iTunes 11 is gets annoying file dialogue boxes when the program is run from an iPod
                            Kill(iDrive.Name.ToString & "iDumpProgram.lck")

                        Catch ex As Exception
                            If InStr(ex.Message, "In Use") > 0 Then
                                MsgBox("iDump is currently running and you are trying to start another version")
                            End If

                        End Try


                        'Re-introduced because of iTunes 11
                        Try
                            PodLib.DebugLogger.LogUnhandledException("Getting iPod")
                            Try
                                ' If this drive fails to load, only this drive is skipped; the For
                                ' Each goes on to the next one.
                                ModMain.iPod = IPod.GetiPodByDrive(iDrive.Name, IPodLoadAction.NoSync, "")
                                ModMain.iPods.Add(ModMain.iPod)
                                ModMain.iPodGuid.Add(ModMain.iPod.DeviceInfo.FirewireId)
                                iPodisOK = True
                                PodLib.DebugLogger.LogUnhandledException("New iPod is " + ModMain.iPod.Playlists(0).Name)
                                PodLib.DebugLogger.LogUnhandledException("iPod Found")

                                PodLib.DebugLogger.LogUnhandledException("The iPod Control Path is " & ModMain.iPod.FileSystem.IPodControlPath.ToString)
                                PodLib.DebugLogger.LogUnhandledException("The iTunes Folder Path is" & ModMain.iPod.FileSystem.ITunesFolderPath.ToString)
                                PodLib.DebugLogger.LogUnhandledException("The iTunes Lock is " & ModMain.iPod.FileSystem.ITunesLockPath.ToString)
                                PodLib.DebugLogger.LogUnhandledException("The SDDB Path " & ModMain.iPod.FileSystem.ITunesSDPath.ToString)
                                PodLib.DebugLogger.LogUnhandledException("The PhotoDBPath " & ModMain.iPod.FileSystem.PhotoDBPath.ToString)
                                PodLib.DebugLogger.LogUnhandledException("The PhotoFolderPath is " & ModMain.iPod.FileSystem.PhotoFolderPath.ToString)
                                PodLib.DebugLogger.LogUnhandledException("The Play count path is " & ModMain.iPod.FileSystem.PlayCountsPath.ToString)
                                PodLib.DebugLogger.LogUnhandledException("The Total Size is " & ModMain.iPod.FileSystem.TotalSize.ToString)
                                PodLib.DebugLogger.LogUnhandledException("No of Playlists is " & ModMain.iPod.Playlists.Count)
                                PodLib.DebugLogger.LogUnhandledException("No of Tracks is " & ModMain.iPod.Tracks.Count)

                            Catch ex As Exception
                                PodLib.DebugLogger.LogUnhandledException("One of the additional Drives exited with error " & ex.Message & " so stop searching")
                            End Try

                            PodLib.DebugLogger.LogUnhandledException("iPod Found TOP")

                        Catch ex As Exception
                            PodLib.DebugLogger.LogUnhandledException("Error while adding an additional iPod")
                        End Try

                    End If

                End If
            Catch ex As Exception
                'Ignore Errors such as accessing iPod floppy
            End Try
        Next

        PodLib.DebugLogger.LogUnhandledException("Past iPod SCAN")
        ' The search is over: the splash closes before the list fills or frmNoiPod shows.
        SaveSetting(AppName, AppSettings, "NoSplash", "Yes")
        Do While BackgroundWorkerSplash.IsBusy
            Thread.Sleep(10)
            Application.DoEvents()
        Loop

        If ModMain.iPods.Count > 0 Then

            ModMain.iPod = ModMain.iPods(0)
            cboiDevices.Items.Clear()
            ' Entries are added in iPods order, so cboiDevices.SelectedIndex can index iPods
            ' directly in the change handler.
            For Each ipx In ModMain.iPods
                For Each trklist In ipx.Playlists
                    If trklist.IsMaster Then
                        cboiDevices.Items.Add(ipx.Playlists(0).Name)
                        Exit For
                    End If
                Next
            Next

            'New Playlist Code 100
            cboPlaylists.Items.Clear()
            ' The placeholder takes index 0, so each real playlist sits one position after its
            ' place in the filtered list.
            cboPlaylists.Items.Add("No Playlist Selected")

            For Each plist In iPod.Playlists

                ' Only ordinary user playlists are offered. Master, podcast and smart playlists
                ' are left out.
                If (Not plist.IsMaster And Not plist.IsPodcastPlaylist And Not plist.IsSmartPlaylist) Then
                    cboPlaylists.Items.Add(plist.Name)
                End If

            Next

            cboiDevices.Text = iPods(0).Playlists(0).Name
            cboPlaylists.Text = "No Playlist Selected"

            ModMain.iPod = ModMain.iPods(0)

        End If

        If ModMain.iPod Is Nothing Or iPodisOK = False Or ModMain.iPods.Count <= 0 Then
            'No iPod connected
            'Here we display a message telling the user what to do next
            Try
                'Sets it to always show this message when in diagnostic mode so that the
                'program does not exit on crash
                SaveSetting("iDumpClassic", "startup", "iPodFailSafe", "0")

                Dim i As Long
                'Here we basically freeze the program at its startup screen
                For i = 1 To 8000
                    Application.DoEvents()
                Next

            Catch ex As Exception
                'Ignore any exceptions
            End Try

            ' Cleared before the dialog, so a retry happens only if the flag is set while the
            ' dialog is shown.
            ModMain.iPodRetry = False
            frmNoiPod.ShowDialog()

            If ModMain.iPodRetry Then
                PodLib.DebugLogger.LogUnhandledException("Retrying to find any iPods")
                GoTo ReSearch
            End If

            ''If we get here the iPod did not connect and the user
            ''did not click on SkyDrive so just exit the program
            Application.Exit()
            Exit Sub

        End If

        PodLib.DebugLogger.LogUnhandledException("Choose an iPod to display")

        Try
            PodLib.DebugLogger.LogUnhandledException("Set the iPod to the first one")

            'Set the iPod to first iPod because we don't always read the first iPod for some reason
            ModMain.iPod = ModMain.iPods(0)

            Dim iPodFound As Boolean = False

            ' The grid binds to the master playlist's track list. If no master exists, it falls
            ' back to playlist 0.
            For Each trklist In iPod.Playlists
                If trklist.IsMaster Then
                    'Start listing the iDevice devices iPod songs
                    olvSongs.DataSource = trklist.BindingTrackList
                    iPodFound = True
                    Exit For
                Else
                    'ignore podcast genius list

                End If
            Next

            If iPodFound = False Then
                'DOUBLE you can't access any iPods which are not the master in the new iLibrary
                olvSongs.DataSource = iPod.Playlists(0).BindingTrackList
            End If

        Catch ex As Exception
            'Ignore errors if forms get closed
            PodLib.DebugLogger.LogUnhandledException("Unexpected Error - " & ex.Message)
        End Try

        mSkipCBOipodupdate = False
        Try
            SaveSetting("iDumpClassic", "startup", "iPodFailSafe", "1")
        Catch ex As Exception
            'Ignore errors if forms get closed
            'Error at this point is normal as we move off this iPod
        End Try

        PodLib.DebugLogger.LogUnhandledException("iPod is Found flag turned off")

        'Stop looking for iPods and reset the flag that looks for new iPods to search
        'So that a search can now be started again
        'prevents search running again in background if any end user switches windows
        'Which would cause the search to start again automatically rather than the end
        bInFindiPods = False

        If Not bFinishedFirstiPodSearch Then
            'Set flag which tells us in radio we are searching for iPods
            bFinishedFirstiPodSearch = True
        End If

        If bDoAdvert Then
            'Start the advertisements
            ' At start this runs on BGfindDevices' worker, where a started timer never ticks, so the
            ' form's own thread starts it.
            Me.BeginInvoke(New MethodInvoker(Sub() tmrAdvert.Enabled = True))
        End If

    End Sub

    ''' <summary>
    ''' Switches the current device and refreshes the playlist combo and status bar. It assumes
    ''' SelectedIndex is a valid position in iPods; -1 would fail the lookup.
    ''' </summary>
    Private Sub cboiDevices_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboiDevices.SelectedIndexChanged

        If mSkipCBOipodupdate = True Then
            Exit Sub
        End If

        ModMain.iPod = ModMain.iPods(cboiDevices.SelectedIndex)

        cboPlaylists.Items.Clear()
        cboPlaylists.Items.Add("No Playlist Selected")

        For Each plist In iPod.Playlists
            'Here we try and get the Playlists Correct
            If (Not plist.IsMaster And Not plist.IsPodcastPlaylist And Not plist.IsSmartPlaylist) Then
                cboPlaylists.Items.Add(plist.Name)
            End If

        Next

        cboPlaylists.Text = "No Playlist Selected"

        Dim iPlaylistX As PodLib.Parsers.iTunesDB.Playlist
        ' The totals always describe playlist 0, whatever is chosen in cboPlaylists.
        iPlaylistX = ModMain.iPod.Playlists(0)

        Dim iTrackX As PodLib.Parsers.iTunesDB.Track
        Dim iLength As Long = 0
        Dim iSize As Long = 0

        ' Sums the track sizes, for example 4,000,000 + 3,500,000 bytes gives iSize = 7,500,000.
        For Each iTrackX In iPlaylistX.Tracks
            iLength = iLength + iTrackX.Length.Seconds
            iSize = iSize + iTrackX.FileSize.ByteCount
        Next

        ' The track count is appended after the size text, separated by a space.
        Dim sInfoString = String.Format("Duration: {0}", PodLib.Parsers.Helpers.GetTimeString(iLength)) & " Playlist Size " & String.Format("{0}", PodLib.Parsers.Helpers.GetFileSizeString(iSize, 3) & " " & iPlaylistX.TrackCount)

        Me.sBarStatus2.Text = sInfoString
        Me.sBarSongs2.Text = "No of Songs " & iPlaylistX.TrackCount

    End Sub

End Class

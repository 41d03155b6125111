Imports iDumpClassic2013

Namespace iDumpClassic2013.Tests

    ''' <summary>
    ''' Finding iPods at start and on demand, switching device and playlist, filtering the list.
    ''' </summary>
    Public Class SearchTests
        Inherits ProgramTest

        ''' <summary>
        ''' The sample titles in track order. This is the expected row order when no playlist is
        ''' chosen.
        ''' </summary>
        Private Shared ReadOnly AllTitles As String() = {"Morning Tone", "Evening Tone", "Square Dance", "Untitled Hum", "Weekly Beeps Episode 1"}

        Friend Shared Function Titles(ByVal main As frmStart) As String()
            ' Reads each row's text in the Title column, found by olvTitle.Index, in the order the
            ' rows are shown.
            Return Enumerable.Range(0, main.olvSongs.Items.Count).Select(Function(i) main.olvSongs.Items(i).SubItems(main.olvTitle.Index).Text).ToArray()
        End Function

        Private Shared Function SplashShown() As Boolean
            ' True while any shown form is a frmSplash.
            Return Ui.Shown(Function(f) TypeOf f Is frmSplash) IsNot Nothing
        End Function

        <Fact>
        Public Sub StartShowsTheSplashThenListsTheDeviceItsPlaylistsAndAllItsTracks()
            Ui.Run(Sub()
                       Dim main As frmStart = TheProgram.Start(TheProgram.NewFolder(True))
                       ' The three waits run in order: the splash appears, then rows arrive, then
                       ' the splash closes.
                       Ui.WaitFor(AddressOf SplashShown)
                       Ui.WaitFor(Function() main.olvSongs.Items.Count > 0)
                       Ui.WaitFor(Function() Not SplashShown())

                       Assert.Equal("Sample iPod", main.cboiDevices.Text)
                       ' Of the four sample playlists, only "Road Trip" is expected after the
                       ' placeholder. The master, the smart "Top Rated" and the podcast playlist
                       ' are not.
                       Assert.Equal({"No Playlist Selected", "Road Trip"}, main.cboPlaylists.Items.Cast(Of String)())
                       Assert.Equal(AllTitles, Titles(main))
                   End Sub)
        End Sub

        <Fact>
        Public Sub SearchForiPodsFindsTheDeviceAgain()
            Ui.Run(Sub()
                       Dim device As String = TheProgram.NewFolder(True)
                       Dim main As frmStart = TheProgram.StartListed(device)
                       Dim writer As ITunesDbWriter = ITunesDbWriter.Sample()
                       ' These three steps leave a database with only track 103, held by the
                       ' master playlist alone.
                       writer.Tracks.RemoveAll(Function(t) t.Id <> 103)
                       writer.Playlists.RemoveRange(1, writer.Playlists.Count - 1)
                       writer.Playlists(0).TrackIds.RemoveAll(Function(id) id <> 103)
                       ' The new database overwrites the one the program loaded at start.
                       writer.WriteToDevice(device)

                       main.mnuSearch2.PerformClick()

                       ' This is checked straight after the click with no wait, so the list must
                       ' already be rebuilt when PerformClick returns.
                       Assert.Equal({"Square Dance"}, Titles(main))
                       Ui.WaitFor(Function() Not SplashShown(), 5)
                   End Sub)
        End Sub

        <Fact>
        Public Sub ChoosingAPlaylistShowsItsTracksInItsOrderAndThePlaceholderShowsAllAgain()
            Ui.Run(Sub()
                       Dim main As frmStart = TheProgram.StartListed()

                       main.cboPlaylists.SelectedItem = "Road Trip"
                       ' The rows follow the playlist's id order {103, 101}, not the track order.
                       Assert.Equal({"Square Dance", "Morning Tone"}, Titles(main))
                       Assert.Equal("Total Songs: 2", main.sBarSongs2.Text)

                       main.cboPlaylists.SelectedItem = "No Playlist Selected"
                       Assert.Equal(AllTitles, Titles(main))
                       Assert.Equal("Total Songs: 5", main.sBarSongs2.Text)
                   End Sub)
        End Sub

        <Fact>
        Public Sub TypingFiltersTheRowsAndThePictureClearsTheSearch()
            Ui.Run(Sub()
                       Dim main As frmStart = TheProgram.StartListed()

                       ' Neither title contains "sine w". The two expected rows are the tracks
                       ' whose artist contains it in another case.
                       main.txtSearch.Text = "sine w"
                       Assert.Equal({"Morning Tone", "Evening Tone"}, Titles(main))
                       Assert.StartsWith("Filtered from 5 to 2 objects in ", main.sBarStatus2.Text)

                       Ui.Click(main, "picClearSearch")
                       Assert.Equal("", main.txtSearch.Text)
                       Assert.Equal(AllTitles, Titles(main))
                   End Sub)
        End Sub

        <Fact>
        Public Sub WithNoDeviceTheDialogShowsAndRetryFindsTheDeviceOnceItIsThere()
            Ui.Run(Sub()
                       ' The database is written later, so the start is expected to find no
                       ' device.
                       Dim device As String = TheProgram.NewFolder()
                       Dim main As frmStart = TheProgram.Start(device)
                       Ui.WaitFor(Function() Ui.Shown(Function(f) TypeOf f Is frmNoiPod) IsNot Nothing)
                       ' The no-device dialog shows instead of the splash.
                       Assert.False(SplashShown())

                       ' The database is written while the dialog is still open, so Retry can find
                       ' it.
                       ITunesDbWriter.WriteSampleDevice(device)
                       Dim dialog = CType(Ui.Shown(Function(f) TypeOf f Is frmNoiPod), frmNoiPod)
                       ' The dialog's button is clicked on the dialog's own thread.
                       Ui.OnItsThread(dialog, Sub() dialog.cmdRetry.PerformClick())

                       ' All five sample tracks are expected once the retry succeeds.
                       Ui.WaitFor(Function() main.olvSongs.Items.Count = 5)
                       Assert.Equal("Sample iPod", main.cboiDevices.Text)
                   End Sub)
        End Sub

        <Fact>
        Public Sub ChangingTheDeviceShowsThatDevicesPlaylistsTotalsAndTracks()
            Ui.Run(Sub()
                       Dim main As frmStart = TheProgram.StartListed()
                       Dim second As String = TheProgram.NewFolder(True)
                       Dim writer As ITunesDbWriter = ITunesDbWriter.Sample()
                       ' The second device's master keeps only tracks 101 and 102, and "Road Trip"
                       ' is renamed "Gym", so each assertion below can only match this device.
                       writer.Playlists(0).Name = "Second iPod"
                       writer.Playlists(0).TrackIds.RemoveAll(Function(id) id > 102)
                       writer.Playlists(1).Name = "Gym"
                       writer.WriteToDevice(second)
                       ' Two devices come only from the drive scan, so they go into the program's own list.
                       ModMain.iPods.Add(PodLib.IPod.GetiPodByDrive(second, PodLib.IPodLoadAction.NoSync, ""))
                       ' The box's entry at index 1 matches the name of the device added to
                       ' ModMain.iPods above.
                       main.cboiDevices.Items.Add("Second iPod")

                       main.cboiDevices.SelectedIndex = 1

                       Assert.Equal({"No Playlist Selected", "Gym"}, main.cboPlaylists.Items.Cast(Of String)())
                       Assert.StartsWith("Duration: ", main.sBarStatus2.Text)
                       ' Switching devices is expected to show "No of Songs", unlike the "Total
                       ' Songs" text that choosing a playlist shows.
                       Assert.Equal("No of Songs 2", main.sBarSongs2.Text)
                       Assert.Equal({"Morning Tone", "Evening Tone"}, Titles(main))
                   End Sub)
        End Sub

        <Fact>
        Public Sub APlaylistOfOver2000TracksShowsTheWaitWindowUntilItIsListed()
            Ui.Run(Sub()
                       Dim device As String = TheProgram.NewFolder(True)
                       Dim writer As ITunesDbWriter = ITunesDbWriter.Sample()
                       ' Adds tracks 1000 to 3099 to "Road Trip", making 2102 entries.
                       writer.AddOver2000Tracks(writer.Playlists(1))
                       ' The master also gets the 2100 new tracks, so the full list holds 2105
                       ' rows.
                       writer.Playlists(0).TrackIds.AddRange(Enumerable.Range(1000, 2100))
                       writer.WriteToDevice(device)
                       Dim main As frmStart = TheProgram.StartListed(device)

                       ' ShownWhile is expected to see a frmBuildList during the selection.
                       Assert.True(Ui.ShownWhile(Of frmBuildList)(Sub() main.cboPlaylists.SelectedItem = "Road Trip"))
                       Assert.Equal(2102, main.olvSongs.Items.Count)
                       Ui.WaitFor(Function() Ui.Shown(Function(f) TypeOf f Is frmBuildList) Is Nothing, 5)

                       ' Another large list chosen while the wait window shows is the one listed.
                       Ui.WhenShown(Function(f) TypeOf f Is frmBuildList, Sub(f) main.cboPlaylists.SelectedItem = "Road Trip")
                       main.cboPlaylists.SelectedItem = "No Playlist Selected"
                       ' The count is 2102, not 2105: the handler switched back to "Road Trip"
                       ' while the wait window for the full list showed.
                       Assert.Equal(2102, main.olvSongs.Items.Count)
                       Assert.Equal("Total Songs: 2102", main.sBarSongs2.Text)
                       Ui.WaitFor(Function() Ui.Shown(Function(f) TypeOf f Is frmBuildList) Is Nothing, 5)
                   End Sub)
        End Sub

        <Fact>
        Public Sub WithNoDeviceTheDialogsOtherButtonEndsTheProgram()
            Ui.Run(Sub()
                       Dim main As frmStart = TheProgram.Start(TheProgram.NewFolder())
                       Ui.WaitFor(Function() Ui.Shown(Function(f) TypeOf f Is frmNoiPod) IsNot Nothing)

                       Dim dialog = CType(Ui.Shown(Function(f) TypeOf f Is frmNoiPod), frmNoiPod)
                       ' Cancel is clicked on the dialog's own thread, like Retry in the test
                       ' above.
                       Ui.OnItsThread(dialog, Sub() dialog.cmdCancel.PerformClick())

                       Ui.WaitFor(Function() main.IsDisposed)
                       ' Besides the main window, no form may stay open.
                       Assert.Empty(Application.OpenForms)
                   End Sub)
        End Sub
    End Class

End Namespace

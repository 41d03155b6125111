Imports System.Text.RegularExpressions
Imports iDumpClassic2013
Imports PodLib.Parsers.iTunesDB

Namespace iDumpClassic2013.Tests

    ''' <summary>
    ''' Checking tracks and copying them, tagged and with cover art, into the output folder.
    ''' </summary>
    Public Class CopyTests
        Inherits ProgramTest

        ' The names the copy builds from the format "\artist - \title" (see FrmCopy.tmrStart_Tick).
        Private Const Morning As String = "The Sine Waves - Morning Tone filepath:ABCD.mp3"
        ''' <summary>
        ''' With Morning above and Square below, these are the exact file names the copy is expected
        ''' to write for the three sample tracks under the format "\artist - \title".
        ''' CopyOverExisting lists them in this order, which is the order the tracks are copied.
        ''' </summary>
        Private Const Evening As String = "The Sine Waves - Evening Tone filepath:EFGH.mp3"
        Private Const Square As String = "Pulse Width - Square Dance filepath:IJKL.mp3"

        ''' <summary>
        ''' Looks a track up by exact title in the first playlist. First throws when no track has
        ''' that title, so a misspelt title fails the test here rather than later.
        ''' </summary>
        Private Shared Function Track(ByVal title As String) As Track
            Return ModMain.iPod.Playlists(0).Tracks.First(Function(t) t.Title = title)
        End Function

        ''' <summary>
        ''' The order follows the grid's CheckedObjects, and callers compare the result with
        ''' Assert.Equal, so both the order and the count matter.
        ''' </summary>
        Private Shared Function CheckedTitles(ByVal main As frmStart) As String()
            Return main.olvSongs.CheckedObjects.Cast(Of Track)().Select(Function(t) t.Title).ToArray()
        End Function

        Private Shared Sub SelectRows(ByVal main As frmStart, ByVal ParamArray titles As String())
            ' The selection is cleared first, so each call leaves exactly the named rows selected,
            ' and a call with no titles leaves none selected.
            main.olvSongs.DeselectAll()
            For Each title In titles
                main.olvSongs.SelectObject(Track(title))
            Next
        End Sub

        ''' <summary>
        ''' Checks the tracks through the context menu and waits for the Copy button to turn on.
        ''' </summary>
        Private Shared Sub Check(ByVal main As frmStart, ByVal ParamArray titles As String())
            SelectRows(main, titles)
            ' The menu item checks the selected rows; the Copy button is not turned on at once but
            ' only after the program next checks the list, hence the wait of up to 5 below.
            main.mnuSelect.PerformClick()
            Ui.WaitFor(Function() main.cmdCopy.Enabled, 5)
        End Sub

        ''' <summary>
        ''' Starts the main form with the given output folder and the format "\artist - \title".
        ''' </summary>
        Private Shared Function StartWithOutput(ByVal output As String, Optional ByVal device As String = Nothing) As frmStart
            ' The output folder and the format are set after the list has loaded, so each test
            ' starts from the same format whatever the form had before.
            Dim main As frmStart = TheProgram.StartListed(device)
            main.txtBrowsePath.Text = output
            main.txtOutPutFormat.Text = "\artist - \title"
            Return main
        End Function

        ''' <summary>
        ''' Starts a copy and, inside its window's modal loop, lets watch see the window first, waits
        ''' for the copy to end and closes the window with its Close button. Gives what the window
        ''' said last about the files.
        ''' </summary>
        Private Shared Function RunCopy(ByVal start As Action, Optional ByVal watch As Action(Of FrmCopy) = Nothing) As String
            ' This stays Nothing if no copy window ever shows, so the NotNull check below fails
            ' instead of returning an empty result.
            Dim ending As String = Nothing
            ' The copy window is modal, so start does not return until that window closes. The
            ' handler must therefore be registered before start, and it does all its work from
            ' inside the window's own message loop.
            Ui.WhenShown(Function(f) TypeOf f Is FrmCopy,
                         Sub(f)
                             Dim window = CType(f, FrmCopy)
                             If watch IsNot Nothing Then watch(window)
                             ' Cancel doubles as Close. The copy has ended once the button is
                             ' enabled again and shows LangText(15), so the label is read only
                             ' after that.
                             Ui.WaitFor(Function() window.cmdCancel.Enabled AndAlso window.cmdCancel.Text = CStr(ModMain.LangText(15)))
                             ' The label is read before the click, because the click closes and
                             ' disposes the window.
                             ending = window.lblCurrentFile.Text
                             window.cmdCancel.PerformClick()
                         End Sub)
            ' Returns only after the window has closed, so ending has been set by the time the
            ' check below runs.
            start()
            Assert.NotNull(ending)
            Return ending
        End Function

        ''' <summary>
        ''' The audio between the tags, which a copy must leave as it is.
        ''' </summary>
        Private Shared Function Audio(ByVal file As String) As Byte()
            ' TagLib's invariant positions bound the media data between any leading and trailing
            ' tags. For example, a 10,128-byte file with a 1,000-byte tag at the front and a
            ' 128-byte tag at the end gives start 1000 and end 10000. That yields 9,000 audio
            ' bytes, which can be compared even after the copy rewrites the tags.
            Dim start, [end] As Long
            Using tagged As TagLib.File = TagLib.File.Create(file)
                start = tagged.InvariantStartPosition
                [end] = tagged.InvariantEndPosition
            End Using
            Return IO.File.ReadAllBytes(file).Skip(CInt(start)).Take(CInt([end] - start)).ToArray()
        End Function

        ''' <summary>
        ''' Copies Morning Tone, Evening Tone and Square Dance into a new folder that already holds
        ''' the first and the last, answering each existing-file question with the button given, and
        ''' checks the files asked about and the files the copy wrote, in track order.
        ''' </summary>
        Private Shared Sub CopyOverExisting(ByVal main As frmStart, ByVal answer As String, ByVal asked As String(), ByVal written As String())
            ' Morning and Square are seeded with the text "old" and Evening is left absent. A file
            ' whose content is no longer "old" therefore counts as written by the copy.
            Dim output As String = TheProgram.NewFolder()
            For Each name In {Morning, Square}
                File.WriteAllText(Path.Combine(output, name), "old")
            Next
            main.txtBrowsePath.Text = output
            Check(main, "Morning Tone", "Evening Tone", "Square Dance")
            Dim questions As New List(Of FrmCopyError)
            ' A Forms timer runs on the UI thread and keeps ticking inside the copy window's modal
            ' loop. Polling every 50 ms lets it find each existing-file question as it appears and
            ' answer it.
            Dim answering As New System.Windows.Forms.Timer With {.Interval = 50, .Enabled = True}
            AddHandler answering.Tick, Sub()
                                           ' Windows already answered are skipped. Without that, a
                                           ' question that is still closing could be clicked a
                                           ' second time and counted twice.
                                           Dim question = CType(Ui.Shown(Function(f) TypeOf f Is FrmCopyError AndAlso Not questions.Contains(CType(f, FrmCopyError))), FrmCopyError)
                                           If question Is Nothing Then Exit Sub
                                           questions.Add(question)
                                           ' Clicks the question's button by the given name, for
                                           ' example "XPYes" or "XPNoAll".
                                           Ui.Click(question, answer)
                                       End Sub
            RunCopy(AddressOf main.cmdCopy.PerformClick)
            ' Stops the timer so it cannot answer questions raised by a later call to this method
            ' on the same form.
            answering.Dispose()
            ' Each question shows, in txtRename, the name of the file it asks about, so this
            ' checks both which files were asked about and the order of asking.
            Assert.Equal(asked, questions.Select(Function(q) q.txtRename.Text))
            ' Evening never exists beforehand, so it is written whenever the copy runs at all.
            ' Filtering the fixed list keeps the track order for the comparison.
            Assert.Equal(written, {Morning, Evening, Square}.Where(Function(n) File.Exists(Path.Combine(output, n)) AndAlso File.ReadAllText(Path.Combine(output, n)) <> "old"))
        End Sub

        <Fact>
        Public Sub ContextMenuChecksAndUnchecksTheSelectedRowsOrEveryRow()
            Ui.Run(Sub()
                       Dim main As frmStart = TheProgram.StartListed()

                       SelectRows(main, "Morning Tone", "Square Dance")
                       ' The status bar counts selected rows, not checked ones, so two selected
                       ' rows show LangText(39) followed by " 2".
                       Assert.Equal(ModMain.LangText(39) & " 2", main.sBarSelected2.Text)
                       main.mnuSelect.PerformClick()
                       Assert.Equal({"Morning Tone", "Square Dance"}, CheckedTitles(main))

                       SelectRows(main, "Square Dance")
                       ' Deselect unchecks only the selected row and leaves the other checked row
                       ' alone.
                       main.mnuDeselect.PerformClick()
                       Assert.Equal({"Morning Tone"}, CheckedTitles(main))

                       main.mnuSelectAll.PerformClick()
                       ' Select All checks every row of the sample list, which here is five
                       ' tracks.
                       Assert.Equal(5, CheckedTitles(main).Length)

                       main.mnuDeselectAll.PerformClick()
                       Assert.Empty(CheckedTitles(main))
                   End Sub)
        End Sub

        <Fact>
        Public Sub CopyAndStartCopyAreOnOnlyWhileATrackIsCheckedAndCopySaysWhenNoneIs()
            Ui.Run(Sub()
                       Dim main As frmStart = TheProgram.StartListed()
                       ' Both copy commands start off, because nothing is checked yet.
                       Assert.False(main.cmdCopy.Enabled)
                       Assert.False(main.mnuCopy2.Enabled)

                       Check(main, "Square Dance")
                       Assert.True(main.mnuCopy2.Enabled)

                       ' Its box clicked off, then Copy clicked before the next check of the list.
                       main.olvSongs.UncheckObject(Track("Square Dance"))
                       Dim message As String = Nothing
                       Ui.WhenShown(AddressOf Ui.IsMessageBox, Sub(box)
                                                                   message = Ui.MessageText(box)
                                                                   box.Close()
                                                               End Sub)
                       ' The message box is modal, so this click returns only after the handler
                       ' above has read the box and closed it.
                       main.cmdCopy.PerformClick()
                       Assert.Equal("No track/s checked", message)
                       ' The commands turn off on the program's next check of the list rather than
                       ' at once, hence the wait of up to 5.
                       Ui.WaitFor(Function() Not main.cmdCopy.Enabled AndAlso Not main.mnuCopy2.Enabled, 5)
                   End Sub)
        End Sub

        <Fact>
        Public Sub SelectAllAndDeselectAllOnOver2000TracksShowTheWaitWindowWhileTheyWork()
            Ui.Run(Sub()
                       Dim device As String = TheProgram.NewFolder(True)
                       Dim writer As ITunesDbWriter = ITunesDbWriter.Sample()
                       ' This device list is large enough that Select All and Deselect All run
                       ' through the wait window and the background worker, rather than working at
                       ' once.
                       writer.AddOver2000Tracks(writer.Playlists(0))
                       writer.WriteToDevice(device)
                       Dim main As frmStart = TheProgram.StartListed(device)
                       SelectRows(main, "Square Dance")

                       For Each item In {main.mnuSelectAll, main.mnuDeselectAll}
                           ' ShownWhile reports whether a FrmMultiSelect appeared while the click
                           ' ran. The item's name is passed as the failure message, so a failure
                           ' says which command misbehaved.
                           Assert.True(Ui.ShownWhile(Of FrmMultiSelect)(AddressOf item.PerformClick), item.Name)
                           Assert.Equal(If(item Is main.mnuSelectAll, 2105, 0), CheckedTitles(main).Length)
                           ' The loop waits for the wait window to go and the worker to finish.
                           ' Otherwise the Deselect All click could start while Select All's
                           ' background work is still running.
                           Ui.WaitFor(Function() Ui.Shown(Function(f) TypeOf f Is FrmMultiSelect) Is Nothing AndAlso Not main.backgroundWorkerMultiSelect.IsBusy, 10)
                       Next
                   End Sub)
        End Sub

        <Fact>
        Public Sub CopyWritesEachCheckedTrackUnchangedToItsNameAndUnchecksIt()
            Ui.Run(Sub()
                       Dim device As String = TheProgram.NewFolder(True)
                       Dim output As String = TheProgram.NewFolder()
                       Dim main As frmStart = StartWithOutput(output, device)
                       Check(main, "Morning Tone", "Square Dance", "Untitled Hum")
                       Dim progress As New List(Of String)

                       ' The watch runs as soon as the window shows, before any copying, so every
                       ' progress text is recorded from the first one onward.
                       Dim ending As String = RunCopy(AddressOf main.cmdCopy.PerformClick,
                                                      Sub(w) AddHandler w.lblCopying.TextChanged, Sub() progress.Add(w.lblCopying.Text))

                       ' One "Copying n of 3" text appears per checked track, in order, followed
                       ' by LangText(53) once the copy is over.
                       Assert.Equal({"Copying 1 of 3", "Copying 2 of 3", "Copying 3 of 3", CStr(ModMain.LangText(53))}, progress)
                       Dim music As String = Path.Combine(device, "iPod_Control", "Music")
                       Assert.Equal(Audio(Path.Combine(music, "F00", "ABCD.mp3")), Audio(Path.Combine(output, Morning)))
                       Assert.Equal(Audio(Path.Combine(music, "F01", "IJKL.mp3")), Audio(Path.Combine(output, Square)))
                       ' The track without an artist is not named from the format. It is expected
                       ' inside a subfolder named LangText(66), under a name built from its title
                       ' and the source file name.
                       Assert.Equal(Audio(Path.Combine(music, "F01", "MNOP.mp3")), Audio(Path.Combine(output, CStr(ModMain.LangText(66)), "Untitled Hum:MNOP.mp3")))
                       ' Each track that is copied is unchecked, so after a full copy none remain
                       ' checked.
                       Assert.Empty(CheckedTitles(main))
                       Dim time As String = "\d\d:\d\d:\d\d"
                       ' The final text is two lines joined by a carriage return, each holding a
                       ' label and a time in the form hh:mm:ss. Regex.Escape keeps the language
                       ' text literal inside the pattern.
                       Assert.Matches("^" & Regex.Escape(ModMain.LangText(54) & ": ") & time & "\r" & Regex.Escape(ModMain.LangText(10) & ": ") & time & "$", ending)
                   End Sub)
        End Sub

        <Fact>
        Public Sub StartCopyOnTheActionsMenuCopiesTheCheckedTracks()
            Ui.Run(Sub()
                       Dim output As String = TheProgram.NewFolder()
                       Dim main As frmStart = StartWithOutput(output)
                       Check(main, "Square Dance")

                       RunCopy(AddressOf main.mnuCopy2.PerformClick)

                       Assert.True(File.Exists(Path.Combine(output, Square)))
                   End Sub)
        End Sub

        <Fact>
        Public Sub CopiesCarryTheDatabasesTagsAndOnlyTheirOwnPictureAsFrontCover()
            Ui.Run(Sub()
                       ' Values unlike the tags already in the device's files, and two tracks of one album.
                       Dim device As String = TheProgram.NewFolder(True)
                       Dim writer As ITunesDbWriter = ITunesDbWriter.Sample()
                       ' The first two tracks get the same artist and album, so the test can show
                       ' that the cover goes only to the track whose own file has one, not to
                       ' every track of the album.
                       For Each t In writer.Tracks.Take(2)
                           t.Artist = "Sine Quartet"
                           t.Album = "Other Patterns"
                       Next
                       With writer.Tracks(0)
                           .Title = "Dawn Tone" : .Composer = "Bea Filter" : .Genre = "Ambient" : .Year = 1999
                           .TrackNumber = 2 : .TrackCount = 7 : .DiscNumber = 3 : .DiscCount = 4
                       End With
                       writer.WriteToDevice(device)
                       Dim output As String = TheProgram.NewFolder()
                       Dim main As frmStart = StartWithOutput(output, device)
                       Check(main, "Dawn Tone", "Evening Tone")

                       RunCopy(AddressOf main.cmdCopy.PerformClick)

                       ' The expected name uses the database's new artist and title, which shows
                       ' the format reads the database rather than the file's old tags.
                       Using copy As TagLib.File = TagLib.File.Create(Path.Combine(output, "Sine Quartet - Dawn Tone filepath:ABCD.mp3"))
                           Dim tag As TagLib.Tag = copy.Tag
                           Assert.Equal({"Dawn Tone", "Sine Quartet", "Other Patterns", "Bea Filter", "Ambient", "Has a front cover"},
                                        {tag.Title, tag.FirstPerformer, tag.Album, tag.FirstComposer, tag.FirstGenre, tag.Comment})
                           ' The values are listed in TagLib's order (track, track count, year,
                           ' disc, disc count) to match the values set on the first track above.
                           Assert.Equal({2UI, 7UI, 1999UI, 3UI, 4UI}, {tag.Track, tag.TrackCount, tag.Year, tag.Disc, tag.DiscCount})
                           ' Assert.Single fails on zero or several pictures and returns the only
                           ' one.
                           Dim cover As TagLib.IPicture = Assert.Single(tag.Pictures)
                           Assert.Equal(TagLib.PictureType.FrontCover, cover.Type)
                           Assert.Equal("Front Cover", cover.Description)
                           ' The picture data is decoded as an image to show it is a real picture
                           ' with the expected width of 48.
                           Using image As New System.Drawing.Bitmap(New MemoryStream(cover.Data.Data))
                               Assert.Equal(48, image.Width)
                           End Using
                       End Using
                       Using copy As TagLib.File = TagLib.File.Create(Path.Combine(output, "Sine Quartet - Evening Tone filepath:EFGH.mp3"))
                           ' The second track shares the album but keeps its own comment and gets
                           ' no picture, so the cover is not carried across the album.
                           Assert.Equal("Second of the set", copy.Tag.Comment)
                           Assert.Empty(copy.Tag.Pictures)
                       End Using
                       ' No album-named image may be left behind in the temp folder after the
                       ' copy.
                       Assert.False(File.Exists(Path.Combine(Path.GetTempPath(), "Sine Quartet - Other Patterns.jpg")))
                   End Sub)
        End Sub

        <Fact>
        Public Sub YesAndNoDecideForOneFileAndTheirToAllFormsForEveryLaterOne()
            Ui.Run(Sub()
                       ' No folder is given here because CopyOverExisting sets a fresh output
                       ' folder on each call.
                       Dim main As frmStart = StartWithOutput(Nothing)

                       ' A plain Yes or No applies to one file only, so both existing files are
                       ' asked about; Evening does not exist and is written every time.
                       CopyOverExisting(main, "XPYes", {Morning, Square}, {Morning, Evening, Square})
                       CopyOverExisting(main, "XPNo", {Morning, Square}, {Evening})
                       ' A "to all" answer given at Morning also covers Square, so only Morning is
                       ' asked about.
                       CopyOverExisting(main, "XPYesAll", {Morning}, {Morning, Evening, Square})
                       CopyOverExisting(main, "XPNoAll", {Morning}, {Evening})
                   End Sub)
        End Sub

        <Fact>
        Public Sub UnattendedOption1ReplacesAndOption2KeepsExistingFilesWithoutAsking()
            Ui.Run(Sub()
                       Dim main As frmStart = StartWithOutput(Nothing)
                       ' In unattended mode no question window appears, so the "XPNo" answer
                       ' passed below is never clicked.
                       main.optUnattended.Checked = True

                       ' Option 1 replaces the existing files, while option 2 below keeps them and
                       ' writes only the new Evening.
                       main.unOpt1.Checked = True
                       CopyOverExisting(main, "XPNo", {}, {Morning, Evening, Square})
                       main.unOpt2.Checked = True
                       CopyOverExisting(main, "XPNo", {}, {Evening})
                   End Sub)
        End Sub

        <Fact>
        Public Sub CancelStopsBeforeTheNextTrackAndTheProgramStaysOpen()
            Ui.Run(Sub()
                       Dim output As String = TheProgram.NewFolder()
                       Dim main As frmStart = StartWithOutput(output)
                       Check(main, "Morning Tone", "Square Dance", "Untitled Hum")

                       RunCopy(AddressOf main.cmdCopy.PerformClick,
                               Sub(w) AddHandler w.lblCopying.TextChanged, Sub() If w.lblCopying.Text = "Copying 2 of 3" Then w.cmdCancel.PerformClick())

                       Assert.Equal({Morning}, Directory.GetFileSystemEntries(output).Select(AddressOf Path.GetFileName))
                       Assert.Equal({"Square Dance", "Untitled Hum"}, CheckedTitles(main))
                       ' Cancelling closes only the copy window; the main form stays open and
                       ' usable.
                       Assert.False(main.IsDisposed)
                   End Sub)
        End Sub

        <Fact>
        Public Sub WithNoOutputFolderTheMessageShowsAndNothingIsCopied()
            Ui.Run(Sub()
                       ' An empty output path gives the LangText(64) message. No copy window may
                       ' remain open, Copy stays on, and the checked track stays checked.
                       Dim main As frmStart = StartWithOutput("")
                       Check(main, "Square Dance")
                       Dim message As String = Nothing
                       Ui.WhenShown(AddressOf Ui.IsMessageBox, Sub(box)
                                                                   message = Ui.MessageText(box)
                                                                   box.Close()
                                                               End Sub)
                       ' A copy window still open after the message gets its own button pressed.
                       Ui.WhenShown(Function(f) message IsNot Nothing AndAlso TypeOf f Is FrmCopy, Sub(f) CType(f, FrmCopy).cmdCancel.PerformClick())

                       main.cmdCopy.PerformClick()

                       Assert.Equal(ModMain.LangText(64), message)
                       Assert.Null(Ui.Shown(Function(f) TypeOf f Is FrmCopy))
                       Assert.True(main.cmdCopy.Enabled)
                       Assert.Equal({"Square Dance"}, CheckedTitles(main))
                   End Sub)
        End Sub

        <Fact>
        Public Sub GetCleanFileTurnsWhatANameCannotHoldIntoSingleSpaces()
            ' Characters that a file name cannot hold, such as "/", ":" and "?", become spaces.
            ' Runs of spaces collapse to one and the ends are trimmed.
            Assert.Equal("AC DC Back in Black", ModMain.GetCleanFile(" AC/DC: Back? in Black ", False, True))
            ' Apostrophes, commas and the full stop are replaced in the same way, so "Rock 'n'
            ' Roll, Vol. 2" comes out as "Rock n Roll Vol 2".
            Assert.Equal("Rock n Roll Vol 2", ModMain.GetCleanFile("Rock 'n' Roll, Vol. 2", False, True))
            ' With the third argument True, underscores are kept and only the "&" becomes a space;
            ' with False, the underscores become spaces too and the run collapses to one.
            Assert.Equal("Tom_ _Jerry", ModMain.GetCleanFile("Tom_&_Jerry", False, True))
            Assert.Equal("Tom Jerry", ModMain.GetCleanFile("Tom_&_Jerry", False, False))
            ' With the second argument True, "A.B.C" keeps its first dot and only the last becomes
            ' a space.
            Assert.Equal("A.B C", ModMain.GetCleanFile("A.B.C", True, True))
        End Sub

        <Fact>
        Public Sub GetDosPathLeavesShortPathsAndCutsEachPartOfLongOnesKeepingTheExtension()
            ' A path that is already short enough comes back unchanged.
            Assert.Equal("C:\Music\a.mp3", ModMain.GetDosPath("C:\Music\a.mp3"))
            Dim a As New String("a"c, 100), b As New String("b"c, 100), c As New String("c"c, 60)
            ' Each 100-character folder name is cut to 73 characters. The 60-character file name
            ' is kept whole and followed by a number and then ".mp3". For 60 "c"s that number is
            ' 60 × 99 = 5940, which equals the sum of the name's character codes.
            Dim expected As String = "C:\" & a.Substring(0, 73) & "\" & b.Substring(0, 73) & "\" & c & (60 * AscW("c"c)) & ".mp3"
            Assert.Equal(expected, ModMain.GetDosPath("C:\" & a & "\" & b & "\" & c & ".mp3"))
        End Sub
    End Class

End Namespace

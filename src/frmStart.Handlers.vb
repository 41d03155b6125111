' Event handlers for the main window: the playlist picker, the song list, the search box, the
' check and select menus, the output-format preview, the language and help menus, and the timers
' and background workers. Picking a playlist binds its BindingTrackList to olvSongs. Large
' playlists and bulk select or deselect first start a worker that shows a modal progress form,
' then pump messages for about five seconds before doing the real work, with registry settings
' written around each step. Selection changes go through UpdateSelected, which enables
' tmrIsCheckedItems so the copy commands follow the checked tracks. StartCopy gathers the checked
' tracks into CopyTracks before FrmCopy opens.
Imports PodLib.Parsers

Partial Public Class frmStart
    Inherits System.Windows.Forms.Form

    Private Sub cboPlaylists_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPlaylists.SelectedIndexChanged
        ' While mSkipCBOipodupdate is set, selection changes do nothing and the current binding
        ' stays.
        If mSkipCBOipodupdate Then
            Return
        End If
        Dim i As Long
        Dim Pl As iTunesDB.Playlist
        ' The index at entry is kept so that a later selection made during the message pump below
        ' can be detected.
        Dim iChosen As Long = cboPlaylists.SelectedIndex
        i = 0
        Pl = Nothing
        Try
            ' Any casing with surrounding spaces, such as " master ", picks Playlists(0) directly
            ' instead of a lookup by name.
            If Trim(UCase(cboPlaylists.Text)) = "MASTER" Then
                Pl = iPod.Playlists(0)
            Else
                Pl = iPod.Playlists.GetPlaylistByName(Trim(cboPlaylists.Text))
            End If
        Catch ex As Exception
            ' If the lookup throws, the current binding and the song count are left as they were.
            MsgBox("Cant add playlist to the list songs")
            Exit Sub
        End Try
        ' No playlist has the placeholder's name, nor that of a box just cleared: show the whole list.
        If Pl Is Nothing Then Pl = iPod.Playlists(0)
        ' Layout is held while the list is rebound, and the pending messages let the combo box
        ' repaint first.
        olvSongs.SuspendLayout()
        Application.DoEvents()
        ' Lists over 2000 tracks open frmBuildList on the worker, unless it shows already, and then
        ' pump messages for about 5 seconds (100 x 50 ms) before binding, so the form can appear first.
        If Pl.TrackCount > 2000 Then
            ' StartSplash2000 is written False before the worker starts and back to True once the
            ' list is bound.
            SaveSetting(AppName, AppSettings, "StartSplash2000", False)
            If Not BackgroundWorkerBuiltList.IsBusy Then BackgroundWorkerBuiltList.RunWorkerAsync()
            For i = 1 To 100
                System.Threading.Thread.Sleep(50)
                Application.DoEvents()
            Next
            ' A list chosen during the wait has been listed by its own call; this one is not.
            If cboPlaylists.SelectedIndex <> iChosen Then
                ' The early exit still resumes layout, to balance the SuspendLayout above.
                olvSongs.ResumeLayout()
                Exit Sub
            End If
        End If
        ' Small lists come straight here, and large ones come here only when they are still the
        ' chosen entry after the wait.
        olvSongs.DataSource = Pl.BindingTrackList
        olvSongs.ResumeLayout()
        Try
            ' Any exception from these calls is swallowed, for example CancelAsync on a worker
            ' without cancellation support, so the count below is still shown.
            DebugLog("Switch back to live playlist")
            SaveSetting(AppName, AppSettings, "StartSplash2000", True)
            BackgroundWorkerBuiltList.CancelAsync()
        Catch ex As Exception

        End Try

        ' This is the playlist's own TrackCount, not the number of rows left after a search
        ' filter.
        sBarSongs2.Text = "Total Songs: " & Pl.TrackCount
    End Sub

    Private Sub cmdCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopy.Click
        StartCopy()

    End Sub
    Private Sub StartCopy()
        If olvSongs.CheckedObjects.Count <= 0 Then
            MsgBox("No track/s checked")
            Exit Sub
        End If
        ' CopyTracks is cleared first, so it holds only the tracks checked right now when FrmCopy
        ' opens.
        CopyTracks.Clear()
        Dim TS As iTunesDB.Track
        Dim maxVal As Long = (olvSongs.CheckedObjects.Count - 1)
        Dim i As Long = 0
        For Each TS In olvSongs.CheckedObjects
            CopyTracks.Add(TS)
            Try
                ' Progress is i / maxVal * 100; with 5 checked tracks maxVal is 4 and the bar goes
                ' 0, 25, 50, 75, 100. With one track it is 0/0, which gives NaN, CInt throws, and
                ' the catch sets 100.
                sBarProgress2.Value = CInt((i / maxVal) * 100)
            Catch ex As Exception
                sBarProgress2.Value = 100
            End Try
            i += 1
        Next

        sBarProgress2.Value = 100

        Dim mForm As New FrmCopy
        mForm.StartPosition = FormStartPosition.CenterParent
        ' ShowDialog blocks here until the copy form closes.
        mForm.ShowDialog()
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        ' Match kind 0 falls to Case Else, so typing does a contains match, and Refresh repaints
        ' the highlights.
        TimedFilter(olvSongs, txtSearch.Text, 0)
        olvSongs.Refresh()
    End Sub

    Private Sub TimedFilter(ByVal olv As BrightIdeasSoftware.ObjectListView, ByVal txt As String, ByVal matchKind As Integer)
        Dim filter As BrightIdeasSoftware.TextMatchFilter = Nothing
        ' Empty text leaves filter as Nothing, which removes both the highlight renderer and
        ' AdditionalFilter, so all rows show again.
        If Not String.IsNullOrEmpty(txt) Then
            Select Case matchKind
                Case 1
                    ' Kind 1 is a prefix match, 2 is a regular expression, and any other value is
                    ' a contains match.
                    filter = BrightIdeasSoftware.TextMatchFilter.Prefix(olv, txt)
                Case 2
                    filter = BrightIdeasSoftware.TextMatchFilter.Regex(olv, txt)
                Case Else
                    filter = BrightIdeasSoftware.TextMatchFilter.Contains(olv, txt)
            End Select
        End If

        ' Setup a default renderer to draw the filter matches
        If filter Is Nothing Then
            olv.DefaultRenderer = Nothing
        Else
            olv.DefaultRenderer = New BrightIdeasSoftware.HighlightTextRenderer(filter)
        End If

        ' Some lists have renderers that need to be disabled
        Dim highlightingRenderer As BrightIdeasSoftware.HighlightTextRenderer = TryCast(olv.GetColumn(0).Renderer, BrightIdeasSoftware.HighlightTextRenderer)
        ' Column 0 may carry its own highlighter; it gets the same filter so its highlights agree
        ' with the other columns.
        If highlightingRenderer IsNot Nothing Then
            highlightingRenderer.Filter = filter
        End If

        ' Finally, perform the filtering
        Dim sw As New Stopwatch()
        ' The stopwatch spans only the AdditionalFilter assignment, which is where the list
        ' refilters.
        sw.Start()
        olv.AdditionalFilter = filter
        sw.Stop()

        Dim lv As IList = TryCast(olv.Objects, IList)
        ' When Objects is not an IList, no total is known, so only the time is shown.
        If lv Is Nothing Then
            sBarStatus2.Text = String.Format("Filtered in {0}ms", sw.ElapsedMilliseconds)
            Return
        End If

        ' lv.Count is every object and Items.Count is the rows still shown, e.g. "Filtered from
        ' 1,200 to 37 objects in 4ms"; n0 adds group separators.
        sBarStatus2.Text = String.Format("Filtered from {0:n0} to {1:n0} objects in {2}ms", lv.Count, olv.Items.Count, sw.ElapsedMilliseconds)
    End Sub

    Private Sub BackgroundWorkerBuiltList_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerBuiltList.DoWork
        ' The dialog runs its own modal loop on the worker thread, so the worker stays busy until
        ' it closes; that is what the IsBusy checks test.
        Dim mForm As New frmBuildList
        mForm.StartPosition = FormStartPosition.CenterParent
        mForm.Owner = Me
        mForm.ShowDialog()
    End Sub

    Private Sub BackgroundWorkerSplash_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerSplash.DoWork
        ' NoSplash is written empty before the splash dialog is shown on this worker.
        SaveSetting(AppName, AppSettings, "NoSplash", "")
        My.Forms.frmSplash.ShowDialog()
    End Sub

    Private Sub mnuSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelect.Click
        If olvSongs.SelectedIndices.Count <= 0 Then
            MsgBox("no selected object/s selected")
            Exit Sub
        End If
        olvSongs.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Application.DoEvents()
        For Each ISelected As iTunesDB.Track In olvSongs.SelectedObjects
            ' Both the track's Checked flag and the list's check state are set, so the model and
            ' the view agree.
            ISelected.Checked = True
            olvSongs.CheckObject(ISelected)
        Next
        Application.DoEvents()
        olvSongs.Cursor = Cursors.Default
        UpdateSelected()
    End Sub

    Private Sub mnuDeselect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeselect.Click
        If olvSongs.SelectedIndices.Count <= 0 Then
            MsgBox("no selected object/s selected")
            Exit Sub
        End If
        olvSongs.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        olvSongs.Cursor = Cursors.Default
        Application.DoEvents()
        For Each ISelected As iTunesDB.Track In olvSongs.SelectedObjects
            ISelected.Checked = False
            olvSongs.UncheckObject(ISelected)
        Next
        Application.DoEvents()
        olvSongs.Cursor = Cursors.Default
        UpdateSelected()
    End Sub

    Private Sub mnuSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectAll.Click
        ' Like the other check menus, this needs at least one selected row, even though it acts on
        ' every object.
        If olvSongs.SelectedIndices.Count <= 0 Then
            MsgBox("no selected object/s selected")
            Exit Sub
        End If
        olvSongs.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ' The over-2000 test counts the visible Items, and then StartMultiSelect blocks for about
        ' five seconds before the bulk check.
        If olvSongs.Items.Count > 2000 Then StartMultiSelect()
        ' Assigning Objects checks every model the list holds, not only the rows left visible by a
        ' filter.
        olvSongs.CheckedObjectsEnumerable = olvSongs.Objects
        ' Cancel=True is written under the fixed "iDump" key, which must match the one
        ' StartMultiSelect resets to False.
        SaveSetting("iDump", "MultiSelect", "Cancel", "True")
        olvSongs.Cursor = Cursors.Default
        UpdateSelected()
    End Sub

    Private Sub mnuDeselectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeselectAll.Click
        If olvSongs.SelectedIndices.Count <= 0 Then
            MsgBox("no selected object/s selected")
            Exit Sub
        End If
        olvSongs.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        If olvSongs.Items.Count > 2000 Then StartMultiSelect()
        ' Setting Nothing clears every check in one step.
        olvSongs.CheckedObjects = Nothing
        SaveSetting("iDump", "MultiSelect", "Cancel", "True")
        olvSongs.Cursor = Cursors.Default
        UpdateSelected()
    End Sub

    Private Sub UpdateSelected()
        If olvSongs.SelectedIndices.Count <= 0 Then
            ' This counts selected rows, not checked ones; the zero case adds no space before the
            ' digit.
            sBarSelected2.Text = LangText(39) & "0"
        Else
            sBarSelected2.Text = LangText(39) & " " & olvSongs.SelectedIndices.Count
        End If
        ' Enabling the timer lets its next tick update the copy commands.
        tmrIsCheckedItems.Enabled = True
    End Sub

    Private Sub mnuSearchForiPods_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearchForiPods.Click, mnuSearch2.Click
        FindiPods()
    End Sub

    Private Sub cmdDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefault.Click
16200:  On Error GoTo ErrorHandler
16210:  txtOutPutFormat.Text = "<ADDTEXTTOROPLIST>"
16220:  Exit Sub
' Erl gives the numeric label of the failing statement, which is added to the message; Resume Next
' then continues after it.
ErrorHandler:
16230:  MsgBox(Err.Description & "cmdDefault_Click" & Erl, vbExclamation, "Error")
16240:  Resume Next
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Dim fBrowse As New FolderBrowserDialog
        fBrowse.Description = LangText(32)
        ' The chosen path replaces txtBrowsePath only on OK; on cancel the old text stays.
        fBrowse.RootFolder = Environment.SpecialFolder.Desktop
        Dim getName As System.Windows.Forms.DialogResult
        getName = fBrowse.ShowDialog
        If getName = Windows.Forms.DialogResult.OK Then
            txtBrowsePath.Text = fBrowse.SelectedPath
        End If

    End Sub

    Private Sub cmdClearSearchBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picClearSearch.Click
        ' Clearing the text raises TextChanged, which removes the filter and the highlighting.
        txtSearch.Text = ""
    End Sub

    Private Sub Device_IPodDisconnected()
        NotifyUser("Device has been disconnected")
    End Sub

    Private Sub Device_IPodConnected(ByVal iPod As PodLib.IPod)
        NotifyUser("iPod found successfully! Wohoo!")
    End Sub

    Private Sub NotifyUser(ByVal s As String)
        ' The message is stored before the two checks below, so gNotifyUserStats changes even when
        ' nothing else happens.
        If gNotifyUserStats = "ipod found successfully! wohoo!" Then
            Exit Sub
        End If
        gNotifyUserStats = s
        If bInFindiPods Then
            Exit Sub
        End If
        ' GetSetting returns False when the key is absent. Once a call reaches the end and writes
        ' True, every later call stops here.
        If CBool(GetSetting(AppName, AppSettings, "NoiPodNotice", False)) Then
            Exit Sub
        End If
        SaveSetting(AppName, AppSettings, "NoiPodNotice", True)
    End Sub

    Private Sub txtOutPutFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOutPutFormat.SelectedIndexChanged
        ' Each placeholder becomes localized text, and then LangText(98) is put in front; e.g.
        ' "<NR> - <SONG>" becomes LangText(98) & LangText(90) & " - " & LangText(69).
        lblOutputPreView.Text = Replace(txtOutPutFormat.Text, "<ADDTEXTTOROPLIST>", LangText(88))
        lblOutputPreView.Text = Replace(lblOutputPreView.Text, "<ADDTEXTTOSHUFFLELIST>", LangText(89))
        lblOutputPreView.Text = Replace(lblOutputPreView.Text, "<SONG>", LangText(69))
        lblOutputPreView.Text = Replace(lblOutputPreView.Text, "<NR>", LangText(90))
        lblOutputPreView.Text = Replace(lblOutputPreView.Text, "<KBPS>", LangText(97))
        lblOutputPreView.Text = Replace(lblOutputPreView.Text, "<TOTALSONGSTOADD>", LangText(85))
        lblOutputPreView.Text = LangText(98) & lblOutputPreView.Text
    End Sub

    Private Sub txtOutPutFormat_TextChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOutPutFormat.TextChanged
        ' Same preview steps as the SelectedIndexChanged handler, so both must be changed
        ' together.
        lblOutputPreView.Text = Replace(txtOutPutFormat.Text, "<ADDTEXTTOROPLIST>", LangText(88))
        lblOutputPreView.Text = Replace(lblOutputPreView.Text, "<ADDTEXTTOSHUFFLELIST>", LangText(89))
        lblOutputPreView.Text = Replace(lblOutputPreView.Text, "<SONG>", LangText(69))
        lblOutputPreView.Text = Replace(lblOutputPreView.Text, "<NR>", LangText(90))
        lblOutputPreView.Text = Replace(lblOutputPreView.Text, "<KBPS>", LangText(97))
        lblOutputPreView.Text = Replace(lblOutputPreView.Text, "<TOTALSONGSTOADD>", LangText(85))
        lblOutputPreView.Text = LangText(98) & lblOutputPreView.Text
    End Sub

    Private Sub mnuExit2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit2.Click
        Application.Exit()
    End Sub

    Private Sub mnuEnglish2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnglish2.Click
16550:  On Error GoTo ErrorHandler
16560:  Call language("English")
        ' The language strings are loaded, rLanguage is set before LanguageChange applies them,
        ' and the choice is saved under "language" for the next start.
        rLanguage = "English"
16570:  Call LanguageChange()
16580:  SaveSetting(AppName, AppSettings, "language", "English")
16590:  Me.Refresh()
16600:  Exit Sub
' The message names mnuEnglish_Click together with the statement label that failed.
ErrorHandler:
16610:  MsgBox(Err.Description & "mnuEnglish_Click" & Erl, vbExclamation, "Error")
16620:  Resume Next
    End Sub

    Private Sub mnuGerman2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGerman2.Click
16630:  On Error GoTo ErrorHandler
16640:  Call language("German")
        ' Same order as the English handler, with "German".
        rLanguage = "German"
16650:  Call LanguageChange()
16660:  SaveSetting(AppName, AppSettings, "language", "German")
16670:  Me.Refresh()
16680:  Exit Sub
ErrorHandler:
16690:  MsgBox(Err.Description & "mnuGerman_Click" & Erl, vbExclamation, "Error")
16700:  Resume Next
    End Sub

    Private Sub mnuSpanish2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSpanish2.Click
16710:  On Error GoTo ErrorHandler
16720:  Call language("Spanish")
        ' Same order as the English handler, with "Spanish".
        rLanguage = "Spanish"
16730:  Call LanguageChange()
16740:  SaveSetting(AppName, AppSettings, "language", "Spanish")
16750:  Me.Refresh()
16760:  Exit Sub
ErrorHandler:
16770:  MsgBox(Err.Description & "mnuSpanish_Click" & Erl, vbExclamation, "Error")
16780:  Resume Next
    End Sub

    Private Sub mnuFrench2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFrench2.Click
16790:  On Error GoTo ErrorHandler
16800:  Call language("French")
        ' Same order as the English handler, with "French".
        rLanguage = "French"
16810:  Call LanguageChange()
16820:  SaveSetting(AppName, AppSettings, "language", "French")
16830:  Me.Refresh()
16840:  Exit Sub
ErrorHandler:
16850:  MsgBox(Err.Description & "mnuFrench_Click" & Erl, vbExclamation, "Error")
16860:  Resume Next
    End Sub

    ''' <summary>
    ''' Turns logging on or off at once, as frmStart_Load does; SaveSettings keeps the choice for the
    ''' next start. CheckOnClick has already flipped the tick.
    ''' </summary>
    Private Sub mnuDebugOn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDebugOn2.Click
        DebugOn = mnuDebugOn2.Checked
        If DebugOn Then
            mnuDebugOn2.Text = LangText(102)
            ' The log goes to iDumpClassic_log.txt in My Documents, and the first entry marks
            ' logging as on.
            PodLib.DebugLogger.StartLogging(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\iDumpClassic_log.txt")
            PodLib.DebugLogger.LogUnhandledException("iDump! -- Logging is on")
        Else
            mnuDebugOn2.Text = LangText(103)
            PodLib.DebugLogger.StopLogging()
        End If
    End Sub

    Private Sub mnuAbout2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout2.Click
        frmAbout.ShowDialog()
    End Sub

    Private Sub mnuHelpdoc2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpdoc2.Click
        Process.Start("https://docs.example/wiki/display/DOC/Problemas+con+mi+iPod")
    End Sub

    Private Sub mnuSupport2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSupport2.Click, mnuCheckForUpdates.Click
        ' Support and Check for updates open the same page.
        Process.Start("http://www.backup-tool.example")
    End Sub

    Private Sub mnuGoClassicPro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGoClassicPro.Click
        Process.Start("http://www.phone-manager.example/purchase.html")
    End Sub

    Private Sub tmrCheckNewVersion_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCheckNewVersion.Tick
        tmrCheckNewVersion.Enabled = False
        ' The timer is disabled first, so the support page opens only on the first tick.
        mnuSupport2_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Shows the upgrade offer once in the status bar.
    ''' </summary>
    Private Sub tmrAdvert_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAdvert.Tick
        tmrAdvert.Enabled = False
        sBarStatus2.Text = mnuGoClassicPro.Text
    End Sub

    ''' <summary>
    ''' Starts the first search for devices once the form has loaded.
    ''' </summary>
    Private Sub tmrListenForDevices_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrListenForDevices.Tick
        ' Both flags are tested on every tick; once the first search is finished or one is
        ' running, the tick does nothing, though the timer stays enabled here.
        If Not bFinishedFirstiPodSearch And Not BGfindDevices.IsBusy Then BGfindDevices.RunWorkerAsync()
    End Sub

    Private Sub BGfindDevices_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BGfindDevices.DoWork
        ' FindiPods runs on this worker thread here, but on the UI thread when called from the
        ' search menus.
        FindiPods()
    End Sub

    ''' <summary>
    ''' The Copy button and Actions > Start copy are on while any track is checked.
    ''' </summary>
    Private Sub tmrIsCheckedItems_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrIsCheckedItems.Tick
        ' The timer keeps polling, so checks made by clicking the boxes also enable or disable the
        ' copy commands.
        cmdCopy.Enabled = olvSongs.CheckedObjects.Count > 0
        mnuCopy2.Enabled = cmdCopy.Enabled
    End Sub

    Private Sub olvSongs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles olvSongs.SelectedIndexChanged
        ' Every selection change refreshes the count and re-enables the check timer.
        UpdateSelected()
    End Sub

    ''' <summary>
    ''' Shows FrmMultiSelect while Select all or Deselect all works through a list of over 2000
    ''' tracks; the handler closes it through the MultiSelect/Cancel setting when done.
    ''' </summary>
    Private Sub StartMultiSelect()
        ' SelectTotal holds the visible row count, recorded before the worker starts.
        SelectTotal = olvSongs.Items.Count
        ' Cancel is reset to False before the form opens, and the bulk handlers write True when
        ' they finish.
        SaveSetting("iDump", "MultiSelect", "Cancel", "False")
        If Not backgroundWorkerMultiSelect.IsBusy Then backgroundWorkerMultiSelect.RunWorkerAsync()
        ' The caller waits about five seconds (100 x 50 ms) while messages are pumped, so the
        ' progress form can appear before the bulk change.
        For i As Long = 1 To 100
            System.Threading.Thread.Sleep(50)
            Application.DoEvents()
        Next
    End Sub

    Private Sub backgroundWorkerMultiSelect_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles backgroundWorkerMultiSelect.DoWork
        ' As with frmBuildList, the form is shown modally on the worker thread, and the worker
        ' stays busy until it closes.
        Dim mForm As New FrmMultiSelect
        mForm.StartPosition = FormStartPosition.CenterParent
        mForm.ShowDialog()
    End Sub


End Class

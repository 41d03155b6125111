Imports iDumpClassic2013

Namespace iDumpClassic2013.Tests

    ''' <summary>
    ''' Settings, language, the debug log, the Help menu, the advert timer, device notices
    ''' and the crash report.
    ''' </summary>
    Public Class SettingsTests
        Inherits ProgramTest

        Private Shared ReadOnly Documents As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        ''' <summary>
        ''' The log file that the debug tests read and delete.
        ''' </summary>
        Private Shared ReadOnly LogFile As String = Path.Combine(Documents, "iDumpClassic_log.txt")
        ' The pages frmNoiPod's help link, frmAbout's link and frmAbout's upgrade button open.
        Private Const Manual As String = "https://docs.example/wiki/display/DOC/Problemas+con+mi+iPod"
        Private Const Website As String = "http://www.backup-tool.example"
        Private Const Upgrade As String = "http://www.phone-manager.example/purchase.html"

        ''' <summary>
        ''' Closes the running program and starts it again on the same device, with the stored
        ''' language; fails if the first-run language dialog shows.
        ''' </summary>
        Private Shared Function Restart(ByVal device As String) As frmStart
            ' The running program is closed before a new one starts on the same device.
            TheProgram.Close()
            Dim asked As Boolean = False
            ' The handler is registered before Start, so a language dialog that shows is noted and
            ' closed rather than left blocking the start.
            Ui.WhenShown(Function(f) TypeOf f Is frmLanguage, Sub(f)
                                                                  asked = True
                                                                  f.Close()
                                                              End Sub)
            Dim main As frmStart = TheProgram.Start(device, Nothing)
            Assert.False(asked, "the language dialog showed again")
            Return main
        End Function

        ''' <summary>
        ''' The window is in the language: the Default button's caption, the item ticked alone.
        ''' </summary>
        Private Shared Sub AssertLanguage(ByVal main As frmStart, ByVal defaultCaption As String, ByVal item As ToolStripMenuItem)
            Assert.Equal(defaultCaption, main.cmdDefault.Text)
            ' Exactly one of the four language items must be checked, and it must be the given
            ' one.
            Assert.Equal({item}, {main.mnuEnglish2, main.mnuGerman2, main.mnuSpanish2, main.mnuFrench2}.Where(Function(m) m.Checked))
        End Sub

        Private Shared Function CrashReport(ByVal marker As String) As String
            ' A fresh Guid as the marker makes older reports in the temp folder irrelevant. Single
            ' throws if no report, or more than one, contains the marker.
            Return Directory.GetFiles(Path.GetTempPath(), "CrashReport_*.txt").Select(AddressOf File.ReadAllText).Single(Function(r) r.Contains(marker))
        End Function

        <Fact>
        Public Sub ConfigurationSettingsAreShownAgainAfterARestart()
            Ui.Run(Sub()
                       Dim device As String = TheProgram.NewFolder(True)
                       Dim main As frmStart = TheProgram.Start(device)
                       Dim output As String = TheProgram.NewFolder()
                       main.Tab1.SelectedTab = main.TabPage2
                       main.txtBrowsePath.Text = output
                       ' The Default button fills the output format. Its stored value is checked
                       ' after the restart.
                       main.cmdDefault.PerformClick()
                       main.optUnattended.Checked = True
                       Dim preview As String = main.lblOutputPreView.Text
                       ' The preview text is kept so it can be compared after the restart.
                       Assert.Equal("iPod DriveSearching for iPod drives", preview)

                       main = Restart(device)

                       Assert.Equal(output, main.txtBrowsePath.Text)
                       Assert.Equal("<ADDTEXTTOROPLIST>", main.txtOutPutFormat.Text)
                       Assert.Equal(preview, main.lblOutputPreView.Text)
                       Assert.True(main.optUnattended.Checked)
                   End Sub)
        End Sub

        <Fact>
        Public Sub DebugModeMenuTurnsTheLogOffAndOnAtOnce()
            Ui.Run(Sub()
                       Dim main As frmStart = TheProgram.Start(TheProgram.NewFolder(True))
                       ' Logging is expected to be on from the start.
                       Assert.Contains("iDump! -- Logging is on", File.ReadAllText(LogFile))

                       ' Turning logging off changes both the check mark and the caption (LangText
                       ' 103 off, 102 on).
                       main.mnuDebugOn2.PerformClick()
                       Assert.False(main.mnuDebugOn2.Checked)
                       Assert.Equal(ModMain.LangText(103), main.mnuDebugOn2.Text)
                       ' With the file deleted, a DebugLog call while logging is off must not
                       ' create it again.
                       File.Delete(LogFile)
                       ModMain.DebugLog("while off")
                       Assert.False(File.Exists(LogFile))

                       main.mnuDebugOn2.PerformClick()
                       Assert.True(main.mnuDebugOn2.Checked)
                       Assert.Equal(ModMain.LangText(102), main.mnuDebugOn2.Text)
                       ' Once logging is back on, the next DebugLog call writes the file again.
                       ModMain.DebugLog("while on")
                       Assert.Contains("while on", File.ReadAllText(LogFile))
                   End Sub)
        End Sub

        <Fact>
        Public Sub TheDebugChoiceHoldsAtTheNextStart()
            Ui.Run(Sub()
                       Dim device As String = TheProgram.NewFolder(True)
                       Dim main As frmStart = TheProgram.Start(device)
                       ' Logging is turned off, and the next start must keep it off.
                       main.mnuDebugOn2.PerformClick()

                       main = Restart(device)
                       Assert.False(main.mnuDebugOn2.Checked)
                       Assert.False(ModMain.DebugOn)
                       Assert.Equal(ModMain.LangText(103), main.mnuDebugOn2.Text)
                       ' Logging is turned back on, and the next start must keep it on.
                       main.mnuDebugOn2.PerformClick()

                       main = Restart(device)
                       Assert.True(main.mnuDebugOn2.Checked)
                       Assert.True(ModMain.DebugOn)
                       Assert.Equal(ModMain.LangText(102), main.mnuDebugOn2.Text)
                   End Sub)
        End Sub

        <Fact>
        Public Sub SpanishAndFrenchMenusSwitchTheWindowAndHoldAtTheNextStart()
            Ui.Run(Sub()
                       Dim device As String = TheProgram.NewFolder(True)
                       Dim main As frmStart = TheProgram.Start(device)

                       ' The Default button's caption shows which language the window is in.
                       main.mnuSpanish2.PerformClick()
                       AssertLanguage(main, "Capacidad", main.mnuSpanish2)
                       main.mnuFrench2.PerformClick()
                       AssertLanguage(main, "Capacité", main.mnuFrench2)

                       ' Only the last choice, French, is expected after the restart.
                       main = Restart(device)
                       AssertLanguage(main, "Capacité", main.mnuFrench2)
                   End Sub)
        End Sub

        <Fact>
        Public Sub TheFirstRunLanguageChoiceLoadsAndIsNotAskedAgain()
            Ui.Run(Sub()
                       Dim device As String = TheProgram.NewFolder(True)
                       ' The handler is set before Start, so the first-run dialog is answered with
                       ' German as soon as it shows.
                       Ui.WhenShown(Function(f) TypeOf f Is frmLanguage, Sub(f) CType(f, frmLanguage).cmdGerman.PerformClick())
                       Dim main As frmStart = TheProgram.Start(device, Nothing)
                       AssertLanguage(main, "Kapazität", main.mnuGerman2)

                       main = Restart(device)
                       ' Restart fails if the language dialog shows again.
                       AssertLanguage(main, "Kapazität", main.mnuGerman2)
                   End Sub)
        End Sub

        <Fact>
        Public Sub HelpMenuShowsAboutAndOpensEachPageInTheBrowser()
            Ui.Run(Sub()
                       ' This Mono finds no browser opener; it runs an address given to Process.Start as a
                       ' program under the current folder when there is one, so each page that the menu
                       ' should open is a script there that notes its address.
                       Dim folder As String = TheProgram.NewFolder()
                       Dim opened As String = Path.Combine(folder, "opened.txt")
                       File.WriteAllText(opened, "")
                       For Each page In {Manual, Website, Upgrade}
                           Dim script As String = Path.Combine(folder, page.Replace("//", "/"))
                           Directory.CreateDirectory(Path.GetDirectoryName(script))
                           ' Each script appends its own address as a new line of opened.txt.
                           File.WriteAllText(script, "#!/bin/sh" & vbLf & "echo '" & page & "' >> '" & opened & "'" & vbLf)
                       Next
                       ' Makes every script executable, and waits for that before anything runs
                       ' them.
                       Process.Start(New ProcessStartInfo("chmod", "-R +x .") With {.UseShellExecute = False, .WorkingDirectory = folder}).WaitForExit()
                       ' The scripts are found relative to the current folder, so it must be set
                       ' before any page is opened.
                       Directory.SetCurrentDirectory(folder)
                       ' Counts the lines, runs the action, waits (limit 10) for a new line, and
                       ' returns the newest address.
                       Dim opens As Func(Of Action, String) = Function(click)
                                                                  Dim count As Integer = File.ReadAllLines(opened).Length
                                                                  click()
                                                                  Ui.WaitFor(Function() File.ReadAllLines(opened).Length > count, 10)
                                                                  Return File.ReadAllLines(opened).Last()
                                                              End Function
                       Dim main As frmStart = TheProgram.Start(TheProgram.NewFolder(True))
                       Dim upgradeCaption As String = Nothing
                       ' Reads the upgrade button's caption, then closes About so that the menu
                       ' click below can return.
                       Ui.WhenShown(Function(f) TypeOf f Is frmAbout, Sub(f)
                                                                          upgradeCaption = CType(f, frmAbout).cmdUpgradeToPro.Text
                                                                          f.Close()
                                                                      End Sub)
                       main.mnuAbout2.PerformClick()
                       Assert.Equal(main.mnuGoClassicPro.Text, upgradeCaption)

                       Assert.Equal(Manual, opens(AddressOf main.mnuHelpdoc2.PerformClick))
                       Assert.Equal(Website, opens(AddressOf main.mnuSupport2.PerformClick))
                       Assert.Equal(Upgrade, opens(AddressOf main.mnuGoClassicPro.PerformClick))
                       Assert.Equal(Website, opens(AddressOf main.mnuCheckForUpdates.PerformClick))
                       ' Enabling the version-check timer is expected to open the website page
                       ' once.
                       Assert.Equal(Website, opens(Sub() main.tmrCheckNewVersion.Enabled = True))
                       Ui.Pump(2500)
                       ' After the extra pumping, exactly five pages have been opened, one per
                       ' action above, and no more.
                       Assert.Equal(5, File.ReadAllLines(opened).Length)
                   End Sub)
        End Sub

        <Fact>
        Public Sub AfterTheFirstSearchTheStatusBarShowsTheUpgradeOfferOnce()
            Ui.Run(Sub()
                       Dim main As frmStart = TheProgram.StartListed()
                       ' The upgrade offer shows in the status bar after the first search.
                       Ui.WaitFor(Function() main.sBarStatus2.Text = main.mnuGoClassicPro.Text, 10)
                       main.sBarStatus2.Text = ""
                       Ui.Pump(2500)
                       ' Once cleared, the offer does not come back within the pumped time.
                       Assert.Equal("", main.sBarStatus2.Text)
                   End Sub)
        End Sub

        <Fact>
        Public Sub TakingTheDatabaseAwayAndBackNotifiesTheUser()
            Ui.Run(Sub()
                       Dim device As String = TheProgram.NewFolder(True)
                       TheProgram.StartListed(device)
                       ' The same path that ITunesDbWriter.DatabasePath gives.
                       Dim db As String = Path.Combine(device, "iPod_Control", "iTunes", "iTunesDB")

                       ' Moving the database away makes the device count as gone.
                       File.Move(db, db & ".away")
                       Ui.WaitFor(Function() ModMain.gNotifyUserStats = "Device has been disconnected", 10)
                       ' The stored NoiPodNotice setting is expected to be True, with False as the
                       ' fallback if it is missing.
                       Assert.True(CBool(GetSetting("iDump", "Settings", "NoiPodNotice", False)))

                       File.Move(db & ".away", db)
                       Ui.WaitFor(Function() ModMain.gNotifyUserStats = "iPod found successfully! Wohoo!", 10)
                       ' The setting is still True after the device comes back.
                       Assert.True(CBool(GetSetting("iDump", "Settings", "NoiPodNotice", False)))
                   End Sub)
        End Sub

        <Fact>
        Public Sub ACrashWritesTheReportAndEndsTheProgram()
            Ui.Run(Sub()
                       Dim main As frmStart = TheProgram.Start(TheProgram.NewFolder(True))
                       ' This click turns logging off, so the report must carry no debug log.
                       main.mnuDebugOn2.PerformClick()
                       ' Deleting the log file leaves nothing a report could copy from.
                       File.Delete(LogFile)
                       Dim marker As String = Guid.NewGuid().ToString()

                       ModMain.ReportCrash(New InvalidOperationException(marker))

                       ' A reported crash closes the main window.
                       Ui.WaitFor(Function() main.IsDisposed, 10)
                       Dim report As String = CrashReport(marker)
                       Assert.Contains("Exception: System.InvalidOperationException", report)
                       ' With logging off, the report has no "Debug log:" section.
                       Assert.DoesNotContain("Debug log:", report)
                   End Sub)
        End Sub

        <Fact>
        Public Sub TheCrashReportCarriesTheDebugLog()
            Ui.Run(Sub()
                       ' Logging stays on, as it is at start, so the log has content.
                       TheProgram.StartListed()
                       Dim marker As String = Guid.NewGuid().ToString()

                       ModMain.ReportCrash(New InvalidOperationException(marker))

                       Dim report As String = CrashReport(marker)
                       Assert.Contains("iDump! -- Logging is on", report)
                       ' The report includes lines from the log written before the crash.
                       Assert.Contains("FindiPods has started", report)
                   End Sub)
        End Sub
    End Class

End Namespace

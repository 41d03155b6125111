Imports System.Xml.XPath
Imports System.ComponentModel
Imports SkinSoft.VisualStyler

Partial Public Class frmStart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Relabels every control from LangText by index and saves the chosen language under AppName,
    ''' section "Settings", key "rLanguage". The status-bar song and selected counts are reset to
    ''' "0" here, so they show 0 until the code that sets them runs again.
    ''' </summary>
    Private Sub LanguageChange()
11890:  On Error GoTo ErrorHandler

        'Menu Bar
11900:  mnuSelect.Text = LangText(70)
11910:  mnuDeselect.Text = LangText(71)
11920:  mnuSelectAll.Text = LangText(72)
11930:  mnuDeselectAll.Text = LangText(73)
11940:  mnuFile.Text = LangText(77)
11950:  mnuExit2.Text = LangText(79) 'Exit
11960:  mnuExit2.Tag = LangText(79)
11970:  mnuTools.Text = LangText(82)
11980:  mnuCopy2.Text = LangText(43)
11990:  mnuLanguage.Text = LangText(81)
12000:  mnuAbout2.Text = LangText(80)
12010:  mnuHelp.Text = LangText(78)
12020:  mnuHelpdoc2.Text = LangText(78) 'Help
12030:  mnuHelpdoc2.Tag = LangText(79)
12040:  mnuSupport2.Text = LangText(95)
12050:  mnuSearch2.Text = LangText(110)


12060:  TabPage2.Text = LangText(33)
12070:  sBarSongs2.Text = LangText(42) & "0" 'Songs
12080:  sBarSelected2.Text = LangText(39) & "0" 'Selected
12090:  lblPlaylist.Text = LangText(34)

12100:  FileToolStripMenuItem.Text = LangText(77)
12110:  mnuActionMenu.Text = LangText(111) '"Action"
12120:  lblSearch.Text = LangText(37)
12130:  cmdCopy.Text = LangText(43)
12140:  mnuStartCopy.Text = LangText(43)
12150:  cmdDefault.Text = LangText(96)

        ' The preview is drawn as txtOutPutFormat's own handler draws it, so the one LoadSettings
        ' restores stays as it was saved, in the chosen language.
12160:  txtOutPutFormat_TextChanged1(txtOutPutFormat, EventArgs.Empty)
12230:  Frame1.Text = LangText(16)

12240:  lblOutputFolder.Text = LangText(32)
12250:  cmdBrowse.Text = LangText(7)
12260:  lblOutputFormatFile.Text = LangText(14)
12270:  lblArtist.Text = LangText(88)
12280:  lblAlbum.Text = LangText(89)
12290:  lblTitle.Text = LangText(69)
12300:  lblGenre.Text = LangText(90)
12310:  lblTrackNbr.Text = LangText(97)
12320:  lblYear.Text = LangText(85)
12330:  Frame2.Text = LangText(58)
12340:  optUnattended.Text = LangText(57)
12350:  unOpt1.Text = LangText(22)
12360:  unOpt2.Text = LangText(23)
12370:  lblUnattendedDescription.Text = LangText(51)
12380:  mnuCheckForUpdates.Text = LangText(112)

12390:  mnuEnglish2.Checked = False
12400:  mnuGerman2.Checked = False
12410:  mnuSpanish2.Checked = False
12420:  mnuFrench2.Checked = False
12430:  Select Case rLanguage
            ' Only these four values tick a menu item and are saved. Any other rLanguage leaves
            ' all four unchecked and writes nothing, so the stored setting stays as before.
            Case "French"
12440:          mnuFrench2.Checked = True
12450:          SaveSetting(AppName, "Settings", "rLanguage", "French")
12460:      Case "English"
12470:          mnuEnglish2.Checked = True
12480:          SaveSetting(AppName, "Settings", "rLanguage", "English")
12490:      Case "German"
12500:          mnuGerman2.Checked = True
12510:          SaveSetting(AppName, "Settings", "rLanguage", "German")
12520:      Case "Spanish"
12530:          mnuSpanish2.Checked = True
12540:          SaveSetting(AppName, "Settings", "rLanguage", "Spanish")
12550:  End Select

12560:  If DebugOn = True Then
12570:      mnuDebugOn2.Text = LangText(102)
12580:  Else
12590:      mnuDebugOn2.Text = LangText(103)
12600:  End If
12610:  Exit Sub

' Erl reports the numeric line label of the failing statement, so the labels must stay numbers for
' the message to point anywhere. Resume Next goes on to the following statement, so one bad
' caption does not stop the rest of the window from being relabelled.
ErrorHandler:
12620:  MsgBox(Err.Description & "(" & Erl() & ")", MsgBoxStyle.Exclamation, "Error")
12630:  Resume Next
    End Sub

    ''' <summary>
    ''' A second placeholder map for the preview, which nothing joins: #1 artist, #2 album, #3
    ''' title, #4 genre, #5 track number, #6 year, using the same LangText indices as the matching
    ''' labels. For example, the pattern "#1 - #3" gives LangText(98) followed by the artist
    ''' caption, " - " and the title caption. Placeholders are replaced in the order #1 to #6, and
    ''' the LangText(98) prefix is added last.
    ''' </summary>
    Private Sub txtOutPutFormat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
12640:  On Error GoTo ErrorHandler
12650:  lblOutputPreView.Text = Replace(txtOutPutFormat.Text, "#1", LangText(88))
12660:  lblOutputPreView.Text = Replace(lblOutputPreView.Text, "#2", LangText(89))
12670:  lblOutputPreView.Text = Replace(lblOutputPreView.Text, "#3", LangText(69))
12680:  lblOutputPreView.Text = Replace(lblOutputPreView.Text, "#4", LangText(90))
12690:  lblOutputPreView.Text = Replace(lblOutputPreView.Text, "#5", LangText(97))
12700:  lblOutputPreView.Text = Replace(lblOutputPreView.Text, "#6", LangText(85))
12710:  lblOutputPreView.Text = LangText(98) & lblOutputPreView.Text
12720:  Exit Sub

' This handler works as in LanguageChange: it shows the error and its line label, then carries on
' with the next statement.
ErrorHandler:
12730:  MsgBox(Err.Description & "(" & Erl() & ")", MsgBoxStyle.Exclamation, "Error")
12740:  Resume Next
    End Sub


    ''' <summary>
    ''' Has the same caption, LangText(43), as cmdCopy and mnuCopy2. It only hands off to StartCopy.
    ''' </summary>
    Private Sub mnuStartCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStartCopy.Click, mnuCopy2.Click
        StartCopy()
    End Sub

End Class

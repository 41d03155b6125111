''' <summary>
''' Sets Action for FrmCopy to read: "OverwriteAll" (Yes), "SkipAll" (Yes to all), "CancelAll"
''' (No) or "Cancel" (No to all).
''' </summary>
Public Class FrmCopyError

    ''' <summary>
    ''' Turning the timer off first thing means each Tick after it is enabled is handled only once.
    ''' </summary>
    Private Sub tmrStart_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrStart.Tick

        tmrStart.Enabled = False

    End Sub

    ''' <summary>
    ''' Action is set before Close, so FrmCopy finds the choice already in place once the dialog
    ''' shuts.
    ''' </summary>
    Private Sub XPYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XPYes.Click

7630:   On Error GoTo err_

7640:   Action = "OverwriteAll"
7650:   Close()


7660:   Exit Sub

' Erl() reports the last numbered line reached, e.g. 7640 when setting Action fails, and Resume
' Next then carries on with the statement after the one that failed.
err_:

7670:   DebugLog(Err.Description & "-" & Erl())

7680:   Resume Next

    End Sub

    Private Sub XPYesAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XPYesAll.Click

7690:   On Error GoTo err_

7700:   Action = "SkipAll"
7710:   Close()


7720:   Exit Sub

err_:

7730:   DebugLog(Err.Description & "-" & Erl())
7740:   Resume Next

    End Sub

    Private Sub XPNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XPNo.Click

7750:   On Error GoTo err_

7760:   Action = "CancelAll"
        ' Close, not Hide: under Mono a hidden modal dialog keeps its ShowDialog waiting.
7770:   Close()

7780:   Exit Sub

err_:

7790:   DebugLog(Err.Description & "-" & Erl())
7800:   Resume Next

    End Sub

    Private Sub XPNoAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XPNoAll.Click

7810:   On Error GoTo err_

7820:   Action = "Cancel"
7830:   Close()

7840:   Exit Sub

err_:

7850:   DebugLog(Err.Description & "-" & Erl())
7860:   Resume Next

    End Sub

    ''' <summary>
    ''' Captions come from LangText by index at load, so the buttons show the current language
    ''' before the user picks.
    ''' </summary>
    Private Sub FrmCopyError_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

7870:   On Error GoTo err_

7880:   Me.Text = LangText(13)
7890:   lblCopying.Text = LangText(48)
        ' This line has no number label, so Erl() for an error here reports 7890.
        XPYes.Text = LangText(61)
7900:   XPYesAll.Text = LangText(62)
7910:   XPNo.Text = LangText(28)
7920:   XPNoAll.Text = LangText(30)

7930:   Exit Sub

err_:

7940:   DebugLog(Err.Description & "-" & Erl())
7950:   Resume Next

    End Sub

End Class

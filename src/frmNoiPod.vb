''' <summary>
''' A dialog that records the user's choice in the shared iPodRetry flag, True for Retry and False
''' for Cancel, and then closes, so the flag must be set before Close. It also opens a help page and
''' fills its captions at load.
''' </summary>
Public Class frmNoiPod

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
8420:   On Error GoTo cmdCancel_Error
8430:   iPodRetry = False
8440:   Me.Close()
8450:   Exit Sub
' Logs the error text, the handler name and the failing line number from Erl, then resumes at the
' next statement, so Close still runs.
cmdCancel_Error:
8460:   DebugLog(Err.Description & "cmdCancel_Click" & Erl())
8470:   Resume Next
    End Sub

    Private Sub cmdRetry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRetry.Click
8480:   On Error GoTo cmdRetry_Error
8490:   iPodRetry = True
8500:   Me.Close()
8510:   Exit Sub
cmdRetry_Error:
8520:   DebugLog(Err.Description & "cmdRetry_Click" & Erl())
8530:   Resume Next
    End Sub

    Private Sub lblHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblHelp.LinkClicked
8540:   On Error GoTo lblHelp_Error
8550:   Process.Start("https://docs.example/wiki/display/DOC/Problemas+con+mi+iPod")
8560:   Exit Sub
lblHelp_Error:
8570:   DebugLog(Err.Description & "lblHelp_Click" & Erl())
8580:   Resume Next
    End Sub

    Private Sub frmNoiPod_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Captions are looked up by fixed index in LangText.
        Me.Text = LangText(27)
        lblInfo1.Text = LangText(29)
        lblInfo2.Text = LangText(105)
        cmdCancel.Text = LangText(35)
        cmdRetry.Text = LangText(36)
    End Sub
End Class

''' <summary>
''' Shows LangText entry 106 when gNotifyUserStats is exactly "Connected" and entry 107 for any
''' other value. The close button, captioned from entry 104, simply closes the form.
''' </summary>
Public Class frmAttachDetach

    Private Sub frmAttachDetach_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        cmdClose.Text = LangText(104)
        If gNotifyUserStats = "Connected" Then
            lblInfo.Text = LangText(106)
        Else
            lblInfo.Text = LangText(107)
        End If

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class

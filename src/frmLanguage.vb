''' <summary>
''' Lets the user pick one of four interface languages. Each language button puts the language name
''' in Action, stores it with SaveSetting under application "iDump", section "Settings", key
''' "language", and then closes the form, so the choice is kept across runs.
''' </summary>
Public Class frmLanguage

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Setting DialogResult before Close lets a caller that opened this form with ShowDialog
        ' tell acceptance from cancellation.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmdEng_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEng.Click
        Action = "English"
        ' All four buttons write the same key, so each choice overwrites the one saved before it.
        SaveSetting("iDump", "Settings", "language", Action)
        Me.Close()
    End Sub

    Private Sub cmdGerman_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGerman.Click
        Action = "German"
        SaveSetting("iDump", "Settings", "language", Action)
        Me.Close()
    End Sub

    Private Sub cmdSpanish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanish.Click
        Action = "Spanish"
        SaveSetting("iDump", "Settings", "language", Action)
        Me.Close()
    End Sub

    Private Sub cmdFrench_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFrench.Click
        Action = "French"
        SaveSetting("iDump", "Settings", "language", Action)
        Me.Close()
    End Sub


End Class

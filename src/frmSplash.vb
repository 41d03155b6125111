''' <summary>
''' Splash form that shows the program version, localizes its status label by language and animates
''' a looping progress bar on each timer tick, closing itself instead when the stored "NoSplash"
''' setting is "Yes".
''' </summary>
Public Class frmSplash
    Dim ccx As Long = 0
    Public Property DoClose As Boolean = False

    Private Sub frmSplash_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblinfo2.Text = "Versión " & Application.ProductVersion
        ' Any other language value leaves the label's existing text unchanged.
        If rLanguage = "Deutsch" Then lblinfo5.Text = "Bitte warten..." 'German
        If rLanguage = "Svenskt" Then lblinfo5.Text = "Starta Program" 'Swedish
        If rLanguage = "简体中文" Then lblinfo5.Text = "启动程序" 'Simplified Chinese
        If rLanguage = "Русский" Then lblinfo5.Text = "Запуск программы" 'Russian
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The setting is read on every tick.
        If GetSetting(AppName, AppSettings, "NoSplash", "") = "Yes" Then Me.Close() : Exit Sub
        ProgressBar1.Value = CInt(ccx)
        ccx += 1
        ' The counter wraps from 101 back to 0, so the bar only ever gets values from 0 to 100.
        If ccx > 100 Then ccx = 0
        Application.DoEvents()
        Me.Refresh()
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click

    End Sub
End Class

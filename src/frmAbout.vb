' Fills the about dialog when it loads: the close caption comes from LangText, the version from
' the application's product version, the description from the rLanguage code, and the upgrade
' caption from a menu item on frmStart. The close button closes the form. The link label and the
' upgrade button each open an external web page through Process.Start.
Imports iDumpClassic2013.ModMain
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        cmdClose.Text = LangText(104)
        lblinfo2.Text = "Version: " & Application.ProductVersion
        ' Each language block is tested on its own, so an rLanguage value other than DE, EN, ES or
        ' IT matches none of them and lblinfo5 keeps the text it already had.
        If rLanguage = "DE" Then
            lblinfo5.Text = "Diese Software ist ein kostenloser Ersatz für Apple's iTunes Software und ermöglicht Nutzern" & _
           " iOS Geräte auch dann zu verwalten, Fotos zu exportieren, Musik und Videos von iPhone," & _
           " ipad, iPod,... auf den Computer zu übertragen wenn diese nicht mehr funktionieren."
        End If

        If rLanguage = "EN" Then
            lblinfo5.Text = "This software is a free alternative for Apple's iTunes Software and allows you to" & _
            " manage iOS devices and can export pictures, music and videos from iPhone," & _
            " ipad, iPod,... to computer, even if the devices do not work anymore."
        End If

        If rLanguage = "ES" Then
            lblinfo5.Text = "Este software es una alternativa gratuita de iTunes de Apple y le permite gestionar" & _
            " dispositivos iOS y exportar imágenes, música y vídeos desde su iPhone," & _
            " ipad, iPod a la computadora, incluso si los dispositivos no funcionan más."
        End If

        If rLanguage = "IT" Then
            lblinfo5.Text = "Questo programma e' un alternativa gratuita al software della MELA e ti permette di gestire" & _
            " i dispositivi iOS ed esportare immagini, musica e video dal proprio iphone," & _
            " ipad, ipod verso il computer, anche nel caso in cui il dispositivo non funzioni più."
        End If
        ' Copying the caption of frmStart's menu item keeps this button's text the same as that
        ' menu entry in whichever language frmStart has applied.
        cmdUpgradeToPro.Text = frmStart.mnuGoClassicPro.Text

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub


    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("http://www.backup-tool.example")
    End Sub

    Private Sub cmdUpgradeToPro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpgradeToPro.Click

        Process.Start("http://www.phone-manager.example/purchase.html")

    End Sub
End Class

' Holds the program's shared state and general helpers: public fields for the device list, the
' chosen device, the tracks to copy and the LangText table, plus routines for text, paths, folders
' and crash reporting. language fills LangText for one of four language names and ticks the
' matching frmStart menu item, so LangText entries stay Nothing until it has run with a known
' name. GetCleanFile, GetDosPath and ensureValidFileString rework names and paths as strings, and
' makeFolderPath creates folders on disk one level at a time. Most routines trap errors with On
' Error, log them through DebugLog and carry on with the following statement rather than stop.
' ReportCrash is the final path for an uncaught exception: it stops the PodLib logger, mails a
' report and ends the application.
Imports CrashReporterDotNET
Imports System.IO

''' <summary>
''' As a VB module, every member here is shared and can be used from any form without a qualifier,
''' so each public field below has a single copy for the whole process.
''' </summary>
Module ModMain
    ''' <summary>
    ''' Starts as Nothing, so code that reads it has to allow for the Nothing case until a device
    ''' object is assigned.
    ''' </summary>
    Public iPod As PodLib.IPod = Nothing
    ''' <summary>
    ''' These lists are created when the module initialises, so they start empty rather than Nothing
    ''' and callers can Add to them or read Count at once.
    ''' </summary>
    Public iPods As New List(Of PodLib.IPod)
    Public CopyTracks As New List(Of PodLib.Parsers.iTunesDB.Track)
    Public iPodGuid As New List(Of System.String)
    ''' <summary>
    ''' Indices 0 to 248 exist, up to the highest one FrmCopy reads. The language routine fills 0
    ''' to 113, so a new text needs the same new index in every language block.
    ''' </summary>
    Public LangText(248) As Object
    ''' <summary>
    ''' One declaration makes three String fields; with no initializer each of them starts as
    ''' Nothing.
    ''' </summary>
    Public Action, rLanguage, iPodDrive As String
    ''' <summary>
    ''' DebugMode starts on and DebugOn starts off; they are separate flags with separate defaults,
    ''' so setting one does not change the other.
    ''' </summary>
    Public DebugMode As Boolean = True
    Public DebugOn As Boolean = False
    Public iPodRetry As Boolean = False
    Public bInFindiPods As Boolean = False
    Public gNotifyUserStats As String = ""
    Public bFirstRun As Boolean = False
    ''' <summary>
    ''' A Long counter starting at zero, so it can go past Integer's limit of 2,147,483,647.
    ''' </summary>
    Public SelectTotal As Long = 0
    Public BooCancelMultiSelect As Boolean = False

    ''' <summary>
    ''' Builds a 24-hour hh:mm:ss stamp by putting "0" in front of each part and keeping the last
    ''' two characters. For 9:05:03 the hour gives Right("09", 2) = "09", and for 15 the result is
    ''' Right("015", 2) = "15".
    ''' </summary>
    Function GetTime() As String
        Dim strTime As String = ""
        Dim hh, mm, ss As String
        hh = ""
        mm = ""
        ss = ""

        hh = Right("0" & Hour(Now()), 2)
        mm = Right("0" & Minute(Now()), 2)
        ss = Right("0" & Second(Now()), 2)

        strTime = hh & ":" & mm & ":" & ss

        Return strTime
    End Function

    ''' <summary>
    ''' Returns a new path in the user's temp folder, made of "iDump_" and a fresh GUID with no
    ''' extension. Path.GetTempPath already ends in a separator, so no "\" is added here, and
    ''' nothing is created on disk.
    ''' </summary>
    Function GetTempFileGUID() As String
        Return System.IO.Path.GetTempPath & "iDump_" & System.Guid.NewGuid.ToString
    End Function

    ''' <summary>
    ''' Handles an exception that nothing else caught. It logs a notice, stops the PodLib logger,
    ''' attaches the Documents log if that file exists, sends the report through CrashReporterDotNET
    ''' and then ends the application. Send comes before Application.Exit, so the report goes out
    ''' before shutdown starts.
    ''' </summary>
    Public Sub ReportCrash(ByVal exception As Exception)
        PodLib.DebugLogger.LogUnhandledException("Catastrofic unhandled exception detected. Generating crash report and exiting.")
        ' Stopping the logger and pumping messages sit inside a Try with an empty Catch, so a
        ' failure in either one does not stop the report from being built and sent.
        Try
            PodLib.DebugLogger.StopLogging()
            ' Application.DoEvents processes pending window messages, so calling it 1000 times
            ' gives queued UI and logging work repeated chances to run before the report is put
            ' together.
            For i As Long = 1 To 1000
                Application.DoEvents()
            Next
        Catch ex As Exception
        End Try

        Dim DebugLogFile As String
        ' The log that frmStart_Load writes, in the user's Documents folder.
        DebugLogFile = Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments) & "\iDumpClassic_log.txt"
        ' When the log file is absent, the property is set to Nothing rather than to a missing
        ' path, so the reporter is given no log to attach.
        If File.Exists(DebugLogFile) = False Then
            DebugLogFile = Nothing
        End If

        ' Mail goes out through the SMTP host set below, on port 587 with EnableSSL on. Every
        ' setting has to be assigned before Send is called.
        Dim crashReport As New CrashReporterDotNET.ReportCrash
        crashReport.DebugLogFile = DebugLogFile
        crashReport.FromEmail = "crashreports@mail.example"
        crashReport.ToEmail = "crashreports@mail.example"
        crashReport.SmtpHost = "smtp.gmail.com"
        crashReport.Port = 587
        crashReport.UserName = "YOUR_SMTP_USER"
        crashReport.Password = "YOUR_SMTP_PASSWORD"
        crashReport.EnableSSL = True

        crashReport.Send(exception)

        ' Application.Exit asks every message loop to close and then returns; it does not stop the
        ' process on the spot.
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Writes one line to the PodLib log. If that fails, the handler writes the error text to the
    ''' console and returns.
    ''' </summary>
    Public Sub DebugLog(ByVal Text As String)
        On Error GoTo L0
        ' Every message passed here, whatever its kind, is written with the same PodLib call that
        ' ReportCrash uses for its crash notice.
        PodLib.DebugLogger.LogUnhandledException(Text)
        Exit Sub
L0:
        System.Console.WriteLine(Err.Description & " - On error line " & Erl())
        ' Resume Next continues after the statement that failed, and that statement is followed by
        ' Exit Sub, so the sub still returns normally after printing.
        Resume Next
    End Sub

    ''' <summary>
    ''' Returns True when sDrive appears anywhere inside one of the logical drive root strings, such
    ''' as "E:\". The test is a case-sensitive substring match, so "E" and "E:" both match "E:\" but
    ''' "e:" does not.
    ''' </summary>
    Public Function DriveExists(ByVal sDrive As String) As Boolean
        ' Joining with ";" and splitting again rebuilds the same array of roots, because a drive
        ' root string contains no ";".
        Dim str As String = String.Join(";", Directory.GetLogicalDrives())
        Dim i, j As Integer
        Dim strArray() As String = str.Split(";")
        ' The first match returns True at once. With no drives, or with no match in any pass, the
        ' loops finish without a hit and the function returns False.
        For i = 0 To My.Computer.FileSystem.Drives.Count - 1
            For j = 0 To strArray.Length - 1
                If strArray(j).Contains(sDrive) Then
                    Return True
                End If
            Next
        Next
        Return False
    End Function

    ''' <summary>
    ''' Fills LangText for "English", "German", "Spanish" or "French" and ticks the matching menu
    ''' item on frmStart. A name that equals none of the four runs no block, so LangText and the
    ''' menu ticks stay as they were.
    ''' </summary>
    Sub language(ByVal lang As String)
        ' A failed assignment is logged and execution resumes at the next statement, so one bad
        ' line does not stop the rest of a language block from loading.
        On Error GoTo L0
        ' The four blocks are separate If statements, not ElseIf. Since lang can equal at most one
        ' of the four names, at most one block runs per call.
        If lang = "English" Then
            ' Inside VB string literals, "\n" is a backslash followed by the letter n, not a line
            ' break, and a doubled quote stands for one quote character. Any code that shows these
            ' texts on several lines has to convert "\n" itself.
            LangText(0) = "Version"
            LangText(1) = "Artist/Album"
            LangText(2) = "Select iPod"
            LangText(3) = "iDump has detected more than 1 iPod's currently plugged into the computer.\n\nClick one of the buttons below to select an iPod drive.\n\nClicking the ""Exit"" button will quit iDump."
            LangText(4) = "Exit"
            LangText(5) = "Database Rebuild"
            LangText(6) = "Rebuild DB"
            LangText(7) = "Purging"
            LangText(8) = "No iPod found!\n\nPlease plug in your iPod and select ok to proceed"
            LangText(9) = "Retry"
            LangText(10) = "Error Reading Database"
            LangText(11) = "iDump can't read or interpret the iPod database file.\n\nWould you like to rebuild it? (Not recommended if iPod has video content.)"
            LangText(12) = "Reading iPod"
            LangText(13) = "Firmware number"
            LangText(14) = "iDumpClassic2013 Devices"
            LangText(15) = "Scanning System Drives ..."
            LangText(16) = "Serial no"
            LangText(17) = "iDump has currently found the following device(s).\n\nSelecting one of the device(s) below will activate that device."
            LangText(18) = "Stop"
            LangText(19) = "Convert cancelled"
            LangText(20) = "Searching..."
            LangText(21) = "Searching iPod..."
            LangText(22) = "Building iPod"
            LangText(23) = "Please choose one of the following languages for iDump"
            LangText(24) = "Resume Copy"
            LangText(25) = "Convert"
            LangText(26) = "Resume Conversion"
            LangText(27) = "Convert Files"
            LangText(28) = "Remove Artwork"
            LangText(29) = "FreeSpace"
            LangText(30) = "Track"
            LangText(31) = "Queuing"
            LangText(32) = "None"
            LangText(33) = "Percent Complete"
            ' In every language, entry 34 ends with an opening single quote, so it reads as a
            ' prefix and the rest of the message is joined after it.
            LangText(34) = "Could not locate FFmpeg at '"
            LangText(35) = "Good"
            LangText(36) = "Try again"
            LangText(37) = "Exclude Directories:"
            LangText(38) = "Convert your music to HE-AAC"
            LangText(39) = "Saving... Please wait"
            LangText(40) = "Bad file in Device Databse"
            LangText(41) = "Go"
            LangText(42) = "Yes"
            LangText(43) = "No"
            LangText(44) = "ReadOnly Disk or insuffient permissions"
            LangText(45) = "USB Device has been removed"
            LangText(46) = "Failed Integrity Check"
            LangText(47) = "Attemtping automatic repair"
            LangText(48) = " Free"
            LangText(49) = "Error ViewDBinfoNoCancas"
            LangText(50) = "Error ViewCreate"
            LangText(51) = "Error ReadiPoDCreate"
            LangText(52) = "Please wait while the disk Integrity is Verified. This may take several minutes"
            LangText(53) = "Unmount"
            LangText(54) = "SysInfoCallBack"
            LangText(55) = "Error ViewHideLabels"
            LangText(56) = "Error RebuildCreate"
            LangText(57) = "Reading iPod Music"
            LangText(58) = "No Music found on your iPod"
            LangText(59) = "Scanning CD Drives ..."
            LangText(60) = "Searching..."
            LangText(61) = "Error UpdateDelete"
            LangText(62) = "Used/Total"
            LangText(63) = "Backup"
            LangText(64) = "Create Backup"
            LangText(65) = "Error Backup"
            LangText(66) = "Size"
            LangText(67) = "Artist"
            LangText(68) = "Album"
            LangText(69) = "Genre"
            LangText(70) = "Year"
            LangText(71) = "Type"
            LangText(72) = "CoverArt"
            LangText(73) = "Custom"
            LangText(74) = "Delete"
            LangText(75) = "Track Info"
            LangText(76) = "Track Details"
            LangText(77) = "Bad File in Database"
            LangText(78) = "Calculating"
            LangText(79) = "Scanning..."
            LangText(80) = "Scanned..."
            LangText(81) = "Error Adding Files"
            LangText(82) = "Duplicates"
            LangText(83) = "GB"
            LangText(84) = "Efficient Usage"
            LangText(85) = "Album"
            LangText(86) = "Album Artist"
            LangText(87) = "Downloading Drive"
            LangText(88) = "Searching for iPod drives"
            LangText(89) = "Beginning Backup"
            LangText(90) = "You currently have multiple iPod's connected to the computer. Please select the iPod to backup.\n\nThe backup process will automatically reformat the iPod."
            LangText(91) = "Error opening folder"
            LangText(92) = "Channel"
            LangText(93) = "Generation"
            LangText(94) = "Display Size"
            LangText(95) = "Colour"
            LangText(96) = "Capacity"
            LangText(97) = "Exit"
            LangText(98) = "iPod Drive"
            LangText(99) = "FireWire Guid"
            LangText(100) = "Audio and Video"
            LangText(101) = "iPod and Shared"
            LangText(102) = "Your iPod is not registered with your computer.\n\nAdd this iPod to iTunes and try again."
            LangText(103) = "Copy Now"
            LangText(104) = "Clear All"
            LangText(105) = "Return"
            LangText(106) = "iDumpClassic2013 Crash Information"
            LangText(107) = "Quick Start Instructions\n\n* To add music drag and drop files/folders from your Windows Explorer to the new \n  iDumpClassic2013 list view\n* Certain obscure files are not scanned and imported by design. iDumpClassic2013 only scans for the \n  most common file formats for iPod's\n* You can configure the settings for iDumpClassic2013 by clicking the ""Settings"" button on the right and modifying the "
            LangText(108) = "To use iDumpClassic2013, first connect your iPod to your PC. iDumpClassic2013 will automatically detect the iPod\nand load the music on the iPod.\n\n* iDump is a drag and drop utility for transferring music files to an iPod. There is no need to even run iTunes. Simply \ndrag the files from Windows Explorer to iDump\n* iDump will retain album artwork, and add it to your music files when it is added to the original-style iPods which support \nartwork\n* You can just drag-and-drop Track(s), Album(s), Artist(s), playlist(s) and also complete folders to the iDumpClassic2013 song list for adding it onto iPod\n* Selecting only one iPod gives you some extra features (like viewing iPod Disk, Full Disk Check, iPod firmware etc.) in iDump, so try it\n* iPod Music database rebuild is also there. Do try if your iPod playlists are not showing correct tracks\n* Mac iPod's can also be read in iDumpClassic2013 with a few restrictions. Drive letter has to be mapped in Windows for accessing mac iPod"
            LangText(109) = "Credits\n\niDumpClassic2013 1.9.9.9\nby Aldo Penwright\n\niDumpClassic2013 2.0\nby Corin Maddox\n\niDumpClassic2013 2.0.1.4\nby Teodor Quill\ntquill@mail.example\n\nThe following projects have helped enable the development of iDumpClassic2013\n\nQuartzmoth's FFmpeg converter GUI.\nFFmpeg \nCrashReporter.Net\nObjectListView\niPodDisk by Lin Horace\nIndividual contributions from members or iPodLinux forums\n\nDon't forget to visit http://www.iPodLinux.org"
            LangText(110) = "Remove Exclusions"
            LangText(111) = "ReadOnly Disk or insuffient permissions. Repair Failed"
            LangText(112) = "Remove Convert"
            LangText(113) = "This may take several minutes"

            ' Each block sets all four menu items, so after a switch from another language only
            ' the new language is ticked and the old tick is cleared.
            frmStart.mnuEnglish2.Checked = True
            frmStart.mnuGerman2.Checked = False
            frmStart.mnuSpanish2.Checked = False
            frmStart.mnuFrench2.Checked = False
        End If

        ' Uses the same indices as the English block. An index left out of a block would keep the
        ' text from whichever language was loaded last; it would not fall back to English.
        If lang = "German" Then
            LangText(0) = "Version"
            LangText(1) = "Interpret/Album"
            LangText(2) = "Wähle iPod"
            LangText(3) = "iDumpClassic2013 hat mehr als 1 iPod gefunden.\n\Klicke ""Exit"" um iDumpClassic2013 zu verlassen."
            LangText(4) = "Exit"
            LangText(5) = "Datenbank neu aufbauen"
            LangText(6) = "Datenbank neu aufbauen"
            LangText(7) = "iPod bereinigen"
            LangText(8) = "Kein iPod gefunden!\n\nBitte schließe deinen iPod an und wähle OK um fortzufahren."
            LangText(9) = "Erneut"
            LangText(10) = "Fehler beim Lesen der Datenbank"
            LangText(11) = "iDumpClassic2013 kann die iPod Datenbank nicht interpretieren.\n\nDatenbank neu aufbauen? (Nicht zu empfehlen falls der iPod Videos enthält.)"
            LangText(12) = "Lese iPod"
            LangText(13) = "Firmware Version"
            LangText(14) = "iDumpClassic2013 Geräte"
            LangText(15) = "Durchsuche Datenträger ..."
            LangText(16) = "Serien-Nr"
            LangText(17) = "iDumpClassic2013 hat folgende(s) Gerät(e) gefunden.\n\Klicke ein Gerät an um es zu aktivieren."
            LangText(18) = "Stop"
            LangText(19) = "Konvertierung abgebrochen."
            LangText(20) = "suche..."
            LangText(21) = "Durchsuche iPod..."
            LangText(22) = "Baue iPod auf"
            LangText(23) = "Bitte wähle eine der folgenden Sprachen für iDump"
            LangText(24) = "Kopieren fortsetzen"
            LangText(25) = "Umwandeln"
            LangText(26) = "Konvertierung fortsetzen"
            LangText(27) = "Dateien konvertieren"
            LangText(28) = "Coverart entfernen"
            LangText(29) = "Freier Speicher"
            LangText(30) = "Datei"
            LangText(31) = "Warteschlange"
            LangText(32) = "Kein(e)"
            LangText(33) = "Prozent Erledigt"
            LangText(34) = "Kann FFmpeg Datei nicht finden '"
            LangText(35) = "Ok"
            LangText(36) = "Erneut versuchen"
            LangText(37) = "Verzeichnisse ausschliessen:"
            LangText(38) = "Wandle deine Musik in HE-AAC um"
            LangText(39) = "Speichern... Bitte warten..."
            LangText(40) = "Beschädigte Datei in der Datenbank"
            LangText(41) = "Go"
            LangText(42) = "Ja"
            LangText(43) = "Nein"
            LangText(44) = "Nur-Lese Datenträger oder unzureichende Berechtigungen!"
            LangText(45) = "USB Gerät wurde entfernt!"
            LangText(46) = "Integritätstest gescheitert!"
            LangText(47) = "Automatische Reparatur läuft"
            LangText(48) = "frei"
            LangText(49) = "Fehler ViewDBinfoNoCanvas"
            LangText(50) = "Fehler ViewCreate"
            LangText(51) = "Fehler LiesiPod"
            LangText(52) = "Bitte warten Sie während die Datenträgerintegrität geprüft wird. Dies kann mehrere Minuten dauern"
            LangText(53) = "Trennen"
            LangText(54) = "SysInfoCallBack"
            LangText(55) = "Fehler ErsteLabelsVerdecken"
            LangText(56) = "Fehler Rebuild"
            LangText(57) = "Lese iPod Musik"
            LangText(58) = "Keine Musik auf iPod gefunden"
            LangText(59) = "Durchsuche CD Laufwerke ..."
            LangText(60) = "Suche..."
            LangText(61) = "Fehler Löschen"
            LangText(62) = "Benutzt/Gesamt"
            LangText(63) = "Sicherung"
            LangText(64) = "Sicherung erstellen"
            LangText(65) = "Fehler Sicherung"
            LangText(66) = "Größe"
            LangText(67) = "Interpret"
            LangText(68) = "Album"
            LangText(69) = "Genre"
            LangText(70) = "Jahr"
            LangText(71) = "Typ"
            LangText(72) = "Coverart"
            LangText(73) = "Individuell"
            LangText(74) = "Löschen"
            LangText(75) = "Titel Information"
            LangText(76) = "Titel Details"
            LangText(77) = "Beschädigte Datei in der Datenbank"
            LangText(78) = "Berechne"
            LangText(79) = "Scanne..."
            LangText(80) = "Durchsucht..."
            LangText(81) = "Fehler Hinzufügen"
            LangText(82) = "Duplikate"
            LangText(83) = "GB"
            LangText(84) = "Muster Platznutzung"
            LangText(85) = "Album"
            LangText(86) = "Album Interpret"
            LangText(87) = "Download Laufwerk"
            LangText(88) = "Durchsuche iPod Laufwerke"
            LangText(89) = "Starte Backup"
            LangText(90) = "Mehr als ein iPod ist mit deinem Computer verbunden. Bitte wähle den iPod für das Backup aus.\n\nDas Backup formatiert den iPod."
            LangText(91) = "Fehler beim Ordner öffnen."
            LangText(92) = "Kanal"
            LangText(93) = "Generation"
            LangText(94) = "Display Size"
            LangText(95) = "Farbe"
            LangText(96) = "Kapazität"
            LangText(97) = "Verlassen"
            LangText(98) = "iPod Laufwerk"
            LangText(99) = "FireWire Guid"
            LangText(100) = "Audio und Video"
            LangText(101) = "iPod und Freigegeben"
            LangText(102) = "Dein iPod ist nicht bei deinem Computer registriert.\n\nFüge den iPod zu iTunes hinzu und versuch es noch einmal."
            LangText(103) = "Kopie"
            LangText(104) = "Alle löschen"
            LangText(105) = "Zurück"
            LangText(106) = "Informationen zum Absturz von Turbo iPod"
            LangText(107) = "Schnellstart Anleitung\n\n* Um Musik hinzuzufügen ziehe Dateien/Ordner aus dem Windows Explorer in das iDumpClassic2013 Ansichtsfenster\n* Manche Dateien werden nicht eingelesen und in die iPod Datenbank übertragen. iDumpClassic2013 behandelt nur die \n  gängigsten Dateiformate f.iPods\n* Du kannst die Einstellungen vom iDumpClassic2013 verändern indem du den ""Optionen"" button rechts anklickst"
            LangText(108) = "Um iDumpClassic2013 zu benutzen musst du zuerst deinen iPod an den Computer anschließen. iDumpClassic2013 erkennt den iPod \nautomatisch und ladet die Musik vom iPod.\n\n* iDump ist eine Drag und Drop Funktion zum übertragen von Musikdateien zu einem iPod. Es ist nicht nötig, iTunes auch nur zu \nbenutzen. Ziehe einfach die Dateien aus dem Explorer zu iDump\n* Iump's Original-stil iPods erhalten das Album-Coverart und fügen es auch zu den Musikdateien hinzu\n* Einfach Track(s), Album(s), Interpret(en), Wiedergabelisten(n) und ganze Ordner auf die iDumpClassic2013 Song Liste ziehen\n* Wenn nur ein iPod ausgewählt ist, bekommst du mehr Features. Du kannst detaillierte Ansichten, Disk Checks, Firmware, etc \naufrufen.\n* Die Anzeigen und Funktionen können in den Einstellungen geändert werden, um die büdnelnde Luft der Übersichtlichkeit zu nehmen\n* iPod Musik Datenbänken neu erstellen ist ein weiteres Feature. Es hilft wenn deine iPod Listen nicht mehr korrekt angezeigt \nwerden. Zum Beispiel werden manche Songs auf deinem iPod nicht angezeigt, obwohl sie vorhanden sind\n* Mac iPods mit Änderungen auch in iDump interpretiert werden. Weitere Infos gibt es bei www.SelleNix.example"
            LangText(109) = "Credits\n\niDumpClassic2013 wurde geschaffen von den folgenden Personen\n\nQuartzmoth's FFmpeg GUI Converter für die Konvertierung\nCrashReporter.net um Abstürze aufzuzeichnen\nObjectListView um die Anzeige zu verfeinern\niPodDisk by Lin Horace, die iPod Festplattenzugriffscodes und die Infos zum aktuellen Speicherbelegung\nZusätzlich wurde das Programm seitens der anderen iPodLinux Mitgliedern kontinuierlich verbessert\n\nBesucht auch http://www.iPodLinux.org"
            LangText(110) = "Ausschlüsse Löschen"
            LangText(111) = "Nur-Lese Datenträger oder unzureichende Berechtigungen! Reparatur gescheitert"
            LangText(112) = "Konvertierung Löschen"
            LangText(113) = "Dies kann mehrere Minuten dauern"

            frmStart.mnuEnglish2.Checked = False
            frmStart.mnuGerman2.Checked = True
            frmStart.mnuSpanish2.Checked = False
            frmStart.mnuFrench2.Checked = False

        End If

        ' Every index in this block is assigned again, so switching to Spanish overwrites all the
        ' text left by an earlier call for another language.
        If lang = "Spanish" Then
            LangText(0) = "Versión"
            LangText(1) = "Artista/Álbum"
            LangText(2) = "Selecciona iPod"
            LangText(3) = "iDumpClassic2013 ha detectado mas de un iPod conectado a la computadora .\n\nPresiona alguno de los siguientes botones para seleccionar alguna unidad iPod.\n\n Si presionas ""Salir"" el programa se cerará."
            LangText(4) = "Salir"
            LangText(5) = "Reconstruye base de datos"
            LangText(6) = "Reconstruye Base de datos"
            LangText(7) = "Purgando"
            LangText(8) = "No se encontró ningún iPod.\n\n Por favor conecta tu iPod y presiona Ok para continuar."
            LangText(9) = "Reintentar"
            LangText(10) = "Error al leer Base de Datos"
            LangText(11) = "iDump no puede leer o interpretar la Base de Datos de iPod\n\n¿Desea reconstruirla? No se recomienda si el iPod tiene material audiovisual."
            LangText(12) = "Leyendo iPod"
            LangText(13) = "Firmware"
            LangText(14) = "Dispositivos iDump"
            LangText(15) = "Escaneando unidades del sistema ..."
            LangText(16) = "# Serie"
            LangText(17) = "iDump ha encontrado el o los siguientes dispositivos.\n\n Selecciona el dispositivo que deseas activar"
            LangText(18) = "Parar"
            LangText(19) = "Conversión cancelada"
            LangText(20) = "Buscando..."
            LangText(21) = "Buscando iPod..."
            LangText(22) = "Preparando iPod..."
            LangText(23) = "Por favor selecciona alguno de los siguientes lenguajes para iDump."
            LangText(24) = "Copiar"
            LangText(25) = "Convertir"
            LangText(26) = "Convertir"
            LangText(27) = "Convertir Archivos"
            LangText(28) = "Quitar Arte Portada"
            LangText(29) = "Espacio libre"
            LangText(30) = "Pista"
            LangText(31) = "En cola"
            LangText(32) = "Ninguno"
            LangText(33) = "Porcentaje Completado"
            LangText(34) = "No se puede localizar FFmpeg en '"
            LangText(35) = "Bien"
            LangText(36) = "Intenta de nuevo"
            LangText(37) = "Excluir Directorios:"
            LangText(38) = "Convierte tu música a HE-AAC"
            LangText(39) = "Guardando...Espere por favor"
            LangText(40) = "Archivo dañado en base de datos"
            LangText(41) = "Go"
            LangText(42) = "Si"
            LangText(43) = "No"
            LangText(44) = "No se puede escribir en el disco o se necesita una autorización"
            LangText(45) = "El disco USB ha sido extraido"
            LangText(46) = "Verificación de integridad fallida"
            LangText(47) = "Se intenta reparar automáticamente"
            LangText(48) = "libre"
            LangText(49) = "error al desplegar información desde la base de datos"
            LangText(50) = "error al crear vista"
            LangText(51) = "error al leer contenido del iPod"
            LangText(52) = "Por favor espera en lo que se verifica la integridad del disco. Este proceso tardará unos minutos"
            LangText(53) = "Desmontar"
            LangText(54) = "callback de la función de información del sistema"
            LangText(55) = "error al ocultar la etiqueta"
            LangText(56) = "Error al reconstruir la base de datos."
            LangText(57) = "Leyendo contenido del iPod"
            LangText(58) = "No se encontró contenido en tu iPod"
            LangText(59) = "Escaneando unidades de CD..."
            LangText(60) = "Buscando..."
            LangText(61) = "Error al actualizar el contenido"
            LangText(62) = "Usado/Total"
            LangText(63) = "Imagen de respaldo"
            LangText(64) = "Crear respaldo"
            LangText(65) = "Error al crear copia de respaldo"
            LangText(66) = "Tamaño"
            LangText(67) = "Artista"
            LangText(68) = "Álbum"
            LangText(69) = "Género"
            LangText(70) = "Año"
            LangText(71) = "Tipo"
            LangText(72) = "Portada"
            LangText(73) = "Personalizado"
            LangText(74) = "Borrar"
            LangText(75) = "Información de canción"
            LangText(76) = "Detalle de la canción"
            LangText(77) = "Archivo dañado en la base de datos"
            LangText(78) = "Calculando"
            LangText(79) = "Escaneando..."
            LangText(80) = "Escaneado..."
            LangText(81) = "Error al añadir archivos"
            LangText(82) = "Duplicados"
            LangText(83) = "GB"
            LangText(84) = "Eficiencia de la memoria"
            LangText(85) = "Álbum"
            LangText(86) = "Artista del álbum"
            LangText(87) = "Unidad de Descargas"
            LangText(88) = "Buscando unidades iDump"
            LangText(89) = "Iniciando copia de respaldo"
            LangText(90) = "Se encuentran conectados más de un iPod a tu computadora. Por favor selecciona el iPod a respaldar.\n\nEl proceso reformateará de manera automática el iPod"
            LangText(91) = "Error al abrir la carpeta"
            LangText(92) = "Canal"
            LangText(93) = "Generación"
            LangText(94) = "Tamaño de la pantalla"
            LangText(95) = "Color"
            LangText(96) = "Capacidad"
            LangText(97) = "Salir"
            LangText(98) = "Unidad de iPod"
            LangText(99) = "Lista de números únicos de Firewire "
            LangText(100) = "Audio y Video"
            LangText(101) = "iPod y Compartida"
            LangText(102) = "Tu iPod no se encuentra registrado en tu computadora.\n\nAñade tu iPod a iTunes y reintenta."
            LangText(103) = "Copiar ahora"
            LangText(104) = "Borrar todo"
            LangText(105) = "Regresar"
            LangText(106) = "Información de iDumpClassic2013"
            LangText(107) = "Instrucciones de inicio rápido\n\n* Para añadir música arrastra archivos/carpetas desde el explorador hasta la nueva ventana iDumpClassic2013\n* Existen algunos archivos oscuros que no se leen ni importan de manera intencional. iDumpClassic2013 sólo lee los formatos \n   más comunes para iPods.\n* Puedes configurar los ajustes de iDumpClassic2013 oprimiendo el botón ""Ajustes"" a tu derecha y modificando los parámetros"
            LangText(108) = "Para usar iDumpClassic2013 primero conecta ese iPod a tu PC. iDumpClassic2013 detectará el iPod de manera automática y cargará su contenido en el programa.\n\n* iDump es un gestor de contenido que funciona arrastrando y soltando la música en iPod. No es necesario usar iTunes para transferir contenido \n Sólo arrastra tus archivos desde el explorador hasta iDump\n* iDump mantendrá las portadas y las añadirá a tus archivos musicales, al igual que en los modelos originales de iPod.\n* Usted puede arrastrar canciones, álbumes, artistas y listas de reproducción a iDump para añadirlas al iPod\n* Seleccionar sólo un iPod te dará acceso a diversas funciones disponibles ( ver el disco del iPod, verificación del disco, versión de firmware, etc...). Intenta con ellas\n* Es posible reconstruir la base de datos de manera fácil, deberás intentar hacerlo si tu iPod no muestra las listas de manera adecuada\n* iDump puede leer iPods Mac a través de ciertas restricciones. Es necesario configurar la unidad en Windows para que sea leída"
            LangText(109) = "Créditos\n\niDumpClassic2013 1.9.9.9\npor Aldo Penwright\n\iDumpClassic2013 2.0\npor Corin Maddox\n\iDumpClassic2013 2.0.1.4\npor Teodor Quill\ntquill@mail.example\n\nLos siguientes proyectos han aydado a habilitar el desarrollo de iDumpClassic2013\n\nEl interfaz gráfico de Quartzmoth FFmpeg converter.\nFFmpeg \nCrashReporter.Net\nObjectListView\niPodDisk de Lin Horace\nContribuciones individuales de miembros de iPodLinux forumsiPodLinux\n\nNo olvide visitar http://www.iPodLinux.org"
            LangText(110) = "Quitar exclusiones"
            LangText(111) = "Disco de sólo lectura o permisos insuficientes. La reparación falló"
            LangText(112) = "Eliminar convertir"
            LangText(113) = "Esto puede llevar varios minutos"

            frmStart.mnuEnglish2.Checked = False
            frmStart.mnuGerman2.Checked = False
            frmStart.mnuSpanish2.Checked = True
            frmStart.mnuFrench2.Checked = False
        End If

        ' The French block covers the same index range as the other three, so any entry above that
        ' range keeps whatever value it had before language was called.
        If lang = "French" Then
            LangText(0) = "Version"
            LangText(1) = "Artiste/Album"
            LangText(2) = "Choisir iPod"
            LangText(3) = "iDumpClassic2013 a détecté plus d'un iPod branché dans l'ordinateur\n\nCliquer sur un bouton ci-dessous pour sélectionner un iPod.\n\nCliquer ""Sortir""  pour fermer les logiciels iDumpClassic2013"
            LangText(4) = "Sortir"
            LangText(5) = "Reconstruction de la base de données"
            LangText(6) = "Reconstruire la base"
            LangText(7) = "Enlever"
            LangText(8) = "Impossible de trouver un iPod!\n\nBrancher iPod et cliquer valider pour continuer"
            LangText(9) = "Réessayer"
            LangText(10) = "Erreur de lecture de la base de données"
            LangText(11) = "iDumpClassic2013 ne peut pas lire ou interpréter la base de données de l'iPod\n\nRebâtir la base? (Non recommendé si l'iPod a du video.)"
            LangText(12) = "Lecture iPod"
            LangText(13) = "Numéro de Firmware"
            LangText(14) = "Appareils iDumpClassic2013 "
            LangText(15) = "Lecture du disque d'iDumpClassic2013 ..."
            LangText(16) = "Numéro de série"
            LangText(17) = "iDumpClassic2013 à détecté les appareils suivants \n\nChoisir l'appareil que vous voulez activer."
            LangText(18) = "Arrêter"
            LangText(19) = "Conversion annulée"
            LangText(20) = "Recherche..."
            LangText(21) = "Recherche d'iPod..."
            LangText(22) = "Construction de l'iPod"
            LangText(23) = "Veuillez sélectionner une de ces langues pour iDumpClassic2013 "
            LangText(24) = "Copie"
            LangText(25) = "Conversion"
            LangText(26) = "Converion"
            LangText(27) = "Convertir les fichiers"
            LangText(28) = "Enlever pochette"
            LangText(29) = "Espace Disque"
            LangText(30) = "Piste"
            LangText(31) = "En attente"
            LangText(32) = "Aucune"
            LangText(33) = "Pourcentage complété"
            LangText(34) = "Impossible de trouver FFMpeg dans '"
            LangText(35) = "Bien"
            LangText(36) = "Essayer à nouveau"
            LangText(37) = "Exclure les dossiers"
            LangText(38) = "Convertir votre musique en HE-AAC"
            LangText(39) = "En cours... Merci de patienter"
            LangText(40) = "Mauvais fichier dans la BD "
            LangText(41) = "Go"
            LangText(42) = "Oui"
            LangText(43) = "Non"
            LangText(44) = "Lecture seulement, ou droits d'accés insuffisants"
            LangText(45) = "Le disque USB a été éjecté"
            LangText(46) = "Vérification d'intégrité échouée"
            LangText(47) = "Réparation automatique en cours"
            LangText(48) = "libre "
            LangText(49) = "Erreur ViewDBinfoNoCancas"
            LangText(50) = "Erreur VueCreate"
            LangText(51) = "Erreur LectureiPoD"
            LangText(52) = "Merci de patienter pendant la vérification. Cela peut durer plusieurs minutes"
            LangText(53) = "Déconnecter"
            LangText(54) = "RappelCallBack"
            LangText(55) = "Erreur VueMasquerEtiquette"
            LangText(56) = "Erreur RebuildCreate "
            LangText(57) = "Chargment de la musique"
            LangText(58) = "Pas de chanson trouvée sur votre iPod"
            LangText(59) = "Recherche des graveurs CD...."
            LangText(60) = "Recherche"
            LangText(61) = "Erreur maj enlève"
            LangText(62) = "Utilié / Total"
            LangText(63) = "Sauvegarde"
            LangText(64) = "Créer une sauvegarde"
            LangText(65) = "Erreur lors de la sauvegarde"
            LangText(66) = "Taille"
            LangText(67) = "Artiste"
            LangText(68) = "Album"
            LangText(69) = "Genre"
            LangText(70) = "Année"
            LangText(71) = "Type"
            LangText(72) = "Pochette"
            LangText(73) = "Perso"
            LangText(74) = "Enlever"
            LangText(75) = "Information piste"
            LangText(76) = "Détail de la piste"
            LangText(77) = "Mauvais fichier dans la base de données"
            LangText(78) = "calcul des tailles"
            LangText(79) = "Recherche en cours..."
            LangText(80) = "Recherché(s)..."
            LangText(81) = "Erreur lors de l'ajout de fichiers"
            LangText(82) = "Doublons"
            LangText(83) = "GB"
            LangText(84) = "Capacité utilisée"
            LangText(85) = "Album"
            LangText(86) = "Artiste album"
            LangText(87) = "Téléchargement lecteur"
            LangText(88) = "Recherche de lecteur d'iPod"
            LangText(89) = "Démarrage de la sauvegarde"
            LangText(90) = "Vous avez plusieurs iPod connectés à votre ordinateur. Choisisez le iPod à sauvegarder.\n\nLe processus va effacer complétement le contenu du iPod"
            LangText(91) = "Erreur à l'ouverture du dossier"
            LangText(92) = "Canal "
            LangText(93) = "Génération"
            LangText(94) = "Taille d'affichage"
            LangText(95) = "Couleur"
            LangText(96) = "Capacité"
            LangText(97) = "Sortir"
            LangText(98) = "Disque iPod"
            LangText(99) = "Guide Firewire"
            LangText(100) = "Audio et Video"
            LangText(101) = "iPod et partagé"
            LangText(102) = "Votre iPod n'est pas enregistré sur votre ordinateur. \n\nAjoutez à iTunes et recommencez."
            LangText(103) = "Copier maintenant"
            LangText(104) = "Tout effacer"
            LangText(105) = "Retour"
            LangText(106) = "Info plantage d'iDumpClassic2013"
            LangText(107) = "Instructions de démarrage rapide\n\n* Pour ajouter de la musique, glissez et déposez vos fichiers/dossiers de Windows Explorer sur la nouvel interface  \n  iDumpClassic2013\n* Certains fichiers obscure ne sont pas analysés et importés par le logiciel en question. iDumpClassic2013 ne scanne que les \n  fichiers les plus répandus\n* Vous pouvez configurer le logiciel en cliquant sur le bouton ""Paramètres"" à gauche et en modifier les paramètres"
            LangText(108) = "Pour utiliser iDumpClassic2013, il faut d'abord connecter votre iPod à votre ordinateur.  iDump détecte votre iPod et charge automatiquement sa musique.\n\n* iDump est un logiciel où l'on glisse-dépose ses musiques à transférer sur notre iPod. Plus besoin d'utiliser iTunes. Glissez-déposez \n vos fichiers à partir de l'Explorateur Windows sur l'interface d'iDump\n* iDump garde la pochette de votre album, et la rajoute aux autres fichiers musicaux lorsqu'il les transfère sur un iPod\n* Vous pouvez glisser-déposer vos musiques, albums, artistes, played lists ainsi que des dossiers complets sur iDump et les  \ntransférer sur votre iPod\n* Connectez un seul iPod et vous avez acces à plus de fonctions comme visualiser le disque du iPod, la vérification totale du disque, le firmware \net d'autres avantages. Essayez iDump !\n* Reconstruction de la bases de données de musique sur l'iPod est possible. Essayez lorsque vos musiques dans les playlists ne sont \n plus affichées.\n* iDump reconnait les iPod's Apple, même si certaines restrictions de lecture existent. Vous devez assigner une lettre de lecteur aux iPods"
            LangText(109) = "Crédits\n\niDumpClassic2013 1.9.9.9\npar Aldo Penwright\n\niDumpClassic2013 2.0\npar Corin Maddox\n\niDumpClassic2013 2.0.1.4\npar Teodor Quill\ntquill@mail.example\n\nLes projets suivants ont participés au developpement de iDumpClassic2013\n\nQuartzmoth's FFmpeg converter GUI.\nFFmpeg \nCrashReporter.Net\nObjectListView\niPodDisk by Lin Horace Individual\nLes contributions de certains membres du forum iPodLinux\n\nN'oubliez pas de visiter http://www.iPodLinux.org"
            LangText(110) = "Retirer l'exclusion"
            LangText(111) = "Disque lecture seule ou permissions insuffisantes, la réparation a échoué"
            LangText(112) = "Enlever Convert"
            LangText(113) = "Ceci peut prendre plusieurs minutes"

            frmStart.mnuEnglish2.Checked = False
            frmStart.mnuGerman2.Checked = False
            frmStart.mnuSpanish2.Checked = False
            frmStart.mnuFrench2.Checked = True
        End If

        ' Exit Sub keeps the normal path from falling through into the handler at L0.
        Exit Sub
L0:
        ' The error is logged through DebugLog, and Resume Next then continues with the statement
        ' after the one that failed.
        DebugLog(Err.Description & " - On error line " & Erl())
        Resume Next
    End Sub

    ''' <summary>
    ''' Turns a title or file name into plain text: path-unsafe characters and listed punctuation
    ''' become spaces, then runs of spaces are collapsed. The result is not trimmed again, so a
    ''' removed character at the end leaves a trailing space; "Song?" becomes "Song ".
    ''' </summary>
    Public Function GetCleanFile(ByVal sFile As String, Optional ByVal isDirectory As Boolean = False, Optional ByVal StringOnly As Boolean = False) As String

        Dim strTemp As String
        Dim l As Integer
        ' Trimming happens before any replacement, which is why characters turned into spaces at
        ' either end remain as spaces in the result.
        strTemp = Trim(sFile)                 'To trim start and end spaces if any
        strTemp = Replace(strTemp, "/", " ", 1, -1, CompareMethod.Text)      'Remove Slash "/"
        strTemp = Replace(strTemp, "\", " ", 1, -1, CompareMethod.Text)      'Remove backSlash "\"
        strTemp = Replace(strTemp, ":", " ", 1, -1, CompareMethod.Text)       'Remove colon ":"
        strTemp = Replace(strTemp, "@", " ", 1, -1, CompareMethod.Text)      'Remove at "@"
        strTemp = Replace(strTemp, "?", " ", 1, -1, CompareMethod.Text)       'Remove Question "?"
        strTemp = Replace(strTemp, """", " ", 1, -1, CompareMethod.Text)     'Remove double quotes
        strTemp = Replace(strTemp, "*", " ", 1, -1, CompareMethod.Text)       'Remove Asterisk "*"
        ' For a file name, every period becomes a space, so "a.mp3" turns into "a mp3".
        If isDirectory = False Then strTemp = Replace(strTemp, ".", " ", 1, -1, CompareMethod.Text) 'Remove Period "."
        ' For a directory, the Mid statement edits characters in place starting at the fourth one,
        ' so a period in the first three characters is kept; "ab.c.d" becomes "ab.c d".
        If isDirectory = True Then
            ' When the string has fewer than four characters, the loop body never runs and no
            ' period is changed.
            For l = 4 To Len(strTemp)
                If Mid(strTemp, l, 1) = "." Then Mid(strTemp, l, 1) = " "
            Next
        End If
        strTemp = Replace(strTemp, Chr(42), " ", 1, -1, CompareMethod.Text)      'Remove Chr42 "*"
        strTemp = Replace(strTemp, Chr(38), " ", 1, -1, CompareMethod.Text)      'Remove Chr38 "&"
        strTemp = Replace(strTemp, Chr(91), " ", 1, -1, CompareMethod.Text)     'Remove Chr91 "["
        strTemp = Replace(strTemp, Chr(93), " ", 1, -1, CompareMethod.Text)     'Remove Chr93 "]"
        strTemp = Replace(strTemp, Chr(41), " ", 1, -1, CompareMethod.Text)     'Remove Chr41 ")"
        strTemp = Replace(strTemp, Chr(40), " ", 1, -1, CompareMethod.Text)     'Remove Chr40 "("
        strTemp = Replace(strTemp, Chr(61), " ", 1, -1, CompareMethod.Text)     'Remove Chr61 "="
        strTemp = Replace(strTemp, Chr(189), " ", 1, -1, CompareMethod.Text)    'Remove Chr189 "½"
        strTemp = Replace(strTemp, Chr(243), " ", 1, -1, CompareMethod.Text)    'Remove Chr243 "ó"

        ' Each Replace pass turns a run of n spaces into n/2 spaces, rounded up. Ten passes
        ' therefore reduce runs of up to 1024 spaces to one; a run of 4 becomes 2 and then 1.
        For l = 1 To 10
            strTemp = Replace(strTemp, "  ", " ", 1, -1, CompareMethod.Text)
        Next

        ' The two branches are exclusive. Without StringOnly, commas, apostrophes and underscores
        ' become spaces. With StringOnly, apostrophes and commas are deleted outright, so "It's"
        ' becomes "Its" rather than "It s", and underscores are kept. Ampersands were already
        ' replaced above in both modes.
        If StringOnly = False Then
            strTemp = Replace(strTemp, ",", " ", 1, -1, CompareMethod.Text)      'Remove comma ","
            strTemp = Replace(strTemp, "&", " ", 1, -1, CompareMethod.Text)      'Remove ampersand "&"
            strTemp = Replace(strTemp, "'", " ", 1, -1, CompareMethod.Text)      'Remove single quotes
            strTemp = Replace(strTemp, "_", " ", 1, -1, CompareMethod.Text)      'Remove underscore "_"
        End If
        If StringOnly = True Then
            strTemp = Replace(strTemp, "'", "", 1, -1, CompareMethod.Text)      'Remove single quotes
            strTemp = Replace(strTemp, ",", "", 1, -1, CompareMethod.Text)      'Remove comma ","
        End If

        ' Turning a character into a space can create new double spaces, so the collapse runs
        ' again after the mode-specific step. All 1000 passes run even after no double spaces are
        ' left.
        For l = 1 To 1000
            strTemp = Replace(strTemp, "  ", " ", 1, -1, CompareMethod.Text)
        Next

        GetCleanFile = strTemp

    End Function

    ''' <summary>
    ''' Paths under 250 characters come back unchanged. A longer path is shortened by cutting every
    ''' folder name to the same width and adding a sum of character codes to the file name.
    ''' </summary>
    Public Function GetDosPath(ByVal LongPath As String) As String
        On Error GoTo L1

        If Len(LongPath) < 250 Then
            GetDosPath = LongPath
            Exit Function
        End If

        Dim c(), flname As String
        Dim i, tlen As Integer
        Dim Tot As Long
        tlen = Len(LongPath)

        ' Takes the last four characters as the extension part, such as ".mp3". For ".flac" it
        ' takes "flac", which leaves the dot in the name part.
        flname = Trim$(Right$(LongPath, 4))
        c = Split(LongPath, "\")

        Dim diff As Integer
        ' diff is the width each segment may keep: 220 divided by the number of backslashes. The /
        ' operator gives a Double, which is rounded when assigned to Integer, so 5 backslashes
        ' give 44 and 6 give 37 (36.67 rounded).
        diff = 220 / UBound(c)
        Tot = 0

        Dim temp_1 As String
        ' The first segment, for example a drive such as "E:", is also cut to diff characters; a
        ' drive name is much shorter than that, so it passes through whole.
        temp_1 = Left(c(0), diff)

        GetDosPath = temp_1 & "\"
        ' Replace removes every occurrence of the extension text in the file name, not only the
        ' one at the end.
        c(UBound(c)) = Replace(c(UBound(c)), flname, "")
        ' Each middle segment is cut to diff characters and the pieces are joined with "\". Two
        ' folders whose first diff characters are the same therefore map to the same shortened
        ' name.
        For i = LBound(c) + 1 To UBound(c) - 1
            temp_1 = Left(c(i), diff)
            GetDosPath = GetDosPath & temp_1 & "\"
        Next

        ' Tot is the sum of the character codes of the file name without its extension; for "abc"
        ' it is 97 + 98 + 99 = 294.
        For i = 1 To Len(c(UBound(c)))
            Tot = Tot + Asc(Mid$(c(UBound(c)), i, 1))
        Next i

        ' The shortened name is the first diff characters, then the sum, then the extension, so
        ' "abc.mp3" with diff 44 becomes "abc294.mp3". Names that share a prefix usually get
        ' different sums, which keeps them apart.
        temp_1 = Left(c(UBound(c)), diff) & CStr(Tot) & flname
        GetDosPath = GetDosPath & temp_1
        ' Strips NUL characters from the result. The first Replace already removes all of them, so
        ' the later passes find none.
        For i = 1 To 1000
            GetDosPath = Replace(GetDosPath, Chr(0), "")
        Next i
        Exit Function

L1:
        ' Errors are logged and execution continues with the next statement, so the function
        ' returns whatever it had built up to that point.
        DebugLog(Err.Description & " - On error line " & Erl())
        Resume Next

    End Function

    ''' <summary>
    ''' Removes slashes, backslashes, colons, ?, double quotes, *, &lt; and &gt; from filename and
    ''' turns control characters into spaces. With isPath True, periods and " - " sequences are
    ''' kept.
    ''' </summary>
    Public Sub ensureValidFileString(ByVal filename As String, ByVal isPath As Boolean)

        On Error GoTo L0

        ' Each Replace has its Count set to the string's length, which is at least the number of
        ' matches, so every occurrence is removed. Binary comparison matches characters exactly.
        filename = Replace(filename, "/", "", 1, Len(filename), CompareMethod.Binary)
        filename = Replace(filename, "\", "", 1, Len(filename), CompareMethod.Binary)
        filename = Replace(filename, ":", "", 1, Len(filename), CompareMethod.Binary)

        If isPath = False Then
            filename = Replace(filename, ".", "", 1, Len(filename), CompareMethod.Binary)
        End If

        ' With isPath False, " - " is removed as a whole, so "a - b" becomes "ab"; a hyphen
        ' without spaces around it stays.
        If isPath = False Then
            filename = Replace(filename, " - ", "", 1, Len(filename), CompareMethod.Binary)

        End If

        filename = Replace(filename, "?", "", 1, Len(filename), CompareMethod.Binary)
        filename = Replace(filename, """", "", 1, Len(filename), CompareMethod.Binary)
        filename = Replace(filename, "*", "", 1, Len(filename), CompareMethod.Binary)
        filename = Replace(filename, "<", "", 1, Len(filename), CompareMethod.Binary)
        filename = Replace(filename, ">", "", 1, Len(filename), CompareMethod.Binary)

        ' The upper bound Len(filename) is read once when the loop starts. Replacing a character
        ' with a single space keeps the length the same, so every index stays valid.
        For L As Long = 1 To Len(filename)

            Dim c As String
            c = Mid(filename, L, 1)
            If Asc(c) < 32 Then
                ' One Replace swaps every copy of that control character at once, so later
                ' positions holding it are already spaces when the loop reaches them.
                filename = Replace(filename, c, " ", 1, Len(filename), CompareMethod.Binary)
            End If
        Next

        Exit Sub
L0:
        DebugLog(Err.Description & " - On error line " & Erl())
        Resume Next

    End Sub

    ''' <summary>
    ''' Creates each folder along Path in order, taking every prefix that ends at a backslash. Only
    ''' segments followed by "\" are created, so "C:\a\b\" creates C:\a and then C:\a\b, while
    ''' "C:\a\b" creates only C:\a.
    ''' </summary>
    Public Sub makeFolderPath(ByVal Path As String)
        On Error GoTo L3

        Dim i As Integer
        Dim sBuild As String
        i = 1

        Do While i < Len(Path)
            ' InStr returns 0 when no backslash is left after position i. Left(Path, 0) is then
            ' empty, which ends the sub at the next check; a path with no backslash at all ends
            ' there on the first pass.
            i = InStr(i, Path, "\")
            sBuild = Left(Path, i)
            If sBuild = "" Then Exit Sub

            If Not My.Computer.FileSystem.DirectoryExists(sBuild) Then
                ' The trailing backslash is removed before CreateDirectory is called, while the
                ' existence check above uses the form that still has the backslash.
                If Right(sBuild, 1) = "\" Then
                    sBuild = Left(sBuild, Len(sBuild) - 1)
                End If
                My.Computer.FileSystem.CreateDirectory(sBuild)
            End If
            ' Moving one position past the found backslash makes the next InStr search start after
            ' it, so the same separator is not found twice.
            i = i + 1
        Loop
        Exit Sub
L3:
        ' A failed directory creation is logged and execution resumes inside the loop, so the
        ' folders further along the path are still attempted.
        DebugLog(Err.Description & " - On error line " & Erl())
        Resume Next
    End Sub

    ''' <summary>
    ''' Only prints the parent folder's full path to the console and returns nothing. A null or
    ''' malformed path prints the exception name instead, and a drive root, which has no parent,
    ''' prints nothing.
    ''' </summary>
    Public Sub GetParent(ByVal path As String)
        Try
            ' Directory.GetParent works from the path text alone, so a parent is printed even when
            ' the folder does not exist.
            Dim dir As DirectoryInfo = Directory.GetParent(path)
            If dir IsNot Nothing Then System.Console.WriteLine(dir.FullName)

        Catch e As ArgumentNullException
            System.Console.WriteLine("ArgumentNullException: ")
        Catch e As ArgumentException
            System.Console.WriteLine("ArgumentException: ")
        End Try
    End Sub

End Module

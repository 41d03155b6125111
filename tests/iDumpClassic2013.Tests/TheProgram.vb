Imports iDumpClassic2013

Namespace iDumpClassic2013.Tests

    ''' <summary>
    ''' Starts the program's main form the way My.MyApplication does (its default instance, shown),
    ''' with the device folder variable naming a fresh copy of the sample device. Call on Ui's thread.
    ''' </summary>
    Public NotInheritable Class TheProgram
        Public Shared ReadOnly RepoRoot As String = FindRepoRoot()
        Public Shared ReadOnly SampleDevice As String = Path.Combine(RepoRoot, "stubs", "device")

        Private Shared Function FindRepoRoot() As String
            Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
            Do Until Directory.Exists(Path.Combine(dir, "stubs", "device"))
                dir = Path.GetDirectoryName(dir.TrimEnd(Path.DirectorySeparatorChar))
            Loop
            Return dir
        End Function

        ''' <summary>
        ''' A new temporary folder; with copy set, a copy of the sample device.
        ''' </summary>
        Public Shared Function NewFolder(Optional ByVal copyOfSample As Boolean = False) As String
            Dim dir As String = Path.Combine(Path.GetTempPath(), "idump-test-" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(dir)
            If copyOfSample Then
                For Each file In Directory.GetFiles(SampleDevice, "*", SearchOption.AllDirectories)
                    Dim target As String = dir & file.Substring(SampleDevice.Length)
                    Directory.CreateDirectory(Path.GetDirectoryName(target))
                    IO.File.Copy(file, target)
                Next
            End If
            Return dir
        End Function

        ''' <summary>
        ''' Forgets every setting the program keeps, as on a machine where it never ran.
        ''' </summary>
        Public Shared Sub ForgetSettings()
            For Each app In {"iDump", "iDump!Classic", "iDumpClassic"}
                Try
                    DeleteSetting(app)
                Catch ex As ArgumentException
                End Try
            Next
        End Sub

        Public Shared ReadOnly Property Main As frmStart
            Get
                Return Global.iDumpClassic2013.My.MyProject.Forms.frmStart
            End Get
        End Property

        ''' <summary>
        ''' Points the device variable at the device folder, answers the install notice that Load
        ''' shows here and shows the main form. With a language given, it is stored first, so the
        ''' first-run dialog does not show.
        ''' </summary>
        Public Shared Function Start(ByVal device As String, Optional ByVal language As String = "English") As frmStart
            Environment.SetEnvironmentVariable("IDUMP_DEVICE", device)
            Environment.SetEnvironmentVariable("temp", Path.GetTempPath())
            If language IsNot Nothing Then SaveSetting("iDump", "Settings", "language", language)
            Ui.WhenShown(AddressOf Ui.IsMessageBox, Sub(f) f.Close())
            Main.Show()
            Return Main
        End Function

        ''' <summary>
        ''' Starts on a fresh copy of the sample device and waits until the grid lists its tracks.
        ''' </summary>
        Public Shared Function StartListed(Optional ByVal device As String = Nothing) As frmStart
            Start(If(device, NewFolder(True)))
            Ui.WaitFor(Function() Main.olvSongs.Items.Count > 0 AndAlso Not ModMain.bInFindiPods)
            Return Main
        End Function

        ''' <summary>
        ''' Closes the main form as a user does (its settings are saved) and drops the default
        ''' instance, so that the next Start makes a new one.
        ''' </summary>
        Public Shared Sub Close()
            If Not Global.iDumpClassic2013.My.MyProject.Forms.m_frmStart Is Nothing Then
                If Not Main.IsDisposed Then Main.Close()
                Global.iDumpClassic2013.My.MyProject.Forms.frmStart = Nothing
            End If
            Ui.WaitFor(Function() Ui.Shown(Function(f) True) Is Nothing, 10)
        End Sub
    End Class

    ''' <summary>
    ''' A test class whose tests each start from forgotten settings and end with the program closed.
    ''' </summary>
    Public MustInherit Class ProgramTest
        Implements IDisposable

        Protected Sub New()
            Ui.Run(Sub() TheProgram.ForgetSettings())
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Ui.Run(Sub() TheProgram.Close())
        End Sub
    End Class

End Namespace

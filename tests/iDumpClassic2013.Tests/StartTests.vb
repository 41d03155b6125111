Imports iDumpClassic2013

Namespace iDumpClassic2013.Tests

    ''' <summary>
    ''' The program builds and its main window opens.
    ''' </summary>
    Public Class StartTests
        Inherits ProgramTest

        ''' <summary>
        ''' Starts the main form on a fresh copy of the sample device, with the output folder, name
        ''' format and unattended mode saved beforehand, then checks that the song grid has 25
        ''' columns and that each saved setting shows in its control.
        ''' </summary>
        <Fact>
        Public Sub MainFormHasTheSongGridColumnsAndTheSavedSettings()
            ' Ui.Run executes this on the single thread that owns the program's default forms.
            Ui.Run(Sub()
                       Dim output As String = TheProgram.NewFolder()
                       ' These are saved before Start so that the loading form can pick them up.
                       SaveSetting(ModSub.SRegAppName, ModSub.SRegSectName, ModSub.SRegOutputFolder, output)
                       SaveSetting(ModSub.SRegAppName, ModSub.SRegSectName, ModSub.SRegOutputFormat, "\artist - \title")
                       SaveSetting(ModSub.SRegAppName, ModSub.SRegSectName, ModSub.SRegUnattended, 1)

                       Dim main As frmStart = TheProgram.Start(TheProgram.NewFolder(True))

                       Assert.Equal(25, main.olvSongs.Columns.Count)
                       Assert.Equal(output, main.txtBrowsePath.Text)
                       Assert.Equal("\artist - \title", main.txtOutPutFormat.Text)
                       Assert.True(main.optUnattended.Checked)
                   End Sub)
        End Sub
    End Class

End Namespace

Imports System.IO

''' <summary>
''' Names under which the program keeps its settings, the debug switch, the install checks and the
''' grid's aspect getters for the rating and file-type columns.
''' </summary>
Module ModSub
    ''' <summary>
    ''' Every setting lives under this application and section, so each value is read under the
    ''' same names that it is saved under.
    ''' </summary>
    Public Const AppName As String = "iDump"
    Public Const AppSettings As String = "Settings"
    Public Const SRegAppName As String = AppName
    Public Const SRegSectName As String = AppSettings
    Public Const SRegOutputFolder As String = "OutputFolder"
    Public Const SRegUnattended As String = "Unattended"
    Public Const SRegOutputFormat As String = "OutputFormat"
    Public Const SRegOutputPreview As String = "OutputPreview"
    Public Const CRegDebugValue2 As String = "DebugOn"
    ''' <summary>
    ''' The command-line switch that turns logging on. LoadSettings compares it with the lower-cased
    ''' command line, so it must stay lower case.
    ''' </summary>
    Public Const DebugSwitch As String = "/debug"

    ''' <summary>
    ''' True when Apple's MobileDevice.dll is where Apple Mobile Device Support installs it.
    ''' </summary>
    Public Function isMobileDeviceDLLOK() As Boolean
        Return File.Exists(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonProgramFiles), "Apple\Mobile Device Support\MobileDevice.dll"))
    End Function

    ''' <summary>
    ''' True when iTunes.exe is in the iTunes folder under Program Files.
    ''' </summary>
    Public Function IsiTunesInstalled() As Boolean
        Return File.Exists(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles), "iTunes\iTunes.exe"))
    End Function

    ''' <summary>
    ''' The rating column's value: "" for no rating, else "1" to "5", the number of stars, which
    ''' are the keys of that column's image map.
    ''' </summary>
    Public Function GetRating(ByVal rowObject As Object) As Object
        Dim stars As Integer = CType(rowObject, PodLib.Parsers.iTunesDB.Track).Rating
        If stars <= 0 Then Return ""
        Return CStr(stars)
    End Function

    ''' <summary>
    ''' The file-type column's value: the lower-case extension of the track's path on the device,
    ''' with its dot, such as ".mp3", which are the keys of that column's image map.
    ''' </summary>
    Public Function GetFileXTN(ByVal rowObject As Object) As Object
        Return LCase(Path.GetExtension(CType(rowObject, PodLib.Parsers.iTunesDB.Track).FilePath))
    End Function
End Module

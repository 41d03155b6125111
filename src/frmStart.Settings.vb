' Loads and saves the form's output folder, output format, unattended mode, rename choice,
' debug-logging flag and output preview through the VB registry helpers GetSetting and
' SaveSetting. LoadSettings reads each value with a default and fills the controls, and
' SaveSettings writes the control state back. The FormClosing handler calls SaveSettings, so edits
' persist across runs. The rename choice lives in a fixed "Options" section, while the other
' values use SRegSectName.
Option Explicit On
Imports System.IO
Imports PodLib.USB
Imports System.ComponentModel
Imports iDumpClassic2013.ModSub
Imports iDumpClassic2013.frmStart

Partial Public Class frmStart
    Inherits System.Windows.Forms.Form

    Private WithEvents picClearSearch As PictureBox


    Public Sub LoadSettings()

        On Error GoTo ErrorHandling

ContinueSub:
        ' From here on, a failing read is passed over and the next statement runs, leaving that
        ' control unchanged.
        On Error Resume Next

        Dim MusicPath As String
        Dim OutPutFormat As String
        Dim unAttendedSavedSetting As Long
        Dim Renamer As String

        MusicPath = GetSetting(SRegAppName, SRegSectName, SRegOutputFolder, System.Environment.GetFolderPath(Environment.SpecialFolder.MyMusic))
        ' A stored folder that has since been deleted also falls back to My Music, so the browse
        ' box never starts on a missing path.
        If MusicPath = "" Or Not Directory.Exists(MusicPath) Then MusicPath = System.Environment.GetFolderPath(Environment.SpecialFolder.MyMusic)

        Renamer = GetSetting(SRegAppName, "Options", "Rename", 1)

        OutPutFormat = GetSetting(SRegAppName, SRegSectName, SRegOutputFormat, "<Auto Artwork Saver>\<Artist>\<Album>")

        If OutPutFormat = "" Then OutPutFormat = "<Auto Artwork Saver>\<Artist>\<Album>"

        txtBrowsePath.Text = MusicPath
        txtOutPutFormat.Text = OutPutFormat

        ' The stored text is converted to Long, and any nonzero value checks optUnattended,
        ' matching the 1 or 0 that SaveSettings writes.
        unAttendedSavedSetting = GetSetting(SRegAppName, SRegSectName, SRegUnattended, 0)
        If unAttendedSavedSetting = 0 Then
            optUnattended.Checked = False
        Else
            optUnattended.Checked = True
        End If


        ' Any stored value other than 1, such as the 2 that SaveSettings writes, selects unOpt2.
        If Renamer = 1 Then
            unOpt1.Checked = True
        Else
            unOpt2.Checked = True
        End If

        ' When no debug choice is stored yet (CRegDebugValue2 missing or empty), logging is switched
        ' on.
        If GetSetting(SRegAppName, SRegSectName, CRegDebugValue2, "") = "" Then
            DebugOn = True
            mnuDebugOn2.Checked = True
            mnuDebugOn2.Text = LangText(102)
        ElseIf Not CBool(GetSetting(SRegAppName, SRegSectName, CRegDebugValue2, False)) Then
            mnuDebugOn2.Checked = False
            DebugOn = False
            mnuDebugOn2.Text = LangText(103)
        Else
            DebugOn = True
            mnuDebugOn2.Checked = True
            mnuDebugOn2.Text = LangText(102)
        End If

        ' This runs after the registry checks so the command-line switch wins over a saved "off".
        ' Command is lower-cased first, so this matches only if DebugSwitch is lower case.
        If Trim(LCase(Command)) = DebugSwitch Then
            DebugOn = True
            mnuDebugOn2.Checked = True
            mnuDebugOn2.Text = LangText(102)
        End If


        ' The preview is restored as saved text, not rebuilt from the format.
        lblOutputPreView.Text = GetSetting(SRegAppName, SRegSectName, SRegOutputPreview, "")

        Exit Sub
ErrorHandling:
        DebugLog(Err.Description & "   -:  Line Number  " & Erl())

        Resume Next
    End Sub

    Public Sub SaveSettings()
        ' On error, the message and line are logged with Erl, and Resume Next continues with the
        ' remaining saves.
        On Error GoTo ErrorHandling

        If mnuDebugOn2.Checked = False Then
            SaveSetting(SRegAppName, SRegSectName, CRegDebugValue2, False)
        Else
            SaveSetting(SRegAppName, SRegSectName, CRegDebugValue2, True)
        End If

        SaveSetting(SRegAppName, SRegSectName, SRegOutputFolder, txtBrowsePath.Text)
        SaveSetting(SRegAppName, SRegSectName, SRegOutputFormat, txtOutPutFormat.Text)

        If optUnattended.Checked = True Then
            SaveSetting(SRegAppName, SRegSectName, SRegUnattended, 1)
        Else
            SaveSetting(SRegAppName, SRegSectName, SRegUnattended, 0)
        End If

        ' If neither option is checked, no rename value is written and the earlier one stays.
        If unOpt1.Checked = True Then SaveSetting(SRegAppName, "Options", "Rename", 1)
        If unOpt2.Checked = True Then SaveSetting(SRegAppName, "Options", "Rename", 2)

        SaveSetting(SRegAppName, SRegSectName, SRegOutputPreview, lblOutputPreView.Text)

        Exit Sub

ErrorHandling:
        DebugLog(Err.Description & "   -:  Line Number  " & Erl())

        Resume Next
    End Sub

    Private Sub frmStart_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveSettings()
    End Sub
End Class

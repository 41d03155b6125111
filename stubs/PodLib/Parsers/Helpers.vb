' A replacement for the iPod library's Parsers.Helpers: the duration and size texts of the status bar.
Option Strict On

Imports System.Globalization

Namespace PodLib.Parsers

    Public Module Helpers

        ''' <summary>A duration as "m:ss", "h:mm:ss" or "d days h:mm:ss"; 3725 gives "1:02:05".</summary>
        Public Function GetTimeString(ByVal seconds As Long) As String
            If seconds < 0 Then seconds = 0
            Dim t As TimeSpan = TimeSpan.FromSeconds(seconds)
            If t.Days > 0 Then
                Return String.Format(CultureInfo.InvariantCulture, "{0} {1} {2}:{3:00}:{4:00}", t.Days, If(t.Days = 1, "day", "days"), t.Hours, t.Minutes, t.Seconds)
            ElseIf t.Hours > 0 Then
                Return String.Format(CultureInfo.InvariantCulture, "{0}:{1:00}:{2:00}", t.Hours, t.Minutes, t.Seconds)
            End If
            Return String.Format(CultureInfo.InvariantCulture, "{0}:{1:00}", t.Minutes, t.Seconds)
        End Function

        ''' <summary>A size in the largest fitting binary unit with the given decimals; 7500000, 3 gives "7.153 MB".</summary>
        Public Function GetFileSizeString(ByVal bytes As Long, ByVal decimals As Integer) As String
            Dim units() As String = {"bytes", "KB", "MB", "GB", "TB"}
            If bytes < 1024 Then Return bytes.ToString(CultureInfo.InvariantCulture) & " " & units(0)
            Dim value As Double = bytes
            Dim unit As Integer = 0
            While value >= 1024 AndAlso unit < units.Length - 1
                value /= 1024
                unit += 1
            End While
            If decimals < 0 Then decimals = 0
            Return value.ToString("F" & decimals.ToString(CultureInfo.InvariantCulture), CultureInfo.InvariantCulture) & " " & units(unit)
        End Function

    End Module

End Namespace

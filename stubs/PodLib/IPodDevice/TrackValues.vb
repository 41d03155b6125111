' A replacement for the iPod library's track value types (IPodDevice.Tracks): a track's length, its
' file size and the pictures embedded in its audio file, read from a device folder.
Option Strict On

Imports System.Collections.Generic
Imports System.Drawing
Imports System.IO
Imports PodLib.Parsers

Namespace PodLib.IPodDevice.Tracks

    ''' <summary>A number of a track that the grid shows as text.</summary>
    Public MustInherit Class TrackValue

        Protected ReadOnly Value As Long

        Protected Sub New(ByVal value As Long)
            Me.Value = value
        End Sub

    End Class

    ''' <summary>A track's playing time, as the database records it in milliseconds.</summary>
    Public Class TrackLength
        Inherits TrackValue

        Public Sub New(ByVal milliseconds As Long)
            MyBase.New(milliseconds)
        End Sub

        ''' <summary>The whole length in seconds (rounded down).</summary>
        Public ReadOnly Property Seconds As Long
            Get
                Return Value \ 1000
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return GetTimeString(Seconds)
        End Function

    End Class

    ''' <summary>A track's file size in bytes.</summary>
    Public Class TrackSize
        Inherits TrackValue

        Public Sub New(ByVal byteCount As Long)
            MyBase.New(byteCount)
        End Sub

        Public ReadOnly Property ByteCount As Long
            Get
                Return Value
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return GetFileSizeString(ByteCount, 2)
        End Function

    End Class

    ''' <summary>One picture embedded in a track's audio file.</summary>
    Public Class ArtworkImage

        Private ReadOnly data As Byte()

        Friend Sub New(ByVal data As Byte(), ByVal width As Integer)
            Me.data = data
            Me.Width = width
        End Sub

        Public ReadOnly Property Width As Integer

        ''' <summary>The picture as a new Bitmap, or Nothing if it cannot be decoded.</summary>
        Public Function LoadFromFile() As Bitmap
            Return Decode(data)
        End Function

        Private Shared Function Decode(ByVal bytes As Byte()) As Bitmap
            Try
                Using ms As New MemoryStream(bytes)
                    Using img As Image = Image.FromStream(ms)
                        Return New Bitmap(img)
                    End Using
                End Using
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ''' <summary>The pictures embedded in an audio file (read with TagLib#); empty if it has none or cannot be read.</summary>
        Friend Shared Function ReadFromAudioFile(ByVal file As String) As List(Of ArtworkImage)
            Dim result As New List(Of ArtworkImage)
            If String.IsNullOrEmpty(file) OrElse Not IO.File.Exists(file) Then Return result
            Try
                Using tagFile As TagLib.File = TagLib.File.Create(file)
                    For Each pic As TagLib.IPicture In tagFile.Tag.Pictures
                        Dim bytes As Byte() = pic.Data.Data
                        Using bmp As Bitmap = Decode(bytes)
                            ' A picture that does not decode is left out.
                            If bmp IsNot Nothing Then result.Add(New ArtworkImage(bytes, bmp.Width))
                        End Using
                    Next
                End Using
            Catch ex As Exception
                ' Unreadable or unsupported audio file: no pictures.
            End Try
            Return result
        End Function

    End Class

End Namespace

' A replacement for the iPod library's iTunesDB Track: one mhit of a device folder's database, with
' the properties the program's grid and copy read.
Option Strict On

Imports System.Collections.Generic
Imports PodLib.IPodDevice.FileSystems
Imports PodLib.IPodDevice.Tracks

Namespace PodLib.Parsers.iTunesDB

    ''' <summary>The mhit media type field (offset 208).</summary>
    Public Enum MediaType
        Unknown = 0
        Audio = 1
        Video = 2
        Podcast = 4
        VideoPodcast = 6
        Audiobook = 8
        MusicVideo = 32
        TVShow = 64
    End Enum

    Public Class Track

        Private ReadOnly fileSystem As IPodFileSystem
        Private artworkList As List(Of ArtworkImage)

        Friend Sub New(ByVal fileSystem As IPodFileSystem)
            Me.fileSystem = fileSystem
        End Sub

        ''' <summary>The mhit track id that playlists refer to.</summary>
        Public Property Id As Long
        ''' <summary>The 64-bit database id.</summary>
        Public Property DBId As ULong
        Public Property Title As String = ""
        Public Property Artist As String = ""
        Public Property Album As String = ""
        Public Property Genre As String = ""
        Public Property Composer As String = ""
        Public Property Comment As String = ""
        Public Property DescriptionText As String = ""
        ''' <summary>The file type text, for example "MPEG audio file".</summary>
        Public Property FileType As String = ""
        ''' <summary>The location in the database's own form, such as ":iPod_Control:Music:F00:ABCD.mp3".</summary>
        Public Property FilePath As String = ""
        Public Property Year As Integer
        ''' <summary>Stars, 0 to 5.</summary>
        Public Property Rating As Integer
        ''' <summary>Bit rate in kbps.</summary>
        Public Property BitRate As Integer
        Public Property MediaType As MediaType = MediaType.Audio
        Public Property FileSize As TrackSize = New TrackSize(0)
        Public Property Length As TrackLength = New TrackLength(0)
        Public Property IsCompilation As Boolean
        Public Property TrackNumber As Integer
        ''' <summary>Tracks on the album (the same value as AlbumTrackCount).</summary>
        Public Property TotalTracks As Integer
        Public Property DiscNumber As Integer
        Public Property TotalDiscCount As Integer
        Public Property DateAdded As DateTime
        ''' <summary>Set by the program when the user ticks the track.</summary>
        Public Property Checked As Boolean

        ''' <summary>Tracks on the album (the same value as TotalTracks).</summary>
        Public ReadOnly Property AlbumTrackCount As Integer
            Get
                Return TotalTracks
            End Get
        End Property

        ''' <summary>The pictures embedded in the track's audio file on the device; empty if it has none.</summary>
        Public ReadOnly Property Artwork As List(Of ArtworkImage)
            Get
                If artworkList Is Nothing Then
                    Dim file As String = If(fileSystem Is Nothing OrElse FilePath = "", Nothing, fileSystem.ResolvePath(FilePath))
                    artworkList = ArtworkImage.ReadFromAudioFile(file)
                End If
                Return artworkList
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return Artist & " - " & Title
        End Function

    End Class

End Namespace

' Stand-in for the iTunes COM type libraries iTunesLib and ITDETECTORLib: iTunes is a host
' program this machine lacks, and there is no COM. The library is the iTunes library XML file
' named by ITUNES_LIBRARY, else "iTunes/iTunes Music Library.xml" under the My Music folder.
' Ratings and comments set on its tracks stay in memory; nothing is written back to the file.

Namespace ITDETECTORLib

    Public Class iTunesDetector

        Public ReadOnly Property IsiTunesAvailable As Boolean
            Get
                Return IO.File.Exists(iTunesLib.iTunesApp.LibraryPath())
            End Get
        End Property

    End Class

End Namespace

Namespace iTunesLib

    Public Enum ITPlaylistSearchField
        ITPlaylistSearchFieldArtists
        ITPlaylistSearchFieldSongNames
    End Enum

    ''' <summary>
    ''' A collection that counts its items from 1, as the COM collections do.
    ''' </summary>
    Public Class ITCollection(Of T)
        Implements IEnumerable(Of T)

        Friend ReadOnly Items As New List(Of T)

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As T
            Get
                Return Items(index - 1)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return Items.GetEnumerator()
        End Function

        Private Function GetObjectEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function

    End Class

    Public Class IITTrackCollection
        Inherits ITCollection(Of IITTrack)
    End Class

    Public Class IITTrack
        Public Property Name As String
        Public Property Artist As String
        Public Property Album As String
        ''' <summary>0 to 100</summary>
        Public Property Rating As Integer
        Public Property Comment As String
    End Class

    Public Class IITPlaylist
        Public Property Name As String
        Public ReadOnly Property Tracks As New IITTrackCollection

        ''' <summary>
        ''' The tracks whose song name or artist contains text, ignoring case; Nothing when none
        ''' match.
        ''' </summary>
        Public Function Search(ByVal text As String, ByVal searchFields As ITPlaylistSearchField) As IITTrackCollection
            Dim found As New IITTrackCollection
            For Each track As IITTrack In Tracks
                Dim field As String = If(searchFields = ITPlaylistSearchField.ITPlaylistSearchFieldArtists, track.Artist, track.Name)
                If field IsNot Nothing AndAlso field.IndexOf(text, StringComparison.OrdinalIgnoreCase) >= 0 Then found.Items.Add(track)
            Next
            If found.Count = 0 Then Return Nothing
            Return found
        End Function
    End Class

    Public Class IITSource
        Public Property Name As String
        Public ReadOnly Property Playlists As New ITCollection(Of IITPlaylist)
    End Class

    Public Class iTunesApp

        Public ReadOnly Property Sources As New ITCollection(Of IITSource)

        Public Shared Function LibraryPath() As String
            Dim path As String = Environment.GetEnvironmentVariable("ITUNES_LIBRARY")
            If String.IsNullOrEmpty(path) Then
                path = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyMusic), "iTunes", "iTunes Music Library.xml")
            End If
            Return path
        End Function

        ''' <summary>
        ''' Reads the library file; throws when it is missing, as creating iTunes fails where
        ''' iTunes is not installed.
        ''' </summary>
        Public Sub New()
            Dim top As XElement = XDocument.Load(LibraryPath()).Root.Element("dict")
            Dim tracksById As New Dictionary(Of String, IITTrack)
            For Each entry As XElement In ValueOf(top, "Tracks").Elements("dict")
                tracksById(TextOf(entry, "Track ID")) = New IITTrack With {
                    .Name = TextOf(entry, "Name"),
                    .Artist = TextOf(entry, "Artist"),
                    .Album = TextOf(entry, "Album"),
                    .Rating = CInt(Val(TextOf(entry, "Rating"))),
                    .Comment = TextOf(entry, "Comments")}
            Next

            Dim source As New IITSource With {.Name = "Library"}
            For Each entry As XElement In ValueOf(top, "Playlists").Elements("dict")
                Dim playlist As New IITPlaylist With {.Name = TextOf(entry, "Name")}
                Dim items As XElement = ValueOf(entry, "Playlist Items")
                If items IsNot Nothing Then
                    For Each item As XElement In items.Elements("dict")
                        playlist.Tracks.Items.Add(tracksById(TextOf(item, "Track ID")))
                    Next
                End If
                source.Playlists.Items.Add(playlist)
            Next
            Sources.Items.Add(source)
        End Sub

        ''' <summary>
        ''' The value element that follows the key element named key in a plist dict, or Nothing.
        ''' </summary>
        Private Shared Function ValueOf(ByVal dict As XElement, ByVal key As String) As XElement
            Dim keyElement As XElement = dict.Elements("key").FirstOrDefault(Function(k) k.Value = key)
            If keyElement Is Nothing Then Return Nothing
            Return keyElement.ElementsAfterSelf().FirstOrDefault()
        End Function

        Private Shared Function TextOf(ByVal dict As XElement, ByVal key As String) As String
            Dim value As XElement = ValueOf(dict, key)
            If value Is Nothing Then Return ""
            Return value.Value
        End Function

    End Class

End Namespace

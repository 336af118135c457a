Imports System.IO

''' <summary>
''' In the UI collection, so these tests run one at a time on the UI thread.
''' </summary>
<Collection("UI")>
Public Class JobTests

    ''' <summary>
    ''' Backs up the "Library" playlist, or the library XML file xmlFile, to a CSV file through
    ''' the Backup tab and returns the file's lines.
    ''' </summary>
    Private Shared Function BackupToCsv(ByVal source As enRatingSource, ByVal nonZero As Boolean, Optional ByVal xmlFile As String = Nothing) As String()
        Dim path As String = TempPath("backup.csv")
        Run(Sub()
                Dim f As frmMain = MainForm()
                f.cboRatingSource.SelectedIndex = source
                If xmlFile Is Nothing Then
                    ' Index 0 picks the first playlist; otherwise the typed file name answers the
                    ' dialog that the XML button opens.
                    f.cboSourcePlaylist.SelectedIndex = 0
                Else
                    Answer(xmlFile)
                    f.btnSelectXMLsource.PerformClick()
                End If
                f.cboBackupDestination.SelectedIndex = enRatingDestination.sCSV
                f.chkBackUpNonZero.Checked = nonZero
                ' The path answers the save dialog, and OK answers the message that reports the
                ' count at the end.
                Answer(path, DialogResult.OK)
                f.btnBackup.PerformClick()
            End Sub)
        Dim lines As String() = File.ReadAllLines(path)
        ' The header line is not counted: four lines, as in RatedTracks, must report 3 records
        ' written.
        Assert.Equal("Backup complete: " & (lines.Length - 1) & " records written.", Seen.Last())
        Return lines
    End Function

    ''' <summary>
    ''' The nonzero-rated tracks of the sample playlist, in order; Take Five, Sinnerman and Clair de
    ''' Lune are rated 0.
    ''' </summary>
    Private Shared ReadOnly RatedTracks As String() = {
        "Name,Artist,Album,Rating",
        """Blue Train"",""John Coltrane"",""Blue Train"",100",
        """So What"",""Miles Davis"",""Kind of Blue"",80",
        """Nothing Compares 2 U"",""Sinead O'Connor"",""I Do Not Want What I Haven't Got"",40"}

    <Fact>
    Public Sub BackupFromAPlaylistToCsv()
        UseLibrary()
        Assert.Equal(RatedTracks, BackupToCsv(enRatingSource.iTunesLibrary, True))
        ' Without the filter all six tracks come out, which makes seven lines with the header.
        Dim all As String() = BackupToCsv(enRatingSource.iTunesLibrary, False)
        Assert.Equal(7, all.Length)
        Assert.Contains("""Take Five"",""Dave Brubeck Quartet"",""Time Out"",0", all)
    End Sub

    <Fact>
    Public Sub BackupFromALibraryXmlFileToCsv()
        ' UseLibrary returns the path of the sample copy, so the XML file holds the same tracks.
        Assert.Equal(RatedTracks, BackupToCsv(enRatingSource.sXML, True, UseLibrary()))
    End Sub

    <Fact>
    Public Sub LibraryXmlFileThatIsNotXmlGivesNoTracks()
        Dim path As String = TempPath("library.xml")
        File.WriteAllText(path, "Name,Artist")
        ' Reading it gives an empty table rather than an exception, and leaves a message in
        ' lastError.
        Assert.Equal(0, getXMLtrackList(path, False).Rows.Count)
        Assert.NotEqual("", lastError)
    End Sub

    <Fact>
    Public Sub BackupFromCommentTagsToCsv()
        UseLibrary()
        ' Values come from the tags, not the rating field: So What is rated 80 but its tag says
        ' 60, while the unrated Sinnerman and Clair de Lune carry tags.
        Assert.Equal({"Name,Artist,Album,Rating",
                      """So What"",""Miles Davis"",""Kind of Blue"",60",
                      """Sinnerman"",""Nina Simone"",""Pastel Blues"",60",
                      """Clair de Lune"",""Claude Debussy"",""Suite bergamasque"",20"},
                     BackupToCsv(enRatingSource.iTunesCommentTag, True))
    End Sub

    <Fact>
    Public Sub BackupToCommentTagsKeepsATagUnlessOverwritten()
        For Each overwrite As Boolean In {False, True}
            ' A fresh library on each pass keeps the tags from the first pass out of the second.
            UseLibrary()
            Dim tracks As iTunesLib.IITTrackCollection = Nothing
            Run(Sub()
                    Dim f As frmMain = MainForm()
                    f.cboRatingSource.SelectedIndex = enRatingSource.iTunesLibrary
                    f.cboSourcePlaylist.SelectedIndex = 0
                    f.cboBackupDestination.SelectedIndex = enRatingDestination.iTunesCommentTag
                    f.chkOverwriteGroup.Checked = overwrite
                    Answer(DialogResult.Yes, DialogResult.OK)
                    f.btnBackup.PerformClick()
                    tracks = playlistByName("Library", sourceByName("Library")).Tracks
                End Sub)
            ' Rated tracks gain their rating as a tag; So What's tag of 60 becomes 80 only when
            ' overwriting; the unrated Sinnerman, Take Five and Clair de Lune keep their comments.
            Assert.Equal({"{Rating=100}", If(overwrite, "Studio take {Rating=80}", "Studio take {Rating=60}"), "{Rating=60}", "{Rating=40}", "", "Piano {Rating=20} live"},
                         tracks.Select(Function(t) t.Comment))
        Next
    End Sub

    <Fact>
    Public Sub RestoreFromALibraryXmlFileRatesUnratedTracksUnlessOverwritten()
        Dim backup As String = TempPath("backup.xml")
        ' Three backup tracks with no Album; in the library, Blue Train is rated 100, Nothing
        ' Compares 40 and Take Five 0.
        Dim ratings As XElement =
            <plist><dict><key>Tracks</key><dict>
                <key>1</key><dict><key>Name</key><string>Take Five</string><key>Artist</key><string>Dave Brubeck Quartet</string><key>Rating</key><integer>100</integer></dict>
                <key>2</key><dict><key>Name</key><string>Blue Train</string><key>Artist</key><string>John Coltrane</string><key>Rating</key><integer>20</integer></dict>
                <key>3</key><dict><key>Name</key><string>Nothing Compares 2 U</string><key>Artist</key><string>Sinead O'Connor</string><key>Rating</key><integer>80</integer></dict>
            </dict></dict></plist>
        ratings.Save(backup)
        UseLibrary()
        ' Without overwrite, only Take Five, the fifth track, takes its backup value of 100; the
        ' two rated tracks keep their ratings.
        Assert.Equal({100, 80, 0, 40, 100, 0}, RestoreIntoLibrary(enRestoreSource.sXML, False, backup, DialogResult.Yes, DialogResult.OK).Select(Function(t) t.Rating))
        UseLibrary()
        ' With overwrite, after an extra Yes, all three backup ratings are applied: Blue Train
        ' becomes 20 and Nothing Compares becomes 80.
        Assert.Equal({20, 80, 0, 80, 100, 0}, RestoreIntoLibrary(enRestoreSource.sXML, True, backup, DialogResult.Yes, DialogResult.Yes, DialogResult.OK).Select(Function(t) t.Rating))
        Assert.Equal("Restore complete: 3 ratings written.", Seen.Last())
    End Sub

    <Fact>
    Public Sub RestoreFromCommentTagsRatesUnratedTracks()
        UseLibrary()
        ' The tags rate the unrated Sinnerman at 60 and Clair de Lune at 20; So What keeps its 80
        ' over its tag's 60.
        Assert.Equal({100, 80, 60, 40, 0, 20}, RestoreIntoLibrary(enRestoreSource.iTunesCommentTag, False, DialogResult.Yes, DialogResult.OK).Select(Function(t) t.Rating))
        Assert.Equal("Restore complete: 2 ratings written.", Seen.Last())
    End Sub

    <Fact>
    Public Sub CommentTagRatingIsReadAndWritten()
        Assert.Equal(0, getCommentRating("Studio take"))
        Assert.Equal(20, getCommentRating("Piano {Rating=20} live"))
        ' A tag set on an empty comment stands alone, follows untagged text after a space, and
        ' replaces an existing tag in place.
        Assert.Equal("{Rating=80}", setCommentRating(Nothing, 80))
        Assert.Equal("Studio take {Rating=80}", setCommentRating("Studio take", 80))
        Assert.Equal("Piano {Rating=80} live", setCommentRating("Piano {Rating=20} live", 80))
    End Sub

    <Fact>
    Public Sub TextRightAndLeftOfAMarker()
        ' RightOf gives the text after the last marker and LeftOf the text before the first; with
        ' no marker, RightOf gives an empty string and LeftOf the whole text.
        Assert.Equal("c", RightOf("a.b.c", "."))
        Assert.Equal("", RightOf("abc", "."))
        Assert.Equal("abc", RightOf(".abc", "."))
        Assert.Equal("a", LeftOf("a.b.c", "."))
        Assert.Equal("abc", LeftOf("abc", "."))
        Assert.Equal("", LeftOf(".abc", "."))
    End Sub

End Class

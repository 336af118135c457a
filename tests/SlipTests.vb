''' <summary>
''' Runs checks on the main window on the shared UI thread: Restore is enabled only while the
''' library file exists, the cancel button sets Cancelled, and Tools &gt; Default Ratings rates
''' tracks. DefaultRatings sets up the Tools tab on a fresh sample library and returns the Library
''' playlist's tracks, once for unrated tracks only and once, after a confirmation, for all tracks.
''' </summary>
<Collection("UI")>
Public Class SlipTests

    <Fact>
    Public Sub RestoreIsDisabledOnlyWithoutITunes()
        ' A missing library file makes iTunes count as absent, so the window disables Restore.
        UseLibrary(False)
        Run(Sub()
                Assert.False(iTunesPresent())
                Dim f As frmMain = MainForm()
                Assert.False(f.btnRestore.Enabled)
                Assert.Equal("iTunes not found, ratings cannot be restored.", f.ttMain.GetToolTip(f.btnRestore))
            End Sub)
        ' A new main window, made after the library file is back in place, enables Restore.
        UseLibrary()
        Run(Sub()
                Assert.True(iTunesPresent())
                Assert.True(MainForm().btnRestore.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub CancelStopsTheBackup()
        Run(Sub()
                Dim f As frmMain = MainForm()
                ' PerformClick does nothing on a hidden button, so the button is made visible
                ' first; Cancelled starts as False so the check below means something.
                f.btnCancelBackUp.Visible = True
                Cancelled = False
                f.btnCancelBackUp.PerformClick()
                Assert.True(Cancelled)
            End Sub)
    End Sub

    ''' <summary>
    ''' Tools > Default Ratings with three stars on the sample library, with the comment tag box
    ''' checked.
    ''' </summary>
    Private Shared Function DefaultRatings(ByVal overwriteAll As Boolean) As iTunesLib.IITTrackCollection
        UseLibrary()
        Dim tracks As iTunesLib.IITTrackCollection = Nothing
        Run(Sub()
                Dim f As frmMain = MainForm()
                f.tabMain.SelectedTab = f.tabTools
                loadPlaylistCombo(f.cboDefaultRatingPlaylist, sourceByName("library"))
                f.cboDefaultRatingPlaylist.SelectedIndex = 0
                ' Three stars, which the tests below expect to become a rating of 60.
                f.stars.Rating = 3
                f.chkUpdateDefaultRatingCommentTag.Checked = True
                f.rbOverwriteAll.Checked = overwriteAll
                ' Only overwriting all tracks asks for confirmation; an empty Answer clears
                ' whatever an earlier test left.
                If overwriteAll Then Answer(DialogResult.Yes) Else Answer()
                f.btnUpdateDefautlRatings.PerformClick()
                tracks = playlistByName("Library", sourceByName("Library")).Tracks
            End Sub)
        Return tracks
    End Function

    <Fact>
    Public Sub DefaultRatingGoesToUnratedTracksAndTheirComments()
        Dim tracks As iTunesLib.IITTrackCollection = DefaultRatings(False)
        ' Only the three unrated tracks take 60 and a tag; Sinnerman's existing tag already reads
        ' 60, and the comments of rated tracks stay unchanged.
        Assert.Equal({100, 80, 60, 40, 60, 60}, tracks.Select(Function(t) t.Rating))
        Assert.Equal({"", "Studio take {Rating=60}", "{Rating=60}", "", "{Rating=60}", "Piano {Rating=60} live"}, tracks.Select(Function(t) t.Comment))
        ' The count returned is of the tracks given the default: the unrated ones, then all.
        UseLibrary()
        Run(Sub()
                Dim library As iTunesLib.IITPlaylist = playlistByName("Library", sourceByName("Library"))
                Assert.Equal(3, writeDefaultTrackRatings(library, 60, True, False))
                Assert.Equal(6, writeDefaultTrackRatings(library, 60, False, False))
            End Sub)
    End Sub

    <Fact>
    Public Sub DefaultRatingOverwritesEveryTrackOnceConfirmed()
        Dim tracks As iTunesLib.IITTrackCollection = DefaultRatings(True)
        Assert.Equal("Overwrite exiting ratings?", Seen.Single())
        Assert.All(tracks, Sub(t) Assert.Equal(60, t.Rating))
    End Sub

End Class

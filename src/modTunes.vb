' Connects a WinForms tool to the iTunes COM library and moves track ratings in and out of it. The
' shared iApp is created on first use, and it feeds combo boxes of sources and playlists. Ratings
' are read into a four-column Name/Artist/Album/Rating DataTable from a playlist, an exported XML
' library file or a CSV file. That same table shape is written back out to a CSV file, or into
' playlist tracks matched by name and artist; ratings can also be copied into or read from a
' "{Rating=n}" marker in each track's comment. The long loops check the module-level Cancelled
' flag, most report progress through frmMain.SetStatus in steps of about a twentieth of the item
' count, and failures show up as lastError text with a -1 or empty-table result.
Imports System.Data.OleDb
Imports System.IO

Module modTunes

    ''' <summary>
    ''' Wraps a COM source with a display name. ToString returns that name, so a ComboBox shows the
    ''' name while the selected item still carries the COM object.
    ''' </summary>
    Public Structure iSource
        Dim Name As String
        Dim Source As iTunesLib.IITSource
        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Structure

    ''' <summary>
    ''' Same pairing as iSource, used for playlists so a selected combo item gives direct access to
    ''' the playlist object.
    ''' </summary>
    Public Structure iPlaylist
        Dim Name As String
        Dim Playlist As iTunesLib.IITPlaylist
        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Structure

    ''' <summary>
    ''' Single application handle shared by every function here; it stays Nothing until iAppRunning
    ''' manages to create it.
    ''' </summary>
    Public iApp As iTunesLib.iTunesApp = Nothing

    ''' <summary>
    ''' Returns True only when the detector object can be created and reports availability; a
    ''' creation failure or an unavailable result both end with the default False.
    ''' </summary>
    Public Function iTunesPresent() As Boolean
        Dim detector As ITDETECTORLib.iTunesDetector = Nothing

        iTunesPresent = False

        Try
            detector = New ITDETECTORLib.iTunesDetector
        Catch ex As Exception
            ' Jumps to the empty label, leaving the function with its initial False result.
            GoTo QuitNOK
        End Try

        If detector IsNot Nothing Then
            If detector.IsiTunesAvailable Then
                iTunesPresent = True
            Else
                GoTo QuitNOK
            End If
        Else
QuitNOK:
        End If

    End Function

    Public Function iAppRunning() As Boolean
        '*** Check if iTunes is running and start it if it is not. ***
        '*** Returns true if iTunes is running. ***
        If Not iApp Is Nothing Then
            iAppRunning = True
        Else
            ' If creation fails, iApp stays Nothing, so the next call tries again instead of
            ' keeping a broken handle.
            Try
                iApp = New iTunesLib.iTunesApp
                iAppRunning = True
            Catch ex As Exception
                iAppRunning = False
            End Try
        End If

    End Function


    ' *************************************
    ' *** Tunes Sources and Playlists ***
    ' *************************************
    Public Function sourceByName(ByVal sourceName As String) As iTunesLib.IITSource
        ' Returns the first source whose name matches, ignoring case through ToUpper on both
        ' sides, or Nothing when nothing matches or the application cannot be reached.
        Dim i As Integer

        sourceByName = Nothing
        If Not iAppRunning() Then Exit Function

        ' COM collections here are 1-based, so the loop runs from 1 to Count inclusive.
        For i = 1 To iApp.Sources.Count
            If iApp.Sources.Item(i).Name.ToUpper = sourceName.ToUpper Then
                sourceByName = iApp.Sources.Item(i)
                Exit Function
            End If
        Next
    End Function

    ''' <summary>
    ''' Same case-insensitive first-match search as sourceByName, over the given source's playlists.
    ''' The source must not be Nothing, because its Playlists property is read directly.
    ''' </summary>
    Public Function playlistByName(ByVal playlistName As String, ByVal source As iTunesLib.IITSource) As iTunesLib.IITPlaylist
        Dim i As Integer

        playlistByName = Nothing
        If Not iAppRunning() Then Exit Function

        For i = 1 To source.Playlists.Count
            If source.Playlists.Item(i).Name.ToUpper = playlistName.ToUpper Then
                playlistByName = source.Playlists.Item(i)
                Exit Function
            End If
        Next
    End Function

    Public Sub loadSourcesCombo(ByRef combo As ComboBox)
        Dim i As Integer
        Dim nSources As Integer

        ' Clearing first means the combo ends up empty, not stale, when the application is not
        ' running.
        combo.Items.Clear()

        If Not iAppRunning() Then Exit Sub

        nSources = iApp.Sources.Count()

        ' Each entry stores both the name and the live COM source, so callers can cast
        ' SelectedItem back to iSource and use the Source field.
        Dim s As iSource
        For i = 1 To nSources
            s = New iSource
            s.Name = iApp.Sources.Item(i).Name
            s.Source = iApp.Sources.Item(i)
            combo.Items.Add(s)
        Next
    End Sub

    Public Sub loadPlaylistCombo(ByRef combo As ComboBox, ByVal source As iTunesLib.IITSource)
        Dim i As Integer
        Dim nPlaylists As Integer

        ' The combo is emptied before the running check, so a failed call leaves no playlists from
        ' an earlier source.
        combo.Items.Clear()

        If Not iAppRunning() Then Exit Sub

        nPlaylists = source.Playlists.Count()

        Dim pl As iPlaylist
        For i = 1 To nPlaylists
            pl = New iPlaylist
            pl.Name = source.Playlists.Item(i).Name
            pl.Playlist = source.Playlists.Item(i)
            combo.Items.Add(pl)
        Next
    End Sub

    ' *********************************************************************
    ' *** Get the Tracklist from various sources and return a DataTable ***
    ' *********************************************************************
    Public Function getTunesTrackList(ByRef playList As iTunesLib.IITPlaylist, Optional ByVal useCommentRating As Boolean = False, Optional ByVal nonZeroOnly As Boolean = True) As DataTable
        '*** From iTunesApplication.Playlists.Tracks ***
        Dim rating As Integer
        ' The empty skeleton table is the result on every early exit, so callers always receive
        ' the four expected columns.
        Dim dTable As DataTable = getTrackListDataTable()
        Dim row As DataRow
        Dim iTrack As iTunesLib.IITTrack
        Dim tracks As Integer
        Dim modMin As Integer
        Dim trackCount As Integer
        Dim x As Integer

        getTunesTrackList = dTable
        If Not iAppRunning() Then Exit Function

        lastError = ""
        Try
            trackCount = playList.Tracks.Count
            ' Progress step: 250 tracks gives CInt(12.5) = 12 with banker's rounding, so status
            ' updates every 12 tracks; 10 tracks gives CInt(0.5) = 0, which Max raises to 1.
            modMin = Math.Max(CInt(trackCount / 20), 1)
            tracks = 0
            ' Resetting the shared flag here lets DoEvents below deliver a fresh cancel request
            ' from the UI during this run.
            Cancelled = False
            For x = 1 To playList.Tracks.Count
                If Cancelled Then Exit For

                If tracks Mod modMin = 0 Then
                    frmMain.SetStatus(tracks, trackCount, "Picking up track " & tracks & "...")
                    Application.DoEvents()
                End If

                iTrack = playList.Tracks.Item(x)
                ' The rating comes either from the "{Rating=n}" comment marker or from the track's
                ' own Rating property, depending on useCommentRating.
                If useCommentRating Then
                    rating = getCommentRating(MakeStr(iTrack.Comment))
                Else
                    rating = MakeInt(iTrack.Rating)
                End If

                '*** Optionally discard all tracks with zero ratings. ***
                If Not (nonZeroOnly And rating = 0) Then
                    '*** Update the track info ***
                    row = dTable.Rows.Add()
                    row.Item("Artist") = MakeStr(iTrack.Artist)
                    row.Item("Name") = MakeStr(iTrack.Name)
                    row.Item("Album") = MakeStr(iTrack.Album)
                    ' The rating goes in as text; the Rating column is Double, so the DataRow
                    ' converts it when it is stored.
                    row.Item("Rating") = MakeStr(rating)
                End If

                ' Counts every visited track, kept or not, so the progress bar follows the
                ' playlist position.
                tracks += 1
            Next

            frmMain.SetStatus(99, 100, tracks & " tracks picked up.")
        Catch ex As Exception
            lastError = ex.Message
            ' On any COM or data error the partly filled table is dropped, and a fresh empty one
            ' is returned with the message in lastError.
            getTunesTrackList = getTrackListDataTable()
            Exit Function
        End Try

        ' A cancelled run also gives an empty table, so callers never work with a partial list.
        If Cancelled Then
            frmMain.SetStatus(0, 100)
            getTunesTrackList = getTrackListDataTable()
        End If

    End Function

    ''' <summary>
    ''' Takes the text RightOf yields after "{Rating=", cuts it with LeftOf at "}", and converts it
    ''' with MakeInt using a default of 0. Any exception during parsing also gives 0.
    ''' </summary>
    Public Function getCommentRating(ByVal comment As String) As Integer
        getCommentRating = 0

        Try
            Dim ratingText As String = LeftOf(RightOf(comment, "{Rating="), "}")
            getCommentRating = MakeInt(ratingText, 0)
        Catch ex As Exception

        End Try

    End Function

    ' **********************************************
    ' *** Get the Tracklist from various Sources ***
    ' **********************************************
    Public Function getXMLtrackList(ByVal xmlFileName As String, ByVal nonZeroOnly As Boolean) As DataTable
        '*** From the XML file exported by iTunes ***
        Dim tracksTable As DataTable = getTrackListDataTable()
        Dim iTunesDocument As XDocument

        Try
            lastError = ""
            ' A file that is missing or is not XML ends here with an empty table and the load
            ' error in lastError.
            iTunesDocument = XDocument.Load(xmlFileName)
        Catch ex As Exception
            lastError = ex.Message
            Return tracksTable
        End Try

        lastError = ""
        Try
            ' Each track in the exported plist is a dict whose key elements are each followed by a
            ' value element. The query turns every key into an element named after the key with
            ' its spaces removed (for example "Track ID" becomes TrackID), holding the following
            ' node's value, and then reads Artist, Name, Rating and Album from that song element.
            Dim ratedSongs = _
            From t In iTunesDocument.Elements("plist").Elements("dict").Elements("dict").Elements("dict")
            Select song = <song>
                              <%= From key In t.Elements("key")
                                  Select <<%= key.Value.ToString.Replace(" ", "") %>><%= CType(key.NextNode, XElement).Value.ToString %></> %>
                          </song>
            Select Artist = song.Elements("Artist").Value, _
             TrackName = song.Elements("Name").Value, _
             Rating = song.Elements("Rating").Value, _
             Album = song.Elements("Album").Value

            Dim recordCount As Integer
            Dim modMin As Integer
            Dim trackCount As Integer
            Dim x As Integer

            ' The query is lazy, so Count runs it over the whole document once and the For Each
            ' below runs it again.
            trackCount = ratedSongs.Count
            modMin = Math.Max(CInt(trackCount / 20), 1)
            x = 0
            ' Items are anonymous types held As Object, so song.Rating and the other members are
            ' resolved by late binding.
            For Each song As Object In ratedSongs
                Dim Rating As Integer

                If Cancelled Then Exit For

                ' A track with no Rating key yields Nothing here, which MakeInt turns into the
                ' integer used for the zero-rating filter.
                Rating = MakeInt(song.Rating)

                If x Mod modMin = 0 Then
                    frmMain.SetStatus(x, trackCount, "Picking up track " & x & "...")
                    Application.DoEvents()
                End If

                '*** Optionally discard all tracks with zero ratings. ***
                If Not (nonZeroOnly And Rating = 0) Then
                    Dim row As DataRow = tracksTable.Rows.Add()
                    row("Name") = song.TrackName
                    row("Artist") = song.Artist
                    row("Album") = song.Album
                    row("Rating") = Rating
                End If

                x += 1
            Next
            frmMain.SetStatus(99, 100, x & " tracks picked up.")
        Catch ex As Exception
            lastError = ex.Message
            ' Errors inside the query, such as a key whose next node is not an element, end here
            ' and return an empty table.
            getXMLtrackList = getTrackListDataTable()
            Exit Function
        End Try

        If Cancelled Then
            frmMain.SetStatus(0, 100)
            getXMLtrackList = getTrackListDataTable()
            Exit Function
        End If

        getXMLtrackList = tracksTable
    End Function

    Public Function getCSVtrackList(ByVal filename As String _
                                   , Optional ByVal returnRecords As Integer = 0 _
                                   , Optional ByVal NonZeroOnly As Boolean = False) As DataTable
        '*** From a comma-separated text file, first line with field names, quoted strings. ***
        '*** This function fetches all of the records into one data table. ***
        '*** Fields produced from Excel with Export as CSV do NOT carry question mark delimiters around text. ***

        getCSVtrackList = getTrackListDataTable()

        ' A missing file gives the empty skeleton table with no message.
        If Not (File.Exists(filename)) Then Exit Function

        ' The Jet text driver treats the folder as the database and each file in it as a table, so
        ' the file name becomes the table name in the query.
        Const csvProvider = "Provider=Microsoft.Jet.OLEDB.4.0;"

        Try
            Dim connString As String
            Dim strSQL As String
            Dim folderName As String
            Dim fullPath As String = Path.GetFullPath(filename)
            Dim fileName1 As String = Path.GetFileName(fullPath)

            folderName = Path.GetDirectoryName(fullPath)
            connString = csvProvider
            ' HDR=Yes makes the first line supply the column names; FMT=Delimited splits each line
            ' on the delimiter.
            connString &= "Data Source=""" & folderName & "\"";"
            connString &= "Extended Properties=""text;HDR=Yes;FMT=Delimited"""

            ' returnRecords of 0 reads every row; otherwise, for example, 50 gives "SELECT TOP 50
            ' * FROM [file.csv]", and with NonZeroOnly it becomes "SELECT TOP 50 * FROM [file.csv]
            ' WHERE Rating>0".
            If returnRecords = 0 Then
                strSQL = "SELECT * FROM [" & fileName1 & "]"
            Else
                strSQL = "SELECT TOP " & returnRecords & " * FROM [" & fileName1 & "]"
            End If

            If NonZeroOnly Then strSQL &= " WHERE Rating>0"

            Dim playerTrackTable As DataTable = New DataTable()

            '*** Setup our Data Adapter   ******
            '*** and Fill the data table   ******
            '*** using our SQL query       ******
            Dim adapter As OleDbDataAdapter
            adapter = New OleDbDataAdapter(strSQL, connString)

            Try
                adapter.Fill(playerTrackTable)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Warning")
                ' After a fill error the message box is the only report, and the caller receives
                ' the empty skeleton table.
                GoTo DeleteLockFile
            End Try

            adapter.Dispose()


            '*** Quick Error Check - make sure that    ******
            '*** the incoming table was built properly ******
            If playerTrackTable.Columns.Contains("Name") _
               And playerTrackTable.Columns.Contains("Artist") _
               And playerTrackTable.Columns.Contains("Album") _
               And playerTrackTable.Columns.Contains("Rating") Then
                getCSVtrackList = playerTrackTable
                GoTo DeleteLockFile
            End If

            MsgBox("Not imported: The imported file does not contain all the required fields (Name, Artist, Album and Rating)", MsgBoxStyle.Exclamation, "Warning")
DeleteLockFile:
        Catch ex As Exception

        End Try

        Exit Function

    End Function

    ''' <summary>
    ''' Returns the number of rows written, or -1 with lastError set when the file exists without
    ''' overwrite, cannot be deleted, or writing fails.
    ''' </summary>
    Public Function writeCSVfile(ByVal table As DataTable, ByVal fileName As String, Optional overwrite As Boolean = False) As Integer
        If File.Exists(fileName) Then
            If overwrite = True Then
                Try
                    Kill(fileName)
                Catch ex As Exception
                    lastError = ex.Message
                    Return -1
                End Try
            Else
                lastError = "The file '" & fileName & "' already exists."
                Return -1
            End If
        End If

        Dim s As System.IO.StreamWriter = Nothing
        Dim tracks As Integer

        Try
            Dim sLine As String
            Dim modMin As Integer
            Dim trackCount As Integer

            lastError = ""
            trackCount = table.Rows.Count
            modMin = Math.Max(CInt(trackCount / 20), 1)
            tracks = 0
            ' Append mode still produces a new file, because any existing file was deleted above.
            s = New System.IO.StreamWriter(fileName, True)
            s.WriteLine("Name,Artist,Album,Rating")

            Cancelled = False
            For Each row As DataRow In table.Rows
                ' Cancel is checked only on progress steps, so a cancel can take up to modMin more
                ' rows to take effect.
                If tracks Mod modMin = 0 Then
                    frmMain.SetStatus(tracks, trackCount, "Writing csv file...")
                    If Cancelled Then Exit For
                End If

                ' Text fields are quoted and inner quotes doubled: a name of Say "Hi" is written
                ' as "Say ""Hi""",.
                sLine = """" & MakeStr(row.Item("Name")).Replace("""", """""") & ""","
                sLine &= """" & MakeStr(row.Item("Artist")).Replace("""", """""") & ""","
                sLine &= """" & MakeStr(row.Item("Album")).Replace("""", """""") & ""","
                ' The rating is written unquoted as an integer, so a stored 60.0 appears as 60.
                sLine &= MakeInt(row.Item("Rating"))
                s.WriteLine(sLine)
                tracks += 1
            Next
        Catch ex As Exception
            lastError = ex.Message
            Return -1
        Finally
            ' If the StreamWriter was never created, s is Nothing and Close throws; the inner
            ' empty Catch swallows that so the original result still stands.
            Try
                s.Close()
            Catch ex As Exception

            End Try
        End Try

        ' Reached only when no exception occurred; the error path returns -1 before resetting the
        ' status bar.
        frmMain.SetStatus(0, 100)
        Return tracks
    End Function


    Public Function writeXMLtrackRatings(ByVal xmlFileName As String _
                                         , ByRef trackList As DataTable _
                                         , ByVal nonZeroOnly As Boolean _
                                         ) As Integer

        Return -1

    End Function

    ' ********************************************
    ' *** Write the rankings back to iTunes ***
    ' ********************************************
    Public Function writeTrackRatings(ByVal playlist As iTunesLib.IITPlaylist, _
                                      ByVal table As DataTable, _
                                      ByVal nonZeroOnly As Boolean, _
                                      ByVal Overwrite As Boolean, _
                                      Optional ByVal ToCommentTag As Boolean = False) As Integer
        '*** From iTunesApplication.Playlists.Tracks ***
        Dim trackWork As Integer = 0

        ' Anything but Yes cancels the whole write with -1 before any track is touched.
        If MsgBox("You are about to make permanent changes to your iTunes library (which you will not be able to undo). Do you want to continue?" _
                  , MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Warning") <> MsgBoxResult.Yes Then
            Return -1
        End If

        Dim stpw As New Stopwatch
        stpw.Start()
        Try
            ' Does the matching and writing; its count of updated tracks is returned unless an
            ' exception occurs, which turns into -1.
            trackWork = writeTrackRatingsMethodA(playlist, nonZeroOnly, Overwrite, ToCommentTag, table)

            stpw.Stop()
            frmMain.SetStatus(0, 100)
        Catch ex As Exception
            lastError = ex.Message
            Return -1
        End Try

        Return trackWork

    End Function

    ''' <summary>
    ''' Walks the playlist tracks and, for each, looks up a table row with the same name and artist,
    ''' then writes that row's rating to the track's Rating or to its comment marker. Returns the
    ''' number of tracks changed, or the partial count when cancelled.
    ''' </summary>
    Private Function writeTrackRatingsMethodA(ByVal playlist As iTunesLib.IITPlaylist, _
                                         ByVal nonZeroOnly As Boolean, _
                                         ByVal Overwrite As Boolean, _
                                         ByVal ToCommentTag As Boolean, _
                                         ByRef table As DataTable) As Integer

        Dim artist As String, name As String
        Dim iTrack As iTunesLib.IITTrack
        Dim filter As String
        Dim rating As Integer
        Dim commentTag As String
        Dim trackWork As Integer = 0
        Dim work As Integer
        Dim trackCount As Integer
        Dim modMin As Integer

        trackCount = playlist.Tracks.Count
        modMin = Math.Max(CInt(trackCount / 20), 1)
        ' One DataView is reused for every track; only its RowFilter changes.
        Dim foundRows As DataView = New DataView(table)

        lastError = ""

        Cancelled = False
        For Each iTrack In playlist.Tracks
            Application.DoEvents()

            If work Mod modMin = 0 Then
                ' The bar follows tracks visited (work), while the text shows tracks updated
                ' (trackWork).
                frmMain.SetStatus(work, trackCount, "Updating track " & trackWork & "...")
            End If

            If Cancelled Then Return trackWork

            name = MakeStr(iTrack.Name)
            artist = MakeStr(iTrack.Artist)
            rating = MakeInt(iTrack.Rating)
            commentTag = MakeStr(iTrack.Comment)

            ' With neither Overwrite nor ToCommentTag, tracks that already have a rating are left
            ' alone without a lookup.
            If rating > 0 And Overwrite = False And ToCommentTag = False Then GoTo NextTrack

            ' Single quotes are doubled for the filter syntax: an artist O'Brien becomes
            ' Artist='O''Brien'. Album is not part of the match, and DataView string comparison
            ' follows the table's CaseSensitive setting.
            filter = "Name='" & name.Replace("'", "''") & "' and Artist='" & artist.Replace("'", "''") & "'"
            foundRows.RowFilter = filter
            If foundRows.Count > 0 Then
                ' When several rows match, only the first one in the view supplies the rating.
                rating = MakeInt(foundRows(0)("Rating"))

                If nonZeroOnly And rating = 0 Then GoTo NextTrack

                If Not ToCommentTag Then
                    If Overwrite Then
                        iTrack.Rating = rating
                    Else
                        If MakeInt(iTrack.Rating) = 0 Then iTrack.Rating = rating
                    End If
                Else
                    '*** Write ratings to Comment tag ***
                    If Not Overwrite And commentTag.Contains("{Rating=") Then GoTo NextTrack
                    iTrack.Comment = setCommentRating(commentTag, rating)
                End If

                trackWork += 1
            End If
' Label for skipped tracks, so work still advances and progress stays in step with the playlist.
NextTrack:
            work += 1
        Next

        Return trackWork

    End Function

    ''' <summary>
    ''' Reverse of method A: walks the table rows and searches the playlist for each one. It updates
    ''' at most one track per row and returns the number of tracks changed.
    ''' </summary>
    Private Function writeTrackRatingsMethodB(ByVal playlist As iTunesLib.IITPlaylist, _
                                             ByVal nonZeroOnly As Boolean, _
                                             ByVal Overwrite As Boolean, _
                                             ByVal ToCommentTag As Boolean, _
                                             ByRef table As DataTable) As Integer

        Dim artist As String, name As String
        Dim iTrack As iTunesLib.IITTrack
        Dim rating As Integer
        Dim commentTag As String
        Dim trackWork As Integer = 0
        Dim work As Integer
        Dim trackCount As Integer
        Dim modMin As Integer

        ' Progress here is measured against table rows, not playlist tracks.
        trackCount = table.Rows.Count
        modMin = Math.Max(CInt(trackCount / 20), 1)

        lastError = ""

        Cancelled = False
        Dim trackCollection As iTunesLib.IITTrackCollection
        For Each row As DataRow In table.Rows
            If work Mod modMin = 0 Then
                frmMain.SetStatus(work, trackCount, "Updating track " & trackWork & "...")
                Application.DoEvents()
            End If

            If Cancelled Then Return trackWork

            rating = MakeInt(row("Rating"))

            '*** Don't write zero rating to the iTunes library
            If nonZeroOnly And rating = 0 Then GoTo NextRow

            name = MakeStr(row("Name"))
            artist = MakeStr(row("Artist"))
            ' A row with neither a name nor an artist cannot be searched, so it is skipped.
            If name = "" And artist = "" Then GoTo NextRow
            If name <> "" Then
                ' Searches by song name when there is one; only when the name is empty does it
                ' fall back to searching by artist.
                trackCollection = playlist.Search(name, iTunesLib.ITPlaylistSearchField.ITPlaylistSearchFieldSongNames)
            Else
                trackCollection = playlist.Search(artist, iTunesLib.ITPlaylistSearchField.ITPlaylistSearchFieldArtists)
            End If

            If trackCollection Is Nothing Then GoTo NextRow

            For Each iTrack In trackCollection
                ' The search matches on one field only, so the artist is compared here to keep a
                ' different artist's song of the same name from being changed.
                If Not MakeStr(iTrack.Artist) = artist Then Continue For
                ' Exit For, not Continue: if the first artist match is already rated, no other
                ' match is tried for this row.
                If MakeInt(iTrack.Rating) > 0 And Overwrite = False And ToCommentTag = False Then Exit For

                If Not ToCommentTag Then
                    If Overwrite Then
                        iTrack.Rating = rating
                    Else
                        If MakeInt(iTrack.Rating) = 0 Then iTrack.Rating = rating
                    End If
                Else
                    commentTag = MakeStr(iTrack.Comment)

                    '*** Avoid duplication if already in the comment tag ***
                    If Not Overwrite And commentTag.Contains("{Rating=") Then Exit For
                    iTrack.Comment = setCommentRating(commentTag, rating)
                End If

                trackWork += 1
                ' Only the first track that passes the checks is updated for each row.
                Exit For
            Next
NextRow:
            work += 1
        Next

        Return trackWork
    End Function

    ''' <summary>
    ''' Sets one rating on every track of the playlist, or with zeroOnly only on unrated ones, and
    ''' optionally writes the same value into the comment marker. Returns the number of tracks
    ''' changed; a cancel returns the count so far. No confirmation is asked here.
    ''' </summary>
    Public Function writeDefaultTrackRatings(ByVal playlist As iTunesLib.IITPlaylist _
                                       , ByVal defaultRating As Integer _
                                       , ByVal zeroOnly As Boolean _
                                       , ByVal updateCommentTag As Boolean) As Integer
        Dim iTrack As iTunesLib.IITTrack
        Dim rating As Integer
        Dim comment As String
        Dim Tracks As Integer = 0
        Dim trackCount As Integer
        Dim modMin As Integer
        Dim tracksChanged As Integer = 0


        trackCount = playlist.Tracks.Count
        modMin = Math.Max(CInt(trackCount / 20), 1)

        lastError = ""

        Cancelled = False
        For Each iTrack In playlist.Tracks
            Application.DoEvents()

            If Tracks Mod modMin = 0 Then
                frmMain.SetStatus(Tracks, trackCount, "Updating track " & Tracks & " of " & trackCount)
            End If

            If Cancelled Then Return tracksChanged

            ' The comment is read before any change, so setCommentRating replaces any existing
            ' marker instead of stacking a new one on it.
            comment = MakeStr(iTrack.Comment)

            '*** Update all to the designated rating ***
            If zeroOnly Then
                rating = MakeInt(iTrack.Rating)
                If rating = 0 Then
                    iTrack.Rating = defaultRating
                    tracksChanged += 1
                    If updateCommentTag Then
                        iTrack.Comment = setCommentRating(comment, defaultRating)
                    End If
                End If
            Else
                iTrack.Rating = defaultRating
                tracksChanged += 1
                If updateCommentTag Then
                    iTrack.Comment = setCommentRating(comment, defaultRating)
                End If
            End If

            Tracks += 1

        Next

        Return tracksChanged

    End Function

    ''' <summary>
    ''' Builds the new comment from what LeftOf returns before "{Rating=" (trimmed), then "
    ''' {Rating=n}", trimmed again, then what RightOf returns after "}". With an empty left part and
    ''' rating 60, " {Rating=60}" is trimmed to "{Rating=60}".
    ''' </summary>
    Public Function setCommentRating(ByVal commentTag As String, ByVal rating As Integer) As String
        If commentTag Is Nothing Then commentTag = ""
        Return (LeftOf(commentTag, "{Rating=").Trim _
                & " {Rating=" & rating & "}").Trim _
                & RightOf(commentTag, "}")

    End Function

    ''' <summary>
    ''' Copies ratings between each track's Rating and its comment marker within the playlist. With
    ''' FromCommentTag False the Rating is written into the comment; with True the comment's value
    ''' is written into Rating. Returns tracks changed, -1 on refusal or error.
    ''' </summary>
    Public Function writeTrackRatingsInline(ByVal playlist As iTunesLib.IITPlaylist, _
                                      ByVal nonZeroOnly As Boolean, _
                                      ByVal Overwrite As Boolean, _
                                      Optional ByVal FromCommentTag As Boolean = False) As Integer
        '*** The comment tag has been used to store the ratings.
        '*** Write the rankings back to iTunes


        Dim artist As String
        Dim track As String
        Dim iTrack As iTunesLib.IITTrack
        Dim tracks As Integer
        Dim rating As Integer
        Dim commentTag As String
        Dim commentRating As Integer
        Dim trackCount As Integer
        Dim modMin As Integer
        Dim tracksChanged As Integer


        Dim row As DataRow
        Dim foundRows() As DataRow
        Dim filter As String

        tracks = 0
        trackCount = playlist.Tracks.Count
        modMin = Math.Max(CInt(trackCount / 20), 1)

        If MsgBox("You are about to make permanent changes to your iTunes library (which you will not be able to undo). Do you want to continue?" _
                  , MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Warning") <> MsgBoxResult.Yes Then
            Return -1
        End If

        Try
            lastError = ""
            Cancelled = False
            tracksChanged = 0
            For Each iTrack In playlist.Tracks
                If Cancelled Then Return tracksChanged

                Application.DoEvents()

                track = MakeStr(iTrack.Name)
                artist = MakeStr(iTrack.Artist)
                rating = MakeInt(iTrack.Rating)
                commentTag = MakeStr(iTrack.Comment)
                If Not FromCommentTag Then
                    ' Unrated tracks are skipped when nonZeroOnly is set, so no "{Rating=0}"
                    ' markers are written.
                    If rating = 0 And nonZeroOnly Then GoTo NextTrack

                    If Not Overwrite And commentTag.Contains("{Rating=") Then GoTo NextTrack

                    commentRating = getCommentRating(commentTag)
                    ' Also skips comments whose parsed marker value is above zero unless Overwrite
                    ' is set.
                    If commentRating > 0 And Not Overwrite Then GoTo NextTrack

                    iTrack.Comment = setCommentRating(commentTag, rating)
                    tracksChanged += 1
                Else

                    '*** Extract ratings from Comment tag ***
                    If rating > 0 And Not Overwrite Then GoTo NextTrack

                    commentRating = getCommentRating(MakeStr(iTrack.Comment))
                    ' A missing or unparsable marker gives 0, which nonZeroOnly skips instead of
                    ' clearing the rating.
                    If commentRating = 0 And nonZeroOnly Then GoTo NextTrack

                    iTrack.Rating = commentRating
                    tracksChanged += 1

                End If
                ' Status is updated only after a change; skipped tracks jump past it to the label.
                frmMain.SetStatus(tracks, trackCount, "Updating track " & tracksChanged & "...")
NextTrack:
                tracks += 1
            Next
            frmMain.SetStatus(0, 100)
        Catch ex As Exception
            lastError = ex.Message
            Return -1
        End Try

        Return tracksChanged
    End Function

    ''' <summary>
    ''' Shared schema for all track lists: Name, Artist and Album as String, and Rating as Double.
    ''' Every empty or failed result is built from it.
    ''' </summary>
    Private Function getTrackListDataTable() As System.Data.DataTable
        '*** Function to return a skeleton empty Data Table to take the track information from iTunes ***

        getTrackListDataTable = New System.Data.DataTable

        getTrackListDataTable.Columns.Add("Name", Type.GetType("System.String"))
        getTrackListDataTable.Columns.Add("Artist", Type.GetType("System.String"))
        getTrackListDataTable.Columns.Add("Album", Type.GetType("System.String"))
        getTrackListDataTable.Columns.Add("Rating", Type.GetType("System.Double"))
    End Function

    ''' <summary>
    ''' Wider skeleton for library-level columns. Columns added without a type default to String in
    ''' a DataTable.
    ''' </summary>
    Private Function getTunesTable() As System.Data.DataTable
        '*** Function to return a skeleton empty Data Table to take the TuneLibrary information ***
        getTunesTable = New System.Data.DataTable

        getTunesTable.Columns.Add("Track ID", Type.GetType("System.Double"))
        getTunesTable.Columns.Add("Name")
        getTunesTable.Columns.Add("Artist")
        getTunesTable.Columns.Add("Album")
        getTunesTable.Columns.Add("Grouping")
        getTunesTable.Columns.Add("Genre")
        getTunesTable.Columns.Add("Kind")
        getTunesTable.Columns.Add("Size", Type.GetType("System.Double"))
        getTunesTable.Columns.Add("Total Time", Type.GetType("System.Double"))
        getTunesTable.Columns.Add("Track Number", Type.GetType("System.Double"))
        getTunesTable.Columns.Add("Track Count", Type.GetType("System.Double"))
        getTunesTable.Columns.Add("Year", Type.GetType("System.Double"))
        getTunesTable.Columns.Add("Date Modified", Type.GetType("System.DateTime"))
        getTunesTable.Columns.Add("Date Added", Type.GetType("System.DateTime"))
        getTunesTable.Columns.Add("Bit Rate", Type.GetType("System.Double"))
        getTunesTable.Columns.Add("Sample Rate", Type.GetType("System.Double"))
        getTunesTable.Columns.Add("Comments")
        getTunesTable.Columns.Add("Play Count", Type.GetType("System.Double"))
        getTunesTable.Columns.Add("Play Date", Type.GetType("System.Double"))
        getTunesTable.Columns.Add("Play Date UTC", Type.GetType("System.DateTime"))
        getTunesTable.Columns.Add("Rating", Type.GetType("System.Double"))
        getTunesTable.Columns.Add("Track Type")
        getTunesTable.Columns.Add("Location")
        getTunesTable.Columns.Add("File Folder Count", Type.GetType("System.Double"))
        getTunesTable.Columns.Add("Library Folder Count", Type.GetType("System.Double"))

        Return getTunesTable

    End Function

End Module

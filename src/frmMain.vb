''' <summary>
''' Main window of a rating backup and restore tool. A backup first builds a DataTable of tracks
''' from the chosen source (an iTunes playlist, a library XML file or comment tags) and then writes
''' it to the chosen destination. A restore loads a table from CSV or XML and writes its ratings
''' into an iTunes playlist. Each combo's SelectedIndex is compared with enum values, so the order
''' of items in every combo must match its enum. The helpers report failure by returning -1 and
''' setting the shared lastError; the cancel buttons set the shared Cancelled flag. Initialize runs
''' on load, and SetVisibility runs again after every change of a source or destination combo.
''' </summary>
Public Class frmMain

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' call the initialize function
        Initialize()
    End Sub

    ''' <summary>
    ''' Setting each SelectedIndex can raise that combo's SelectedIndexChanged handler where one is
    ''' wired (rating source, backup destination, restore destination), so SetVisibility and
    ''' playlist loading may already run here; the explicit SetVisibility call below makes the final
    ''' state independent of whether those events fired.
    ''' </summary>
    Public Sub Initialize()
        ' set up the combos ssLabel.text
        ssLabel.Text = "Welcome to RatingStar "
        ssLabel.Visible = True
        cboRatingSource.SelectedIndex = 0
        cboRestoreSource.SelectedIndex = 0
        cboBackupDestination.SelectedIndex = 0
        cboRestoreDestination.SelectedIndex = 0

        ' set the dialog defaults
        dlgSourceXML.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyMusic) & "\iTunes"

        ' set up the visibility for the options
        SetVisibility()

        ' Only restore is disabled when iTunes is absent. Backup stays available because the XML
        ' source path never calls CheckiTunes.
        If Not iTunesPresent() Then
            ' disable restore
            btnRestore.Enabled = False
            ttMain.SetToolTip(btnRestore, "iTunes not found, ratings cannot be restored.")
        End If


    End Sub

    ''' <summary>
    ''' SetVisibility runs before the iTunes check, so the group boxes match the selection even when
    ''' CheckiTunes fails and the handler exits early.
    ''' </summary>
    Private Sub cboRatingSource_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRatingSource.SelectedIndexChanged
        ' set the visibility based on selection
        SetVisibility()

        ' fill in the relevent data fiields
        Select Case cboRatingSource.SelectedIndex
            ' -1 occurs when the combo has no selection; no playlist loading is attempted then.
            Case -1
                ' do nothing
            Case enRatingSource.iTunesLibrary
                ' load the library playlists
                If Not CheckiTunes() Then Exit Sub
                Dim s As iTunesLib.IITSource = sourceByName("library")
                If Not s Is Nothing Then loadPlaylistCombo(cboSourcePlaylist, s)
            ' The XML source needs no iTunes; its file is chosen through btnSelectXMLsource and
            ' kept in lblSourceXMLfile.
            Case enRatingSource.sXML
            Case enRatingSource.iTunesCommentTag
                ' load the library playlists
                If Not CheckiTunes() Then Exit Sub
                Dim s As iTunesLib.IITSource = sourceByName("library")
                If Not s Is Nothing Then loadPlaylistCombo(cboSourcePlaylist, s)
        End Select
    End Sub

    ''' <summary>
    ''' check if iTunes is present
    ''' </summary>
    Public Function CheckiTunes() As Boolean
        ' Callers treat False as "stop here"; the message box is the only feedback the user gets.
        If Not iTunesPresent() Then
            MsgBox("iTunes not found.", MsgBoxStyle.Information, "Information")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' set controls visible
    ''' </summary>
    Public Sub SetVisibility()

        ' first hide all the grouped source options
        grpSourceLibrary.Visible = False
        grpSourceFile.Visible = False

        ' toggle the visibility
        Select Case cboRatingSource.SelectedIndex
            Case enRatingSource.iTunesLibrary
                grpSourceLibrary.Visible = True
            Case enRatingSource.sXML
                grpSourceFile.Visible = True
            Case enRatingSource.iTunesCommentTag
                grpSourceLibrary.Visible = True
        End Select

        ' set the visibility of the groupd backup options - overwrite and restore
        Select Case cboBackupDestination.SelectedIndex
            ' The overwrite option is shown only when backing up into the comment tag, because
            ' only that destination passes chkOverwriteGroup to the write helpers.
            Case enRatingDestination.iTunesCommentTag
                chkOverwriteGroup.Visible = True
            Case Else
                chkOverwriteGroup.Visible = False
        End Select

        ' first hide all the restore destination group optiions
        grpRestorePlaylist.Visible = False
        grpRestoreXML.Visible = False

        ' toggle the visibility
        Select Case cboRestoreDestination.SelectedIndex
            Case enRestoreDestination.iTunesLibrary
                grpRestorePlaylist.Visible = True
            Case enRestoreDestination.sXML
                grpRestoreXML.Visible = True
        End Select


    End Sub

    ''' <summary>
    ''' The label text doubles as the stored path: btnBackup reads lblSourceXMLfile.Text back as the
    ''' file name, and "&lt;select file&gt;" fails its File.Exists test.
    ''' </summary>
    Private Sub btnSelectXMLsource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectXMLsource.Click
        ' let the user select the library XML file
        If dlgSourceXML.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

        ' see if it's valid
        If IO.File.Exists(dlgSourceXML.FileName) Then
            lblSourceXMLfile.Text = dlgSourceXML.FileName
            ttMain.SetToolTip(lblSourceXMLfile, dlgSourceXML.FileName)
        Else
            lblSourceXMLfile.Text = "<select file>"
            ttMain.SetToolTip(lblSourceXMLfile, "")
        End If

    End Sub

    ''' <summary>
    ''' The first Select fills t from the source. The second Select writes t to the destination. A
    ''' library source combined with a comment-tag destination skips the table entirely and writes
    ''' through writeTrackRatingsInline, then leaves via Exit Try.
    ''' </summary>
    Private Sub btnBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackup.Click

        Dim t As New DataTable
        Dim ret As Integer

        ' clear the cancelled flag and show the cancel button
        Cancelled = False
        btnCancelBackUp.Visible = True

        If cboBackupDestination.SelectedIndex = -1 Then
            MsgBox("Please select a backup destination.", MsgBoxStyle.Information)
        Else

            Try

                ' get the track list as a data table
                Dim ipl As iPlaylist = CType(cboSourcePlaylist.SelectedItem, iPlaylist)
                Dim p As iTunesLib.IITPlaylist = ipl.playlist

                ' set the default info in both cases
                Select Case cboRatingSource.SelectedIndex
                    Case enRatingSource.iTunesLibrary
                        ' get the tracklist from iTunes
                        If Not CheckiTunes() Then Exit Try

                        If cboSourcePlaylist.SelectedIndex = -1 Then
                            MsgBox("Please select a source library/playlist.", MsgBoxStyle.Information)
                            Exit Try
                        End If

                        ' The inline write handles the whole backup, and Exit Try below skips the
                        ' destination stage.
                        If cboBackupDestination.SelectedIndex = enRatingDestination.iTunesCommentTag Then
                            ' if the destination is the comment tag, do it directly via iTunes
                            ret = writeTrackRatingsInline(p, chkBackUpNonZero.Checked, chkOverwriteGroup.Checked, False)

                            ' -1 is the helpers' failure value; otherwise ret is the count of
                            ' records written.
                            If ret = -1 Then
                                MsgBox(lastError, MsgBoxStyle.Exclamation, "Warning")
                            Else
                                MsgBox("Backup complete: " & ret & " records written.")
                            End If
                            Exit Try

                        Else
                            ' just get the track list here and write the CSV file below
                            t = getTunesTrackList(p, False, chkBackUpNonZero.Checked)
                        End If

                    ' The label text is the path stored by btnSelectXMLsource_Click.
                    Case enRatingSource.sXML
                        ' get the tracklist from XML
                        Dim SourceFilename As String = lblSourceXMLfile.Text
                        If Not IO.File.Exists(SourceFilename) Then
                            MsgBox("Please select a valid source iTunes Library XML file first.", MsgBoxStyle.Information)
                            Exit Try
                        End If
                        t = getXMLtrackList(SourceFilename, chkBackUpNonZero.Checked)

                    ' Passes True for both flags, whereas the library case passes False and the
                    ' non-zero checkbox value.
                    Case enRatingSource.iTunesCommentTag

                        ' get the track list from a playlist
                        If Not CheckiTunes() Then Exit Try
                        If cboSourcePlaylist.SelectedIndex = -1 Then
                            MsgBox("Please select a source playlist.", MsgBoxStyle.Information)
                            Exit Try
                        End If
                        t = getTunesTrackList(p, True, True)

                    ' Any other source index leaves t empty, and Exit Try also skips the
                    ' destination stage.
                    Case Else
                        Exit Try
                End Select

                ' now if we are here, we have a data table. Write it as CSV
                Select Case cboBackupDestination.SelectedIndex
                    Case enRatingDestination.sCSV

                        If dlgDestinationCSV.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Try
                        Dim records As Integer = writeCSVfile(t, dlgDestinationCSV.FileName, True)

                        ' check for error
                        If records = -1 Then
                            If lastError <> "" Then
                                MsgBox(lastError, MsgBoxStyle.Exclamation)
                                ' lastError is cleared after it is shown so a later operation does
                                ' not report a stale message.
                                lastError = ""
                                Exit Try
                            End If
                        End If

                        MsgBox("Backup complete: " & records & " records written.")

                    Case enRatingDestination.iTunesCommentTag
                        ' just wrtie the comment rating
                        If Not CheckiTunes() Then Exit Try

                        ' check the source again!
                        If cboRatingSource.SelectedIndex <> enRatingSource.iTunesLibrary Then
                            MsgBox("Comment tag rating backups can only be made to an iTunes library/playlist (selected as the rating source).", MsgBoxStyle.Information, "Information")
                            Exit Try
                        End If

                        If cboSourcePlaylist.SelectedIndex = -1 Then
                            MsgBox("Please select a source library/playlist.", MsgBoxStyle.Information)
                            Exit Try
                        End If

                        ' write from the datatable
                        ret = writeTrackRatings(p, t, chkBackUpNonZero.Checked, chkOverwriteGroup.Checked, True)

                        If ret = -1 Then
                            If lastError <> "" Then
                                MsgBox(lastError, MsgBoxStyle.Exclamation)
                                lastError = ""
                                Exit Try
                            End If
                        End If

                        MsgBox("Backup complete: " & ret & " records written.")

                End Select

            Catch ex As Exception
                ' The progress bar is hidden here as well as after the Try, so a helper that threw
                ' mid-update leaves no stale bar.
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
                SetStatus(0, 100)
            End Try

        End If

        ' Runs after completion, every Exit Try and any caught exception, hiding the progress bar
        ' and the cancel button.
        SetStatus(0, 100)
        btnCancelBackUp.Visible = False

    End Sub

    ''' <summary>
    ''' sets the status bar progress
    ''' </summary>
    Public Sub SetStatus(ByVal value As Integer, Optional ByVal ofMax As Integer = 100, Optional ByVal ProgressMessage As String = "")

        ' The bar is hidden at both ends: SetStatus(0,100) and SetStatus(100,100) hide it, while
        ' SetStatus(40,100,"x") shows it at 40 with text "x". Maximum is set before Value so that
        ' a value within the new range is accepted.
        If value = 0 Or value = ofMax Then
            ssProgress.Visible = False
            ssLabelProgress.Visible = False
        Else
            ssProgress.Visible = True
            ssProgress.Maximum = ofMax
            ssProgress.Value = value
            ssLabelProgress.Visible = True
            ssLabelProgress.Text = ProgressMessage
        End If

    End Sub

    ''' <summary>
    ''' preview the CSV file
    ''' </summary>
    Public Sub PreviewCSV(ByVal returnRows As Integer)

        ' returnRows caps how many rows are read; the All Records item passes 0. The False
        ' argument differs from restore, which passes the non-zero checkbox value.
        If dlgOpenCSV.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

        Dim t As DataTable = getCSVtrackList(dlgOpenCSV.FileName, returnRows, False)

        If t.Rows.Count = 0 Then
            MsgBox("No records found.", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        ' show the preview
        frmPreview.dtPreview = t
        frmPreview.ShowDialog()


    End Sub

    Private Sub First10RecordsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles First10RecordsToolStripMenuItem.Click
        PreviewCSV(10)
    End Sub

    Private Sub First100RecordsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles First100RecordsToolStripMenuItem.Click
        PreviewCSV(100)
    End Sub

    Private Sub First1000RecordsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles First1000RecordsToolStripMenuItem.Click
        PreviewCSV(1000)
    End Sub

    Private Sub AllRecordsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllRecordsToolStripMenuItem.Click
        PreviewCSV(0)
    End Sub

    ''' <summary>
    ''' One handler serves both cancel buttons. It only sets the shared flag; the long-running
    ''' helpers must read it themselves.
    ''' </summary>
    Private Sub btnCancelRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelRestore.Click, btnCancelBackUp.Click
        ' cancel any long processes
        Cancelled = True
    End Sub

    ''' <summary>
    ''' The End statement terminates the process at once, so forms are not closed in the normal way.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        End
    End Sub

    ''' <summary>
    ''' Same two-stage shape as backup: load tl from CSV or XML, then write it to the destination.
    ''' The comment-tag source is a single inline write into the whole library playlist, with True
    ''' as the last argument, and then exits.
    ''' </summary>
    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click

        Dim tl As DataTable

        Try

            Dim ret As Integer
            ' do the restore here
            Select Case cboRestoreSource.SelectedIndex
                ' ZeroCase is the placeholder first entry, so index 0 asks the user to choose.
                Case enRestoreSource.ZeroCase
                    ' select a source
                    MsgBox("Please select a restire source first.")
                    Exit Sub
                Case Is = -1
                    ' nothing selected
                    Exit Sub

                Case enRestoreSource.sCSV
                    If dlgOpenCSV.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
                    tl = getCSVtrackList(dlgOpenCSV.FileName, 0, chkRestoreNonZero.Checked)

                Case enRestoreSource.sXML
                    If dlgSourceXML.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
                    tl = getXMLtrackList(dlgSourceXML.FileName, chkRestoreNonZero.Checked)

                Case enRestoreSource.iTunesCommentTag
                    ' get from comment tag
                    If Not CheckiTunes() Then Exit Sub
                    Dim s As iTunesLib.IITSource = sourceByName("Library")
                    If s Is Nothing Then
                        MsgBox("Could not open the iTunes library.", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                    Dim p As iTunesLib.IITPlaylist = playlistByName("library", s)
                    If p Is Nothing Then
                        MsgBox("Could not open the library playlist.", MsgBoxStyle.Information)
                        Exit Sub
                    End If

                    ' Restore uses chkOverwrite here, whereas the comment-tag backup uses
                    ' chkOverwriteGroup.
                    ret = writeTrackRatingsInline(p, chkRestoreNonZero.Checked, chkOverwrite.Checked, True)

                    If ret = -1 Then
                        MsgBox(lastError, MsgBoxStyle.Exclamation, "Warning")
                    Else
                        MsgBox("Restore complete: " & ret & " ratings written.")
                    End If

                    Exit Sub
                Case Else
                    Exit Sub
            End Select

            ' now do the writing to the library playlist here
            Select Case cboRestoreDestination.SelectedIndex
                Case -1
                    ' nothing selected
                    Exit Sub

                Case enRestoreDestination.ZeroCase
                    ' blank case
                    MsgBox("Please select a restore destination.", MsgBoxStyle.Information)
                    Exit Sub

                Case enRestoreDestination.iTunesLibrary
                    ' do the iTunes library increment
                    If Not CheckiTunes() Then Exit Sub
                    If cboDestinationPlaylist.SelectedIndex = -1 Then Exit Sub
                    ' Confirmation is asked only when overwriting. Answering No aborts before
                    ' anything is written.
                    If chkOverwrite.Checked Then
                        If MsgBox("Overwrite exiting ratings?", MsgBoxStyle.YesNo, "Confirm Overwrite") <> MsgBoxResult.Yes Then Exit Sub
                    End If
                    Dim ipl As iPlaylist = CType(cboDestinationPlaylist.SelectedItem, iPlaylist)
                    ret = writeTrackRatings(ipl.playlist, tl, chkRestoreNonZero.Checked, chkOverwrite.Checked, False)

                    ' A -1 with an empty lastError is reported as nothing written rather than as
                    ' an error.
                    If ret = -1 Then
                        ' check last error
                        If lastError <> "" Then
                            MsgBox("Import error: " & lastError, MsgBoxStyle.Exclamation)
                        Else
                            MsgBox("No ratings written.")
                        End If
                        Exit Sub
                    Else
                        MsgBox("Restore complete: " & ret & " ratings written.")
                    End If

                Case enRestoreDestination.sXML
                    MsgBox("Not implemented.")
            End Select

        Catch ex As Exception
            ' The message is shown and the progress bar is hidden. The Sub then ends, because the
            ' code after the Try does nothing further.
            MsgBox(ex.Message)
            SetStatus(0, 100)
        End Try

    End Sub

    Private Sub cboRestoreDestination_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRestoreDestination.SelectedIndexChanged

        SetVisibility()

        ' The destination playlist combo is refilled on each selection of the library destination,
        ' so newly created playlists appear.
        If cboRestoreDestination.SelectedIndex = enRestoreDestination.iTunesLibrary Then
            ' load the library playlist combo
            Dim s As iTunesLib.IITSource = sourceByName("library")
            If Not s Is Nothing Then loadPlaylistCombo(cboDestinationPlaylist, s)
        End If

    End Sub

    Private Sub btnXMLDestinationFileSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXMLDestinationFileSelect.Click

        ' Reuses dlgSourceXML, so it opens at that dialog's directory. The chosen path is kept
        ' only in the label.
        If dlgSourceXML.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            lblXMLDestination.Text = dlgSourceXML.FileName
        End If

    End Sub

    Private Sub cboBackupDestination_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBackupDestination.SelectedIndexChanged
        SetVisibility()
    End Sub


    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        frmAbout.ShowDialog()
    End Sub

    Private Sub ContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentsToolStripMenuItem.Click
        Dim s As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath)
        ' Trailing backslashes are trimmed before appending so there is exactly one separator; for
        ' example "C:\Apps\RS" becomes "C:\Apps\RS\RatingStar.chm". Process.Start then opens the
        ' file through its shell association.
        s = s.Trim("\"c) & "\RatingStar.chm"

        If IO.File.Exists(s) Then
            Diagnostics.Process.Start(s)
        Else
            MsgBox("Help file not found.", MsgBoxStyle.Information, "Infromation")
        End If


    End Sub

    ''' <summary>
    ''' The list is reloaded on every click of the combo, so it reflects the library's current
    ''' playlists each time it is opened.
    ''' </summary>
    Private Sub cboDefaultRatingPlaylist_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDefaultRatingPlaylist.Click
        If Not CheckiTunes() Then Exit Sub
        Dim s As iTunesLib.IITSource = sourceByName("library")
        loadPlaylistCombo(cboDefaultRatingPlaylist, s)
    End Sub

    Private Sub cboDefaultRatingPlaylist_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDefaultRatingPlaylist.SelectedIndexChanged

    End Sub

    Private Sub btnUpdateDefautlRatings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdateDefautlRatings.Click
        If cboDefaultRatingPlaylist.SelectedIndex = -1 Then Exit Sub
        Dim overWrite As Boolean
        ' The flag passed on is False when rbOverwriteAll is checked and True otherwise;
        ' writeDefaultTrackRatings receives it as-is.
        If rbOverwriteAll.Checked Then
            If MsgBox("Overwrite exiting ratings?", MsgBoxStyle.YesNo, "Confirm Overwrite") <> MsgBoxResult.Yes Then Exit Sub
            overWrite = False
        Else
            overWrite = True
        End If

        Dim p As iPlaylist = CType(cboDefaultRatingPlaylist.SelectedItem, iPlaylist)
        ssLabel.Text = "Updating ratings "
        ' stars.Rating is multiplied by 20 to give iTunes' 0–100 scale; for example 3 stars
        ' becomes 60.
        writeDefaultTrackRatings(p.Playlist, stars.Rating * 20, overWrite, chkUpdateDefaultRatingCommentTag.Checked)
        ' Hides the progress bar once the update returns; ssLabel keeps the "Updating ratings"
        ' text.
        SetStatus(0)

    End Sub
End Class

Imports System.IO

''' <summary>
''' Joins the UI collection, so these tests run one at a time on the shared UI thread and share the
''' Seen list.
''' </summary>
<Collection("UI")>
Public Class CsvTests

    ''' <summary>
    ''' Writes the lines to backup.csv in a new folder, so each call gets its own file.
    ''' </summary>
    Private Shared Function CsvFile(ByVal ParamArray lines() As String) As String
        Dim path As String = TempPath("backup.csv")
        File.WriteAllLines(path, lines)
        Return path
    End Function

    ''' <summary>
    ''' Five records; Take Five and Sinnerman have rating 0, which the rated-only reads skip.
    ''' </summary>
    Private Shared ReadOnly Backup As String() = {
        "Name,Artist,Album,Rating",
        """Blue Train"",""John Coltrane"",""Blue Train"",100",
        """Take Five"",""Dave Brubeck Quartet"",""Time Out"",0",
        """So What"",""Miles Davis"",""Kind of Blue"",80",
        """Sinnerman"",""Nina Simone"",""Pastel Blues"",0",
        """Clair de Lune"",""Claude Debussy"",""Suite bergamasque"",20"}

    <Fact>
    Public Sub ReadsEveryRowOrTheFirstRows()
        Dim path As String = CsvFile(Backup)
        Dim all As DataTable = getCSVtrackList(path)
        Assert.Equal(5, all.Rows.Count)
        Assert.Equal("Take Five", all.Rows(1)("Name"))
        ' Every Rating value (100, 0, 80, 0, 20) is a whole number, so the column is Integer and
        ' holds the number 80.
        Assert.Equal(80, all.Rows(2)("Rating"))
        Assert.Equal(GetType(Integer), all.Columns("Rating").DataType)
        Dim first As DataTable = getCSVtrackList(path, 2)
        Assert.Equal({"Blue Train", "Take Five"}, first.Rows.Cast(Of DataRow).Select(Function(r) r("Name")))
    End Sub

    <Fact>
    Public Sub TopCountsOnlyRowsWithARating()
        ' The limit counts only rows that pass the rating filter: Blue Train takes place 1, Take
        ' Five with 0 is skipped without being counted, and So What takes place 2.
        Dim rated As DataTable = getCSVtrackList(CsvFile(Backup), 2, True)
        Assert.Equal({"Blue Train", "So What"}, rated.Rows.Cast(Of DataRow).Select(Function(r) r("Name")))
    End Sub

    <Fact>
    Public Sub QuotedFieldsKeepCommasAndQuotes()
        ' Doubled quotes in a quoted field read as one quote, and commas inside quotes stay in the
        ' field; the unquoted Live and 40 read as they are.
        Dim t As DataTable = getCSVtrackList(CsvFile("Name,Artist,Album,Rating", """Say """"Yes"""", Now"",""Smith, Jones"",Live,40"))
        Assert.Equal("Say ""Yes"", Now", t.Rows(0)("Name"))
        Assert.Equal("Smith, Jones", t.Rows(0)("Artist"))
        Assert.Equal("Live", t.Rows(0)("Album"))
        Assert.Equal(40, t.Rows(0)("Rating"))
    End Sub

    <Fact>
    Public Sub QuotesWrittenToABackupReadBackTheSame()
        Dim path As String = TempPath("quotes.csv")
        Dim back As DataTable = Nothing
        Run(Sub()
                Dim t As DataTable = getCSVtrackList(CsvFile(Backup), 1)
                t.Rows(0)("Name") = "Rain, ""Again"""
                t.Rows(0)("Artist") = "Ada ""Red"" Moss"
                Assert.Equal(1, writeCSVfile(t, path))
                ' OK is queued for any message box the read below might raise; the empty Seen
                ' afterwards shows that none appeared.
                Answer(DialogResult.OK)
                back = getCSVtrackList(path)
            End Sub)
        Assert.Empty(Seen)
        Assert.Equal("Rain, ""Again""", back.Rows(0)("Name"))
        Assert.Equal("Ada ""Red"" Moss", back.Rows(0)("Artist"))
    End Sub

    <Fact>
    Public Sub FileWithoutARequiredColumnIsNotImported()
        Dim t As DataTable = Nothing
        Run(Sub()
                ' The file lacks the Album column, so one message box is answered with OK and no
                ' rows come back.
                Answer(DialogResult.OK)
                t = getCSVtrackList(CsvFile("Name,Artist,Rating", "Song,Singer,60"))
            End Sub)
        Assert.StartsWith("Not imported", Seen.Single())
        Assert.Equal(0, t.Rows.Count)
    End Sub

    <Fact>
    Public Sub PreviewShowsTheFirstRecordsOfABackup()
        Dim path As String = TempPath("preview.csv")
        Dim f As frmPreview = Nothing
        Run(Sub()
                Dim rows As DataTable = getCSVtrackList(CsvFile(Backup))
                ' Each merge appends a copy of the table to itself, so the 5 records become 10,
                ' then 20, then 40.
                For i As Integer = 1 To 3
                    rows.Merge(rows.Copy())
                Next
                Assert.Equal(40, writeCSVfile(rows, path))
                ' The path answers the file dialog that the menu item opens; the action then gets
                ' the preview window that follows.
                Answer(path, New Action(Of Form)(Sub(preview)
                                                     ' Activated, as a window manager raises it; Xvfb has none.
                                                     GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(preview, {EventArgs.Empty})
                                                     f = CType(preview, frmPreview)
                                                     preview.Close()
                                                 End Sub))
                MainForm().First10RecordsToolStripMenuItem.PerformClick()
            End Sub)
        Assert.Equal(10, f.dtPreview.Rows.Count)
        Assert.Equal("10 records displayed.", f.lblRecords.Text)
        Assert.Equal("Blue Train", f.grdPreview.Rows(0).Cells("Name").Value)
    End Sub

    <Fact>
    Public Sub RestoreFromABackupRatesThePlaylistsTracks()
        UseLibrary()
        Dim path As String = CsvFile("Name,Artist,Album,Rating", """Take Five"",""Dave Brubeck Quartet"",""Time Out"",60")
        ' The path answers the file dialog, Yes answers the next message box, and OK answers the
        ' completion message.
        Dim tracks As iTunesLib.IITTrackCollection = RestoreIntoLibrary(enRestoreSource.sCSV, False, path, DialogResult.Yes, DialogResult.OK)
        Assert.Equal("Restore complete: 1 ratings written.", Seen.Last())
        ' Take Five, the fifth track of the sample Library playlist and unrated there, gets the
        ' backup's 60; items are counted from 1.
        Assert.Equal(60, tracks.Item(5).Rating)
    End Sub

End Class

''' <summary>
''' Smoke tests of the main window: one checks its start state after UseLibrary, the other opens the
''' About box from the menu and compares its version label with Version().
''' </summary>
<Collection("UI")>
Public Class StartTests

    <Fact>
    Public Sub MainWindowLoadsWithEachComboAtItsPrompt()
        UseLibrary()
        Run(Sub()
                Dim f As frmMain = MainForm()
                Assert.Equal("Welcome to RatingStar ", f.ssLabel.Text)
                Assert.Equal(3, f.tabMain.TabPages.Count)
                ' Each of these four combos must start at index 0, the prompt entry the test name
                ' refers to.
                For Each combo As ComboBox In {f.cboRatingSource, f.cboBackupDestination, f.cboRestoreSource, f.cboRestoreDestination}
                    Assert.Equal(0, combo.SelectedIndex)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub AboutBoxShowsTheVersion()
        ' Starts as Nothing, so the final assertion fails if the Answer handler never receives a
        ' form.
        Dim shown As String = Nothing
        Run(Sub()
                Answer(New Action(Of Form)(Sub(about)
                                               shown = CType(about, frmAbout).lblVersion.Text
                                               ' Clicks the box's accept button only after its
                                               ' version label has been read.
                                               about.AcceptButton.PerformClick()
                                           End Sub))
                MainForm().AboutToolStripMenuItem.PerformClick()
            End Sub)
        ' Checked after Run returns, against the value the handler captured.
        Assert.Equal(Version(), shown)
    End Sub

End Class

Imports System.Collections.Concurrent
Imports System.Threading

''' <summary>
''' The tests run one after another in one collection, whose end disposes the program's forms
''' on the UI thread (Mono's finalizers fail on forms left undisposed at exit).
''' </summary>
<CollectionDefinition("UI")>
Public Class UiCollection
    Implements ICollectionFixture(Of UiCollection), IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Run(Sub()
                Global.RatingSun.My.MyProject.Forms.frmMain = Nothing
                Global.RatingSun.My.MyProject.Forms.frmAbout = Nothing
                Global.RatingSun.My.MyProject.Forms.frmPreview = Nothing
            End Sub)
    End Sub
End Class

''' <summary>
''' Runs the tests' steps on one STA thread, as the program runs on one, and answers the modal
''' windows that the program opens on it.
''' </summary>
Module Ui

    Private ReadOnly steps As New BlockingCollection(Of Action)
    Private ReadOnly pending As New Queue(Of Object)
    Public ReadOnly Seen As New List(Of String)
    Private ticker As Windows.Forms.Timer

    Sub New()
        Dim worker As New Thread(Sub()
                                     For Each [step] As Action In steps.GetConsumingEnumerable()
                                         [step]()
                                     Next
                                 End Sub)
        worker.IsBackground = True
        worker.SetApartmentState(ApartmentState.STA)
        worker.Start()
    End Sub

    ''' <summary>
    ''' Runs body on the UI thread and rethrows what it throws.
    ''' </summary>
    Public Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim
            steps.Add(Sub()
                          Try
                              body()
                          Catch ex As Exception
                              failure = ex
                          End Try
                          done.Set()
                      End Sub)
            If Not done.Wait(TimeSpan.FromMinutes(1)) Then Throw New TimeoutException("A window is left open: " & String.Join(", ", Application.OpenForms.Cast(Of Form).Select(Function(f) f.Text)))
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>
    ''' Answers, in order, the next modal windows: a DialogResult answers a message box, a String
    ''' is typed as a file dialog's file name and confirmed, an Action(Of Form) gets the form.
    ''' Seen collects each answered window's message or title.
    ''' </summary>
    Public Sub Answer(ByVal ParamArray answers() As Object)
        Seen.Clear()
        pending.Clear()
        For Each a As Object In answers
            pending.Enqueue(a)
        Next
        If ticker IsNot Nothing Then ticker.Dispose()
        ticker = New Windows.Forms.Timer With {.Interval = 100}
        AddHandler ticker.Tick, Sub()
                                    Dim top As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                                    If pending.Count = 0 Then ticker.Stop()
                                    If top Is Nothing OrElse pending.Count = 0 Then Return
                                    Dim field = top.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                    Seen.Add(If(field Is Nothing, top.Text, CStr(field.GetValue(top))))
                                    Dim a As Object = pending.Dequeue()
                                    If TypeOf a Is DialogResult Then
                                        top.DialogResult = CType(a, DialogResult)
                                    ElseIf TypeOf a Is String Then
                                        All(top).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = CStr(a)
                                        All(top).OfType(Of Button).First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
                                    Else
                                        CType(a, Action(Of Form))(top)
                                    End If
                                End Sub
        ticker.Start()
    End Sub

    Private Function All(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(All(c)))
    End Function

    ''' <summary>
    ''' A new main window of the program, made through My.Forms and shown (and so loaded).
    ''' </summary>
    Public Function MainForm() As frmMain
        Global.RatingSun.My.MyProject.Forms.frmMain = Nothing
        Dim f As frmMain = Global.RatingSun.My.MyProject.Forms.frmMain
        f.Show()
        Return f
    End Function

    ''' <summary>
    ''' A path named name in a new folder of its own.
    ''' </summary>
    Public Function TempPath(ByVal name As String) As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "RatingSun.Tests", Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Return IO.Path.Combine(folder, name)
    End Function

    ''' <summary>
    ''' Points the iTunes stand-in at a fresh copy of the sample library, or at a missing file,
    ''' and drops the iTunes that the program keeps.
    ''' </summary>
    Public Function UseLibrary(Optional ByVal present As Boolean = True) As String
        Dim path As String = TempPath("iTunes Music Library.xml")
        If present Then IO.File.Copy(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Ui).Assembly.Location), "iTunes Music Library.xml"), path)
        Environment.SetEnvironmentVariable("ITUNES_LIBRARY", path)
        iApp = Nothing
        Return path
    End Function

End Module

Module Jobs

    ''' <summary>
    ''' Restores into the "Library" playlist through the Restore tab, answering the windows that
    ''' it opens with answers, and returns that playlist's tracks.
    ''' </summary>
    Public Function RestoreIntoLibrary(ByVal source As enRestoreSource, ByVal overwrite As Boolean, ByVal ParamArray answers() As Object) As iTunesLib.IITTrackCollection
        Dim tracks As iTunesLib.IITTrackCollection = Nothing
        Run(Sub()
                Dim f As frmMain = MainForm()
                f.tabMain.SelectedTab = f.tabRestore
                f.cboRestoreSource.SelectedIndex = source
                f.cboRestoreDestination.SelectedIndex = enRestoreDestination.iTunesLibrary
                f.cboDestinationPlaylist.SelectedIndex = 0
                f.chkOverwrite.Checked = overwrite
                Answer(answers)
                f.btnRestore.PerformClick()
                tracks = playlistByName("Library", sourceByName("Library")).Tracks
            End Sub)
        Return tracks
    End Function

End Module

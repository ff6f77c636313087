Imports System.IO, System.Reflection, System.Text
Imports Xunit

' Drives the real Form1: sets what a dialog would hand over, then calls its handlers by reflection.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' A fresh temporary folder per test class instance; xUnit builds a new instance for every
    ''' test, so each test gets its own files and its own form.
    ''' </summary>
    Private ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
    Private ReadOnly Form As New Form1()

    Public Sub New()
        Directory.CreateDirectory(Dir)
        Form.Show()
        Ctl("chkFinPrompt").Checked = False
        ' Output goes inside the temporary folder, so Dispose removes anything the form copies or
        ' moves.
        Ctl("ToGoAddress").Text = Path.Combine(Dir, "out")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
        ' The recursive delete also clears the "out" tree and subfolders such as "sub".
        Directory.Delete(Dir, True)
    End Sub

    Private Function Mp3(ByVal name As String, ByVal title As String, ByVal artist As String, ByVal album As String) As String
        ' Pads each tag field to 30 NUL-filled ASCII bytes; a value must be at most 30 characters
        ' to fit its slot.
        Dim field = Function(s As String) Encoding.ASCII.GetBytes(s.PadRight(30, ChrW(0)))
        Dim file = Path.Combine(Dir, name)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        Using fs As New FileStream(file, FileMode.Create)
            ' After four leading bytes comes a 128-byte ID3v1 block: 3 bytes of "TAG", 3 × 30
            ' field bytes, and New Byte(34), which holds 35 zero bytes for year, comment and genre
            ' (3 + 90 + 35 = 128).
            For Each part In {New Byte() {255, 251, 144, 0}, Encoding.ASCII.GetBytes("TAG"), field(title), field(artist), field(album), New Byte(34) {}}
                fs.Write(part, 0, part.Length)
            Next
        End Using
        Return file
    End Function

    ''' <summary>
    ''' Returns Object so callers can use late-bound members such as .Checked or .IsBusy without
    ''' casting.
    ''' </summary>
    Private Function Ctl(ByVal name As String) As Object
        Return GetType(Form1).GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Form)
    End Function

    Private Function CallPrivate(ByVal name As String, ParamArray args() As Object) As Object
        Return GetType(Form1).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form, args)
    End Function

    Private Sub WaitFor(ByVal worker As String)
        ' Pumping messages is required because the worker reports completion through the UI
        ' thread; without DoEvents, IsBusy would never turn false and the loop would spin forever.
        While Ctl(worker).IsBusy
            Application.DoEvents()
        End While
    End Sub

    Private Sub AddFile(ByVal file As String)
        ' Plays the part of the open dialog: it sets the chosen name, then raises the handler the
        ' dialog would fire.
        Ctl("OpenFile").FileName = file
        CallPrivate("OpenFile_FileOk", Form, New ComponentModel.CancelEventArgs())
        WaitFor("bgwAddFile")
    End Sub

    Private Sub Process()
        CallPrivate("cmdProcess_Click", Form, EventArgs.Empty)
        WaitFor("bgw1")
    End Sub

    Private Function Items(ByVal list As String) As String()
        Return DirectCast(Ctl(list), ListBox).Items.Cast(Of Object)().Select(Function(o) CStr(o)).ToArray()
    End Function

    ' Answers the InputBox that the handler opens with the given text; with Nothing, cancels every box it opens.
    Private Sub Answer(ByVal handler As String, ByVal text As String)
        ' InputBox is modal, so CallPrivate blocks until the box closes; the timer's ticks run
        ' inside that modal loop and answer it from there.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms
                    ' Any open form other than the main one is taken to be the box.
                    If box IsNot Form Then
                        If text Is Nothing Then
                            ' The timer keeps running in the cancel case, so each later box the
                            ' handler opens is cancelled as well, until Dispose runs after the
                            ' handler returns.
                            box.DialogResult = DialogResult.Cancel
                            Return
                        End If
                        ' Stopping before the click keeps a later tick from acting on the box
                        ' while it closes.
                        timer.Stop()
                        Dim controls = box.Controls.Cast(Of Control)()
                        controls.OfType(Of TextBox)().Single().Text = text
                        controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                        Return
                    End If
                Next
            End Sub
        timer.Start()
        CallPrivate(handler, Form, EventArgs.Empty)
        timer.Dispose()
    End Sub

    <Fact>
    Public Sub AddFileListsTheTagsAndPath()
        Dim file = Mp3("one.mp3", "First Song", "The Band", "Greatest")
        AddFile(file)
        Assert.Equal({"one.mp3"}, Items("SongList"))
        Assert.Equal({"First Song"}, Items("lstTitle"))
        Assert.Equal({"The Band"}, Items("lstArtist"))
        Assert.Equal({"Greatest"}, Items("lstAlbum"))
        Assert.Equal({file}, Items("DirList"))
        ' A file with no tag block, held open by a player, is still added, with no tags.
        Dim bare = Path.Combine(Dir, "bare.mp3")
        ' 200 bytes of "x" leave no "TAG" in the last 128 bytes, so the file has no tag block.
        IO.File.WriteAllText(bare, New String("x"c, 200))
        ' Holds a read handle open during the add, as a media player would.
        Using player As New FileStream(bare, FileMode.Open, FileAccess.Read)
            AddFile(bare)
        End Using
        Assert.Equal({"First Song", "==Missing Info=="}, Items("lstTitle"))
    End Sub

    <Fact>
    Public Sub AddFolderAddsOnlyTheFoldersOwnMp3Files()
        Mp3("a.mp3", "A", "X", "Y")
        ' The album "?!" has no letters or digits, so the test expects the placeholder in its
        ' album column.
        Mp3("b.mp3", "B", "X", "?!")
        Mp3("sub\c.mp3", "C", "X", "Y")
        IO.File.WriteAllText(Path.Combine(Dir, "notes.txt"), "not a song")
        Ctl("OpenFolder").SelectedPath = Dir
        ' Cancelling the folder dialog must add nothing.
        Answer("addFolder_Click", Nothing)
        WaitFor("bgwAddFolder")
        Assert.Empty(Items("SongList"))
        ' Sets the folder and starts the worker directly, skipping the dialog.
        GetType(Form1).GetField("Folder", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Form, Dir)
        Ctl("bgwAddFolder").RunWorkerAsync()
        CallPrivate("Timer1_Tick", Form, EventArgs.Empty)
        ' While the folder worker runs, a timer tick must leave both add buttons disabled.
        Assert.False(Ctl("addFile").Enabled Or Ctl("addFolder").Enabled)
        WaitFor("bgwAddFolder")
        ' Sorted because the worker's order is not fixed; "sub\c.mp3" and "notes.txt" must be
        ' absent.
        Assert.Equal({"a.mp3", "b.mp3"}, Items("SongList").OrderBy(Function(s) s).ToArray())
        ' "==Missing Info==" sorts first because "=" precedes "Y".
        Assert.Equal({"==Missing Info==", "Y"}, Items("lstAlbum").OrderBy(Function(s) s).ToArray())
        Assert.Equal("Added 2 songs to the list.", Items("Log")(0))
    End Sub

    <Fact>
    Public Sub SelectingASongSelectsItsRowEverywhereAndHandsItToThePlayer()
        AddFile(Mp3("one.mp3", "One", "X", "Y"))
        Dim second = Mp3("two.mp3", "Two", "X", "Y")
        AddFile(second)
        Ctl("SongList").SelectedIndex = 1
        For Each list In {"lstTitle", "lstArtist", "lstAlbum"}
            Assert.Equal(1, Ctl(list).SelectedIndex)
        Next
        Assert.Equal(second, Ctl("AxWindowsMediaPlayer1").URL)
    End Sub

    <Fact>
    Public Sub ChangeTagsReplacesTheSelectedValueUnlessTheAnswerIsEmpty()
        AddFile(Mp3("one.mp3", "One", "X", "Y"))
        AddFile(Mp3("two.mp3", "Two", "X", "Y"))
        ' Row 1 is selected again before each edit, so every box acts on the second song.
        Ctl("SongList").SelectedIndex = 1
        Answer("cmdChangeTitle_Click", "New Title")
        Ctl("SongList").SelectedIndex = 1
        Answer("cmdChangeArtist_Click", "New Artist")
        Ctl("SongList").SelectedIndex = 1
        Answer("cmdChangeAlbum_Click", "New Album")
        Assert.Equal({"One", "New Title"}, Items("lstTitle"))
        Assert.Equal({"X", "New Artist"}, Items("lstArtist"))
        Assert.Equal({"Y", "New Album"}, Items("lstAlbum"))
        Ctl("SongList").SelectedIndex = 0
        ' An empty answer must leave "One" unchanged.
        Answer("cmdChangeTitle_Click", "")
        Assert.Equal({"One", "New Title"}, Items("lstTitle"))
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheLists()
        AddFile(Mp3("one.mp3", "One", "X", "Y"))
        CallPrivate("cmdClear_Click", Form, EventArgs.Empty)
        For Each list In {"SongList", "lstTitle", "lstArtist", "lstAlbum", "DirList"}
            Assert.Empty(Items(list))
        Next
        Assert.Equal(0, GetType(Form1).GetField("SongCount", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Form))
    End Sub

    <Fact>
    Public Sub ProcessCopiesEachSongToArtistAlbumTitle()
        Dim file = Mp3("one.mp3", "First Song", "The Band", "Greatest")
        AddFile(file)
        ' Cancelling the directory box must keep the output path set in the constructor.
        Answer("cmdChangeDir_Click", Nothing)
        Assert.Equal(Path.Combine(Dir, "out"), Ctl("ToGoAddress").Text)
        CallPrivate("cmdProcess_Click", Form, EventArgs.Empty)
        CallPrivate("Timer1_Tick", Form, EventArgs.Empty)
        Ctl("cmdProcess").PerformClick()
        WaitFor("bgw1")
        Assert.True(IO.File.Exists(Path.Combine(Dir, "out", "The Band", "Greatest", "First Song.mp3")))
        ' By default the source stays in place; the song is copied, not moved.
        Assert.True(IO.File.Exists(file))
        Assert.Contains("0 Files with the same name where found", Items("Log"))
    End Sub

    <Fact>
    Public Sub ProcessAgainNumbersTakenNamesAndCountsOneConflictPerSong()
        AddFile(Mp3("one.mp3", "T", "X", "Y"))
        AddFile(Mp3("two.mp3", "T", "X", "Y"))
        ' Both songs aim at "X\Y\T.mp3": the first takes T.mp3 and the second gets T (2).mp3,
        ' which counts as one conflict.
        Process()
        Assert.Equal("1 Files with the same name where found", Items("Log")(1))
        ' On a second run both names are taken, so the songs get T (3) and T (4), and the log
        ' reports 2 conflicts.
        Process()
        Assert.Equal("2 Files with the same name where found", Items("Log")(1))
        Dim album = Path.Combine(Dir, "out", "X", "Y")
        Assert.Equal({"T (2).mp3", "T (3).mp3", "T (4).mp3", "T.mp3"}, Directory.GetFiles(album).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray())
    End Sub

    <Fact>
    Public Sub ProcessWithMoveLeavesNoSource()
        Dim file = Mp3("one.mp3", "T", "X", "Y")
        AddFile(file)
        Ctl("chkMove").Checked = True
        Process()
        Assert.False(IO.File.Exists(file))
        Assert.True(IO.File.Exists(Path.Combine(Dir, "out", "X", "Y", "T.mp3")))
    End Sub

    <Fact>
    Public Sub PurgeCharsKeepsLettersDigitsSpacesAndBracketsAndCutsTrailingSpaces()
        ' The argument sits in an array so the changed value of a ByRef parameter lands back in
        ' args(0).
        Dim args As Object() = {"AC/DC - Live! (1) -  " & ChrW(0) & ChrW(0)}
        CallPrivate("PurgeChars", args)
        ' "/" and "!" are dropped, the hyphen after "ACDC" counts as a space (giving three
        ' spaces), and the trailing hyphen, spaces and NULs are all cut.
        Assert.Equal("ACDC   Live (1)", args(0))
    End Sub
End Class

' Sorts MP3 files into a folder tree of artist, album and title, built from each file's ID3v1 tag.
' Songs are added one file at a time or from a whole folder by background workers. Each song is
' appended to the shared SongInfo table, every row's tags are re-read and cleaned by PurgeChars,
' and RefreshLists is then invoked on the UI thread. The user may edit the title, artist or album
' before bgw1 copies or moves each file to Destination\Artist\Album\Title.mp3, where Conflict
' picks a numbered name if one is taken. A timer enables the buttons by SongCount and worker
' state, so processing never overlaps adding.
Imports System.Text.RegularExpressions, System.Text, System.IO
Public Class Form1
    ''' <summary>
    ''' Number of songs in SongInfo; it equals SongInfo's upper bound in the first dimension once a
    ''' song is added.
    ''' </summary>
    Dim SongCount As Integer = 0
    ''' <summary>
    ''' Placeholder that RefreshLists writes into empty tag fields, so processing then uses it as a
    ''' folder or file name.
    ''' </summary>
    Dim MissingInfo As String = "==Missing Info=="
    Dim ToGo As String = Environment.SpecialFolder.MyMusic.ToString
    ''' <summary>
    ''' One row per song from row 1 upward, and row 0 is left empty. Column 0 is the full path, 1
    ''' the file name, 2 the title, 3 the artist and 4 the album.
    ''' </summary>
    Dim SongInfo(0, 4) As String

    Private Sub SongList_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SongList.SelectedIndexChanged
        ' Row k of every list comes from SongInfo row k + 1, so matching TopIndex and
        ' SelectedIndex keeps one song on one visual line.
        lstAlbum.TopIndex = SongList.TopIndex
        lstArtist.TopIndex = SongList.TopIndex
        lstTitle.TopIndex = SongList.TopIndex

        lstAlbum.SelectedIndex = SongList.SelectedIndex
        lstArtist.SelectedIndex = SongList.SelectedIndex
        lstTitle.SelectedIndex = SongList.SelectedIndex

        ' SelectedIndex is -1 after a clear, and DirList.Items(-1) would throw.
        If SongList.SelectedIndex >= 0 Then
            AxWindowsMediaPlayer1.URL = DirList.Items(SongList.SelectedIndex)
        End If
    End Sub

    Private Sub addFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addFile.Click
        OpenFile.ShowDialog()

    End Sub
    Private Sub OpenFile_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFile.FileOk
        ' Runs only after the user confirms a file, so the worker can read OpenFile.FileName and
        ' SafeFileName.
        bgwAddFile.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' Set on the UI thread before bgwAddFolder starts, and read by the worker.
    ''' </summary>
    Dim Folder As String
    Private Sub RefreshLists()
        ' RefreshLists runs on the UI thread; without BeginUpdate each Add lays the whole list out again.
        Dim Lists As ListBox() = {DirList, SongList, lstTitle, lstArtist, lstAlbum}
        For Each List As ListBox In Lists
            List.BeginUpdate()
        Next
        DirList.Items.Clear()
        SongList.Items.Clear()
        lstAlbum.Items.Clear()
        lstArtist.Items.Clear()
        lstTitle.Items.Clear()
        ' Starts at 1 because row 0 of SongInfo is never filled.
        For i = 1 To SongInfo.GetUpperBound(0)
            DirList.Items.Add(SongInfo(i, 0))
            SongList.Items.Add(SongInfo(i, 1))
            ' A string set to Nothing also equals "" in this comparison, so both missing and blank
            ' fields get the placeholder, stored back into SongInfo.
            If SongInfo(i, 2) = Nothing Then
                SongInfo(i, 2) = MissingInfo
            End If
            If SongInfo(i, 3) = Nothing Then
                SongInfo(i, 3) = MissingInfo
            End If
            If SongInfo(i, 4) = Nothing Then
                SongInfo(i, 4) = MissingInfo
            End If
            lstTitle.Items.Add(SongInfo(i, 2))
            lstArtist.Items.Add(SongInfo(i, 3))
            lstAlbum.Items.Add(SongInfo(i, 4))
            VScrollBar1.Maximum = SongCount
        Next
        For Each List As ListBox In Lists
            List.EndUpdate()
        Next

    End Sub
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ' Leaves only the empty row 0, so RefreshLists adds nothing and the lists end up empty.
        ReDim SongInfo(0, 4)
        SongCount = 0
        DirList.Items.Clear()
        RefreshLists()
    End Sub
    Private Sub addFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addFolder.Click
        If OpenFolder.ShowDialog() <> DialogResult.OK Then Exit Sub
        Folder = OpenFolder.SelectedPath
        bgwAddFolder.RunWorkerAsync()
        ' Shown after the worker starts, so the folder is scanned while this modal box is open.
        MsgBox("Please be patient when adding multiple files, the program has to get information from every song, 'sterilise' it then store it, This can take a while, Please wait...", MsgBoxStyle.Information, "Please wait")

    End Sub
    Private Sub AddFolders(ByVal folderPath As Object)
        Dim dir As New DirectoryInfo(folderPath)
        Dim SongFile As FileInfo
        Dim FilesAdded As Integer = 0
        ' GetFiles with a pattern searches only the top folder, so subfolders are not added.
        For Each SongFile In dir.GetFiles("*.mp3")
            FilesAdded += 1
            addFolderItems(folderPath, SongFile)
        Next
        ' Invoke waits for the UI thread to run the delegate, and the log may be changed only
        ' there.
        Invoke(New MethodInvoker(Sub()
                                     Log.TopIndex = Log.Items.Count
                                     Log.Items.Insert(0, "Added " & FilesAdded & " songs to the list.")
                                 End Sub))
    End Sub
    ''' <summary>
    ''' Appends one song. ReDim Preserve can resize only the last dimension, and here the first one
    ''' grows, so the old rows go to Items and are copied back.
    ''' </summary>
    Private Sub addFolderItems(ByVal Folder, ByVal SongFile)
        Dim i As Integer
        ' Items has rows 0 to SongCount, one for each existing song.
        Dim Items(SongCount, 4), FileName, Location
        For i = 1 To SongCount
            Items(i, 0) = SongInfo(i, 0)
            Items(i, 1) = SongInfo(i, 1)
            Items(i, 2) = SongInfo(i, 2)
            Items(i, 3) = SongInfo(i, 3)
            Items(i, 4) = SongInfo(i, 4)
        Next
        FileName = SongFile.Name
        ' Example: Folder "C:\Music" and file "a.mp3" give the location "C:\Music\a.mp3".
        Location = Folder & "\" & SongFile.Name
        SongCount = SongCount + 1
        ' ReDim without Preserve clears the whole table, which is why the copy above must come
        ' first.
        ReDim SongInfo(SongCount, 4)
        For i = 1 To SongCount - 1
            SongInfo(i, 0) = Items(i, 0)
            SongInfo(i, 1) = Items(i, 1)
            SongInfo(i, 2) = Items(i, 2)
            SongInfo(i, 3) = Items(i, 3)
            SongInfo(i, 4) = Items(i, 4)
        Next
        SongInfo(SongCount, 0) = Location
        SongInfo(SongCount, 1) = FileName
    End Sub

    Private Sub GetOtherInfo()
        'sets up:
        '        SongInfo(i, 2)
        '        SongInfo(i, 3)
        '        SongInfo(i, 4)
        Dim i As Integer
        ' Every row is re-read, not only new ones, so earlier manual edits are replaced by the
        ' file's tag values.
        For i = 1 To SongInfo.GetUpperBound(0)
            ' Bound 30 gives 31 bytes. GetID3Tags fills at most the first 30, and untouched bytes
            ' stay 0.
            Dim S_title(30) As Byte, S_artist(30) As Byte, S_album(30) As Byte
            Dim T_title, T_artist, T_album As String
            GetID3Tags(SongInfo(i, 0), S_title, S_artist, S_album)

            ' Zero padding is decoded as null characters, which PurgeChars then drops because they
            ' match no allowed character.
            T_title = Encoding.ASCII.GetString(S_title)
            T_artist = Encoding.ASCII.GetString(S_artist)
            T_album = Encoding.ASCII.GetString(S_album)

            PurgeChars(T_title)
            PurgeChars(T_artist)
            PurgeChars(T_album)
            SongInfo(i, 2) = T_title
            SongInfo(i, 3) = T_artist
            SongInfo(i, 4) = T_album
        Next
    End Sub
    Private Sub cmdProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProcess.Click
        ' The parts are not zero-padded, so 9:05:03.007 shows as "9:5:3.7".
        Dim T_TimeStamp As String = TimeOfDay.Hour & ":" & TimeOfDay.Minute & ":" & TimeOfDay.Second & "." & TimeOfDay.Millisecond
        Log.TopIndex = Log.Items.Count
        Log.Items.Insert(0, "Processing... Started: " & T_TimeStamp)

        bgw1.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Reads the ID3v1 block, which is the last 128 bytes of the file. It holds "TAG" followed by
    ''' 30-byte title, artist and album fields, hence the offsets -125, -95 and -65 from the end.
    ''' A file without "TAG" there has no block, and its fields stay empty.
    ''' The byte arrays are filled in place because arrays are reference types, even when passed
    ''' ByVal.
    ''' </summary>
    Private Sub GetID3Tags(ByVal FileDir, ByVal Title, ByVal Artist, ByVal Album)
        Using fs As New FileStream(FileDir, FileMode.Open, FileAccess.Read)
            Dim Tag(2) As Byte
            fs.Seek(-128, SeekOrigin.End)
            fs.Read(Tag, 0, 3)
            ' Any other text at that offset means there is no tag, so the caller's arrays stay all
            ' zero.
            If Encoding.ASCII.GetString(Tag) <> "TAG" Then Exit Sub

            fs.Seek(-125, SeekOrigin.End)
            fs.Read(Title, 0, 30)

            fs.Seek(-95, SeekOrigin.End)
            fs.Read(Artist, 0, 30)

            fs.Seek(-65, SeekOrigin.End)
            fs.Read(Album, 0, 30)

        End Using
    End Sub



    ''' <summary>
    ''' Keeps letters, digits, spaces and parentheses, turns "-" into a space and drops everything
    ''' else. Then it trims trailing spaces and returns Nothing for an empty result.
    ''' </summary>
    Private Sub PurgeChars(ByRef ToPurge)
        Dim Purged, ch As String
        Purged = ""
        Dim i As Integer
        For i = 1 To ToPurge.Length
            ch = ToPurge.Chars(i - 1)
            ' Parentheses and spaces are added here, and letters and digits below. Each character
            ' passes at most one of the two tests, so none is added twice.
            Select Case ch
                Case "("
                    Purged = Purged & "("
                Case ")"
                    Purged = Purged & ")"
                Case "-"
                    Purged = Purged & " "
                Case " "
                    Purged = Purged & " "
            End Select
            ' The pattern is tested on a single character, so it matches only one ASCII letter or
            ' digit.
            If Regex.IsMatch(ch, "^[a-zA-Z0-9]*$") Then
                Purged = Purged & ch
            End If
        Next
        If Purged = "" Then
            Purged = Nothing
        End If
        ' Example: "AC-DC Live " plus null padding becomes "AC DC Live " before the trim loop.
        Dim Done As Boolean = False
        If Purged = "" Or Purged = Nothing Then
            Done = True
        End If
        If Purged = " " Then
            Purged = Nothing
            Done = True
        End If

        ' Removes one trailing space per pass. Example: "Rock  " needs two passes and gives
        ' "Rock".
        While Not Done = True
            If Purged.EndsWith(" ") Then
                Purged = Purged.Substring(0, Purged.Length - 1)
                If Purged.EndsWith(" ") Then
                    Done = False
                Else
                    Done = True
                End If
            Else
                Done = True
            End If
        End While
        If Purged = Nothing Or Purged = "" Then
        Else
            If Purged.Contains(vbLf) Then
                Purged = Purged.Replace(vbLf, "")
            End If
        End If
        ' ToPurge is ByRef, so the caller's string variable receives the cleaned value.
        ToPurge = Purged
    End Sub

    Private Sub cmdChangeDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeDir.Click
        If DestinationFolder.ShowDialog() <> DialogResult.OK Then Exit Sub
        ToGoAddress.Text = DestinationFolder.SelectedPath
    End Sub

    Private Sub VScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar1.Scroll
        ' The scroll bar's Maximum is SongCount from RefreshLists, so Value maps straight to a
        ' list row.
        SongList.TopIndex = VScrollBar1.Value
        lstTitle.TopIndex = VScrollBar1.Value
        lstArtist.TopIndex = VScrollBar1.Value
        lstAlbum.TopIndex = VScrollBar1.Value
    End Sub

    Private Sub bgw1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgw1.DoWork
        ' Read once per run. Conflict also uses this field, so both build paths under the same
        ' root.
        ToGo = ToGoAddress.Text
        Invoke(New MethodInvoker(Sub() pbProcessed.Maximum = SongCount))
        Dim Conflicts As Integer = 0
        Dim Title As String
        Dim Artist As String
        Dim i As Integer
        Dim Album As String
        Dim PerDone As Integer
        ' The path is Destination\Artist\Album\Title.mp3. The directory calls do nothing when the
        ' folder already exists.
        For i = 1 To SongInfo.GetUpperBound(0)
            Title = SongInfo(i, 2)
            Artist = SongInfo(i, 3)
            Album = SongInfo(i, 4)
            'ToGo = folder this functions saves to.
            'then goes to artist
            'then goes to album
            'Then goes to title + .mp3
            'Each time, if the final isn't there yet
            If File.Exists(ToGo & "\" & Artist & "\" & Album & "\" & Title & ".mp3") Then
                Conflict(Conflicts, Artist, Album, Title, i)
            Else
                System.IO.Directory.CreateDirectory(ToGo)
                System.IO.Directory.CreateDirectory(ToGo & "\" & Artist)
                System.IO.Directory.CreateDirectory(ToGo & "\" & Artist & "\" & Album)

                ' Copy leaves the source in place and Move removes it. If neither box is checked,
                ' the folders are still created but no file is written.
                If chkCopy.Checked = True Then
                    File.Copy(SongInfo(i, 0), ToGo & "\" & Artist & "\" & Album & "\" & Title & ".mp3")
                ElseIf chkMove.Checked = True Then
                    System.IO.File.Move(SongInfo(i, 0), ToGo & "\" & Artist & "\" & Album & "\" & Title & ".mp3")
                End If

            End If 'end conflict check
            ' Example: with SongCount 3, i = 2 gives 66.67, which CInt rounds to 67. The last song
            ' always gives 100.
            PerDone = CInt(100 / SongCount * i)

            ' Invoke is synchronous, so the lambda reads i and PerDone before the loop changes
            ' them.
            Invoke(New MethodInvoker(Sub()
                                         pbProcessed.Value = i
                                         Me.Text = PerDone & "% - Gallavex's Music Sorter"
                                         cmdProcess.Text = PerDone & "%"
                                     End Sub))
        Next
        Invoke(New MethodInvoker(Sub()
                                     Log.TopIndex = Log.Items.Count
                                     Log.Items.Insert(0, Conflicts & " Files with the same name where found")
                                 End Sub))
        If chkFinPrompt.CheckState = CheckState.Checked Then
            ' The count is SongCount, which also includes songs that went to numbered names.
            MsgBox("Done!" & vbNewLine & SongCount & " Songs Succsessfuly moved.")
        End If


        Dim EndstampString As String = TimeOfDay.Hour & ":" & TimeOfDay.Minute & ":" & TimeOfDay.Second & "." & TimeOfDay.Millisecond
        Invoke(New MethodInvoker(Sub()
                                     Log.TopIndex = Log.Items.Count
                                     Log.Items.Insert(0, "Finished at: " & EndstampString)
                                 End Sub))
    End Sub

    ''' <summary>
    ''' Conflicts is ByRef, so the caller's count goes up once for each clash.
    ''' </summary>
    Private Sub Conflict(ByRef Conflicts, ByVal SongArtist, ByVal SongAlbum, ByVal SongTitle, ByVal i)
        Conflicts += 1
        ' Numbering starts at 2. Example: if "T.mp3" and "T (2).mp3" exist, one log line is
        ' written and the song goes to "T (3).mp3".
        Dim K As Integer = 2
        While File.Exists(ToGo & "\" & SongArtist & "\" & SongAlbum & "\" & SongTitle & " (" & K & ")" & ".mp3")
            Invoke(New MethodInvoker(Sub()
                                         Log.TopIndex = Log.Items.Count
                                         Log.Items.Insert(0, ToGo & "\" & SongArtist & "\" & SongAlbum & "\" & SongTitle & " (" & K & ")" & ".mp3 Already Exists, Trying to fix.")
                                     End Sub))
            K = K + 1
        End While
        System.IO.Directory.CreateDirectory(ToGo)
        System.IO.Directory.CreateDirectory(ToGo & "\" & SongArtist)
        System.IO.Directory.CreateDirectory(ToGo & "\" & SongArtist & "\" & SongAlbum)
        If chkCopy.Checked = True Then
            File.Copy(SongInfo(i, 0), ToGo & "\" & SongArtist & "\" & SongAlbum & "\" & SongTitle & " (" & K & ")" & ".mp3")
        ElseIf chkMove.Checked = True Then
            File.Move(SongInfo(i, 0), ToGo & "\" & SongArtist & "\" & SongAlbum & "\" & SongTitle & " (" & K & ")" & ".mp3")
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The DoWork handlers read controls such as ToGoAddress from the worker thread and rely on
        ' this setting; they change controls only through Invoke.
        CheckForIllegalCrossThreadCalls = False
    End Sub

    Private Sub Log_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles Log.DrawItem
        Log.TopIndex = Log.Items.Count
    End Sub

    Private Sub cmdChangeTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeTitle.Click
        ' List index 0 is SongInfo row 1. With nothing selected, Row is 0, the empty row, so the
        ' edit is never shown.
        Dim Row As Integer = lstTitle.SelectedIndex + 1
        Dim OldValue As String = SongInfo(Row, 2)

        Dim NewValue As String = InputBox("Please enter new Title for " & OldValue, "Update Title", OldValue)
        ' InputBox returns "" both on Cancel and on an empty entry, so the old value is kept in
        ' both cases.
        If NewValue = "" Then
        Else
            SongInfo(Row, 2) = NewValue
        End If
        ' RefreshLists rebuilds every list, which clears the selection, so TopIndex is set again
        ' to keep the edited row in view.
        RefreshLists()
        lstTitle.TopIndex = Row
    End Sub

    Private Sub cmdChangeArtist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeArtist.Click
        Dim Row As Integer = lstArtist.SelectedIndex + 1
        Dim OldValue As String = SongInfo(Row, 3)

        Dim NewValue As String = InputBox("Please enter new Artist for " & OldValue, "Update Artist", OldValue)
        If NewValue = "" Then
        Else
            SongInfo(Row, 3) = NewValue
        End If
        RefreshLists()
        lstTitle.TopIndex = Row
    End Sub

    Private Sub cmdChangeAlbum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeAlbum.Click
        Dim Row As Integer = lstAlbum.SelectedIndex + 1
        Dim OldValue As String = SongInfo(Row, 4)

        Dim NewValue As String = InputBox("Please enter new Album for " & OldValue, "Update Album", OldValue)
        If NewValue = "" Then
        Else
            SongInfo(Row, 4) = NewValue
        End If
        RefreshLists()
        lstTitle.TopIndex = Row
    End Sub

    Private Sub lstTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTitle.SelectedIndexChanged
        lstAlbum.TopIndex = lstTitle.TopIndex
        lstArtist.TopIndex = lstTitle.TopIndex
        SongList.TopIndex = lstTitle.TopIndex

        ' Setting SelectedIndex on the other lists raises their own handlers, which copy the same
        ' index back across all four lists.
        lstAlbum.SelectedIndex = lstTitle.SelectedIndex
        lstArtist.SelectedIndex = lstTitle.SelectedIndex
        SongList.SelectedIndex = lstTitle.SelectedIndex
    End Sub

    Private Sub lstArtist_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstArtist.SelectedIndexChanged
        lstAlbum.TopIndex = lstArtist.TopIndex
        lstTitle.TopIndex = lstArtist.TopIndex
        SongList.TopIndex = lstArtist.TopIndex

        lstAlbum.SelectedIndex = lstArtist.SelectedIndex
        lstTitle.SelectedIndex = lstArtist.SelectedIndex
        SongList.SelectedIndex = lstArtist.SelectedIndex
    End Sub

    Private Sub lstAlbum_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstAlbum.SelectedIndexChanged
        lstArtist.TopIndex = lstAlbum.TopIndex
        lstTitle.TopIndex = lstAlbum.TopIndex
        SongList.TopIndex = lstAlbum.TopIndex

        lstArtist.SelectedIndex = lstAlbum.SelectedIndex
        lstTitle.SelectedIndex = lstAlbum.SelectedIndex
        SongList.SelectedIndex = lstAlbum.SelectedIndex
    End Sub

    ''' <summary>
    ''' With a 1 ms interval this polls the state. The edit, clear and process buttons stay disabled
    ''' while no songs are loaded. As the workers share SongInfo, adding and processing are blocked
    ''' while a worker runs.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim Adding As Boolean = bgwAddFolder.IsBusy Or bgwAddFile.IsBusy
        ' With SongCount below 1 even the clear button is off, since there is nothing to clear.
        If SongCount < 1 Then
            cmdProcess.Enabled = False
            cmdChangeAlbum.Enabled = False
            cmdChangeArtist.Enabled = False
            cmdChangeTitle.Enabled = False
            cmdClear.Enabled = False
        Else
            cmdProcess.Enabled = Not (bgw1.IsBusy Or Adding)
            cmdChangeAlbum.Enabled = True
            cmdChangeArtist.Enabled = True
            cmdChangeTitle.Enabled = True
            cmdClear.Enabled = True

        End If
        If bgw1.IsBusy Then
            addFolder.Enabled = False
            addFile.Enabled = False
            cmdChangeDir.Enabled = False
        Else
            addFolder.Enabled = Not Adding
            addFile.Enabled = Not Adding
            cmdChangeDir.Enabled = True
        End If
        ' The form caption and button text show the percentage only while processing runs with
        ' songs loaded. Otherwise the defaults are put back on every tick.
        If SongCount > 0 And bgw1.IsBusy Then
        Else
            cmdProcess.Text = "Process"
            Me.Text = "Gallavex's Music Sorter"

        End If
    End Sub

    Private Sub bgwAddFolder_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwAddFolder.DoWork
        ' Tags are read only after every file is appended, and the lists are refreshed once at the
        ' end.
        AddFolders(Folder)
        GetOtherInfo()
        ' RefreshLists touches the ListBoxes, so it runs on the UI thread through Invoke.
        Invoke(New MethodInvoker(AddressOf RefreshLists))
    End Sub

    Private Sub bgwAddFile_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwAddFile.DoWork
        ' Same growth as addFolderItems: save the rows, enlarge the table, copy them back, then
        ' add the new song as the last row.
        Dim Items(SongCount, 4)
        Dim i As Integer = 0
        For i = 1 To SongCount
            Items(i, 0) = SongInfo(i, 0)
            Items(i, 1) = SongInfo(i, 1)
            Items(i, 2) = SongInfo(i, 2)
            Items(i, 3) = SongInfo(i, 3)
            Items(i, 4) = SongInfo(i, 4)
        Next
        Dim PreviousLength As Integer = SongCount
        Dim FileName, Location

        Location = OpenFile.FileName
        ' OpenFile.FileName is the full path, while SafeFileName is only the name with its extension.
        FileName = OpenFile.SafeFileName
        SongCount = SongCount + 1
        ReDim SongInfo(SongCount, 4)
        For i = 1 To PreviousLength
            SongInfo(i, 0) = Items(i, 0)
            SongInfo(i, 1) = Items(i, 1)
            SongInfo(i, 2) = Items(i, 2)
            SongInfo(i, 3) = Items(i, 3)
            SongInfo(i, 4) = Items(i, 4)
        Next
        SongInfo(SongCount, 0) = Location
        SongInfo(SongCount, 1) = FileName

        ' Re-reads tags for every row, as GetOtherInfo does after a folder add.
        GetOtherInfo()
        Invoke(New MethodInvoker(AddressOf RefreshLists))
    End Sub
End Class

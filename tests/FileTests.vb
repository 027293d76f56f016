''' <summary>Tag edit, rename, delete, folder watching, properties.</summary>
Public Class FileTests
    ''' <summary>
    ''' dup and dup2 from the C library let the properties test point descriptor 1, standard output,
    ''' at a file and then restore it.
    ''' </summary>
    Private Declare Function dup Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function dup2 Lib "libc" (ByVal oldfd As Integer, ByVal newfd As Integer) As Integer

    <Fact>
    Public Sub TagButtonShowsFirstSelectedSongAndSavesTheFields()
        Dim f As eTunes.eTunes = Open()
        SelectRows(f.songlist, "jude.mp3")
        ' b3 works as a toggle: the first click opens the tag panel filled from the selected song,
        ' and the second saves the fields and closes it.
        Run(f, "b3_Click")
        Assert.True(f.editid3.Visible)
        Assert.Equal("Hey Jude", f.ctitle.Text)
        ' WriteSong sets the track byte to 1 for every song.
        Assert.Equal("1", f.ctrack.Text)
        f.ctitle.Text = "Hey Jude (Remix)"
        f.ctrack.Text = "7"
        f.ccomment.Text = "live"
        Run(f, "b3_Click")
        Assert.False(f.editid3.Visible)
        ' A new reader reads the file again, so these checks see what reached disk. Text fields
        ' are padded with zero bytes to their width, hence TrimEnd of ChrW(0).
        Dim tag As New eTunes.MP3ID3v1(Path.Combine(Music, "jude.mp3"))
        Assert.Equal("Hey Jude (Remix)", tag(eTunes.MP3ID3v1.FrameTypes.Title).TrimEnd(ChrW(0)))
        Assert.Equal("The Beatles", tag(eTunes.MP3ID3v1.FrameTypes.Artist).TrimEnd(ChrW(0)))
        Assert.Equal("7", tag(eTunes.MP3ID3v1.FrameTypes.Track))
        Assert.Equal("live", tag(eTunes.MP3ID3v1.FrameTypes.Comment).TrimEnd(ChrW(0)))
    End Sub

    <Fact>
    Public Sub RenameKeepsFileInItsFolderWithoutForbiddenCharacters()
        Dim f As eTunes.eTunes = Open()
        SelectRows(f.songlist, "jude.mp3")
        Run(f, "MenuItem9_Click")
        ' The colon and question mark are expected to be dropped, giving heyjude.mp3 in the same
        ' folder.
        f.newname.Text = "hey:jude?.mp3"
        Run(f, "Ok_Click")
        Assert.False(f.newnamepanel.Visible)
        Assert.True(File.Exists(Path.Combine(Music, "heyjude.mp3")))
        Assert.False(File.Exists(Path.Combine(Music, "jude.mp3")))
        ' With watching off, the rename is delivered by hand, from jude.mp3 to heyjude.mp3. Both
        ' lists must show the new name while keeping the tag's artist and title.
        Run(f, "songw_Renamed", Watcher(f), New RenamedEventArgs(WatcherChangeTypes.Renamed, Music, "heyjude.mp3", "jude.mp3"))
        Assert.Contains("The Beatles|Hey Jude|heyjude.mp3", Rows(f.songlist))
        Assert.Contains("The Beatles|Hey Jude|heyjude.mp3", Rows(f.buffer))
    End Sub

    <Fact>
    Public Sub DeleteAsksThenRemovesFileAndRows()
        Dim f As eTunes.eTunes = Open()
        SelectRows(f.songlist, "jude.mp3")
        ' Answer returns the message box text. Answering No must leave the file in place, and the
        ' message must name it.
        Assert.Contains("jude.mp3", Answer(DialogResult.No, Sub() Run(f, "MenuItem10_Click")))
        Assert.True(File.Exists(Path.Combine(Music, "jude.mp3")))
        Answer(DialogResult.Yes, Sub() Run(f, "MenuItem10_Click"))
        Assert.False(File.Exists(Path.Combine(Music, "jude.mp3")))
        ' Deleting the file does not change the lists by itself. The Deleted event drops the row,
        ' taking both lists from three songs to two.
        Run(f, "songw_Deleted", Watcher(f), New FileSystemEventArgs(WatcherChangeTypes.Deleted, Music, "jude.mp3"))
        Assert.Equal(2, f.songlist.Items.Count)
        Assert.Equal(2, f.buffer.Items.Count)
    End Sub

    <Fact>
    Public Sub WatcherAddsAndUpdatesRows()
        Dim f As eTunes.eTunes = Open()
        WriteSong("help.mp3", "Help", "The Beatles", "Help!")
        Run(f, "songw_Created", Watcher(f), New FileSystemEventArgs(WatcherChangeTypes.Created, Music, "help.mp3"))
        Assert.Contains("The Beatles|Help|help.mp3", Rows(f.songlist))
        Assert.Equal(4, f.buffer.Items.Count)
        Assert.Equal("Managing 4 Songs. Ready.", f.Label10.Text)
        WriteSong("help.mp3", "Help Me", "The Beatles", "Help!")
        Run(f, "songw_Changed", Watcher(f), New FileSystemEventArgs(WatcherChangeTypes.Changed, Music, "help.mp3"))
        Assert.Contains("The Beatles|Help Me|help.mp3", Rows(f.songlist))
        Assert.Contains("The Beatles|Help Me|help.mp3", Rows(f.buffer))
        ' FileShare.None makes the tag reader's open throw. The Changed handler must survive that
        ' and keep the row it already had.
        Using held As New FileStream(Path.Combine(Music, "help.mp3"), FileMode.Open, FileAccess.ReadWrite, FileShare.None)
            Run(f, "songw_Changed", Watcher(f), New FileSystemEventArgs(WatcherChangeTypes.Changed, Music, "help.mp3"))
        End Using
        Assert.Contains("The Beatles|Help Me|help.mp3", Rows(f.songlist))
        ' The running watcher hands its events to the window's thread.
        Dim onWindowThread As Boolean? = Nothing
        ' This records whether the first real Created event runs on the window's thread. The loop
        ' below pumps messages for up to ten seconds (100 rounds of 100 ms) so the event can
        ' arrive.
        AddHandler Watcher(f).Created, Sub() onWindowThread = Not f.InvokeRequired
        Watcher(f).EnableRaisingEvents = True
        WriteSong("let.mp3", "Let It Be", "The Beatles", "Let It Be")
        For i As Integer = 1 To 100
            If onWindowThread.HasValue Then Exit For
            Application.DoEvents()
            Threading.Thread.Sleep(100)
        Next
        Watcher(f).EnableRaisingEvents = False
        Assert.True(onWindowThread)
        Assert.Contains("The Beatles|Let It Be|let.mp3", Rows(f.songlist))
    End Sub

    ''' <summary>The shell32 stand-in reports on standard output, which is caught in a file here.</summary>
    <Fact>
    Public Sub PropertiesAsksTheShellForTheFirstSelectedFile()
        Dim f As eTunes.eTunes = Open()
        ' imagine.mp3 is expected although jude.mp3 is named first, because SelectRows follows
        ' list order and ignores argument order.
        SelectRows(f.songlist, "jude.mp3", "imagine.mp3")
        Dim caught As String = Path.GetTempFileName()
        ' The copy of the real standard output lets Finally restore descriptor 1 even when the
        ' handler throws.
        Dim saved As Integer = dup(1)
        Using out As New FileStream(caught, FileMode.Create)
            dup2(out.SafeFileHandle.DangerousGetHandle().ToInt32(), 1)
            Try
                Run(f, "MenuItem12_Click")
            Finally
                dup2(saved, 1)
            End Try
        End Using
        ' Trimming makes a trailing newline in the caught output irrelevant.
        Assert.Equal("ShellExecuteEx: properties " & Path.Combine(Music, "imagine.mp3"), File.ReadAllText(caught).Trim())
    End Sub
End Class

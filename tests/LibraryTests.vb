''' <summary>Start, first run, options, loading, search, sort, hide, play, random.</summary>
Public Class LibraryTests
    <Fact>
    Public Sub StartAppliesOptionsLoadsSongsAndFillsPlaylistMenu()
        NewLibrary()
        ' Options 1 and 2 are stored as False before the form is created. The asserts below expect
        ' grid lines and multi-select to be off once it is shown.
        eTunes.eTunes.settings.Write("Main", "1", False)
        eTunes.eTunes.settings.Write("Main", "2", False)
        ' Giving Mix a key makes it a section of the playlist file, so the playlist submenu built
        ' at startup has an entry for it.
        eTunes.eTunes.listx.Write("Mix", "NewPlayList", "")
        Dim f As eTunes.eTunes = Fresh()
        f.Show()
        ' Watcher events are switched off right after Show, so later file changes cannot refill
        ' the list while the asserts run.
        Watcher(f).EnableRaisingEvents = False
        Assert.Equal(FormBorderStyle.None, f.FormBorderStyle)
        Assert.True(CType(Field(f, "TrayIcon"), NotifyIcon).Visible)
        ' The test library holds three songs (jude, imagine and yesterday), so a normal start
        ' shows exactly three rows.
        Assert.Equal(3, f.songlist.Items.Count)
        Assert.False(f.songlist.GridLines)
        Assert.False(f.songlist.MultiSelect)
        ' Submenu index 6 holds one entry per playlist section. Mix is the only section, so it is
        ' entry 0.
        Assert.Equal("Mix", f.songmain.MenuItems(6).MenuItems(0).Text)
        Assert.False(eTunes.eTunes.registerd)
    End Sub

    <Fact>
    Public Sub FirstRunShowsOptionsAndWelcomeAndLeavesList()
        NewLibrary()
        ' Without a stored Folder key the start is treated as a first run. Answer dismisses the
        ' welcome message with OK and returns its text.
        eTunes.eTunes.settings.DeleteKey("Main", "Folder")
        Dim f As eTunes.eTunes = Fresh()
        Dim message As String = Answer(DialogResult.OK, Sub() f.Show())
        Assert.Contains("select the folder", message)
        Dim ops As Form = CType(Field(f, "ops"), Form)
        Assert.True(ops.Visible)
        ' With no folder known, the list keeps a single placeholder row whose title column asks
        ' for Refresh instead of showing songs.
        Assert.Equal("Click Refresh To Get Song List", f.songlist.Items(0).SubItems(1).Text)
        ' The options window is hidden again so it does not stay visible after the test.
        ops.Hide()
    End Sub

    <Fact>
    Public Sub OptionsAreSavedAppliedAndReloadTheFolder()
        Dim f As eTunes.eTunes = Open()
        f.songlist.Items.Clear()
        Dim ops As Form = CType(Field(f, "ops"), Form)
        ops.Show()
        ' The options window opens showing the folder already stored in the settings.
        Assert.Equal(Music, CType(Field(ops, "folder"), TextBox).Text)
        CType(Field(ops, "o1"), CheckBox).Checked = False
        CType(Field(ops, "o2"), CheckBox).Checked = False
        CType(Field(ops, "o3"), CheckBox).Checked = True
        CType(Field(ops, "o4"), CheckBox).Checked = False
        ' The list was cleared before saving, so finding three rows again proves that saving also
        ' reloads the folder.
        Run(ops, "save_Click")
        Assert.False(ops.Visible)
        ' Each ReadBoolean default is the opposite of the expected value, so an assert passes only
        ' if save actually wrote that key.
        Assert.False(eTunes.eTunes.settings.ReadBoolean("Main", "1", True))
        Assert.True(eTunes.eTunes.settings.ReadBoolean("Main", "3", False))
        Assert.False(eTunes.eTunes.settings.ReadBoolean("Main", "4", True))
        Assert.False(f.songlist.GridLines)
        Assert.False(f.songlist.MultiSelect)
        ' Checking the third box and saving leaves the list with ImeMode.On.
        Assert.Equal(ImeMode.On, f.songlist.ImeMode)
        Assert.Equal(3, f.songlist.Items.Count)
    End Sub

    <Fact>
    Public Sub RefreshShowsOneRowPerFileWithBareNameAndStatus()
        Dim f As eTunes.eTunes = Open()
        ' Refresh rebuilds both the visible list and the buffer from the files in the folder.
        Run(f, "refreshbutton_Click")
        Watcher(f).EnableRaisingEvents = False
        ' Single throws if no row, or more than one row, is titled Hey Jude, which proves one row
        ' per file.
        Dim jude As ListViewItem = f.songlist.Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(1).Text = "Hey Jude")
        Assert.Equal("The Beatles", jude.Text)
        ' Column 2 holds the bare file name and column 3 the full path; column 4 holds Single for
        ' this file.
        Assert.Equal("jude.mp3", jude.SubItems(2).Text)
        Assert.Equal(Path.Combine(Music, "jude.mp3"), jude.SubItems(3).Text)
        Assert.Equal("Single", jude.SubItems(4).Text)
        Assert.Equal(3, f.buffer.Items.Count)
        ' The status label reports the number of songs in the buffer, here 3.
        Assert.Equal("Managing 3 Songs. Ready.", f.Label10.Text)
    End Sub

    <Fact>
    Public Sub SearchMatchesAnyColumnOrShowsNoResults()
        Dim f As eTunes.eTunes = Open()
        f.query.Text = "BEAT"
        ' Character 13 is Enter, so pressing it in the query box searches like the button does.
        ' "BEAT" matches both Beatles rows regardless of case.
        Run(f, "query_KeyPress", f.query, New KeyPressEventArgs(ChrW(13)))
        Assert.Equal(2, f.songlist.Items.Count)
        ' "imagine.mp" only occurs in the file name column, which shows that search covers more
        ' than artist and title.
        f.query.Text = "imagine.mp"
        Run(f, "sbutton_Click")
        Assert.Equal("John Lennon", f.songlist.Items(0).Text)
        f.query.Text = "nothing like it"
        Run(f, "sbutton_Click")
        Assert.Equal("No Search Results", f.songlist.Items(0).SubItems(1).Text)
        ' Closed and unclosed square brackets must produce the no-results row rather than an error
        ' or a match.
        For Each bracketed As String In {"[e]", "[e"}
            f.query.Text = bracketed
            Run(f, "sbutton_Click")
            Assert.Equal("No Search Results", f.songlist.Items(0).SubItems(1).Text)
        Next
        ' Searching only changes the view; the buffer keeps all three songs for the next search.
        Assert.Equal(3, f.buffer.Items.Count)
    End Sub

    <Fact>
    Public Sub SortAscendingThenDescendingOnTheSameColumn()
        Dim f As eTunes.eTunes = Open()
        ' The first click on a column sorts it ascending and a second click on the same column
        ' reverses the order.
        Run(f, "songlist_ColumnClick", f.songlist, New ColumnClickEventArgs(1))
        Assert.Equal({"Hey Jude", "Imagine", "Yesterday"}, f.songlist.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text).ToArray())
        Run(f, "songlist_ColumnClick", f.songlist, New ColumnClickEventArgs(1))
        Assert.Equal({"Yesterday", "Imagine", "Hey Jude"}, f.songlist.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text).ToArray())
        ' MenuItem17 sorts by the file name column, ascending: imagine, jude, yesterday.
        Run(f, "MenuItem17_Click")
        Assert.Equal({"imagine.mp3", "jude.mp3", "yesterday.mp3"}, f.songlist.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(2).Text).ToArray())
    End Sub

    <Fact>
    Public Sub HideRemovesFromViewAndShowAllBringsBack()
        Dim f As eTunes.eTunes = Open()
        SelectRows(f.songlist, "jude.mp3")
        Run(f, "MenuItem13_Click")
        ' Rows joins artist, title and file name with "|". Hiding removes the row from the view
        ' while the buffer still holds three songs, which is why MenuItem18 can bring it back.
        Assert.DoesNotContain("The Beatles|Hey Jude|jude.mp3", Rows(f.songlist))
        Assert.Equal(3, f.buffer.Items.Count)
        Run(f, "MenuItem18_Click")
        Assert.Contains("The Beatles|Hey Jude|jude.mp3", Rows(f.songlist))
    End Sub

    <Fact>
    Public Sub PlaySkipsMissingFilesAndThePlaceholderRow()
        Dim f As eTunes.eTunes = Open()
        ' The file is deleted after loading, so its row remains but its path is gone. The test
        ' only requires that playing raises no exception.
        File.Delete(Path.Combine(Music, "jude.mp3"))
        SelectRows(f.songlist, "jude.mp3")
        Run(f, "playbutton_Click")
        f.query.Text = "nothing like it"
        Run(f, "sbutton_Click")
        ' Selecting the no-results placeholder row and running MenuItem5 must not throw either.
        f.songlist.Items(0).Selected = True
        Run(f, "MenuItem5_Click")
    End Sub

    <Fact>
    Public Sub RandomPicksCappedCountAndRejectsText()
        Dim f As eTunes.eTunes = Open()
        Run(f, "b4_Click")
        ' After the first b4_Click the random panel is visible. With non-numeric text, a message
        ' is shown and the panel stays open.
        Assert.True(f.random.Visible)
        f.ransongs.Text = "abc"
        Assert.Contains("must be a number", Answer(DialogResult.OK, Sub() Run(f, "b4_Click")))
        Assert.True(f.random.Visible)
        f.ransongs.Text = "2"
        ' Two songs are picked and the count is stored under RandomSongs.
        Run(f, "b4_Click")
        Assert.False(f.random.Visible)
        Assert.Equal(2, f.songlist.Items.Count)
        Assert.Equal(2, eTunes.eTunes.settings.ReadInteger("Main", "RandomSongs", 0))
        Run(f, "b4_Click")
        f.ransongs.Text = "20"
        ' Asking for 20 from a three-song library is capped at 3, and the capped value is what
        ' gets stored.
        Run(f, "b4_Click")
        Assert.Equal(3, f.songlist.Items.Count)
        Assert.Equal(3, eTunes.eTunes.settings.ReadInteger("Main", "RandomSongs", 0))
    End Sub
End Class

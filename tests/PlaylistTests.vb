''' <summary>The playlist manager, adding to, opening and removing from a playlist.</summary>
Public Class PlaylistTests
    Private Shared Function Sections() As String()
        ' Every section of the playlist file is one playlist, so section names are playlist names.
        Return eTunes.eTunes.listx.GetSectionNames()
    End Function

    Private Shared Function Keys(ByVal section As String) As String()
        ' Reading with a Nothing key returns the section's key names separated by ChrW(0);
        ' splitting on it gives one string per key.
        Return eTunes.INIAccess.INIRead(Directory.GetCurrentDirectory() & "/playlist.dll", section, Nothing, "").Split(ChrW(0))
    End Function

    Private Shared Function SubmenuNames(ByVal f As eTunes.eTunes) As String()
        ' Returns the labels of the playlist submenu at index 6, so tests can check that it
        ' follows the file.
        Return f.songmain.MenuItems(6).MenuItems.Cast(Of MenuItem)().Select(Function(m) m.Text).ToArray()
    End Function

    <Fact>
    Public Sub ManagerCreatesRenamesAndDeletesPlaylistsAndTheMenuFollows()
        Dim f As eTunes.eTunes = Open()
        Dim manager As eTunes.listwindow = CType(Field(f, "playl"), eTunes.listwindow)
        ' Label5_Click starts a new name and Ok_Click_1 commits it, adding both a section and a
        ' submenu entry.
        Run(manager, "Label5_Click")
        manager.nameboxtext.Text = "Rock"
        Run(manager, "Ok_Click_1")
        Assert.Equal({"Rock"}, Sections())
        Assert.Equal({"Rock"}, SubmenuNames(f))
        eTunes.eTunes.listx.Write("Rock", "song", "")
        manager.playbox.SelectedItem = "Rock"
        ' Renaming moves the section's keys with it, so "song" is found under Jazz afterwards.
        Run(manager, "Label6_Click")
        manager.nameboxtext.Text = "Jazz"
        Run(manager, "Ok_Click_1")
        Assert.Equal({"Jazz"}, Sections())
        Assert.Equal({"song"}, Keys("Jazz"))
        Assert.Equal({"Jazz"}, SubmenuNames(f))
        manager.playbox.SelectedItem = "Jazz"
        Run(manager, "Label6_Click")
        ' Committing a rename without changing the name leaves the single section and its key
        ' intact.
        Run(manager, "Ok_Click_1")
        Assert.Equal({"Jazz"}, Sections())
        Assert.Equal({"song"}, Keys("Jazz"))
        manager.playbox.SelectedItem = "Jazz"
        ' Deleting asks for confirmation naming the list. Answering Yes removes the section and
        ' its submenu entry.
        Assert.Contains("Jazz", Answer(DialogResult.Yes, Sub() Run(manager, "Label4_Click")))
        Assert.Empty(Sections())
        Assert.Empty(SubmenuNames(f))
    End Sub

    <Fact>
    Public Sub ManagerRefusesLongNamesAndRenameWithoutSelection()
        Dim f As eTunes.eTunes = Open()
        Dim manager As eTunes.listwindow = CType(Field(f, "playl"), eTunes.listwindow)
        Run(manager, "Label5_Click")
        ' Twenty-six characters is one more than the 25-character limit the message states, so no
        ' section is created.
        manager.nameboxtext.Text = New String("x"c, 26)
        Assert.Contains("25 characters", Answer(DialogResult.OK, Sub() Run(manager, "Ok_Click_1")))
        Assert.Empty(Sections())
        Run(manager, "Label9_Click")
        manager.playbox.ClearSelected()
        ' Asking to rename with nothing selected gives exactly "No list selected".
        Assert.Equal("No list selected", Answer(DialogResult.OK, Sub() Run(manager, "Label6_Click")))
    End Sub

    ''' <summary>Adds jude and imagine to the playlist "Mix" through its menu entry.</summary>
    Private Shared Function WithMix() As eTunes.eTunes
        Dim f As eTunes.eTunes = Open()
        ' Writing and then deleting a key leaves Mix without song keys. fillsongmain then rebuilds
        ' the submenu with Mix as entry 0.
        eTunes.eTunes.listx.Write("Mix", "NewPlayList", "")
        eTunes.eTunes.listx.DeleteKey("Mix", "NewPlayList")
        f.fillsongmain()
        SelectRows(f.songlist, "jude.mp3", "imagine.mp3")
        ' Clicking the playlist's menu entry adds every selected row to that playlist.
        f.songmain.MenuItems(6).MenuItems(0).PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub AddStoresEachSelectedSongAsAnEncodedKey()
        Dim f As eTunes.eTunes = WithMix()
        ' Keys are stored SimpleCrypt-encoded, and applying SimpleCrypt again returns "path|file
        ' name". The same function therefore both encodes and decodes.
        Dim decoded As String() = Keys("Mix").Select(Function(k) f.SimpleCrypt(k)).ToArray()
        Assert.Equal(2, decoded.Length)
        Assert.Contains(Path.Combine(Music, "jude.mp3") & "|jude.mp3", decoded)
        Assert.Contains(Path.Combine(Music, "imagine.mp3") & "|imagine.mp3", decoded)
    End Sub

    <Fact>
    Public Sub OpenShowsSongsAndOffersToRemoveMissingOnes()
        Dim f As eTunes.eTunes = WithMix()
        ' The file is removed after it was added, so Mix now refers to one missing song.
        File.Delete(Path.Combine(Music, "imagine.mp3"))
        Dim manager As eTunes.listwindow = CType(Field(f, "playl"), eTunes.listwindow)
        manager.playbox.Items.Add("Mix")
        manager.playbox.SelectedItem = "Mix"
        ' Opening the list reports the missing path, and answering Yes drops its key. Only jude
        ' remains, and the list switches to the songedit context menu.
        Dim message As String = Answer(DialogResult.Yes, Sub() Run(manager, "Label3_Click"))
        Assert.Contains(Path.Combine(Music, "imagine.mp3"), message)
        Assert.Equal({"The Beatles|Hey Jude|jude.mp3"}, Rows(f.songlist))
        Assert.Same(f.songedit, f.songlist.ContextMenu)
        Assert.Single(Keys("Mix"))
    End Sub

    <Fact>
    Public Sub RemoveDeletesTheSelectedSongsKeysAndRows()
        Dim f As eTunes.eTunes = WithMix()
        Dim manager As eTunes.listwindow = CType(Field(f, "playl"), eTunes.listwindow)
        manager.playbox.Items.Add("Mix")
        manager.playbox.SelectedItem = "Mix"
        ' Double-clicking the playlist loads its two songs into the list.
        Run(manager, "playbox_DoubleClick")
        Assert.Equal(2, f.songlist.Items.Count)
        SelectRows(f.songlist, "jude.mp3")
        ' MenuItem28 removes the selected song from the view, the buffer and the playlist file.
        ' Only imagine's encoded key remains.
        Run(f, "MenuItem28_Click")
        Assert.Equal({"John Lennon|Imagine|imagine.mp3"}, Rows(f.songlist))
        Assert.Equal(1, f.buffer.Items.Count)
        Assert.Equal({f.SimpleCrypt(Path.Combine(Music, "imagine.mp3") & "|imagine.mp3")}, Keys("Mix"))
    End Sub
End Class

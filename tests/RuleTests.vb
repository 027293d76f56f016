Imports eTunes

''' <summary>The rules that IniReader, INIAccess, MP3ID3v1 and ListViewColumnSorter carry.</summary>
Public Class RuleTests
    Private Shared Function Scratch(ByVal name As String) As String
        Dim file As String = Path.Combine(Directory.GetCurrentDirectory(), name)
        ' Any leftover file from an earlier run is deleted, so each test starts from a missing
        ' file.
        IO.File.Delete(file)
        Return file
    End Function

    <Fact>
    Public Sub IniInstancesOnOneFileAgree()
        Dim file As String = Scratch("agree.ini")
        Dim a As New IniReader(file)
        Dim b As New IniReader(file)
        ' A write through one reader is seen by the other at once, and a delete through the second
        ' is seen by the first. No instance holds a stale copy.
        a.Write("S", "k", "v")
        Assert.Equal("v", b.ReadString("S", "k", "none"))
        b.DeleteKey("S", "k")
        Assert.Equal("none", a.ReadString("S", "k", "none"))
        Assert.Equal({"S"}, a.GetSectionNames())
    End Sub

    <Fact>
    Public Sub IniMissingFileReadsAsEmpty()
        Dim ini As New IniReader(Scratch("missing.ini"))
        ' A missing file raises nothing: reads return their defaults and there are no sections.
        Assert.Equal("d", ini.ReadString("Main", "Folder", "d"))
        Assert.Equal(5, ini.ReadInteger("Main", "RandomSongs", 5))
        Assert.Empty(ini.GetSectionNames())
        Assert.Equal("d", INIAccess.INIRead(Scratch("missing.ini"), "Main", Nothing, "d"))
    End Sub

    <Fact>
    Public Sub IniBooleansReadBackBothWays()
        Dim ini As New IniReader(Scratch("bool.ini"))
        ini.Write("Main", "Key", True)
        Assert.True(ini.ReadBoolean("Main", "Key", False))
        ' In VB, comparing the returned string with True converts it to Boolean, so the stored
        ' text must read back as a Boolean.
        Assert.True(ini.ReadString("Main", "Key", False) = True)
        ini.Write("Main", "Key", False)
        Assert.False(ini.ReadString("Main", "Key", False) = True)
        ini.Write("Main", "Key", "not a flag")
        ' Text that is not a flag makes ReadBoolean fall back to the given default.
        Assert.True(ini.ReadBoolean("Main", "Key", True))
    End Sub

    <Fact>
    Public Sub IniDeleteSectionKeepsTheOthers()
        Dim ini As New IniReader(Scratch("sections.ini"))
        ini.Write("A", "1", "x")
        ini.Write("B", "2", "y")
        ini.Write("A", "3", "z")
        ' Deleting A removes both of its keys while B and its value stay.
        ini.DeleteSection("A")
        Assert.Equal({"B"}, ini.GetSectionNames())
        Assert.Equal("y", ini.ReadString("B", "2", ""))
        Assert.Equal("", ini.ReadString("A", "3", ""))
    End Sub

    <Fact>
    Public Sub IniEncodedKeysComeBackUnchanged()
        Dim file As String = Scratch("keys.ini")
        Dim ini As New IniReader(file)
        ' An encoded key with a non-ASCII euro sign appended checks that keys survive writing,
        ' listing and deleting unchanged.
        Dim key As String = Fresh().SimpleCrypt("/music/a b.mp3|a b.mp3") & ChrW(&H20AC)
        ini.Write("Mix", key, "")
        ini.Write("Mix", "second", "")
        ' Keys are listed in write order and joined by vbNullChar.
        Assert.Equal(key & vbNullChar & "second", INIAccess.INIRead(file, "Mix", Nothing, ""))
        ini.DeleteKey("Mix", key)
        Assert.Equal("second", INIAccess.INIRead(file, "Mix", Nothing, ""))
    End Sub

    Private Shared Function Song(ByVal name As String, ByVal tag As Byte()) As String
        Dim file As String = Scratch(name)
        ' 300 bytes of audio whose first byte is 255. That byte is checked after an update to
        ' prove the audio was left alone.
        Dim audio(299) As Byte
        audio(0) = 255
        IO.File.WriteAllBytes(file, audio.Concat(tag).ToArray())
        Return file
    End Function

    <Fact>
    Public Sub TagReadsFieldsAndTrackOrNothing()
        Dim tag As New MP3ID3v1(Song("tagged.mp3", TagBytes("Title", "Artist", "Album", 9)))
        ' Text fields come back padded with null characters, hence the TrimEnd before comparing.
        Assert.Equal("Artist", tag(MP3ID3v1.FrameTypes.Artist).TrimEnd(ChrW(0)))
        Assert.Equal("1970", tag(MP3ID3v1.FrameTypes.Year))
        Assert.Equal("9", tag(MP3ID3v1.FrameTypes.Track))
        Dim untagged As New MP3ID3v1(Song("untagged.mp3", New Byte() {}))
        ' A file with no tag, or one ending in only two extra bytes, yields empty fields instead
        ' of an error.
        Assert.Equal("", untagged(MP3ID3v1.FrameTypes.Title))
        Assert.Equal("", untagged(MP3ID3v1.FrameTypes.Track))
        Assert.Equal("", New MP3ID3v1(Song("short.mp3", New Byte() {1, 2})).Item(MP3ID3v1.FrameTypes.Album))
        ' A missing file throws FileNotFoundException from the constructor.
        Assert.Throws(Of FileNotFoundException)(Function() New MP3ID3v1(Scratch("gone.mp3")))
    End Sub

    <Fact>
    Public Sub TagVersionOneCommentIsThirtyWideWithoutTrack()
        Dim bytes As Byte() = TagBytes("T", "A", "B", 0)
        Dim comment As String = New String("c"c, 30)
        ' In an ID3v1 tag the comment starts at offset 97 (3 bytes of "TAG" plus 30, 30, 30 and
        ' 4). With track 0 the full 30 bytes are comment and no track is reported.
        System.Text.Encoding.ASCII.GetBytes(comment).CopyTo(bytes, 97)
        Dim tag As New MP3ID3v1(Song("v10.mp3", bytes))
        Assert.Equal(comment, tag(MP3ID3v1.FrameTypes.Comment))
        Assert.Equal("", tag(MP3ID3v1.FrameTypes.Track))
    End Sub

    <Fact>
    Public Sub TagUpdateAppendsOnceThenReplaces()
        Dim file As String = Song("new.mp3", New Byte() {})
        Dim tag As New MP3ID3v1(file)
        tag(MP3ID3v1.FrameTypes.Title) = "First"
        tag.Update()
        ' 428 is 300 bytes of audio plus the 128-byte ID3v1 tag. The first update appends the tag.
        Assert.Equal(428, New FileInfo(file).Length)
        tag = New MP3ID3v1(file)
        tag(MP3ID3v1.FrameTypes.Title) = "Second"
        tag(MP3ID3v1.FrameTypes.Track) = "3"
        tag.Update()
        ' The second update overwrites the existing tag in place, so the size stays 428 and the
        ' audio's first byte is unchanged.
        Assert.Equal(428, New FileInfo(file).Length)
        Assert.Equal(255, IO.File.ReadAllBytes(file)(0))
        tag = New MP3ID3v1(file)
        Assert.Equal("Second", tag(MP3ID3v1.FrameTypes.Title).TrimEnd(ChrW(0)))
        Assert.Equal("3", tag(MP3ID3v1.FrameTypes.Track))
    End Sub

    <Fact>
    Public Sub SorterComparesColumnIgnoringCaseInItsOrder()
        Dim sorter As New ListViewColumnSorter
        Dim a As New ListViewItem(New String() {"x", "apple"})
        Dim b As New ListViewItem(New String() {"x", "Banana"})
        sorter.SortColumn = 1
        ' With no Order set, Compare reports the two items as equal.
        Assert.Equal(0, sorter.Compare(a, b))
        sorter.Order = SortOrder.Ascending
        ' Case is ignored, so apple sorts before Banana, even though ordinal comparison would put
        ' 'B' (66) before 'a' (97).
        Assert.True(sorter.Compare(a, b) < 0)
        sorter.Order = SortOrder.Descending
        Assert.True(sorter.Compare(a, b) > 0)
        ' Only SortColumn is compared: "x" and "y" differ in column 0, yet the items are equal.
        Assert.Equal(0, sorter.Compare(a, New ListViewItem(New String() {"y", "APPLE"})))
    End Sub
End Class

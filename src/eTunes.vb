' Manages a music library in a borderless window: it reads ID3v1 tags of the files in one
' configured folder into the hidden list buffer, and shows a view of it in songlist that search,
' random picks, sorting and playlists rebuild. Rows in both lists use the same columns: Text is
' artist, then title, file name, full path and album, and code throughout finds files by the path
' in column 3. A FileSystemWatcher keeps both lists in step with the folder, so edits such as tag
' saves, renames and deletes only touch the disk and let the watcher events update the rows.
' Playlists live in a second INI file whose sections are playlist names and whose keys are
' SimpleCrypt-encoded "path|name" strings. Loading a playlist replaces buffer, turns the watcher
' off and switches the context menu, and refx turns both back.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Public Class eTunes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Watches the music folder set in refx; it raises events only while EnableRaisingEvents is
    ''' true, which refx sets and playl_GetData clears.
    ''' </summary>
    Protected WithEvents songw As New System.IO.FileSystemWatcher
    Private WithEvents ops As New options
    Private WithEvents aboutForm As New about
    ''' <summary>
    ''' Negated position of the mouse inside the title bar at the last press, used to drag the
    ''' window.
    ''' </summary>
    Private mouse_offset As Point
    ''' <summary>
    ''' Number of songs b4_Click picks; it is loaded from and saved to the RandomSongs setting.
    ''' </summary>
    Private randomSongs As Integer
    ''' <summary>
    ''' Seeded from the clock ticks, reduced below Integer.MaxValue so CInt cannot overflow.
    ''' </summary>
    Private objRandom As New System.Random(CInt(DateTime.Now.Ticks Mod Integer.MaxValue))
    Private WithEvents playl As New listwindow
    Private WithEvents TrayIcon As NotifyIcon
    Dim lvwColumnSorter As ListViewColumnSorter
    ''' <summary>
    ''' Flags for ShellExecuteEx. INVOKEIDLIST lets the "properties" verb open the shell's property
    ''' sheet, and FLAG_NO_UI suppresses shell error dialogs.
    ''' </summary>
    Private Const SEE_MASK_INVOKEIDLIST As Integer = 12
    Private Const SEE_MASK_NOCLOSEPROCESS As Integer = 64
    Private Const SEE_MASK_FLAG_NO_UI As Integer = 1024
    ''' <summary>
    ''' Layout passed to ShellExecuteEx by reference; handle fields are declared as 32-bit integers,
    ''' and cbSize must be set to the structure's size before the call.
    ''' </summary>
    Private Structure SHELLEXECUTEINFO
        Public cbSize As Integer
        Public fMask As Integer
        Public hwnd As Integer
        Public lpVerb As String
        Public lpFile As String
        Public lpParameters As String
        Public lpDirectory As String
        Public nShow As Integer
        Public hInstApp As Integer
        Public lpIDList As Integer
        Public lpClass As String
        Public hkeyClass As Integer
        Public dwHotKey As Integer
        Public hIcon As Integer
        Public hProcess As Integer
    End Structure
    Private Declare Function ShellExecuteEx Lib "shell32.dll" (ByRef lpExecInfo As SHELLEXECUTEINFO) As Integer
    ''' <summary>
    ''' Shared flag set only by donate when the stored registration code matches.
    ''' </summary>
    Public Shared registerd As Boolean = False
    ''' <summary>
    ''' Both INI files are resolved against the current working directory at the time the class is
    ''' first used, not against the program's folder.
    ''' </summary>
    Public Shared settings As New IniReader(Directory.GetCurrentDirectory() & "\eTunes.ini")
    ''' <summary>
    ''' Playlist store in INI format despite its file name: one section per playlist, one key per
    ''' song, each key an encoded "path|name" with an empty value.
    ''' </summary>
    Public Shared listx As New IniReader(Directory.GetCurrentDirectory() & "\playlist.dll")
    Public Shared xj As New Form3

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' The watcher's events are raised on this form's thread, where the lists live.
        songw.SynchronizingObject = Me
        ' The sorter is installed once here; sortby only changes its column and order and then
        ' calls Sort.
        lvwColumnSorter = New ListViewColumnSorter
        songlist.ListViewItemSorter = lvwColumnSorter
        ' b3_Click has no Handles clause, so this line is its only wiring to the button.
        AddHandler b3.Click, AddressOf b3_Click
    End Sub

#Region "Mine"
    Public Sub fillsongmain()
        ' MenuItem7 is songmain's "Add to Playlist". Its submenu is rebuilt with one entry per
        ' playlist section, and each entry's text is the section name that MenuItem6_Click writes
        ' to.
        MenuItem7.MenuItems.Clear()
        Dim Sectionname As String
        ' With no playlist sections the submenu stays empty.
        For Each Sectionname In listx.GetSectionNames
            Dim playlistItem As New MenuItem(Sectionname, New System.EventHandler(AddressOf MenuItem6_Click))
            MenuItem7.MenuItems.Add(playlistItem)
        Next
    End Sub
    ''' <summary>
    ''' Clicking the sorted column again flips its direction, while a new column starts ascending.
    ''' For example, with column 0 ascending, sortby(0) gives descending and sortby(1) gives column
    ''' 1 ascending.
    ''' </summary>
    Private Sub sortby(ByVal i As Integer)

        If Not (i = lvwColumnSorter.SortColumn) Then
            ' Set the column number that is to be sorted; default to ascending.
            lvwColumnSorter.SortColumn = i
            lvwColumnSorter.Order = System.Windows.Forms.SortOrder.Ascending
        Else
            ' Reverse the current sort direction for this column.
            If (lvwColumnSorter.Order = System.Windows.Forms.SortOrder.Ascending) Then
                lvwColumnSorter.Order = System.Windows.Forms.SortOrder.Descending
            Else
                lvwColumnSorter.Order = System.Windows.Forms.SortOrder.Ascending
            End If
        End If

        ' Perform the sort with these new sort options.
        Me.songlist.Sort()
    End Sub
    ''' <summary>
    ''' Rebuilds the view from buffer, not from songlist, so every search starts from the whole
    ''' loaded set. An empty query yields the pattern "**", which matches every row.
    ''' </summary>
    Private Sub searchreg()
        buffer.BeginUpdate()
        songlist.BeginUpdate()
        songlist.Items.Clear()
            For Each ItemX As ListViewItem In buffer.Items
                ' The search text is artist, title, file name and album, without the path,
                ' lowercased on both sides. Because Like is used, "?" and "#" in the query act as
                ' pattern characters, while "[" is matched as itself. For example, "beat" matches
                ' an artist of "The Beatles".
                If LCase(ItemX.Text & " " & ItemX.SubItems(1).Text & " " & ItemX.SubItems(2).Text & " " & ItemX.SubItems(4).Text) Like "*" & LCase(query.Text).Replace("[", "[[]") & "*" Then
                    Dim songItem As New ListViewItem
                    songItem.Text = ItemX.Text
                    songItem.SubItems.Add(ItemX.SubItems(1).Text)
                    songItem.SubItems.Add(ItemX.SubItems(2).Text)
                    songItem.SubItems.Add(ItemX.SubItems(3).Text)
                    songItem.SubItems.Add(ItemX.SubItems(4).Text)
                    songlist.Items.Add(songItem)
                End If
            Next

        ' The placeholder puts its message in the title column and leaves the path column empty,
        ' so playsong skips it because File.Exists fails on the empty path.
        If songlist.Items.Count = 0 Then
            Dim noResults As New ListViewItem
        
                noResults.SubItems.Add("No Search Results")
                noResults.SubItems.Add("")
                noResults.SubItems.Add("")
                noResults.SubItems.Add("")
                noResults.SubItems.Add("")
            songlist.Items.Add(noResults)
         
        End If
        songlist.EndUpdate()
        buffer.EndUpdate()
    End Sub
    ''' <summary>
    ''' Opens each selected file with its default shell application; rows whose path no longer
    ''' exists are skipped without a message.
    ''' </summary>
    Private Sub playsong()
        Dim ItemX As ListViewItem
        For Each ItemX In songlist.SelectedItems
            If IO.File.Exists(ItemX.SubItems(3).Text) = True Then
                System.Diagnostics.Process.Start(ItemX.SubItems(3).Text)
            End If
        Next ItemX
    End Sub
    ''' <summary>
    ''' Loads the editor fields from the first selected song only; newname gets the file name so the
    ''' rename panel starts from it.
    ''' </summary>
    Private Sub filledit()
        If Me.songlist.SelectedItems.Count > 0 Then
            If IO.File.Exists(Me.songlist.SelectedItems(0).SubItems(3).Text) = True Then
                newname.Text = Me.songlist.SelectedItems(0).SubItems(2).Text
                Dim Tag As New MP3ID3v1(Me.songlist.SelectedItems(0).SubItems(3).Text)
                Me.cartist.Text = Me.TrimComplete(Tag(MP3ID3v1.FrameTypes.Artist))
                Me.ctitle.Text = Me.TrimComplete(Tag(MP3ID3v1.FrameTypes.Title))
                Me.calbum.Text = Me.TrimComplete(Tag(MP3ID3v1.FrameTypes.Album))
                Me.cyear.Text = Me.TrimComplete(Tag(MP3ID3v1.FrameTypes.Year))
                Me.ctrack.Text = Me.TrimComplete(Tag(MP3ID3v1.FrameTypes.Track))
                Me.ccomment.Text = Me.TrimComplete(Tag(MP3ID3v1.FrameTypes.Comment))
            End If
        End If
    End Sub


    ''' <summary>
    ''' Shifts every character code below 128 up by 128 and every code above 128 down by 128. For
    ''' example, "A" (65) becomes code 193, and passing that through again returns 65. Playlist keys
    ''' are written and deleted by passing the plain "path|name" text through this function.
    ''' </summary>
    Public Function SimpleCrypt(ByVal Text As String) As String

        ' This Function can encode / decode a String

        ' Encode/Decode each char with ASCII+128
        Dim C As Integer, D As Integer
        For C = 1 To Len(Text)
            If Asc(Mid$(Text, C, 1)) < 128 Then D = Asc(Mid$(Text, C, 1)) + 128 Else If Asc(Mid$(Text, C, 1)) > 128 Then D = Asc(Mid$(Text, C, 1)) - 128
            Mid(Text, C, 1) = Chr(D)
        Next C
        ' and the result is in the original String (Text)
        SimpleCrypt = Text
    End Function
    ''' <summary>
    ''' Rebuilds songlist as a copy of every buffer row, which undoes a search, random pick or row
    ''' removal.
    ''' </summary>
    Private Sub copy()
        songlist.BeginUpdate()
        songlist.Items.Clear()
            For Each ItemX As ListViewItem In buffer.Items
                Dim songItem As New ListViewItem
                songItem.Text = ItemX.Text
                songItem.SubItems.Add(ItemX.SubItems(1).Text)
                songItem.SubItems.Add(ItemX.SubItems(2).Text)
                songItem.SubItems.Add(ItemX.SubItems(3).Text)
                songItem.SubItems.Add(ItemX.SubItems(4).Text)
                songlist.Items.Add(songItem)
            Next
        songlist.EndUpdate()
    End Sub
    ''' <summary>
    ''' Reloads buffer from the configured folder and resets the view. If the folder is missing it
    ''' opens the options window and returns, leaving the lists as they were.
    ''' </summary>
    Private Sub refx()
        Label10.Text = "Loading ..."
        Dim path As String = settings.ReadString("Main", "Folder", "")
              If Not Directory.Exists(path) = True Then
            ops.Show()
            Me.Show()
            MsgBox("Thank you for downloading and using eTunes." & vbCr & vbCr & "Please take a moment to select the folder containing" & vbCr & "your music files and adjust the options to your liking", MsgBoxStyle.Information)
            Exit Sub
            End If
        buffer.BeginUpdate()
        buffer.Items.Clear()
        ' Pointing the watcher here and enabling it also ends playlist mode, where playl_GetData
        ' had turned the watcher off.
        songw.Path = path
        songw.EnableRaisingEvents = True
        ' songmain is the library menu; playl_GetData swaps in songedit for playlists.
        songlist.ContextMenu = songmain
        Dim filePath As String
        ' GetFiles lists only the folder's top level, and every file is read, whatever its
        ' extension.
        For Each filePath In Directory.GetFiles(path)
            Dim Tag As New MP3ID3v1(filePath)
            Dim bufferItem As New ListViewItem
            ' For example, folder "C:\Music" and file "C:\Music\a.mp3" give "\a.mp3" after the
            ' first Replace and "a.mp3" after the slashes are removed.
            Dim bareName As String = filePath.Replace(path, "").Replace("\", "").Replace("/", "")
            bufferItem.Text = Me.TrimComplete(Tag(MP3ID3v1.FrameTypes.Artist))
            bufferItem.SubItems.Add(TrimComplete(Tag(MP3ID3v1.FrameTypes.Title)))
            bufferItem.SubItems.Add(bareName)
            bufferItem.SubItems.Add(filePath)
            bufferItem.SubItems.Add(Me.TrimComplete(Tag(MP3ID3v1.FrameTypes.Album)))
            buffer.Items.Add(bufferItem)
        Next
        copy()
        buffer.EndUpdate()
        Label10.Text = "Managing " & buffer.Items.Count & " Songs. Ready."
    End Sub
    ''' <summary>
    ''' Runs at load. When a key is stored it checks the saved code against a hash of the saved
    ''' name. A failed check clears all three registration settings, and an unregistered run shows
    ''' xj on one start in three.
    ''' </summary>
    Private Sub donate()

        If settings.ReadString("Main", "Key", False) = True Then
            Dim hasher As MD5 = MD5.Create()
            ' The hex digest has 32 lowercase characters, and the code is the 7 characters
            ' starting at index 11.
            Dim bs As Byte() = hasher.ComputeHash(System.Text.Encoding.Default.GetBytes(settings.ReadString("Main", "RegName", "No") & "REGISTRATION_SALT_PLACEHOLDER"))

            Dim s As StringBuilder = New StringBuilder()
            Dim sa As String
            For i As Integer = 0 To bs.Length - 1
                s.AppendFormat("{0:x2}", bs(i))
                sa = s.ToString()
            Next

            sa = sa.Substring(11, 7)
            If settings.ReadString("Main", "RegCode", "No") = sa Then
                registerd = True
            Else
                ' Clearing the entries means later starts skip the check until new values are
                ' saved.
                settings.Write("Main", "Key", False)
                settings.DeleteKey("Main", "RegName")
                settings.DeleteKey("Main", "RegCode")
            End If
        End If
        If Not registerd Then
            ' GetRandomNumber(1, 3) returns 1, 2 or 3 with equal chance, so only the value 2 shows
            ' xj.
            Dim chance As Integer = GetRandomNumber(1, 3)
            If chance = 2 Then xj.Show()
        End If
    End Sub
#End Region

#Region "Mine, modified, copied"

    ''' <summary>
    ''' Random.Next excludes its upper bound, so adding 1 makes High inclusive. For example, (0, 4)
    ''' returns 0 to 4.
    ''' </summary>
    Private Function GetRandomNumber(Optional ByVal Low As Integer = 1, Optional ByVal High As Integer = 100) As Integer
        Return objRandom.Next(Low, High + 1)
    End Function
    ''' <summary>
    ''' Removes every leading and trailing character with a code of 32 or less, which covers spaces
    ''' and the null padding of tag fields as well as control characters. For example, "  Abc  "
    ''' stops at index 3 going forward, leaving "Abc  ", then at index 3 going backward, giving
    ''' "Abc".
    ''' </summary>
    Private Function TrimComplete(ByVal sValue As String) As String
        Dim lIndex As Long
        Dim lLength As Long
        Dim sChar As String
        Dim sTemp As String

        sTemp = sValue

        lLength = Len(sValue)
        If lLength > 0 Then

            For lIndex = 1 To lLength
                sChar = Mid(sTemp, lIndex, 1)
                If Asc(sChar) > 32 Then Exit For
            Next
            ' If every character is 32 or below, lIndex ends past the end and this gives an empty
            ' string, which the second loop then skips.
            sTemp = Mid(sTemp, lIndex)

            lLength = Len(sTemp)
            If lLength > 0 Then
                For lIndex = lLength To 1 Step -1
                    sChar = Mid(sTemp, lIndex, 1)
                    If Asc(sChar) > 32 Then Exit For
                Next
            End If

            sTemp = Strings.Left(sTemp, lIndex)

        End If

        TrimComplete = sTemp
    End Function
#End Region

#Region "Original"
    ''' <summary>
    ''' Order matters here: the tray icon and saved options come first, then the optional folder
    ''' load, then the playlist submenu from the playlist file, and the registration check runs
    ''' last.
    ''' </summary>
    Private Sub etunes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TrayIcon = New NotifyIcon()
        Me.TrayIcon.Icon = Me.Icon
        Me.TrayIcon.ContextMenu = Me.systray
        Me.TrayIcon.Visible = True
        ' Setting keys "1" to "4" hold the same four options that ops.data reports: grid lines,
        ' multi-select, IME and load at start.
        If settings.ReadBoolean("Main", "3", False) = True Then
            buffer.ImeMode = Windows.Forms.ImeMode.On
            songlist.ImeMode = Windows.Forms.ImeMode.On
        End If
        ' Without this load, buffer stays empty until the refresh button or a menu calls refx.
        If settings.ReadBoolean("Main", "4", True) = True Then refx()
        songlist.GridLines = settings.ReadBoolean("Main", "1", True)
        songlist.MultiSelect = settings.ReadBoolean("Main", "2", True)
        fillsongmain()
        ' The number of random songs is 5 when none is stored.
        randomSongs = settings.ReadInteger("Main", "RandomSongs", 5)
        donate()
    End Sub
    Private Sub titlebar_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles titlebar.MouseEnter
        ' Each hover and press image is loaded from a resource embedded next to this form's type.
        titlebar.BackgroundImage = New Bitmap(Me.GetType(), "titlea.png")
    End Sub
    Private Sub titlebar_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles titlebar.MouseLeave
        titlebar.BackgroundImage = New Bitmap(Me.GetType(), "titleb.png")
    End Sub
    ''' <summary>
    ''' Stores the click point inside the title bar, negated, so the move handler can keep that
    ''' point under the cursor.
    ''' </summary>
    Private Sub titlebar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles titlebar.MouseDown
        mouse_offset = New Point(-e.X, -e.Y)
    End Sub
    ''' <summary>
    ''' For example, a press at (10, 5) and a cursor at screen (300, 200) place the form at (290,
    ''' 195).
    ''' </summary>
    Private Sub titlebar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles titlebar.MouseMove
        If e.Button = MouseButtons.Left Then
            Dim mouse_pos As Point = sender.findform.MousePosition

            mouse_pos.Offset(mouse_offset.X, mouse_offset.Y)
            sender.findform.Location = mouse_pos
        End If
    End Sub
    Private Sub min_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles min.MouseEnter
        min.BackgroundImage = New Bitmap(Me.GetType(), "min2.png")
    End Sub
    Private Sub x_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles x.MouseEnter
        x.BackgroundImage = New Bitmap(Me.GetType(), "x2.png")
    End Sub
    Private Sub min_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles min.MouseLeave
        min.BackgroundImage = New Bitmap(Me.GetType(), "min.png")
    End Sub
    Private Sub x_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles x.MouseLeave
        x.BackgroundImage = New Bitmap(Me.GetType(), "x.png")
    End Sub
    ''' <summary>
    ''' Hiding after minimizing leaves only the tray icon, which sysopen_Click and
    ''' TrayIcon_DoubleClick use to restore the window.
    ''' </summary>
    Private Sub min_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles min.Click
        Me.WindowState = FormWindowState.Minimized
        Me.Hide()
    End Sub
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Call refx()
    End Sub
    ''' <summary>
    ''' Waits until the new file can be read. Each pass keeps the UI responsive, sleeps one second
    ''' and tries to read the tag, and an exception means another pass. The loop also ends if the
    ''' file vanishes, and then no row is added.
    ''' </summary>
    Private Sub songw_Created(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles songw.Created
        Dim retry As Boolean = True
        Do While retry And IO.File.Exists(e.FullPath)
            retry = False
            Application.DoEvents()
            System.Threading.Thread.Sleep(1000)
            Try
                Dim probe As New MP3ID3v1(e.FullPath)
            Catch ex As Exception
                retry = True
                Exit Try
            Finally

            End Try
        Loop
        If IO.File.Exists(e.FullPath) = True Then


            Dim Tag As New MP3ID3v1(e.FullPath)
            Dim songItem As New ListViewItem
            Dim bufferItem As New ListViewItem

            songItem.Text = Me.TrimComplete(Tag(MP3ID3v1.FrameTypes.Artist))
            songItem.SubItems.Add(Me.TrimComplete(Tag(MP3ID3v1.FrameTypes.Title)))
            songItem.SubItems.Add(e.Name)
            songItem.SubItems.Add(e.FullPath)
            songItem.SubItems.Add(Me.TrimComplete(Tag(MP3ID3v1.FrameTypes.Album)))
            ' Rows added here get a sixth column holding 0, which rows built elsewhere lack.
            songItem.SubItems.Add(0)
            bufferItem.Text = Me.TrimComplete(Tag(MP3ID3v1.FrameTypes.Artist))
            bufferItem.SubItems.Add(Me.TrimComplete(Tag(MP3ID3v1.FrameTypes.Title)))
            bufferItem.SubItems.Add(e.Name)
            bufferItem.SubItems.Add(e.FullPath)
            bufferItem.SubItems.Add(Me.TrimComplete(Tag(MP3ID3v1.FrameTypes.Album)))
            bufferItem.SubItems.Add(0)
            ' The new song is added to songlist even when a search or random pick is showing.
            songlist.Items.Add(songItem)
            buffer.Items.Add(bufferItem)
            Label10.Text = "Managing " & buffer.Items.Count & " Songs. Ready."
        End If

    End Sub
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub
    Private Sub playbutton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles playbutton.MouseEnter
        playbutton.BackgroundImage = New Bitmap(Me.GetType(), "playb.png")
    End Sub
    Private Sub playbutton_Mouseleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles playbutton.MouseLeave
        playbutton.BackgroundImage = New Bitmap(Me.GetType(), "playa.png")
    End Sub
    Private Sub playbutton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles playbutton.Click
        playsong()
    End Sub
    Private Sub refreshbutton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles refreshbutton.MouseEnter
        refreshbutton.BackgroundImage = New Bitmap(Me.GetType(), "refb.png")
    End Sub
    Private Sub refreshbutton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles refreshbutton.MouseLeave
        refreshbutton.BackgroundImage = New Bitmap(Me.GetType(), "refa.png")
    End Sub
    Private Sub refreshbutton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles refreshbutton.Click
        Call refx()
    End Sub
    Private Sub b2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles b2.MouseEnter
        b2.BackgroundImage = New Bitmap(Me.GetType(), "optb.png")
    End Sub
    Private Sub b2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles b2.MouseLeave
        b2.BackgroundImage = New Bitmap(Me.GetType(), "opta.png")
    End Sub
    Private Sub b3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles b3.MouseEnter
        If editid3.Visible = False Then b3.BackgroundImage = New Bitmap(Me.GetType(), "id3b.png")
    End Sub
    Private Sub b3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles b3.MouseLeave
        If editid3.Visible = False Then b3.BackgroundImage = New Bitmap(Me.GetType(), "id3a.png")
    End Sub
    Private Sub b4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles b4.MouseEnter
        If random.Visible = False Then b4.BackgroundImage = New Bitmap(Me.GetType(), "randb.png")
    End Sub
    Private Sub b4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles b4.MouseLeave
        If random.Visible = False Then b4.BackgroundImage = New Bitmap(Me.GetType(), "randa.png")
    End Sub
    Private Sub b5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles b5.MouseEnter
        b5.BackgroundImage = New Bitmap(Me.GetType(), "aboutb.png")
    End Sub
    Private Sub b5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles b5.MouseLeave
        b5.BackgroundImage = New Bitmap(Me.GetType(), "abouta.png")
    End Sub
    Private Sub playbutton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles playbutton.MouseDown
        playbutton.BackgroundImage = New Bitmap(Me.GetType(), "playc.png")
    End Sub
    Private Sub playbutton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles playbutton.MouseUp
        playbutton.BackgroundImage = New Bitmap(Me.GetType(), "playa.png")
    End Sub
    Private Sub sbutton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles sbutton.MouseEnter
        sbutton.BackgroundImage = New Bitmap(Me.GetType(), "searchb.png")
    End Sub
    Private Sub sbutton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sbutton.MouseLeave
        sbutton.BackgroundImage = New Bitmap(Me.GetType(), "searcha.png")
    End Sub
    Private Sub sbutton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles sbutton.Click
        searchreg()
    End Sub
    Private Sub songlist_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles songlist.SelectedIndexChanged
        filledit()
    End Sub
    Private Sub b3_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If editid3.Visible = False Then
            editid3.Visible = True
            b3.BackgroundImage = New Bitmap(Me.GetType(), "id3c.png")
            filledit()
        Else
            ' The second click saves the fields into the first selected song's tag. The rows
            ' follow through songw_Changed.
            If songlist.SelectedItems.Count > 0 AndAlso IO.File.Exists(songlist.SelectedItems(0).SubItems(3).Text) Then
                Dim Tag As New MP3ID3v1(songlist.SelectedItems(0).SubItems(3).Text)
                Tag(MP3ID3v1.FrameTypes.Artist) = cartist.Text
                Tag(MP3ID3v1.FrameTypes.Title) = ctitle.Text
                Tag(MP3ID3v1.FrameTypes.Album) = calbum.Text
                Tag(MP3ID3v1.FrameTypes.Year) = cyear.Text
                Tag(MP3ID3v1.FrameTypes.Comment) = ccomment.Text
                Tag(MP3ID3v1.FrameTypes.Track) = ctrack.Text
                Tag.Update()
            End If
            editid3.Visible = False
            b3.BackgroundImage = New Bitmap(Me.GetType(), "id3a.png")
        End If
    End Sub
    ''' <summary>
    ''' The first click opens the random panel. The second reads the count, stores it and fills the
    ''' view with that many picks from buffer.
    ''' </summary>
    Private Sub b4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles b4.Click
        If random.Visible = False Then
            random.Visible = True
            b4.BackgroundImage = New Bitmap(Me.GetType(), "randc.png")
            ' The slider takes only 1 to 25, but the text box shows any stored count.
            If randomSongs > 0 And randomSongs < 26 Then rands.Value = randomSongs
            ransongs.Text = randomSongs
        Else
            If IsNumeric(ransongs.Text) = False Then
                MsgBox("Number of random songs must be a number", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            randomSongs = CInt(ransongs.Text)
            ' The count is capped at the buffer size before being saved. For example, asking for 8
            ' with 3 songs loaded stores and picks 3, and an empty buffer gives 0, so the loop
            ' adds nothing.
            If randomSongs > buffer.Items.Count Then randomSongs = buffer.Items.Count
            settings.Write("Main", "RandomSongs", randomSongs)
            songlist.BeginUpdate()
            buffer.BeginUpdate()
            songlist.Items.Clear()
            For i As Integer = 1 To randomSongs
                Dim tmp As New ListViewItem
                ' Each pick is independent, so the same song can appear more than once.
                Dim a As Integer = GetRandomNumber(0, buffer.Items.Count - 1)
                tmp.Text = buffer.Items(a).Text
                tmp.SubItems.Add(buffer.Items(a).SubItems(1).Text)
                tmp.SubItems.Add(buffer.Items(a).SubItems(2).Text)
                tmp.SubItems.Add(buffer.Items(a).SubItems(3).Text)
                tmp.SubItems.Add(buffer.Items(a).SubItems(4).Text)
                songlist.Items.Add(tmp)
            Next
            songlist.EndUpdate()
            buffer.EndUpdate()
            random.Visible = False
            b4.BackgroundImage = New Bitmap(Me.GetType(), "randa.png")
        End If
    End Sub
    Private Sub ransongs_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ransongs.TextChanged
    End Sub
    Private Sub Label3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label3.Click
    End Sub
    ''' <summary>
    ''' Keeps the text box and the stored count in step with the slider.
    ''' </summary>
    Private Sub rands_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rands.ValueChanged
        ransongs.Text = rands.Value
        randomSongs = rands.Value
    End Sub
    Private Sub cancelran_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cancelran.Click
        random.Visible = False
        b4.BackgroundImage = New Bitmap(Me.GetType(), "randa.png")
    End Sub
    Private Sub cancelran_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles cancelran.Paint
    End Sub
    Private Sub cancelid3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cancelid3.Click
        editid3.Visible = False
        b3.BackgroundImage = New Bitmap(Me.GetType(), "id3a.png")
    End Sub
    ''' <summary>
    ''' Refreshes artist, title and album in every row of both lists whose path matches the changed
    ''' file, ignoring case. The file name and path columns stay as they are.
    ''' </summary>
    Private Sub songw_Changed(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles songw.Changed
        Dim bufferItem As ListViewItem
        Dim songItem As ListViewItem
        Dim Tag As MP3ID3v1
        ' A file that is still being written cannot be read yet; its later Changed event updates
        ' the rows.
        Try
            Tag = New MP3ID3v1(e.FullPath)
        Catch ex As Exception
            Exit Sub
        End Try
        For Each bufferItem In buffer.Items
            If LCase(bufferItem.SubItems(3).Text) = LCase(e.FullPath) Then
                buffer.Items(bufferItem.Index).Text = Me.TrimComplete(Tag(MP3ID3v1.FrameTypes.Artist))
                buffer.Items(bufferItem.Index).SubItems(1).Text = Me.TrimComplete(Tag(MP3ID3v1.FrameTypes.Title))
                buffer.Items(bufferItem.Index).SubItems(4).Text = Me.TrimComplete(Tag(MP3ID3v1.FrameTypes.Album))
            End If
        Next
        For Each songItem In songlist.Items
            If LCase(songItem.SubItems(3).Text) = LCase(e.FullPath) Then
                songlist.Items(songItem.Index).Text = Me.TrimComplete(Tag(MP3ID3v1.FrameTypes.Artist))
                songlist.Items(songItem.Index).SubItems(1).Text = Me.TrimComplete(Tag(MP3ID3v1.FrameTypes.Title))
                songlist.Items(songItem.Index).SubItems(4).Text = Me.TrimComplete(Tag(MP3ID3v1.FrameTypes.Album))
            End If
        Next
    End Sub
    Private Sub query_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles query.KeyPress
        If e.KeyChar = ControlChars.Cr Then searchreg()
    End Sub
    Private Sub songlist_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles songlist.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            playsong()
        End If
    End Sub
    Private Sub songlist_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles songlist.DoubleClick
        playsong()
    End Sub
    Private Sub playlist_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles playlist.MouseEnter
        playlist.BackgroundImage = New Bitmap(Me.GetType(), "playlistb.png")
    End Sub
    Private Sub playlist_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles playlist.MouseLeave
        playlist.BackgroundImage = New Bitmap(Me.GetType(), "playlista.png")
    End Sub
    Private Sub playlist_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles playlist.Click
        If playl.Visible Then
            playl.Hide()
        Else
            playl.Show()
        End If
    End Sub
    ''' <summary>
    ''' Hiding the tray icon before exiting removes it from the notification area at once.
    ''' </summary>
    Private Sub sysexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sysexit.Click
        Me.Hide()
        TrayIcon.Visible = False
        Application.Exit()
    End Sub
    ''' <summary>
    ''' Switching TopMost on and then off raises the window above the others without keeping it on
    ''' top.
    ''' </summary>
    Private Sub sysopen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sysopen.Click
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        Me.TopMost = True
        Me.TopMost = False
    End Sub
    Private Sub x_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles x.Click
        ' The style 32 & 4 joins as the text "324", which converts to 256 + 64 + 4: Yes/No
        ' buttons, the information icon and No as the default button.
        If MsgBox("Are you sure you want to exit eTunes?", 32 & 4) = MsgBoxResult.Yes Then
            Me.Hide()
            TrayIcon.Visible = False
            Application.Exit()
        End If
    End Sub
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Plays one song picked from buffer; the count check avoids GetRandomNumber(0, -1) on an
        ' empty library.
        If buffer.Items.Count > 0 Then System.Diagnostics.Process.Start(buffer.Items(GetRandomNumber(0, buffer.Items.Count - 1)).SubItems(3).Text)
    End Sub
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' Opens a web page with the system's default browser.
        System.Diagnostics.Process.Start("http://www.jonparker.example/?mode=sf")
    End Sub
    Private Sub TrayIcon_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrayIcon.DoubleClick
        Me.Show()
        Me.WindowState = FormWindowState.Normal
    End Sub
    Private Sub songlist_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles songlist.ColumnClick
        Call sortby(e.Column)
    End Sub
    ''' <summary>
    ''' The playlist window raises this after its list of playlists changes, so the "Add to
    ''' Playlist" submenu is rebuilt.
    ''' </summary>
    Private Sub playl_songmainfill() Handles playl.songmainfill
        fillsongmain()
    End Sub
    ''' <summary>
    ''' Replaces buffer with the songs of the named playlist section. The section name is kept in
    ''' query.Tag so MenuItem28_Click knows which section to delete from.
    ''' </summary>
    Private Sub playl_GetData(ByVal dataString As String) Handles playl.GetData
        query.Tag = dataString
        ' The null characters that separate the section's key names become "*" so one Split gives
        ' one key per piece; empty pieces are skipped below.
        Dim myString As String = INIAccess.INIRead(Directory.GetCurrentDirectory & "/playlist.dll", dataString, Nothing, "").Replace(vbNullChar, "*")
        Dim myValues As Array = myString.Split("*")
        Dim ListValue As String
        Dim myValues2 As Array
        ' With the watcher off, changes in the music folder no longer alter the lists while a
        ' playlist is shown.
        songw.EnableRaisingEvents = False
        songlist.ContextMenu = songedit
        songlist.BeginUpdate()
        buffer.BeginUpdate()
        songlist.Items.Clear()
        buffer.Items.Clear()

        For Each ListValue In myValues
            ListValue = SimpleCrypt(ListValue)
            myValues2 = ListValue.Split("|")
            ' Each decoded key has the form "path|name": index 0 is the full path and index 1 is
            ' the file name shown in column 2.
            If ListValue <> "" Then
                If System.IO.File.Exists(myValues2(0)) = False Then
                    If MsgBox("The song " & vbCr & myValues2(0) & vbCr & " does not seem to exist. Would you like to remove the song from this playlist?", 32 & 4) = MsgBoxResult.Yes Then
                        ' The key to delete is rebuilt by encoding the decoded text again,
                        ' matching how MenuItem6_Click wrote it.
                        listx.DeleteKey(dataString, SimpleCrypt(ListValue))
                    End If
                Else
                    Dim Tag As New MP3ID3v1(myValues2(0))
                    Dim bufferItem As New ListViewItem
                    bufferItem.Text = Me.TrimComplete(Tag(MP3ID3v1.FrameTypes.Artist))
                    bufferItem.SubItems.Add(TrimComplete(Tag(MP3ID3v1.FrameTypes.Title)))
                    bufferItem.SubItems.Add(myValues2(1))
                    bufferItem.SubItems.Add(myValues2(0))
                    bufferItem.SubItems.Add(Me.TrimComplete(Tag(MP3ID3v1.FrameTypes.Album)))
                    buffer.Items.Add(bufferItem)
                End If
            End If
        Next
        copy()
        buffer.EndUpdate()
        songlist.EndUpdate()
    End Sub
    ''' <summary>
    ''' Removes rows from the view only; buffer keeps them, so copy brings them back.
    ''' </summary>
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim lvi As ListViewItem
        For Each lvi In Me.songlist.SelectedItems
            songlist.Items(lvi.Index).Remove()
        Next
    End Sub
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        playsong()
    End Sub
    ''' <summary>
    ''' Menu sorts use columns 0, 1 and 2: artist, title and file name.
    ''' </summary>
    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        sortby(0)
    End Sub
    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        sortby(1)
    End Sub
    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        sortby(2)
    End Sub
    ''' <summary>
    ''' Shows every buffer row again, clearing any search, random pick or removed rows.
    ''' </summary>
    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Call copy()
    End Sub
    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        Call refx()
    End Sub
    ''' <summary>
    ''' Opens the shell properties dialog for the first selected file; nothing happens with no
    ''' selection.
    ''' </summary>
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Dim lpExecInfo As SHELLEXECUTEINFO
        If songlist.SelectedItems.Count > 0 Then
            ' Len of the structure gives the byte size the API checks in cbSize.
            lpExecInfo.cbSize = Len(lpExecInfo)
            lpExecInfo.fMask = SEE_MASK_INVOKEIDLIST Or SEE_MASK_NOCLOSEPROCESS Or SEE_MASK_FLAG_NO_UI
            lpExecInfo.hwnd = Me.Handle.ToInt32
            lpExecInfo.lpVerb = "properties"
            lpExecInfo.lpFile = Me.songlist.SelectedItems(0).SubItems(3).Text
            lpExecInfo.lpParameters = vbNullChar
            lpExecInfo.lpDirectory = vbNullChar
            lpExecInfo.nShow = 0
            lpExecInfo.hInstApp = 0
            lpExecInfo.lpIDList = 0

            ShellExecuteEx(lpExecInfo)
        End If

    End Sub
    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        sortby(0)
    End Sub
    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        sortby(1)
    End Sub
    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        sortby(2)
    End Sub
    Private Sub MenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
        Call copy()
    End Sub
    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        playsong()
    End Sub
    ''' <summary>
    ''' Removes the selected songs from the playlist named in query.Tag, both from the file and from
    ''' both lists. The key is built the same way MenuItem6_Click builds it, from the path and name
    ''' columns.
    ''' </summary>
    Private Sub MenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem28.Click
        songlist.BeginUpdate()
        buffer.BeginUpdate()
        Dim lvi, lvix As ListViewItem
        For Each lvi In songlist.SelectedItems
            listx.DeleteKey(query.Tag, SimpleCrypt(songlist.Items(lvi.Index).SubItems(3).Text & "|" & songlist.Items(lvi.Index).SubItems(2).Text))
            For Each lvix In buffer.Items
                If lvi.SubItems(3).Text = lvix.SubItems(3).Text Then
                    buffer.Items(lvix.Index).Remove()
                End If
            Next
            songlist.Items(lvi.Index).Remove()
        Next
        songlist.EndUpdate()
        buffer.EndUpdate()
    End Sub
    Private Sub MenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        Dim lpExecInfo As SHELLEXECUTEINFO
        If songlist.SelectedItems.Count > 0 Then
            lpExecInfo.cbSize = Len(lpExecInfo)
            lpExecInfo.fMask = SEE_MASK_INVOKEIDLIST Or SEE_MASK_NOCLOSEPROCESS Or SEE_MASK_FLAG_NO_UI
            lpExecInfo.hwnd = Me.Handle.ToInt32
            lpExecInfo.lpVerb = "properties"
            lpExecInfo.lpFile = Me.songlist.SelectedItems(0).SubItems(3).Text
            lpExecInfo.lpParameters = vbNullChar
            lpExecInfo.lpDirectory = vbNullChar
            lpExecInfo.nShow = 0
            lpExecInfo.hInstApp = 0
            lpExecInfo.lpIDList = 0

            ShellExecuteEx(lpExecInfo)
        End If
    End Sub
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Shared by every playlist entry in the "Add to Playlist" submenu: the clicked entry's text is
    ''' the section that receives each selected song.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim menu As MenuItem = CType(sender, MenuItem)
        Dim lvi As ListViewItem
        For Each lvi In Me.songlist.SelectedItems
            ' Writing a key for a song already in the playlist targets the same key, because the
            ' key depends only on path and name.
            listx.Write(menu.Text, SimpleCrypt(lvi.SubItems(3).Text & "|" & lvi.SubItems(2).Text), "")
        Next
    End Sub
    Private Sub b2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b2.Click
        If ops.Visible = True Then
            ops.Hide()
        Else
            ops.Show()
        End If
    End Sub
    ''' <summary>
    ''' Applies options sent by the options window. The refresh option is not used here, and refx
    ''' reloads the folder, which also leaves any playlist view.
    ''' </summary>
    Private Sub ops_data(ByVal gridLines As Boolean, ByVal multiSelect As Boolean, ByVal imeOn As Boolean, ByVal refreshAtStart As Boolean) Handles ops.data
        songlist.GridLines = gridLines
        songlist.MultiSelect = multiSelect
        If imeOn = True Then
            buffer.ImeMode = Windows.Forms.ImeMode.On
            songlist.ImeMode = Windows.Forms.ImeMode.On
        Else
            buffer.ImeMode = Windows.Forms.ImeMode.Off
            songlist.ImeMode = Windows.Forms.ImeMode.Off
        End If
        refx()
    End Sub
    Private Sub b5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b5.Click
        If aboutForm.Visible = False Then
            aboutForm.Show()
        Else
            aboutForm.Hide()
        End If
    End Sub
    Private Sub xx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xx.Click

    End Sub
    ''' <summary>
    ''' Opens the rename panel, whose text box filledit already filled with the selected file name.
    ''' </summary>
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        newnamepanel.Show()
    End Sub
    ''' <summary>
    ''' Updates the path and name columns of rows that had the old path, ignoring case, in both
    ''' lists; the tag columns are left unchanged.
    ''' </summary>
    Private Sub songw_Renamed(ByVal sender As Object, ByVal e As System.IO.RenamedEventArgs) Handles songw.Renamed
        Dim itemy As ListViewItem
        For Each itemy In Me.songlist.Items
            If LCase(itemy.SubItems(3).Text) = LCase(e.OldFullPath) Then
                songlist.Items(itemy.Index).SubItems.Item(3).Text = e.FullPath
                songlist.Items(itemy.Index).SubItems.Item(2).Text = e.Name
            End If
        Next
        For Each itemy In buffer.Items
            If LCase(itemy.SubItems(3).Text) = LCase(e.OldFullPath) Then
                buffer.Items(itemy.Index).SubItems.Item(3).Text = e.FullPath
                buffer.Items(itemy.Index).SubItems.Item(2).Text = e.Name
            End If
        Next
    End Sub
    ''' <summary>
    ''' Removes the characters that Windows does not allow in file names before the name is used.
    ''' </summary>
    Private Sub Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ok.Click
        newname.Text = newname.Text.Replace("\", vbNullString)
        newname.Text = newname.Text.Replace("/", vbNullString)
        newname.Text = newname.Text.Replace("|", vbNullString)
        newname.Text = newname.Text.Replace(":", vbNullString)
        newname.Text = newname.Text.Replace("*", vbNullString)
        newname.Text = newname.Text.Replace("?", vbNullString)
        newname.Text = newname.Text.Replace(ControlChars.Quote, vbNullString)
        newname.Text = newname.Text.Replace("<", vbNullString)
        newname.Text = newname.Text.Replace(">", vbNullString)
        If Me.songlist.SelectedItems.Count > 0 Then
            ' The new path is the new name in the old file's folder. For example, "C:\Music\a.mp3"
            ' renamed to "b.mp3" gives "C:\Music\b.mp3". The list rows are updated later by
            ' songw_Renamed when the watcher reports the rename.
            IO.File.Move(Me.songlist.SelectedItems(0).SubItems(3).Text, IO.Path.Combine(IO.Path.GetDirectoryName(Me.songlist.SelectedItems(0).SubItems(3).Text), newname.Text))
        End If
        newnamepanel.Hide()
    End Sub
    Private Sub Label11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label11.Click
        newnamepanel.Hide()
    End Sub
    ''' <summary>
    ''' Deletes the first selected file from disk after confirmation; songw_Deleted then removes its
    ''' rows.
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        If songlist.SelectedItems.Count = 0 Then Exit Sub
        If MsgBox("Are you sure you want to permanently delete" & vbCr & songlist.SelectedItems(0).SubItems(3).Text, 32 & 4) = MsgBoxResult.Yes Then
            IO.File.Delete(Me.songlist.SelectedItems(0).SubItems(3).Text)
        End If
    End Sub
    ''' <summary>
    ''' Removes every row in both lists whose path matches the deleted file, ignoring case.
    ''' </summary>
    Private Sub songw_Deleted(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles songw.Deleted
        Dim itemy As ListViewItem
        For Each itemy In Me.songlist.Items
            If LCase(itemy.SubItems(3).Text) = LCase(e.FullPath) Then
                songlist.Items(itemy.Index).Remove()
            End If
        Next
        For Each itemy In buffer.Items
            If LCase(itemy.SubItems(3).Text) = LCase(e.FullPath) Then
                buffer.Items(itemy.Index).Remove()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Shows the same shared xj that donate may show.
    ''' </summary>
    Private Sub aboutForm_RegisterClick() Handles aboutForm.RegisterClick
        xj.Show()
    End Sub
#End Region

End Class

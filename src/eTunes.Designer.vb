Partial Class eTunes
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(eTunes))
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Click Refresh To Get Song List", "", "", ""}, -1)
        Me.titlebar = New System.Windows.Forms.Panel
        Me.min = New System.Windows.Forms.Panel
        Me.x = New System.Windows.Forms.Panel
        Me.songmain = New System.Windows.Forms.ContextMenu
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.MenuItem20 = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.Label2 = New System.Windows.Forms.Label
        Me.playbutton = New System.Windows.Forms.Panel
        Me.refreshbutton = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.b2 = New System.Windows.Forms.Panel
        Me.b3 = New System.Windows.Forms.Panel
        Me.b4 = New System.Windows.Forms.Panel
        Me.b5 = New System.Windows.Forms.Panel
        Me.query = New System.Windows.Forms.TextBox
        Me.sbutton = New System.Windows.Forms.Panel
        Me.random = New System.Windows.Forms.Panel
        Me.cancelran = New System.Windows.Forms.Panel
        Me.ransongs = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.rands = New System.Windows.Forms.TrackBar
        Me.buffer = New System.Windows.Forms.ListView
        Me.bartist = New System.Windows.Forms.ColumnHeader
        Me.btitle = New System.Windows.Forms.ColumnHeader
        Me.bname = New System.Windows.Forms.ColumnHeader
        Me.bfullpath = New System.Windows.Forms.ColumnHeader
        Me.balbum = New System.Windows.Forms.ColumnHeader
        Me.bid = New System.Windows.Forms.ColumnHeader
        Me.editid3 = New System.Windows.Forms.Panel
        Me.ccomment = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.ctrack = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cyear = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.calbum = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cancelid3 = New System.Windows.Forms.Panel
        Me.ctitle = New System.Windows.Forms.TextBox
        Me.cartist = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.playlist = New System.Windows.Forms.Panel
        Me.systray = New System.Windows.Forms.ContextMenu
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.sysopen = New System.Windows.Forms.MenuItem
        Me.sysexit = New System.Windows.Forms.MenuItem
        Me.songedit = New System.Windows.Forms.ContextMenu
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.MenuItem29 = New System.Windows.Forms.MenuItem
        Me.MenuItem22 = New System.Windows.Forms.MenuItem
        Me.MenuItem23 = New System.Windows.Forms.MenuItem
        Me.MenuItem24 = New System.Windows.Forms.MenuItem
        Me.MenuItem25 = New System.Windows.Forms.MenuItem
        Me.MenuItem26 = New System.Windows.Forms.MenuItem
        Me.MenuItem28 = New System.Windows.Forms.MenuItem
        Me.MenuItem30 = New System.Windows.Forms.MenuItem
        Me.MenuItem27 = New System.Windows.Forms.MenuItem
        Me.Artist = New System.Windows.Forms.ColumnHeader
        Me.Title = New System.Windows.Forms.ColumnHeader
        Me.Filename = New System.Windows.Forms.ColumnHeader
        Me.fullpath = New System.Windows.Forms.ColumnHeader
        Me.album = New System.Windows.Forms.ColumnHeader
        Me.songlist = New System.Windows.Forms.ListView
        Me.Label10 = New System.Windows.Forms.Label
        Me.newnamepanel = New System.Windows.Forms.Panel
        Me.newname = New System.Windows.Forms.TextBox
        Me.xx = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Ok = New System.Windows.Forms.Label
        Me.titlebar.SuspendLayout()
        Me.random.SuspendLayout()
        CType(Me.rands, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.editid3.SuspendLayout()
        Me.newnamepanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'titlebar
        '
        Me.titlebar.BackgroundImage = CType(resources.GetObject("titlebar.BackgroundImage"), System.Drawing.Image)
        Me.titlebar.Controls.Add(Me.min)
        Me.titlebar.Controls.Add(Me.x)
        Me.titlebar.Location = New System.Drawing.Point(1, 1)
        Me.titlebar.Name = "titlebar"
        Me.titlebar.Size = New System.Drawing.Size(748, 25)
        Me.titlebar.TabIndex = 0
        '
        'min
        '
        Me.min.BackgroundImage = CType(resources.GetObject("min.BackgroundImage"), System.Drawing.Image)
        Me.min.Location = New System.Drawing.Point(672, 2)
        Me.min.Name = "min"
        Me.min.Size = New System.Drawing.Size(25, 23)
        Me.min.TabIndex = 0
        '
        'x
        '
        Me.x.BackgroundImage = CType(resources.GetObject("x.BackgroundImage"), System.Drawing.Image)
        Me.x.Location = New System.Drawing.Point(697, 2)
        Me.x.Name = "x"
        Me.x.Size = New System.Drawing.Size(24, 23)
        Me.x.TabIndex = 4
        '
        'songmain
        '
        Me.songmain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem5, Me.MenuItem6, Me.MenuItem14, Me.MenuItem20, Me.MenuItem18, Me.MenuItem19, Me.MenuItem7, Me.MenuItem13, Me.MenuItem9, Me.MenuItem10, Me.MenuItem11, Me.MenuItem12})
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 0
        Me.MenuItem5.Text = "Play Song"
        '
        'MenuItem6
        '
        Me.MenuItem6.Enabled = False
        Me.MenuItem6.Index = 1
        Me.MenuItem6.Text = "-"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 2
        Me.MenuItem14.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem15, Me.MenuItem16, Me.MenuItem17})
        Me.MenuItem14.Text = "Sort List By"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 0
        Me.MenuItem15.Text = "Artist"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 1
        Me.MenuItem16.Text = "Title"
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 2
        Me.MenuItem17.Text = "Filename"
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 3
        Me.MenuItem20.Text = "Refresh"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 4
        Me.MenuItem18.Text = "Show All Songs"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 5
        Me.MenuItem19.Text = "-"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 6
        Me.MenuItem7.MdiList = True
        Me.MenuItem7.Text = "Add to Playlist"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 7
        Me.MenuItem13.Text = "Hide Song"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 8
        Me.MenuItem9.Text = "Rename"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 9
        Me.MenuItem10.Text = "Delete"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 10
        Me.MenuItem11.Text = "-"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 11
        Me.MenuItem12.Text = "Properties"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(192, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Song List"
        '
        'playbutton
        '
        Me.playbutton.BackColor = System.Drawing.Color.Transparent
        Me.playbutton.BackgroundImage = CType(resources.GetObject("playbutton.BackgroundImage"), System.Drawing.Image)
        Me.playbutton.Location = New System.Drawing.Point(8, 56)
        Me.playbutton.Name = "playbutton"
        Me.playbutton.Size = New System.Drawing.Size(175, 75)
        Me.playbutton.TabIndex = 8
        '
        'refreshbutton
        '
        Me.refreshbutton.BackColor = System.Drawing.Color.Transparent
        Me.refreshbutton.BackgroundImage = CType(resources.GetObject("refreshbutton.BackgroundImage"), System.Drawing.Image)
        Me.refreshbutton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.refreshbutton.Location = New System.Drawing.Point(8, 128)
        Me.refreshbutton.Name = "refreshbutton"
        Me.refreshbutton.Size = New System.Drawing.Size(175, 50)
        Me.refreshbutton.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(0, 534)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 16)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "eTunes 2.8 Copyright 2005 Jon Parker"
        '
        'b2
        '
        Me.b2.BackColor = System.Drawing.Color.Transparent
        Me.b2.BackgroundImage = CType(resources.GetObject("b2.BackgroundImage"), System.Drawing.Image)
        Me.b2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.b2.Location = New System.Drawing.Point(8, 176)
        Me.b2.Name = "b2"
        Me.b2.Size = New System.Drawing.Size(175, 50)
        Me.b2.TabIndex = 18
        '
        'b3
        '
        Me.b3.BackColor = System.Drawing.Color.Transparent
        Me.b3.BackgroundImage = CType(resources.GetObject("b3.BackgroundImage"), System.Drawing.Image)
        Me.b3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.b3.Location = New System.Drawing.Point(8, 224)
        Me.b3.Name = "b3"
        Me.b3.Size = New System.Drawing.Size(175, 50)
        Me.b3.TabIndex = 19
        '
        'b4
        '
        Me.b4.BackColor = System.Drawing.Color.Transparent
        Me.b4.BackgroundImage = CType(resources.GetObject("b4.BackgroundImage"), System.Drawing.Image)
        Me.b4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.b4.Location = New System.Drawing.Point(8, 272)
        Me.b4.Name = "b4"
        Me.b4.Size = New System.Drawing.Size(175, 50)
        Me.b4.TabIndex = 20
        '
        'b5
        '
        Me.b5.BackColor = System.Drawing.Color.Transparent
        Me.b5.BackgroundImage = CType(resources.GetObject("b5.BackgroundImage"), System.Drawing.Image)
        Me.b5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.b5.Location = New System.Drawing.Point(8, 368)
        Me.b5.Name = "b5"
        Me.b5.Size = New System.Drawing.Size(175, 50)
        Me.b5.TabIndex = 21
        '
        'query
        '
        Me.query.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.query.Location = New System.Drawing.Point(192, 458)
        Me.query.Name = "query"
        Me.query.Size = New System.Drawing.Size(448, 20)
        Me.query.TabIndex = 23
        Me.query.Text = ""
        '
        'sbutton
        '
        Me.sbutton.BackColor = System.Drawing.Color.Transparent
        Me.sbutton.BackgroundImage = CType(resources.GetObject("sbutton.BackgroundImage"), System.Drawing.Image)
        Me.sbutton.Location = New System.Drawing.Point(640, 448)
        Me.sbutton.Name = "sbutton"
        Me.sbutton.Size = New System.Drawing.Size(88, 40)
        Me.sbutton.TabIndex = 24
        '
        'random
        '
        Me.random.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.random.BackgroundImage = CType(resources.GetObject("random.BackgroundImage"), System.Drawing.Image)
        Me.random.Controls.Add(Me.cancelran)
        Me.random.Controls.Add(Me.ransongs)
        Me.random.Controls.Add(Me.Label3)
        Me.random.Controls.Add(Me.rands)
        Me.random.Location = New System.Drawing.Point(16, 312)
        Me.random.Name = "random"
        Me.random.Size = New System.Drawing.Size(328, 96)
        Me.random.TabIndex = 26
        Me.random.Visible = False
        '
        'cancelran
        '
        Me.cancelran.BackColor = System.Drawing.Color.Transparent
        Me.cancelran.BackgroundImage = CType(resources.GetObject("cancelran.BackgroundImage"), System.Drawing.Image)
        Me.cancelran.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cancelran.Location = New System.Drawing.Point(224, 54)
        Me.cancelran.Name = "cancelran"
        Me.cancelran.Size = New System.Drawing.Size(88, 24)
        Me.cancelran.TabIndex = 3
        '
        'ransongs
        '
        Me.ransongs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ransongs.Location = New System.Drawing.Point(152, 56)
        Me.ransongs.Name = "ransongs"
        Me.ransongs.Size = New System.Drawing.Size(56, 20)
        Me.ransongs.TabIndex = 2
        Me.ransongs.Text = ""
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(144, 32)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Number of Songs:"
        '
        'rands
        '
        Me.rands.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.rands.LargeChange = 1
        Me.rands.Location = New System.Drawing.Point(16, 8)
        Me.rands.Maximum = 25
        Me.rands.Minimum = 1
        Me.rands.Name = "rands"
        Me.rands.Size = New System.Drawing.Size(296, 45)
        Me.rands.TabIndex = 0
        Me.rands.Value = 1
        '
        'buffer
        '
        Me.buffer.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.bartist, Me.btitle, Me.bname, Me.bfullpath, Me.balbum, Me.bid})
        Me.buffer.Enabled = False
        Me.buffer.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.buffer.Location = New System.Drawing.Point(800, 480)
        Me.buffer.Name = "buffer"
        Me.buffer.Size = New System.Drawing.Size(8, 8)
        Me.buffer.TabIndex = 27
        Me.buffer.TabStop = False
        Me.buffer.View = System.Windows.Forms.View.List
        Me.buffer.Visible = False
        '
        'editid3
        '
        Me.editid3.BackgroundImage = CType(resources.GetObject("editid3.BackgroundImage"), System.Drawing.Image)
        Me.editid3.Controls.Add(Me.ccomment)
        Me.editid3.Controls.Add(Me.Label9)
        Me.editid3.Controls.Add(Me.ctrack)
        Me.editid3.Controls.Add(Me.Label8)
        Me.editid3.Controls.Add(Me.cyear)
        Me.editid3.Controls.Add(Me.Label7)
        Me.editid3.Controls.Add(Me.calbum)
        Me.editid3.Controls.Add(Me.Label6)
        Me.editid3.Controls.Add(Me.cancelid3)
        Me.editid3.Controls.Add(Me.ctitle)
        Me.editid3.Controls.Add(Me.cartist)
        Me.editid3.Controls.Add(Me.Label4)
        Me.editid3.Controls.Add(Me.Label5)
        Me.editid3.Location = New System.Drawing.Point(16, 264)
        Me.editid3.Name = "editid3"
        Me.editid3.Size = New System.Drawing.Size(328, 250)
        Me.editid3.TabIndex = 28
        Me.editid3.Visible = False
        '
        'ccomment
        '
        Me.ccomment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ccomment.Location = New System.Drawing.Point(104, 176)
        Me.ccomment.Name = "ccomment"
        Me.ccomment.Size = New System.Drawing.Size(184, 20)
        Me.ccomment.TabIndex = 13
        Me.ccomment.Text = ""
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(16, 176)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 24)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Comments:"
        '
        'ctrack
        '
        Me.ctrack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ctrack.Location = New System.Drawing.Point(72, 136)
        Me.ctrack.Name = "ctrack"
        Me.ctrack.Size = New System.Drawing.Size(88, 20)
        Me.ctrack.TabIndex = 11
        Me.ctrack.Text = ""
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(16, 136)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 24)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Track:"
        '
        'cyear
        '
        Me.cyear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cyear.Location = New System.Drawing.Point(216, 136)
        Me.cyear.Name = "cyear"
        Me.cyear.Size = New System.Drawing.Size(80, 20)
        Me.cyear.TabIndex = 9
        Me.cyear.Text = ""
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(168, 136)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 24)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Year:"
        '
        'calbum
        '
        Me.calbum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.calbum.Location = New System.Drawing.Point(72, 96)
        Me.calbum.Name = "calbum"
        Me.calbum.Size = New System.Drawing.Size(224, 20)
        Me.calbum.TabIndex = 7
        Me.calbum.Text = ""
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(16, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 24)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Album:"
        '
        'cancelid3
        '
        Me.cancelid3.BackColor = System.Drawing.Color.Transparent
        Me.cancelid3.BackgroundImage = CType(resources.GetObject("cancelid3.BackgroundImage"), System.Drawing.Image)
        Me.cancelid3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cancelid3.Location = New System.Drawing.Point(224, 216)
        Me.cancelid3.Name = "cancelid3"
        Me.cancelid3.Size = New System.Drawing.Size(88, 24)
        Me.cancelid3.TabIndex = 5
        '
        'ctitle
        '
        Me.ctitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ctitle.Location = New System.Drawing.Point(72, 56)
        Me.ctitle.Name = "ctitle"
        Me.ctitle.Size = New System.Drawing.Size(224, 20)
        Me.ctitle.TabIndex = 4
        Me.ctitle.Text = ""
        '
        'cartist
        '
        Me.cartist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cartist.Location = New System.Drawing.Point(72, 24)
        Me.cartist.Name = "cartist"
        Me.cartist.Size = New System.Drawing.Size(224, 20)
        Me.cartist.TabIndex = 3
        Me.cartist.Text = ""
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 24)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Artist:"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 24)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Title:"
        '
        'playlist
        '
        Me.playlist.BackColor = System.Drawing.Color.Transparent
        Me.playlist.BackgroundImage = CType(resources.GetObject("playlist.BackgroundImage"), System.Drawing.Image)
        Me.playlist.Cursor = System.Windows.Forms.Cursors.Hand
        Me.playlist.Location = New System.Drawing.Point(8, 320)
        Me.playlist.Name = "playlist"
        Me.playlist.Size = New System.Drawing.Size(175, 50)
        Me.playlist.TabIndex = 29
        '
        'systray
        '
        Me.systray.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem3, Me.MenuItem4, Me.MenuItem1, Me.MenuItem2, Me.sysopen, Me.sysexit})
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 0
        Me.MenuItem3.Text = "Visit jonparker.example"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 1
        Me.MenuItem4.Text = "-"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 2
        Me.MenuItem1.Text = "Play Random Song"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 3
        Me.MenuItem2.Text = "-"
        '
        'sysopen
        '
        Me.sysopen.Index = 4
        Me.sysopen.Text = "Open eTunes"
        '
        'sysexit
        '
        Me.sysexit.Index = 5
        Me.sysexit.Text = "Exit"
        '
        'songedit
        '
        Me.songedit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem21, Me.MenuItem29, Me.MenuItem22, Me.MenuItem26, Me.MenuItem28, Me.MenuItem30, Me.MenuItem27})
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 0
        Me.MenuItem21.Text = "Play Song"
        '
        'MenuItem29
        '
        Me.MenuItem29.Index = 1
        Me.MenuItem29.Text = "-"
        '
        'MenuItem22
        '
        Me.MenuItem22.Index = 2
        Me.MenuItem22.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem23, Me.MenuItem24, Me.MenuItem25})
        Me.MenuItem22.Text = "Sort List By"
        '
        'MenuItem23
        '
        Me.MenuItem23.Index = 0
        Me.MenuItem23.Text = "Artist"
        '
        'MenuItem24
        '
        Me.MenuItem24.Index = 1
        Me.MenuItem24.Text = "Title"
        '
        'MenuItem25
        '
        Me.MenuItem25.Index = 2
        Me.MenuItem25.Text = "Filename"
        '
        'MenuItem26
        '
        Me.MenuItem26.Index = 3
        Me.MenuItem26.Text = "Show All Songs"
        '
        'MenuItem28
        '
        Me.MenuItem28.Index = 4
        Me.MenuItem28.Text = "Remove From List"
        '
        'MenuItem30
        '
        Me.MenuItem30.Index = 5
        Me.MenuItem30.Text = "-"
        '
        'MenuItem27
        '
        Me.MenuItem27.Index = 6
        Me.MenuItem27.Text = "Properties"
        '
        'Artist
        '
        Me.Artist.Text = "Artist"
        Me.Artist.Width = 113
        '
        'Title
        '
        Me.Title.Text = "Title"
        Me.Title.Width = 202
        '
        'Filename
        '
        Me.Filename.Text = "Filename"
        Me.Filename.Width = 227
        '
        'fullpath
        '
        Me.fullpath.Text = "File Location"
        Me.fullpath.Width = 0
        '
        'album
        '
        Me.album.Text = "Album"
        Me.album.Width = 100
        '
        'songlist
        '
        Me.songlist.BackColor = System.Drawing.Color.White
        Me.songlist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.songlist.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Artist, Me.Title, Me.Filename, Me.fullpath, Me.album})
        Me.songlist.ContextMenu = Me.songmain
        Me.songlist.FullRowSelect = True
        Me.songlist.GridLines = True
        Me.songlist.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
        Me.songlist.Location = New System.Drawing.Point(192, 48)
        Me.songlist.Name = "songlist"
        Me.songlist.Size = New System.Drawing.Size(544, 400)
        Me.songlist.TabIndex = 4
        Me.songlist.View = System.Windows.Forms.View.Details
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Location = New System.Drawing.Point(199, 534)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(551, 16)
        Me.Label10.TabIndex = 30
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'newnamepanel
        '
        Me.newnamepanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.newnamepanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.newnamepanel.Controls.Add(Me.newname)
        Me.newnamepanel.Controls.Add(Me.xx)
        Me.newnamepanel.Controls.Add(Me.Label11)
        Me.newnamepanel.Controls.Add(Me.Ok)
        Me.newnamepanel.Location = New System.Drawing.Point(408, 360)
        Me.newnamepanel.Name = "newnamepanel"
        Me.newnamepanel.Size = New System.Drawing.Size(320, 96)
        Me.newnamepanel.TabIndex = 31
        Me.newnamepanel.Visible = False
        '
        'newname
        '
        Me.newname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.newname.Location = New System.Drawing.Point(16, 32)
        Me.newname.Name = "newname"
        Me.newname.Size = New System.Drawing.Size(296, 20)
        Me.newname.TabIndex = 13
        Me.newname.TabStop = False
        Me.newname.Text = ""
        '
        'xx
        '
        Me.xx.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xx.Location = New System.Drawing.Point(8, 4)
        Me.xx.Name = "xx"
        Me.xx.Size = New System.Drawing.Size(240, 16)
        Me.xx.TabIndex = 12
        Me.xx.Text = "New Name:"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label11.Font = New System.Drawing.Font("Arial Black", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Image = CType(resources.GetObject("Label11.Image"), System.Drawing.Image)
        Me.Label11.Location = New System.Drawing.Point(224, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 24)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Cancel"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ok
        '
        Me.Ok.BackColor = System.Drawing.Color.Transparent
        Me.Ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ok.Font = New System.Drawing.Font("Arial Black", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ok.Image = CType(resources.GetObject("Ok.Image"), System.Drawing.Image)
        Me.Ok.Location = New System.Drawing.Point(128, 64)
        Me.Ok.Name = "Ok"
        Me.Ok.Size = New System.Drawing.Size(88, 24)
        Me.Ok.TabIndex = 11
        Me.Ok.Text = "Ok"
        Me.Ok.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'eTunes
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(750, 550)
        Me.Controls.Add(Me.newnamepanel)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.editid3)
        Me.Controls.Add(Me.buffer)
        Me.Controls.Add(Me.random)
        Me.Controls.Add(Me.sbutton)
        Me.Controls.Add(Me.b5)
        Me.Controls.Add(Me.b4)
        Me.Controls.Add(Me.b3)
        Me.Controls.Add(Me.b2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.refreshbutton)
        Me.Controls.Add(Me.playbutton)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.titlebar)
        Me.Controls.Add(Me.playlist)
        Me.Controls.Add(Me.query)
        Me.Controls.Add(Me.songlist)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "eTunes"
        Me.Text = "eTunes 2.8"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.titlebar.ResumeLayout(False)
        Me.random.ResumeLayout(False)
        CType(Me.rands, System.ComponentModel.ISupportInitialize).EndInit()
        Me.editid3.ResumeLayout(False)
        Me.newnamepanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents titlebar As System.Windows.Forms.Panel
    Friend WithEvents min As System.Windows.Forms.Panel
    Friend WithEvents x As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents playbutton As System.Windows.Forms.Panel
    Friend WithEvents refreshbutton As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents b2 As System.Windows.Forms.Panel
    Friend WithEvents b3 As System.Windows.Forms.Panel
    Friend WithEvents b4 As System.Windows.Forms.Panel
    Friend WithEvents b5 As System.Windows.Forms.Panel
    Friend WithEvents sbutton As System.Windows.Forms.Panel
    Friend WithEvents query As System.Windows.Forms.TextBox
    Friend WithEvents random As System.Windows.Forms.Panel
    Friend WithEvents rands As System.Windows.Forms.TrackBar
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ransongs As System.Windows.Forms.TextBox
    Friend WithEvents buffer As System.Windows.Forms.ListView
    Friend WithEvents bartist As System.Windows.Forms.ColumnHeader
    Friend WithEvents btitle As System.Windows.Forms.ColumnHeader
    Friend WithEvents bname As System.Windows.Forms.ColumnHeader
    Friend WithEvents bfullpath As System.Windows.Forms.ColumnHeader
    Friend WithEvents balbum As System.Windows.Forms.ColumnHeader
    Friend WithEvents bid As System.Windows.Forms.ColumnHeader
    Friend WithEvents cancelran As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cartist As System.Windows.Forms.TextBox
    Friend WithEvents ctitle As System.Windows.Forms.TextBox
    Friend WithEvents cancelid3 As System.Windows.Forms.Panel
    Friend WithEvents editid3 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ctrack As System.Windows.Forms.TextBox
    Friend WithEvents cyear As System.Windows.Forms.TextBox
    Friend WithEvents calbum As System.Windows.Forms.TextBox
    Friend WithEvents ccomment As System.Windows.Forms.TextBox
    Friend WithEvents playlist As System.Windows.Forms.Panel
    Friend WithEvents systray As System.Windows.Forms.ContextMenu
    Friend WithEvents sysexit As System.Windows.Forms.MenuItem
    Friend WithEvents sysopen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents songmain As System.Windows.Forms.ContextMenu
    Friend WithEvents songedit As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem25 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem27 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem28 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem29 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem30 As System.Windows.Forms.MenuItem
    Friend WithEvents Artist As System.Windows.Forms.ColumnHeader
    Friend WithEvents Title As System.Windows.Forms.ColumnHeader
    Friend WithEvents Filename As System.Windows.Forms.ColumnHeader
    Friend WithEvents fullpath As System.Windows.Forms.ColumnHeader
    Friend WithEvents album As System.Windows.Forms.ColumnHeader
    Friend WithEvents songlist As System.Windows.Forms.ListView
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Ok As System.Windows.Forms.Label
    Friend WithEvents xx As System.Windows.Forms.Label
    Friend WithEvents newname As System.Windows.Forms.TextBox
    Friend WithEvents newnamepanel As System.Windows.Forms.Panel

End Class

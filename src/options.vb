''' <summary>
''' The options window: the music folder ("Main", "Folder") and options 1 grid lines, 2
''' multi-select, 3 IME and 4 refresh at start, shown from and saved to eTunes.settings. Save raises
''' data with the four options, and the main window applies them and reloads the folder.
''' </summary>
Public Class options
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Carries the four check box states exactly as they were saved. The folder is not among them
    ''' and travels only through settings.
    ''' </summary>
    Public Event data(ByVal gridLines As Boolean, ByVal multiSelect As Boolean, ByVal imeOn As Boolean, ByVal refreshAtStart As Boolean)

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents folder As System.Windows.Forms.TextBox
    Friend WithEvents o1 As System.Windows.Forms.CheckBox
    Friend WithEvents o2 As System.Windows.Forms.CheckBox
    Friend WithEvents o3 As System.Windows.Forms.CheckBox
    Friend WithEvents o4 As System.Windows.Forms.CheckBox
    Friend WithEvents save As System.Windows.Forms.Button
    Friend WithEvents cancel As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.folder = New System.Windows.Forms.TextBox
        Me.o1 = New System.Windows.Forms.CheckBox
        Me.o2 = New System.Windows.Forms.CheckBox
        Me.o3 = New System.Windows.Forms.CheckBox
        Me.o4 = New System.Windows.Forms.CheckBox
        Me.save = New System.Windows.Forms.Button
        Me.cancel = New System.Windows.Forms.Button
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Size = New System.Drawing.Size(304, 16)
        Me.Label1.Text = "Folder containing your music files:"
        Me.folder.Location = New System.Drawing.Point(8, 28)
        Me.folder.Size = New System.Drawing.Size(304, 20)
        Me.o1.Location = New System.Drawing.Point(8, 56)
        Me.o1.Size = New System.Drawing.Size(304, 20)
        Me.o1.Text = "Show grid lines"
        Me.o2.Location = New System.Drawing.Point(8, 78)
        Me.o2.Size = New System.Drawing.Size(304, 20)
        Me.o2.Text = "Select more than one song"
        Me.o3.Location = New System.Drawing.Point(8, 100)
        Me.o3.Size = New System.Drawing.Size(304, 20)
        Me.o3.Text = "Turn IME on"
        Me.o4.Location = New System.Drawing.Point(8, 122)
        Me.o4.Size = New System.Drawing.Size(304, 20)
        Me.o4.Text = "Refresh the song list at start"
        Me.save.Location = New System.Drawing.Point(152, 152)
        Me.save.Size = New System.Drawing.Size(76, 24)
        Me.save.Text = "Save"
        Me.cancel.Location = New System.Drawing.Point(236, 152)
        Me.cancel.Size = New System.Drawing.Size(76, 24)
        Me.cancel.Text = "Cancel"
        Me.AcceptButton = Me.save
        Me.ClientSize = New System.Drawing.Size(320, 184)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.folder, Me.o1, Me.o2, Me.o3, Me.o4, Me.save, Me.cancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Options"
    End Sub

    ''' <summary>
    ''' VisibleChanged fires on hide as well as show, and only showing reloads, so each opening
    ''' discards unsaved edits. A missing key or one that is not a Boolean gives the defaults: 1, 2
    ''' and 4 checked, 3 unchecked.
    ''' </summary>
    Private Sub options_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Not Me.Visible Then Exit Sub
        folder.Text = settings.ReadString("Main", "Folder", "")
        o1.Checked = settings.ReadBoolean("Main", "1", True)
        o2.Checked = settings.ReadBoolean("Main", "2", True)
        o3.Checked = settings.ReadBoolean("Main", "3", False)
        o4.Checked = settings.ReadBoolean("Main", "4", True)
    End Sub

    Private Sub save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save.Click
        settings.Write("Main", "Folder", folder.Text)
        ' The Booleans pass through Write's string parameter as True or False, which ReadBoolean's
        ' CBool reads back.
        settings.Write("Main", "1", o1.Checked)
        settings.Write("Main", "2", o2.Checked)
        settings.Write("Main", "3", o3.Checked)
        settings.Write("Main", "4", o4.Checked)
        ' Hide raises VisibleChanged with Visible False, which returns before reloading, so the
        ' boxes still hold the values just saved when data is raised.
        Me.Hide()
        RaiseEvent data(o1.Checked, o2.Checked, o3.Checked, o4.Checked)
    End Sub

    Private Sub cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The main window keeps this one form for its whole life, so closing only hides it.
    ''' </summary>
    Private Sub options_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub
        e.Cancel = True
        Me.Hide()
    End Sub
End Class

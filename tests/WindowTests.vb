''' <summary>The tray, about and registration, moving the window.</summary>
Public Class WindowTests
    <Fact>
    Public Sub MinimizeHidesToTrayAndTrayRestores()
        Dim f As eTunes.eTunes = Open()
        ' Minimizing hides the form; double-clicking the tray icon shows it again in the Normal
        ' state.
        Run(f, "min_Click")
        Assert.False(f.Visible)
        Run(f, "TrayIcon_DoubleClick")
        Assert.True(f.Visible)
        Assert.Equal(FormWindowState.Normal, f.WindowState)
        ' Closing first asks about exiting. Answering No keeps the form visible.
        Assert.Contains("exit", Answer(DialogResult.No, Sub() Run(f, "x_Click")))
        Assert.True(f.Visible)
        f.Hide()
        Run(f, "sysopen_Click")
        Assert.True(f.Visible)
    End Sub

    <Fact>
    Public Sub AboutOpensRegistrationWhichStoresWhatDonateChecksAndClears()
        Dim f As eTunes.eTunes = Open()
        Run(f, "b5_Click")
        Dim about As Form = CType(Field(f, "aboutForm"), Form)
        Assert.True(about.Visible)
        ' The about form's label carries the version text "eTunes 2.8".
        Assert.Contains("eTunes 2.8", CType(Field(about, "Label1"), Label).Text)
        Run(about, "register_Click")
        Dim register As Form = eTunes.eTunes.xj
        Assert.True(register.Visible)
        CType(Field(register, "regname"), TextBox).Text = "Someone"
        CType(Field(register, "regcode"), TextBox).Text = "1234567"
        ' Ok_Click stores the entered name and sets Key to True.
        Run(register, "Ok_Click")
        Assert.Equal("Someone", eTunes.eTunes.settings.ReadString("Main", "RegName", ""))
        Assert.True(eTunes.eTunes.settings.ReadBoolean("Main", "Key", False))
        ' Running donate clears the registration: registerd becomes False, Key reads False and
        ' RegCode reads as its default.
        Run(f, "donate")
        Assert.False(eTunes.eTunes.registerd)
        Assert.False(eTunes.eTunes.settings.ReadBoolean("Main", "Key", True))
        Assert.Equal("No", eTunes.eTunes.settings.ReadString("Main", "RegCode", "No"))
        Run(f, "b5_Click")
        ' A second b5_Click leaves the about form hidden.
        Assert.False(about.Visible)
        register.Hide()
    End Sub

    <Fact>
    Public Sub TitlebarDragMovesTheWindowAndHoverChangesImage()
        Dim f As eTunes.eTunes = Open()
        ' The press lands at (10,5) inside the title bar. Moving the cursor to screen point
        ' (300,200) puts the window at 300−10, 200−5, which is (290,195).
        Run(f, "titlebar_MouseDown", f.titlebar, New MouseEventArgs(MouseButtons.Left, 1, 10, 5, 0))
        Cursor.Position = New Drawing.Point(300, 200)
        Run(f, "titlebar_MouseMove", f.titlebar, New MouseEventArgs(MouseButtons.Left, 0, 0, 0, 0))
        Assert.Equal(New Drawing.Point(290, 195), f.Location)
        Dim before As Drawing.Image = f.b2.BackgroundImage
        ' Hovering replaces the background image with a different image object.
        Run(f, "b2_MouseEnter")
        Assert.NotSame(before, f.b2.BackgroundImage)
    End Sub
End Class

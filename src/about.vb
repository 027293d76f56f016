''' <summary>
''' The about window, toggled by the main window's b5 button. Register raises RegisterClick, and
''' the main window then opens the registration form.
''' </summary>
Public Class about
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Raised with no arguments. The form neither hides nor opens anything itself, so it stays
    ''' shown while the handler runs.
    ''' </summary>
    Public Event RegisterClick()

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents register As System.Windows.Forms.Button
    Friend WithEvents closeabout As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.register = New System.Windows.Forms.Button
        Me.closeabout = New System.Windows.Forms.Button
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Size = New System.Drawing.Size(264, 48)
        Me.Label1.Text = "eTunes 2.8" & vbCrLf & "Copyright 2005 Jon Parker"
        Me.register.Location = New System.Drawing.Point(112, 64)
        Me.register.Size = New System.Drawing.Size(76, 24)
        Me.register.Text = "Register"
        Me.closeabout.Location = New System.Drawing.Point(196, 64)
        Me.closeabout.Size = New System.Drawing.Size(76, 24)
        Me.closeabout.Text = "Close"
        Me.ClientSize = New System.Drawing.Size(280, 96)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.register, Me.closeabout})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About eTunes"
    End Sub

    Private Sub register_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles register.Click
        RaiseEvent RegisterClick()
    End Sub

    Private Sub closeabout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closeabout.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' A user close only hides the form, so the same instance can be shown again at the next
    ''' toggle.
    ''' </summary>
    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub
        e.Cancel = True
        Me.Hide()
    End Sub
End Class

''' <summary>
''' The registration form. It stores the name and code as "Main" "RegName" and "RegCode", with
''' "Key" True, in eTunes.settings. donate() checks them at the next start and clears them when
''' they are wrong.
''' </summary>
Public Class Form3
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' Whatever these two boxes hold when Ok is clicked is stored as it stands, empty text
    ''' included.
    ''' </summary>
    Friend WithEvents regname As System.Windows.Forms.TextBox
    Friend WithEvents regcode As System.Windows.Forms.TextBox
    Friend WithEvents Ok As System.Windows.Forms.Button
    Friend WithEvents cancel As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.regname = New System.Windows.Forms.TextBox
        Me.regcode = New System.Windows.Forms.TextBox
        Me.Ok = New System.Windows.Forms.Button
        Me.cancel = New System.Windows.Forms.Button
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Size = New System.Drawing.Size(304, 32)
        Me.Label1.Text = "Please register eTunes. Your name and code are checked the next time eTunes starts."
        Me.Label2.Location = New System.Drawing.Point(8, 48)
        Me.Label2.Size = New System.Drawing.Size(56, 20)
        Me.Label2.Text = "Name:"
        Me.regname.Location = New System.Drawing.Point(64, 46)
        Me.regname.Size = New System.Drawing.Size(248, 20)
        Me.Label3.Location = New System.Drawing.Point(8, 76)
        Me.Label3.Size = New System.Drawing.Size(56, 20)
        Me.Label3.Text = "Code:"
        Me.regcode.Location = New System.Drawing.Point(64, 74)
        Me.regcode.Size = New System.Drawing.Size(248, 20)
        Me.Ok.Location = New System.Drawing.Point(152, 104)
        Me.Ok.Size = New System.Drawing.Size(76, 24)
        Me.Ok.Text = "Ok"
        Me.cancel.Location = New System.Drawing.Point(236, 104)
        Me.cancel.Size = New System.Drawing.Size(76, 24)
        Me.cancel.Text = "Cancel"
        Me.AcceptButton = Me.Ok
        Me.ClientSize = New System.Drawing.Size(320, 136)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.Label2, Me.regname, Me.Label3, Me.regcode, Me.Ok, Me.cancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Register eTunes"
    End Sub

    Private Sub Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ok.Click
        ' Each Write reloads and saves the settings file again, so these are three separate saves.
        ' Nothing here checks the code, and Key is stored as the text True.
        settings.Write("Main", "RegName", regname.Text)
        settings.Write("Main", "RegCode", regcode.Text)
        settings.Write("Main", "Key", True)
        Me.Hide()
    End Sub

    Private Sub cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel.Click
        Me.Hide()
    End Sub

    Private Sub Form3_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only a close by the user becomes a hide. Other reasons, such as the application ending,
        ' pass through so the form can really close.
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub
        e.Cancel = True
        Me.Hide()
    End Sub
End Class

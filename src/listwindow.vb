' Shows playlist names, taken from the section names that listx returns, in a borderless window,
' and lets the user pick, create, rename or delete one. Picking a name raises GetData with that
' name and hides the window. Creating, renaming or deleting rebuilds the list from listx and
' raises songmainfill. Create and rename share the namebox panel, and the createnew flag tells the
' Ok handler which of the two to do. Dragging Panel1 moves the window.
Imports System.IO

Public Class listwindow
    ''' <summary>
    ''' The list is filled once when the form loads. After that, each handler that changes playlists
    ''' clears and rebuilds it.
    ''' </summary>
    Private Sub playlist_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim item As String
        For Each item In listx.GetSectionNames()
            playbox.Items.Add(item)

        Next
    End Sub
    '===============================BORDERLESS METHOD=====================================
    Dim mouse_offset As Point
    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Panel1.MouseDown
        ' Stores the negated click point inside Panel1. For example, a click at (10,5) stores
        ' (-10,-5).
        mouse_offset = New Point(-e.X, -e.Y)
    End Sub
    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Panel1.MouseMove
        If e.Button = MouseButtons.Left Then
            Dim mousepos As Point = sender.findform.MousePosition
            ' With the cursor at screen (300,200), the form moves to (290,195), so the point that
            ' was grabbed stays under the cursor.
            mousepos.Offset(mouse_offset.X, mouse_offset.Y)
            sender.findform.Location = mousepos
        End If
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        Me.Hide()
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        ' The window hides only when a name is selected, so GetData never carries an empty choice.
        If playbox.SelectedItems.Count > 0 Then
            RaiseEvent GetData(playbox.SelectedItem)
            Me.Hide()
        End If
    End Sub
    ''' <summary>
    ''' Set by the create and rename handlers and read by Ok_Click_1 to choose between creating and
    ''' renaming.
    ''' </summary>
    Private createnew As Boolean
    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click
        createnew = True
        Label7.Text = "Name for New Playlist"
        nameboxtext.Text = Nothing
        namebox.Show()
    End Sub
    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click
        namebox.Hide()
        playbox.Enabled = True
    End Sub
    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click

        If playbox.SelectedItems.Count < 1 Then
            MsgBox("No list selected", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Label7.Text = "New Name:"
        createnew = False
        nameboxtext.Text = playbox.SelectedItem
        ' The list stays disabled while renaming, so SelectedItem still holds the old name when Ok
        ' reads it. Cancel (Label9) enables it again.
        playbox.Enabled = False
        namebox.Show()
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        If playbox.SelectedItems.Count > 0 Then
            playbox.Enabled = False
            ' The list is disabled while the confirmation box is open.
            If MsgBox("Are you sure you want to delete the playlist " & playbox.SelectedItem & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                listx.DeleteSection(playbox.SelectedItem)
            End If
            playbox.Enabled = True
        End If
        ' The list is rebuilt and songmainfill is raised even when nothing was selected or the
        ' deletion was declined.
        playbox.Items.Clear()
        Dim item As String
        For Each item In listx.GetSectionNames()
            playbox.Items.Add(item)

        Next
        RaiseEvent songmainfill()
    End Sub

    Private Sub Ok_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ok.Click

        ' Names of up to 25 characters pass, and 26 or more are rejected.
        If nameboxtext.Text.Length > 25 Then
            MsgBox("Please limit playlist name to less than 25 characters", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If createnew = True Then
            Dim item As String
            ' The new section is made by writing a placeholder key and then removing that key
            ' again.
            listx.Write(nameboxtext.Text, "NewPlayList", "")
            listx.DeleteKey(nameboxtext.Text, "NewPlayList")
            playbox.Items.Clear()
            For Each item In listx.GetSectionNames()
                playbox.Items.Add(item)

            Next
            namebox.Hide()
            RaiseEvent songmainfill()

            Exit Sub
        End If
        If createnew = False Then
            Dim item As String
            ' The result is treated as key names separated by null characters. Each key is then
            ' written under the new name with a single space as its value.
            Dim Iniline As String = INIAccess.INIRead(Directory.GetCurrentDirectory & "/playlist.dll", playbox.SelectedItem, Nothing, "")

            Iniline = Iniline.Replace(vbNullChar, "*")

            ' For example, "a" & vbNullChar & "b" becomes "a*b" and splits into "a" and "b".
            Dim lines() As String = Iniline.Split("*")

            For Each item1 As String In lines

                listx.Write(nameboxtext.Text, item1, " ")
            Next
            ' The keys are copied to the new name first. The old section is deleted only after
            ' that, while the selected item still holds the old name, and not when the new name
            ' is the same section.
            If LCase(nameboxtext.Text) <> LCase(playbox.SelectedItem) Then listx.DeleteSection(playbox.SelectedItem)
            playbox.Items.Clear()
            For Each item In listx.GetSectionNames()
                playbox.Items.Add(item)

            Next
            namebox.Hide()
            playbox.Enabled = True
            RaiseEvent songmainfill()
        End If
    End Sub

    'Event Raisers
    Private Sub playbox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles playbox.DoubleClick
        If playbox.SelectedItems.Count > 0 Then
            RaiseEvent GetData(playbox.SelectedItem)
            Me.Hide()

        End If
    End Sub
    ''' <summary>
    ''' Carries the chosen playlist name to the listener.
    ''' </summary>
    Public Event GetData(ByVal dataString As String)
    ''' <summary>
    ''' Raised after any create, rename or delete, so the listener can reload its playlist data.
    ''' </summary>
    Public Event songmainfill()
End Class

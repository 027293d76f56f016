Imports System.Reflection

''' <summary>
''' The tests run in a scratch folder (tests/run makes it), which eTunes takes as its current
''' directory for eTunes.ini and playlist.dll. Handlers are private, so they are called by name.
''' </summary>
Module Helpers
    Public ReadOnly Music As String = Path.Combine(Directory.GetCurrentDirectory(), "music")

    ''' <summary>An ID3v1.1 tag with the given fields, as a tagging program writes it.</summary>
    Public Function TagBytes(ByVal title As String, ByVal artist As String, ByVal album As String, ByVal track As Byte) As Byte()
        Dim tag(127) As Byte
        System.Text.Encoding.ASCII.GetBytes("TAG").CopyTo(tag, 0)
        System.Text.Encoding.ASCII.GetBytes(title).CopyTo(tag, 3)
        System.Text.Encoding.ASCII.GetBytes(artist).CopyTo(tag, 33)
        System.Text.Encoding.ASCII.GetBytes(album).CopyTo(tag, 63)
        System.Text.Encoding.ASCII.GetBytes("1970").CopyTo(tag, 93)
        tag(126) = track
        tag(127) = 17
        Return tag
    End Function

    Public Sub WriteSong(ByVal name As String, ByVal title As String, ByVal artist As String, ByVal album As String)
        Dim data(199) As Byte
        File.WriteAllBytes(Path.Combine(Music, name), data.Concat(TagBytes(title, artist, album, 1)).ToArray())
    End Sub

    ''' <summary>
    ''' A fresh library of three songs, a fresh playlist file and settings that point at the folder.
    ''' </summary>
    Public Sub NewLibrary()
        If Directory.Exists(Music) Then Directory.Delete(Music, True)
        Directory.CreateDirectory(Music)
        WriteSong("yesterday.mp3", "Yesterday", "The Beatles", "Help!")
        WriteSong("jude.mp3", "Hey Jude", "The Beatles", "Single")
        WriteSong("imagine.mp3", "Imagine", "John Lennon", "Imagine")
        File.Delete("eTunes.ini")
        File.Delete("playlist.dll")
        eTunes.eTunes.settings.Write("Main", "Folder", Music)
    End Sub

    ''' <summary>
    ''' The main window, started as the program starts it, with the library loaded. Folder
    ''' watching is turned off so that the tests call the watcher's handlers themselves.
    ''' </summary>
    Public Function Open() As eTunes.eTunes
        NewLibrary()
        Dim f As eTunes.eTunes = Fresh()
        f.Show()
        Watcher(f).EnableRaisingEvents = False
        Return f
    End Function

    Private Last As eTunes.eTunes

    ''' <summary>
    ''' A new main window. The previous test's window is closed first, so that a message box,
    ''' which repaints every open window, finds none in the state that test left.
    ''' </summary>
    Public Function Fresh() As eTunes.eTunes
        If Last IsNot Nothing Then
            Dim tray As NotifyIcon = CType(Field(Last, "TrayIcon"), NotifyIcon)
            If tray IsNot Nothing Then tray.Visible = False
            Last.Dispose()
        End If
        Last = New eTunes.eTunes
        Return Last
    End Function

    Public Function Watcher(ByVal f As eTunes.eTunes) As FileSystemWatcher
        Return CType(f.GetType().GetProperty("songw", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f, Nothing), FileSystemWatcher)
    End Function

    Public Function Field(ByVal o As Object, ByVal name As String) As Object
        Dim p As PropertyInfo = o.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        If p IsNot Nothing Then Return p.GetValue(o, Nothing)
        Return o.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(o)
    End Function

    ''' <summary>Calls a private method; handlers get a sender and empty event arguments.</summary>
    Public Function Run(ByVal o As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Dim m As MethodInfo = o.GetType().GetMethods(BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).First(Function(x) x.Name = name AndAlso (x.GetParameters().Length = args.Length Or (args.Length = 0 And x.GetParameters().Length = 2)))
        If args.Length = 0 And m.GetParameters().Length = 2 Then args = New Object() {o, EventArgs.Empty}
        Try
            Return m.Invoke(o, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    Public Function Rows(ByVal list As ListView) As String()
        Return list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & "|" & i.SubItems(1).Text & "|" & i.SubItems(2).Text).ToArray()
    End Function

    Public Sub SelectRows(ByVal list As ListView, ByVal ParamArray fileNames() As String)
        For Each item As ListViewItem In list.Items
            item.Selected = fileNames.Contains(item.SubItems(2).Text)
        Next
    End Sub

    ''' <summary>
    ''' Runs action and answers the message box it shows with answer. Returns the message, or
    ''' Nothing when no box was shown. The box runs its own loop on this thread, so a timer of
    ''' this thread finds it there.
    ''' </summary>
    Public Function Answer(ByVal answerWith As DialogResult, ByVal action As Action) As String
        Dim message As String = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each box As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                       If box.GetType().Name = "MessageBoxForm" Then
                                           message = CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                                           box.DialogResult = answerWith
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return message
    End Function
End Module

''' <summary>
''' Starts the stand-ins as start.sh does: the block explorer stand-in on a chain file, the renderer
''' stand-in through MONO_BROWSER_ENGINE and http_proxy, and a working folder holding the wallet
''' stand-in. Form1 is then shown in this process, where each message box is read and closed.
''' </summary>
Public Class StandIns
    Implements IDisposable

    Public ReadOnly ChainFile As String = Path.GetTempFileName()
    Public ReadOnly WorkFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly explorer As Process
    Private ReadOnly forms As New List(Of Form)
    Private ReadOnly messages As New List(Of String)
    Private watcher As Timer

    Public Sub New()
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Dim here = AppDomain.CurrentDomain.BaseDirectory
        explorer = Process.Start(New ProcessStartInfo(Path.Combine(here, "BlockExplorer.exe"), port & " " & ChainFile) With {.UseShellExecute = False})
        For attempt = 1 To 100
            Try
                Using client As New Net.Sockets.TcpClient("127.0.0.1", port)
                End Using
                Exit For
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        Environment.SetEnvironmentVariable("MONO_BROWSER_ENGINE", "webkit")
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & port)
        Directory.CreateDirectory(WorkFolder)
        File.Copy(Path.Combine(here, "popcoin-qt.exe"), Path.Combine(WorkFolder, "popcoin-qt.exe"))
        Environment.CurrentDirectory = WorkFolder
    End Sub

    ''' <summary>Writes the chain, one "height yyyy-MM-dd HH:mm:ss" a block, oldest first.</summary>
    Public Sub WriteChain(ParamArray blocks As String())
        File.WriteAllLines(ChainFile, blocks)
    End Sub

    ''' <summary>Shows a new Form1, as the program's start does, and returns it.</summary>
    Public Function Show() As EpicPopReminder.Form1
        If watcher Is Nothing Then
            watcher = New Timer With {.Interval = 50}
            AddHandler watcher.Tick, AddressOf CloseMessageBoxes
            watcher.Start()
        End If
        Dim form As New EpicPopReminder.Form1()
        forms.Add(form)
        form.Show()
        Return form
    End Function

    ''' <summary>Runs the action and returns the text of each message box it showed.</summary>
    Public Function Boxes(action As Action) As List(Of String)
        Dim before = messages.Count
        action()
        Return messages.Skip(before).ToList()
    End Function

    ''' <summary>Reads and closes each open message box, so that none waits for a click.</summary>
    Private Sub CloseMessageBoxes()
        For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
            messages.Add(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
            box.Close()
        Next
    End Sub

    ''' <summary>Waits up to ten seconds for a file that a started program writes.</summary>
    Public Function WaitForFile(name As String) As String
        Dim file = Path.Combine(WorkFolder, name)
        For attempt = 1 To 100
            If IO.File.Exists(file) Then Return IO.File.ReadAllText(file)
            Threading.Thread.Sleep(100)
        Next
        Return Nothing
    End Function

    Public Sub CloseForms()
        For Each form In forms
            form.Dispose()
        Next
        forms.Clear()
        watcher?.Dispose()
        watcher = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseForms()
        explorer.Kill()
        File.Delete(ChainFile)
        ' A wallet stand-in that the last test started may still be writing its log.
        For attempt = 1 To 100
            Try
                Directory.Delete(WorkFolder, True)
                Exit For
            Catch ex As IOException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub
End Class

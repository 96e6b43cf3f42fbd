Imports System.Collections.Concurrent
Imports System.Net
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports HP2GUI.My
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

'Runs every test on one thread that owns the forms, answers the message boxes and dialogs that the
'program opens, and lays out a game folder, a save folder and HP2GUI.ini for each test.
Module Harness
    ''' <summary>
    ''' Actions that the single UI thread runs in order. OnUi adds one and blocks until it has run.
    ''' </summary>
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private UiThread As Thread
    ''' <summary>
    ''' Ticks every 50 ms on the UI thread. A modal box blocks the test body on that thread, but its
    ''' nested message loop still fires this timer, so the timer can answer it.
    ''' </summary>
    Private WithEvents Answerer As New System.Windows.Forms.Timer With {.Interval = 50}
    Private Replies As New Queue(Of Object)
    ''' <summary>
    ''' Forms already answered. A box still open at the next tick is then neither answered again nor
    ''' given a second reply.
    ''' </summary>
    Private ReadOnly Answered As New HashSet(Of Form)
    Public ReadOnly Captions As New List(Of String)
    Public ReadOnly Stubs As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/"))
    Public Root, Game, Saves, AppData As String
    Private Server As Process

    Public Sub OnUi(body As Action)
        SyncLock Work
            ' The thread is made on first use, under the lock, so two callers cannot start two
            ' threads. STA is needed for Windows Forms and its common dialogs.
            If UiThread Is Nothing Then
                UiThread = New Thread(Sub()
                                          For Each item In Work.GetConsumingEnumerable() : item() : Next
                                      End Sub) With {.IsBackground = True}
                UiThread.SetApartmentState(ApartmentState.STA)
                UiThread.Start()
            End If
        End SyncLock
        Dim failure As ExceptionDispatchInfo = Nothing
        Using done As New ManualResetEventSlim()
            Work.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             ' The exception is captured on the UI thread and rethrown on the
                             ' caller's thread with its original stack, so the test fails where it
                             ' ran.
                             failure = ExceptionDispatchInfo.Capture(ex)
                         End Try
                         ' Runs after every body, passed or failed, so each test starts with no
                         ' game processes, no web server, new default forms and an idle answerer.
                         Cleanup()
                         done.Set()
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    'Each reply answers the next box or dialog: a DialogResult, or a function of the form that returns one.
    Public Sub Answer(ParamArray answers() As Object)
        ' Replies replace any left from an earlier call, and the captions start over, so Captions
        ' lists only the boxes shown since this call.
        Replies = New Queue(Of Object)(answers)
        Captions.Clear()
        Answerer.Start()
    End Sub

    Private Sub Answerer_Tick(sender As Object, e As EventArgs) Handles Answerer.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' Answered.Add returns False for a form already seen, so the test and the marking
            ' happen in one step.
            If box.Modal AndAlso box.Visible AndAlso Answered.Add(box) Then
                Captions.Add(box.Text)
                Dim reply As Object = If(Replies.Count > 0, Replies.Dequeue(), DialogResult.OK)
                Dim ask = TryCast(reply, [Delegate])
                ' Setting DialogResult on a modal form closes it and ends its ShowDialog. A
                ' delegate reply is first called with the form, for example to type a path, and
                ' its result is used. Once the replies run out, each box gets OK.
                box.DialogResult = If(ask Is Nothing, CType(reply, DialogResult), CType(ask.DynamicInvoke(box), DialogResult))
            End If
        Next
    End Sub

    'Answers a file dialog as a person would: types the path and presses Open or Save.
    Public Function Choose(file As String) As Func(Of Form, DialogResult)
        Return Function(dialog)
                   ' The first combo box in the editable drop-down style is taken to be the file
                   ' name field.
                   dialog.Controls.OfType(Of ComboBox)().First(Function(box) box.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                   dialog.Controls.OfType(Of Button)().First(Function(button) button.Text = "Open" OrElse button.Text = "Save").PerformClick()
                   Return DialogResult.OK
               End Function
    End Function

    Public Function Arrange(Optional settings As String = "") As MainWindow
        ' Each call makes a new folder under temp, named by a new GUID, so tests never see each
        ' other's files. The paths end in a slash so that names can be appended.
        Root = Path.Combine(Path.GetTempPath(), "hp2gui-" & Guid.NewGuid().ToString("N")) & "/"
        Game = Root & "game/"
        Saves = Root & "saves/"
        Directory.CreateDirectory(Game & "Maps")
        Directory.CreateDirectory(Game & "system")
        Directory.CreateDirectory(Saves)
        ' readme.txt sits beside the two .unr maps so a test can see that the level list holds
        ' maps only.
        For Each name In {"PrivetDr.unr", "Quidditch.unr", "readme.txt"}
            File.WriteAllText(Game & "Maps/" & name, "")
        Next
        File.Copy(Stubs & "game/system/Game.exe", Game & "system/Game.exe")
        File.WriteAllText(Saves & "Game.ini", "[WinDrv.WindowsClient]" & vbCrLf & "WindowedViewportX=800" & vbCrLf & "WindowedViewportY=600" & vbCrLf &
                          "[D3DDrv.D3DRenderDevice]" & vbCrLf & "UseFullscreen=False" & vbCrLf & "[HGame.baseConsole]" & vbCrLf & "bDebugMode=True" & vbCrLf)
        File.WriteAllText(Saves & "User.ini", "[Engine.PlayerPawn]" & vbCrLf & "DefaultFOV=100.000000" & vbCrLf)
        ' Reading the default instance builds a new MainWindow, because Cleanup set it to Nothing.
        ' Its HP2GUIPath gives the application data folder, which is emptied and made again.
        Dim window = MyProject.Forms.MainWindow
        AppData = window.HP2GUIPath.Replace("\HP2GUI.ini", "/")
        If Directory.Exists(AppData) Then Directory.Delete(AppData, True)
        Directory.CreateDirectory(AppData)
        ' Extra lines in settings are joined by |. For example, "[LevelSelect]|CurrentSlot=3"
        ' becomes a new section with one key after the General keys.
        File.WriteAllText(window.HP2GUIPath, "[General]" & vbCrLf & "GamePath=" & Game & vbCrLf & "SavePath=" & Saves & vbCrLf &
                          "CheckForUpdates=False" & vbCrLf & settings.Replace("|", vbCrLf) & vbCrLf)
        Return window
    End Function

    'Raises a control's event as a person's action would, for the handlers that no method can call.
    Public Sub Raise(target As Control, method As String, args As EventArgs)
        ' The protected On... method is found by name and by the exact type of args, for example
        ' OnScroll(EventArgs), and is invoked by reflection.
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    'Lets the forms' timers run until the condition holds, for 15 seconds at most.
    Public Function WaitFor(condition As Func(Of Boolean)) As Boolean
        Dim deadline = DateTime.Now.AddSeconds(15)
        While Not condition() AndAlso DateTime.Now < deadline
            ' DoEvents pumps messages, so form timers and answerer ticks keep running while the UI
            ' thread waits here.
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        ' The condition is tested once more, so a result reached right at the deadline still
        ' counts.
        Return condition()
    End Function

    'The lines that the stand-in game logged, once it has logged the count expected.
    Public Function GameLog(expected As Integer) As String()
        Dim log = Game & "system/Game.log"
        WaitFor(Function() File.Exists(log) AndAlso File.ReadAllLines(log).Length >= expected)
        ' A log that never reaches the expected count still returns what it has, or an empty array
        ' if no log exists.
        Return If(File.Exists(log), File.ReadAllLines(log), {})
    End Function

    'The web stand-in serving the files given (path, content), reached as the proxy; Nothing leaves no server.
    Public Sub Website(ParamArray files() As String)
        If Server IsNot Nothing Then Server.Kill() : Server = Nothing
        ' The port is picked at random from 18000 to 18999. The default proxy points at it, so
        ' requests that use the default proxy reach this server.
        Dim port = 18000 + New Random().Next(1000)
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", port)
        ' With Nothing, the proxy still points at the new port, but nothing listens there, so
        ' requests fail to connect.
        If files Is Nothing Then Return
        ' The files alternate path and content, so step 2 pairs files(i) with files(i + 1).
        For i = 0 To files.Length - 1 Step 2
            Directory.CreateDirectory(Path.GetDirectoryName(Root & "web/" & files(i)))
            File.WriteAllText(Root & "web/" & files(i), files(i + 1))
        Next
        Server = Process.Start(New ProcessStartInfo("python3", """" & Stubs & "website.py"" """ & Root & "web"" " & port) With {.UseShellExecute = False, .RedirectStandardError = True})
        Dim up = False
        WaitFor(Function()
                    Try
                        ' Polled until a TCP connection is accepted, which shows the server is
                        ' listening, or until WaitFor gives up.
                        Using client As New Sockets.TcpClient("127.0.0.1", port) : up = True : End Using
                    Catch
                    End Try
                    Return up
                End Function)
    End Sub

    'The requests that the web stand-in logged, read once it is ended.
    Public Function WebLog() As String
        ' Server is cleared first so Cleanup does not kill it again. Standard error is read only
        ' after the process exits, so ReadToEnd gets the whole log.
        Dim ended = Server : Server = Nothing
        ended.Kill() : ended.WaitForExit()
        Return ended.StandardError.ReadToEnd()
    End Function

    Private Sub Cleanup()
        ' Every process named Game is killed, whichever test launched it.
        For Each running In Process.GetProcessesByName("Game")
            running.Kill()
        Next
        If Server IsNot Nothing Then Server.Kill() : Server = Nothing
        ' Setting a My.Forms default to Nothing makes the next access build a new form, which then
        ' reads the next test's ini.
        MyProject.Forms.SimpleMode = Nothing
        MyProject.Forms.ProfilesWindow = Nothing
        MyProject.Forms.WindowLocationSettings = Nothing
        MyProject.Forms.PathSettings = Nothing
        MyProject.Forms.MainWindow = Nothing
        Answerer.Stop()
        Answered.Clear()
    End Sub
End Module

Imports System.IO
Imports System.Threading
Imports System.Net
Imports System.Text
Imports System.Globalization
''' <summary>
''' Main launcher form. On load it reads its own settings file and the game's Game.ini and User.ini
''' into the controls. From then on, most control handlers write each change straight back to the
''' matching file. LaunchGame turns the level, game state, save slot and extra options into a
''' command line for system\Game.exe under GamePath. Optional timers hide the form while the game
''' runs or move the game window after launch.
''' </summary>
Public Class MainWindow
    'VERSION AND SETTINGS :)
    Public HP2GUIPath As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\HP2GUI.ini"
    '^^^ This is a path to main HP2GUI ini file.
    Public GamePath, SavePath As String
    ''' <summary>
    ''' Gate for the change handlers: while it is False, setting controls from the ini files in
    ''' LoadStuff does not write the same values back. It turns True only at the end of
    ''' MainWindow_Load. The LevelSelect, GameStateSelector and AdditionalLaunchOptions handlers do
    ''' not check it and write on every change.
    ''' </summary>
    Public IsLoaded As Boolean = False
    'Sets the verison of HP2GUI :)
    Dim OnlineVersion As String = "0.0"
    ''' <summary>
    ''' Compared as plain text with OnlineVersion, and parsed as an en-US decimal in LoadStuff, so
    ''' it must be a number such as "1.1". The value "dev" instead turns off the update check and
    ''' the version check, and tints the form Ivory.
    ''' </summary>
    Dim CurrentVersion As String = "1.1"
    ''' <summary>
    ''' Rebuilt from empty on each LaunchGame call; the field only keeps the last command line
    ''' between calls.
    ''' </summary>
    Dim LaunchOptions As String = ""
    ''' <summary>
    ''' Set by CheckForUpdates when the online text differs. MadeByText_Click reads this and
    ''' NoConnect to decide what a click on the label does.
    ''' </summary>
    Dim UpdateAvailable As Boolean = False
    ''' <summary>
    ''' True only after the update request threw; the label then shows the error text in red.
    ''' </summary>
    Dim NoConnect As Boolean = False
    Dim SecMessage As String
    ''' <summary>
    ''' Process started by the latest LaunchGame call, and Nothing until the first launch.
    ''' MoveWindowTimer_Tick uses its main window handle to place the game window.
    ''' </summary>
    Public HP2Process As Process
    Dim thisProcessHere As Process = Process.GetCurrentProcess()
    'External functions declaration, probably doesn't work.
    Private Declare Auto Function GetPrivateProfileString Lib "kernel32" (ByVal lpAppName As String, _
    ByVal lpKeyName As String, _
    ByVal lpDefault As String, _
    ByVal lpReturnedString As StringBuilder, _
    ByVal nSize As Integer, _
    ByVal lpFileName As String) As Integer
    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="ShowWindow", CharSet:=System.Runtime.InteropServices.CharSet.Auto)> _
    Private Shared Function ShowWindow(ByVal hwnd As Integer, _
    ByVal nCmdShow As Integer) As Integer
    End Function
    'I think the declaration here is incorrect.
    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="MoveWindow", CharSet:=System.Runtime.InteropServices.CharSet.Auto)> _
    Public Shared Function MoveWindow(ByVal hWnd As IntPtr, ByVal X As Integer, _
    ByVal Y As Integer, ByVal nWidth As Integer, _
    ByVal nHeight As Integer, ByVal bRepaint As Boolean) As Boolean
    End Function
    'GetWindowRect from user32.dll
    Public Declare Function GetWindowRect Lib "user32" (ByVal HWND As Integer, ByRef lpRect As RECT) As Integer

    ''' <summary>
    ''' Sequential layout keeps the four fields in the Win32 RECT order left, top, right, bottom, so
    ''' the structure can be passed ByRef to GetWindowRect.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential)> Public Structure RECT
        Public Left, Top, Right, Bottom As Integer
    End Structure
    Dim GETREKT As New RECT
    ''' <summary>
    ''' Moves settings from the old location. It copies HP2GUI.ini from the game's folder under My
    ''' Documents to HP2GUIPath, then copies the values of the keys spelled hpeditorChecked and
    ''' hpeditorPath to keys spelled HPEditorChecked and HPEditorPath. If any of this throws, the
    ''' user is told and the form is closed. UpdatedProgramCheck ignores the returned string.
    ''' </summary>
    Public Function FromV7()
        MsgBox("You have upgraded from 0.7 or earlier version" & vbNewLine & _
               "In this version, all of the HP2GUI data will be moved to Appdata and profiles will be used" & vbNewLine & _
               "Click OK to do it!", MsgBoxStyle.OkOnly, "Upgrading")
        Try
            FileCopy(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Harry Potter II\HP2GUI.ini", HP2GUIPath)
            writeIni("General", "HPEditorChecked", ReadIni("General", "hpeditorChecked", False))
            writeIni("General", "HPEditorPath", ReadIni("General", "hpeditorPath", ""))
        Catch
            MsgBox("Didn't work, run as admin or contact selvelia", MsgBoxStyle.OkOnly, "Oh no")
            Me.Close()
            Exit Function
        End Try
        MsgBox("Success!" & vbNewLine & _
               "You can delete the HP2GUI.ini in ""Harry Potter II"" folder if you want", MsgBoxStyle.OkOnly, "Done!")
        Return "your books to the library"
    End Function
    ''' <summary>
    ''' Runs on each tick of HideWhileRunningTimer, which LoadStuff enables from the HideWhenRunning
    ''' setting. It hides the form while any process named "Game" exists, and shows it again on the
    ''' first tick after none does.
    ''' </summary>
    Private Sub HideWhileRunningTimer_Tick(sender As Object, e As EventArgs) Handles HideWhileRunningTimer.Tick
        If IsProcessRunning("Game") = True Then
            Me.Hide()
        Else
            Me.Show()
        End If
    End Sub
    ''' <summary>
    ''' Startup order matters. Migration runs first so LoadStuff reads the migrated file, and
    ''' LoadStuff runs next so GamePath and SavePath are set. Then come the map list, game states,
    ''' priority, save preview, update check and the check for missing game ini files. IsLoaded
    ''' turns True only at the very end, so no handler writes values back while the controls are
    ''' being filled.
    ''' </summary>
    Private Sub MainWindow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IsLoaded = False
        UpdatedProgramCheck() 'Checks if user from v0.7. If so, converts to new version.
        LoadStuff()
        Try 'For every unr file in maps folder put it in LevelSelect
            ' GamePath is joined without a separator, so it must end with a backslash:
            ' "C:\Games\HP2\" gives "C:\Games\HP2\Maps\", while "C:\Games\HP2" gives
            ' "C:\Games\HP2Maps\". A missing folder throws and lands in the Catch below.
            Dim mapsList As String() = System.IO.Directory.GetFiles(GamePath & "Maps\")

            Dim str As String
            For Each str In mapsList
                ' EndsWith here is case-sensitive, so a file named "LEVEL.UNR" is left out.
                If str.EndsWith(".unr") Then
                    ' Only the file name is kept; LaunchGame passes it as the first argument on
                    ' the game's command line.
                    LevelSelect.Items.Add(Path.GetFileName(str))
                End If
            Next
        Catch
            MsgBox("Path error, opening Settings..." & vbNewLine & vbNewLine & _
                   "Game path incorrect, please correct it" & vbNewLine & _
                   "You need to have a backslash after the path", MsgBoxStyle.OkOnly, "Error?")
            ' After the paths are corrected the form closes instead of retrying, so the new paths
            ' take effect on the next start.
            PathSettings.ShowDialog()
            MsgBox("Please restart this program now" & vbNewLine & _
                   "If problems persist, please let me know" & vbNewLine & _
                   "Also make sure the paths you entered are correct", MsgBoxStyle.OkOnly, "Error!")
            Me.Close()
            Exit Sub
        End Try

        ' Fills the game state list with 26 entries. These are "NONE", one "GSTATEnn0" for each nn
        ' from 00 to 18, and an extra "GSTATEnn5" after states 3, 4, 6, 9, 11 and 14. The number
        ' is zero padded to two digits, so 3 gives "GSTATE030" then "GSTATE035", and 12 gives
        ' "GSTATE120".
        Dim stateAdd As Integer = 0
        GameStateSelector.Items.Clear()
        ' "NONE" tells LaunchGame to leave out the -GAMESTATE argument.
        GameStateSelector.Items.Add("NONE")
        While stateAdd < 19
            If stateAdd < 10 Then
                GameStateSelector.Items.Add("GSTATE0" & stateAdd.ToString & "0")
            Else
                GameStateSelector.Items.Add("GSTATE" & stateAdd.ToString & "0")
            End If
            If stateAdd = 3 Or stateAdd = 4 Or stateAdd = 6 Or stateAdd = 9 Or stateAdd = 11 Or stateAdd = 14 Then
                If stateAdd < 10 Then
                    GameStateSelector.Items.Add("GSTATE0" & stateAdd.ToString & "5")
                Else
                    GameStateSelector.Items.Add("GSTATE" & stateAdd.ToString & "5")
                End If
            End If
            stateAdd = stateAdd + 1
        End While

        Try 'Tries to set process priority to Idle.
            ' Setting the priority class can throw, for example without the needed rights. The
            ' empty Catch lets startup go on at normal priority.
            thisProcessHere.PriorityClass = ProcessPriorityClass.Idle
        Catch
        End Try

        Try 'Trying to load savepic
            ' The preview comes from Save0.bmp in the folder of the slot LoadStuff just restored.
            ' Any failure, such as a slot that was never saved, falls back to the built-in image.
            ' SlotSelect_ValueChanged and SPLoadSaveButton_Click repeat this pattern.
            SavePreview.Image = SafeImageFromFile(SavePath & "Save\Slot" & SlotSelect.Value.ToString & "\Save0.bmp")
        Catch 'If can't, it will load the initial image
            SavePreview.Image = My.Resources.HP2GUIImageLowRes
        End Try

        If ReadIni("General", "CheckForUpdates", True) = True Then
            CheckForUpdates() 'Checks for updates (see subroutine)
        End If

        ' Either file missing is enough, because LoadStuff reads the FOV from User.ini and the
        ' resolution, debug mode and fullscreen flag from Game.ini.
        If My.Computer.FileSystem.FileExists(SavePath & "Game.ini") = False Or My.Computer.FileSystem.FileExists(SavePath & "User.ini") = False Then 'if don't exist, generate.
            If MsgBox("We have detected savedata/settings files missing" & vbNewLine & _
               "Perhaps you have never started the game or have deleted some of it's save files?" & vbNewLine & _
               "Using HP2GUI with these files missing might break your game" & vbNewLine & _
               "Would you like to generate the required files?", MsgBoxStyle.YesNo, "Missing files!") = DialogResult.Yes Then
                ' Starts the game and kills it after 200 ms, then starts it again with -SAVESLOT=0
                ' and kills it once the files exist. All of this, including the wait below, runs
                ' on the UI thread, so the form does not respond meanwhile.
                Process.Start(GamePath & "system\Game.exe", "") 'Starts game
                System.Threading.Thread.Sleep(200)
                Try
                    ' GetProcessesByName returns an empty array when the game has already exited,
                    ' so indexing (0) throws and the empty Catch takes it. Only the first process
                    ' named "Game" is killed.
                    Process.GetProcessesByName("Game")(0).Kill() 'Kill the game
                Catch
                End Try
                System.Threading.Thread.Sleep(200)
                Process.Start(GamePath & "system\Game.exe", "-SAVESLOT=0") 'Starts game again
                Dim waitUntil As Date = Now.AddSeconds(20)
                ' Stops as soon as both files exist, otherwise at the deadline, after roughly 200
                ' checks at 100 ms each.
                While (My.Computer.FileSystem.FileExists(SavePath & "Game.ini") = False Or My.Computer.FileSystem.FileExists(SavePath & "User.ini") = False) And Now < waitUntil
                    System.Threading.Thread.Sleep(100) 'Wait thingie, 20 seconds at most
                End While
                Try
                    Process.GetProcessesByName("Game")(0).Kill() 'Kills game again
                Catch
                End Try
                System.Threading.Thread.Sleep(200)
                Me.Show() 'Shows HP2GUI
                ' The result is checked again here because the loop also ends on timeout.
                If My.Computer.FileSystem.FileExists(SavePath & "Game.ini") And My.Computer.FileSystem.FileExists(SavePath & "User.ini") Then
                    MsgBox("Files generated!", MsgBoxStyle.OkOnly, "Files generated")
                Else
                    MsgBox("The game didn't make the files in time" & vbNewLine & _
                           "Please check the save path in the settings", MsgBoxStyle.OkOnly, "Error!")
                End If
                ' LoadStuff runs again so the FOV, resolution, debug and window controls pick up
                ' the values in the newly created ini files. IsLoaded is cleared first so their
                ' handlers do not write those values back.
                IsLoaded = False : LoadStuff() 'Reload the informations in HP2GUI
            End If
        End If
        If CurrentVersion = "dev" Then BackColor = Color.Ivory
        ' From here on, the change handlers write every user edit to the ini files.
        IsLoaded = True
    End Sub
    ''' <summary>
    ''' Writes all launch-related control values in one pass, to the same keys the individual change
    ''' handlers write one at a time.
    ''' </summary>
    Public Function SaveAll()
        'These are used for actually writing the configurations to the config file.
        writeIni("LevelSelect", "CurrentLevel", LevelSelect.Text)
        writeIni("LevelSelect", "CurrentSlot", SlotSelect.Value)
        writeIni("LevelSelect", "LoadGame", LoadGameCheckBox.Checked)
        writeIni("LevelSelect", "GameState", GameStateSelector.Text)
        writeIni("LevelSelect", "AdditionalLaunchOptions", AdditionalLaunchOptions.Text)
        writeIni("LevelSelect", "DelSave", DelSaveCheckBox.Checked)
        writeIni("General", "Rictucheckra", RictucheckraCheckBox.Checked)
    End Function
    ''' <summary>
    ''' Runs the migration only when the old HP2GUI.ini exists in My Documents and none exists at
    ''' HP2GUIPath yet. Once FromV7 has copied the file, the second condition fails on later starts.
    ''' </summary>
    Public Function UpdatedProgramCheck() 'Used for checking Updated users.
        If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Harry Potter II\HP2GUI.ini") = True And My.Computer.FileSystem.FileExists(HP2GUIPath) = False Then
            FromV7()
        End If
    End Function

    ''' <summary>
    ''' Rebuilds the profile list from the names of the subfolders of Profiles under the user's
    ''' application data folder. The typed text is saved before Items.Clear and put back after, so
    ''' the current choice stays shown. If the Profiles folder is missing, GetDirectories throws and
    ''' the list stays empty.
    ''' </summary>
    Public Function EasyProfilesLoad()
        'Lists directories in the Profiles folder of the application data
        'I should probably make a sub for this.
        Try
            Dim selectedText As String = EasyProfilesCombobox.Text
            EasyProfilesCombobox.Items.Clear()
            Dim profileFiles As String()
            Dim Str As String
            profileFiles = System.IO.Directory.GetDirectories(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Profiles\")
            For Each Str In profileFiles
                EasyProfilesCombobox.Items.Add(Path.GetFileName(Str))
            Next
            EasyProfilesCombobox.Text = selectedText
        Catch
        End Try
    End Function
    ''' <summary>
    ''' Reads HP2GUI.ini and the game's ini files into the fields and controls. MainWindow_Load
    ''' calls it, and calls it again after generating missing files; EasyProfilesTrigger calls it
    ''' twice. GamePath and SavePath are read first because the later reads build paths from
    ''' SavePath.
    ''' </summary>
    Public Function LoadStuff()
        'Loads the stuff from HP2GUI.ini
        GamePath = ReadIni("General", "GamePath", "C:\Program Files (x86)\EA Games\Harry Potter and the Chamber of Secrets\")
        SavePath = ReadIni("General", "SavePath", My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Harry Potter II\")
        VersionLabel.Text = "Version " + CurrentVersion
        LevelSelect.Text = ReadIni("LevelSelect", "CurrentLevel", "PrivetDr.unr")
        SlotSelect.Value = ReadIni("LevelSelect", "CurrentSlot", 1)
        AdditionalLaunchOptions.Text = ReadIni("LevelSelect", "AdditionalLaunchOptions", "")
        LoadGameCheckBox.Checked = ReadIni("LevelSelect", "LoadGame", False)
        DelSaveCheckBox.Checked = ReadIni("LevelSelect", "DelSave", True)
        Me.TopMost = ReadIni("General", "AlwaysOnTop", False)
        Me.HideWhileRunningTimer.Enabled = ReadIni("General", "HideWhenRunning", False)
        ' An empty stored game state is replaced with GSTATE000 before it is read into the
        ' selector, so the selector never starts blank.
        If ReadIni("LevelSelect", "GameState", "GSTATE000") = "" Then
            writeIni("LevelSelect", "GameState", "GSTATE000")
        End If
        GameStateSelector.Text = ReadIni("LevelSelect", "GameState", "GSTATE000")
        ReadIni("General", "ActualWindowSizeX", 640)
        ReadIni("General", "ActualWindowSizeY", 480)
        ' These enabled states are set here because LoadGameCheckBox_CheckedChanged does nothing
        ' while IsLoaded is False. Loading a save uses -LOADGAME, so the level, game state and
        ' save deletion do not apply.
        LevelSelect.Enabled = Not LoadGameCheckBox.Checked
        DelSaveCheckBox.Enabled = Not LoadGameCheckBox.Checked
        GameStateSelector.Enabled = Not LoadGameCheckBox.Checked
        FovTrackBar.Value = ReadIniAny(SavePath & "User.ini", "Engine.PlayerPawn", "DefaultFOV", 90)
        FovLabel2.Text = FovTrackBar.Value
        ResolutionX.Value = ReadIniAny(SavePath & "Game.ini", "WinDrv.WindowsClient", "WindowedViewportX", 640)
        ResolutionY.Value = ReadIniAny(SavePath & "Game.ini", "WinDrv.WindowsClient", "WindowedViewportY", 480)
        ' Only the HGame.baseConsole key is read, while DebugModeCheckBox_CheckedChanged writes
        ' both that key and HGame.HPConsole.
        DebugModeCheckBox.Checked = ReadIniAny(SavePath & "Game.ini", "HGame.baseConsole", "bDebugMode", "False")
        RictucheckraCheckBox.Checked = ReadIni("General", "Rictucheckra", False)

        HPEditorLaunchButton.Visible = ReadIni("General", "HPEditorChecked", False)
        ' With the editor button shown, the profile list sits 27 pixels lower, at y 166 instead of
        ' 139.
        If HPEditorLaunchButton.Visible = True Then
            EasyProfilesCombobox.Visible = ReadIni("General", "EasyProfiles", False)
            EasyProfilesCombobox.Location = New Size(477, 166)
        Else
            EasyProfilesCombobox.Visible = ReadIni("General", "EasyProfiles", False)
            EasyProfilesCombobox.Location = New Size(477, 139)
        End If
        If EasyProfilesCombobox.Visible = True Then
            EasyProfilesLoad()
        End If
        Try
            ' The checkbox shows the inverse of UseFullscreen. Convert.ToBoolean throws on any
            ' text other than "True" or "False" in any case. The Catch then leaves the box
            ' unchecked, meaning fullscreen.
            WindowedCheckBox.Checked = Not System.Convert.ToBoolean(ReadIniAny(SavePath & "Game.ini", "D3DDrv.D3DRenderDevice", "UseFullscreen", True))
        Catch
            WindowedCheckBox.Checked = False
        End Try
        ' Parsing both versions with en-US culture makes "." the decimal separator on every system
        ' locale. If the stored version is higher than this one, the user is warned and may quit;
        ' otherwise the stored version is set to this one. The comparison is numeric, so "1.10"
        ' counts as lower than "1.9".
        If Not CurrentVersion = "dev" Then
            If _
     (System.Convert.ToDecimal(ReadIni("General", "Version", "0.0"), New CultureInfo("en-US") _
      ) > System.Convert.ToDecimal(CurrentVersion, New CultureInfo("en-US"))) Then
                If Not ReadIni("General", "Version", "0.0") = "0.0" Then
                    If MsgBox("You are using an older version of HP2GUI, this might break some stuff since you've already used a later one" & vbNewLine & _
                   "Are you sure you want to use this?", MsgBoxStyle.YesNo, "Warning!") = DialogResult.No Then
                        Me.Close()
                    End If
                End If
            Else
                writeIni("General", "Version", CurrentVersion)
            End If
        End If
    End Function 'All of the loading of settings happens here :)
    ''' <summary>
    ''' Fetches the latest version text from the web. Any text that differs from CurrentVersion,
    ''' higher or lower, marks an update and turns MadeByText into a clickable notice. When they
    ''' match, a second request fetches an optional message, which replaces the label text unless it
    ''' is empty. Any exception sets NoConnect and shows the error in red.
    ''' </summary>
    Public Function CheckForUpdates()
        If Not CurrentVersion = "dev" Then
            Try
                'This loads the actual reader and reads the text. 
                Dim rClient As WebClient = New WebClient
                Dim reader As StreamReader = New StreamReader(rClient.OpenRead("http://selvelia.example/HarryPotter2/hp2guiversion"))
                OnlineVersion = reader.ReadToEnd
                reader.Close()

                'This checks whether or not the online version is the same as the program version. 
                If Not OnlineVersion = CurrentVersion Then
                    ' The label now acts as a link; MadeByText_Click checks UpdateAvailable to
                    ' offer the update.
                    MadeByText.Text = "Update to v" & OnlineVersion & " available! " & "Click here!"
                    MadeByText.Location = New Size(70, 221)
                    MadeByText.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
                    MadeByText.ForeColor = Color.Green
                    MadeByText.Cursor = Cursors.Hand
                    UpdateAvailable = True
                Else

                    Dim reader2 As StreamReader = New StreamReader(rClient.OpenRead("http://selvelia.example/HarryPotter2/hp2guisecretmessage"))
                    SecMessage = reader2.ReadToEnd
                    reader2.Close()
                    If SecMessage = "" Then

                    Else
                        MadeByText.Text = SecMessage
                        MadeByText.Location = New Size(70, 221)
                        MadeByText.Font = New Font("Comic Sans MS", 10, FontStyle.Bold)
                        MadeByText.ForeColor = Color.Orange
                    End If

                End If
                rClient.Dispose()


            Catch
                MadeByText.Location = New Size(70, 221)
                MadeByText.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
                MadeByText.ForeColor = Color.Red
                MadeByText.Text = "Error contacting selvelia.example"
                MadeByText.Cursor = Cursors.Hand
                NoConnect = True
            End Try
        End If


    End Function 'checks for updates etc.
    ''' <summary>
    ''' Scans every running process and compares its ProcessName, which has no ".exe" extension,
    ''' case-sensitively with the given name. It returns True at the first match.
    ''' </summary>
    Public Function IsProcessRunning(ByVal name As String) As Boolean
        For Each clsProcess As Process In Process.GetProcesses
            Try
                If clsProcess.ProcessName = name Then 'for every process
                    Return True 'if program found, panic
                End If
            Catch : End Try 'ended after it was listed, so it isn't the game
        Next
        Return False 'otherwise, dont worry
    End Function 'checks if a process is running
    ''' <summary>
    ''' Writes on every selection change, including the one caused when LoadStuff sets the text
    ''' during load.
    ''' </summary>
    Private Sub LevelSelect_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LevelSelect.SelectedIndexChanged
        writeIni("LevelSelect", "CurrentLevel", LevelSelect.Text)
    End Sub
    ''' <summary>
    ''' The paths are read again after the dialog closes, but the map list and save preview filled
    ''' at load are not rebuilt here.
    ''' </summary>
    Private Sub PathSettingsButton_Click(sender As Object, e As EventArgs) Handles PathSettingsButton.Click
        PathSettings.ShowDialog()
        GamePath = ReadIni("General", "GamePath", "C:\Program Files (x86)\EA Games\Harry Potter and the Chamber of Secrets\")
        SavePath = ReadIni("General", "SavePath", My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Harry Potter II\")
    End Sub
    ''' <summary>
    ''' Stores the slot and shows that slot's Save0.bmp, falling back to the built-in image when it
    ''' cannot be read.
    ''' </summary>
    Private Sub SlotSelect_ValueChanged(sender As Object, e As EventArgs) Handles SlotSelect.ValueChanged
        If IsLoaded = True Then
            writeIni("LevelSelect", "CurrentSlot", SlotSelect.Value)
            Try 'Trying to load savepic
                SavePreview.Image = SafeImageFromFile(SavePath & "Save\Slot" & SlotSelect.Value.ToString & "\Save0.bmp")
            Catch 'If can't, it will load the initial image
                SavePreview.Image = My.Resources.HP2GUIImageLowRes
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Stores the choice as the text "True" or "False". A loaded save uses -LOADGAME, so the level,
    ''' game state and save deletion controls are disabled while it is checked.
    ''' </summary>
    Private Sub LoadGameCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles LoadGameCheckBox.CheckedChanged
        If IsLoaded = True Then
            If LoadGameCheckBox.Checked Then
                writeIni("LevelSelect", "LoadGame", "True")
                LevelSelect.Enabled = False
                GameStateSelector.Enabled = False
                DelSaveCheckBox.Enabled = False
            Else
                writeIni("LevelSelect", "LoadGame", "False")
                GameStateSelector.Enabled = True
                LevelSelect.Enabled = True
                DelSaveCheckBox.Enabled = True
            End If
        End If
    End Sub
    Private Sub HideWhileRunningCheckbox_CheckedChanged(sender As Object, e As EventArgs)
    End Sub 'obsolete
    ''' <summary>
    ''' Only when no process named "Game" is running, it may switch to loading the save and may
    ''' delete the chosen slot folder for a new game. It then builds the command line. Without
    ''' loading, level "PrivetDr.unr", state "GSTATE030" and slot 2 give "PrivetDr.unr
    ''' -GAMESTATE=GSTATE030 -SAVESLOT=2 " plus the extra options. With loading, it is "-LOADGAME=0
    ''' -SAVESLOT=2 " plus the extras. The game is started even if one is already running.
    ''' </summary>
    Public Function LaunchGame()
        If Process.GetProcessesByName("Game").Count <= 0 Then 'checks if game isnt running
            ' Only for a new game: if the slot holds Ch1Rictusempra_pa.usa, the user may switch to
            ' loading instead. Checking the box fires LoadGameCheckBox_CheckedChanged, which
            ' stores the choice. It also makes the deletion check below skip the slot.
            If RictucheckraCheckBox.Checked = True And LoadGameCheckBox.Checked = False Then
                If File.Exists(SavePath & "Save\Slot" & SlotSelect.Value.ToString & "\Ch1Rictusempra_pa.usa") = True Then
                    If MsgBox("We have detected that you have completed the Rictusempra challenge" & vbNewLine & _
                              "in this save. If you'll continue, a new game will start and the current save will get overwritten" & vbNewLine & vbNewLine & _
                              "Do you wish to load the game instead?", MsgBoxStyle.YesNo, "Game progressed") = DialogResult.Yes Then
                        LoadGameCheckBox.Checked = True
                    End If
                End If
            End If
            ' Deletes the whole slot folder for a new game. The preview is reset first so it no
            ' longer shows the removed save. A missing folder makes Delete throw, and the empty
            ' Catch ignores it.
            If LoadGameCheckBox.Checked = False And DelSaveCheckBox.Checked = True Then
                Try
                    SavePreview.Image = My.Resources.HP2GUIImageLowRes
                    Directory.Delete(SavePath & "Save\Slot" & SlotSelect.Value.ToString, True)
                Catch
                End Try
            End If 'checks Delsave
        End If

        LaunchOptions = ""
        If LoadGameCheckBox.Checked = True Then
            LaunchOptions = LaunchOptions + "-LOADGAME=0 "
        Else
            LaunchOptions = LaunchOptions + LevelSelect.Text + " "
            If GameStateSelector.Text = "NONE" Then
            Else
                LaunchOptions = LaunchOptions + "-GAMESTATE=" + GameStateSelector.Text + " "
            End If
        End If
        ' Every part before the extra options ends with a space, so the user's text is appended as
        ' separate arguments.
        LaunchOptions = LaunchOptions & "-SAVESLOT=" & SlotSelect.Value & " "
        LaunchOptions = LaunchOptions + AdditionalLaunchOptions.Text.ToString
        'how i do launching
        HP2Process = Process.Start(GamePath & "system\Game.exe", LaunchOptions)

        ' When window placement is on, MoveWindowTimer fires once after WindowLocationTime
        ' seconds; the default 5 gives an interval of 5000 ms.
        If ReadIni("General", "WindowLocation", False) = True Then
            MoveWindowTimer.Interval = ReadIni("General", "WindowLocationTime", 5) * 1000
            MoveWindowTimer.Enabled = True
        End If
    End Function 'launches da game

    Private Sub LaunchGameButton_Click(sender As Object, e As EventArgs) Handles LaunchGameButton.Click
        LaunchGame()
    End Sub
    ''' <summary>
    ''' Scroll fires only when the user moves the bar, not when LoadStuff sets Value. It writes the
    ''' FOV straight to User.ini.
    ''' </summary>
    Private Sub FovTrackBar_Scroll(sender As Object, e As EventArgs) Handles FovTrackBar.Scroll
        If IsLoaded = True Then
            writeIniAny(SavePath & "User.ini", "Engine.PlayerPawn", "DefaultFOV", FovTrackBar.Value)
            FovLabel2.Text = FovTrackBar.Value
        End If
    End Sub
    ''' <summary>
    ''' Windowed mode is stored in three keys, StartupFullscreen for WinDrv and XDrv and
    ''' UseFullscreen for D3DDrv, each set to the inverse of the checkbox. LoadStuff reads back only
    ''' UseFullscreen.
    ''' </summary>
    Private Sub WindowedCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles WindowedCheckBox.CheckedChanged
        If IsLoaded = True Then
            If WindowedCheckBox.Checked Then
                writeIniAny(SavePath & "Game.ini", "WinDrv.WindowsClient", "StartupFullscreen", False)
                writeIniAny(SavePath & "Game.ini", "XDrv.XClient", "StartupFullscreen", False)
                writeIniAny(SavePath & "Game.ini", "D3DDrv.D3DRenderDevice", "UseFullscreen", False)
            Else
                writeIniAny(SavePath & "Game.ini", "WinDrv.WindowsClient", "StartupFullscreen", True)
                writeIniAny(SavePath & "Game.ini", "XDrv.XClient", "StartupFullscreen", True)
                writeIniAny(SavePath & "Game.ini", "D3DDrv.D3DRenderDevice", "UseFullscreen", True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' One width goes to the windowed and fullscreen keys of both WinDrv.WindowsClient and
    ''' XDrv.XClient, so all four stay equal. LoadStuff reads back only WinDrv's WindowedViewportX.
    ''' </summary>
    Private Sub ResolutionX_ValueChanged(sender As Object, e As EventArgs) Handles ResolutionX.ValueChanged
        If IsLoaded = True Then
            writeIniAny(SavePath & "Game.ini", "WinDrv.WindowsClient", "WindowedViewportX", ResolutionX.Value)
            writeIniAny(SavePath & "Game.ini", "WinDrv.WindowsClient", "FullscreenViewportX", ResolutionX.Value)
            writeIniAny(SavePath & "Game.ini", "XDrv.XClient", "WindowedViewportX", ResolutionX.Value)
            writeIniAny(SavePath & "Game.ini", "XDrv.XClient", "FullscreenViewportX", ResolutionX.Value)
        End If
    End Sub
    ''' <summary>
    ''' Same four-key pattern as ResolutionX_ValueChanged, for the height.
    ''' </summary>
    Private Sub ResolutionY_ValueChanged(sender As Object, e As EventArgs) Handles ResolutionY.ValueChanged
        If IsLoaded = True Then
            writeIniAny(SavePath & "Game.ini", "WinDrv.WindowsClient", "WindowedViewportY", ResolutionY.Value)
            writeIniAny(SavePath & "Game.ini", "WinDrv.WindowsClient", "FullscreenViewportY", ResolutionY.Value)
            writeIniAny(SavePath & "Game.ini", "XDrv.XClient", "WindowedViewportY", ResolutionY.Value)
            writeIniAny(SavePath & "Game.ini", "XDrv.XClient", "FullscreenViewportY", ResolutionY.Value)
        End If
    End Sub
    Private Sub FixGraphics_Click(sender As Object, e As EventArgs)
        MsgBox("This feature is highly not recommended!", MsgBoxStyle.OkOnly, Nothing)
        If MessageBox.Show("This option might improve your performance and quality," & vbNewLine & _
            "but it might also ruin your settings or something." & vbNewLine & vbNewLine & _
            "Do you have a backup of your settings and still want to activate this feature?", "VERY DANGEROUS!", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            writeIniAny(SavePath & "Game.ini", "Engine.engine", "GameRenderDevice", "D3DDrv.D3DRenderDevice")
            writeIniAny(SavePath & "Game.ini", "Engine.engine", "RenderDevice", "D3DDrv.D3DRenderDevice")
            writeIniAny(SavePath & "Game.ini", "Engine.engine", "WindowedRenderDevice", "D3DDrv.D3DRenderDevice")
            writeIniAny(SavePath & "Game.ini", "Engine.engine", "D3DDrv.D3DRenderDevice", "Use32BitZBuffer")
            writeIniAny(SavePath & "Game.ini", "Engine.engine", "D3DDrv.D3DRenderDevice", "UseVertexFog")
            writeIniAny(SavePath & "Game.ini", "Engine.engine", "D3DDrv.D3DRenderDevice", "UseAGPTextures")
            writeIniAny(SavePath & "Game.ini", "Engine.engine", "D3DDrv.D3DRenderDevice", "UseVideoMemoryVB")
            writeIniAny(SavePath & "Game.ini", "Engine.engine", "D3DDrv.D3DRenderDevice", "UsePrecache")
            writeIniAny(SavePath & "Game.ini", "Engine.engine", "D3DDrv.D3DRenderDevice", "UseVSync")
            writeIniAny(SavePath & "Game.ini", "Engine.engine", "D3DDrv.D3DRenderDevice", "UseTripleBuffering")
            writeIniAny(SavePath & "Game.ini", "Engine.engine", "D3DDrv.D3DRenderDevice", "Use3dfx")
            writeIniAny(SavePath & "Game.ini", "Engine.engine", "D3DDrv.D3DRenderDevice", "UseGammaCorrection")
            writeIniAny(SavePath & "Game.ini", "Engine.engine", "D3DDrv.D3DRenderDevice", "UsePalettes")
            writeIniAny(SavePath & "Game.ini", "Engine.engine", "D3DDrv.D3DRenderDevice", "UseMultitexture")
            writeIniAny(SavePath & "Game.ini", "Engine.engine", "D3DDrv.D3DRenderDevice", "UseTrilinear")
            writeIniAny(SavePath & "Game.ini", "Engine.engine", "D3DDrv.D3DRenderDevice", "UseMipmapping")
            writeIniAny(SavePath & "Game.ini", "Engine.engine", "D3DDrv.D3DRenderDevice", "DetailTextures")
            writeIniAny(SavePath & "Game.ini", "Engine.engine", "D3DDrv.D3DRenderDevice", "HighDetailActors")
            writeIniAny(SavePath & "Game.ini", "Engine.engine", "D3DDrv.D3DRenderDevice", "Coronas")
            writeIniAny(SavePath & "Game.ini", "Engine.engine", "D3DDrv.D3DRenderDevice", "ShinySurfaces")
            writeIniAny(SavePath & "Game.ini", "Engine.engine", "D3DDrv.D3DRenderDevice", "VolumetricLighting")
        End If
    End Sub 'Graphics configuration settings, which should make the game look better.
    ''' <summary>
    ''' Writes the flag to both HGame.HPConsole and HGame.baseConsole so the two sections agree.
    ''' </summary>
    Private Sub DebugModeCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles DebugModeCheckBox.CheckedChanged
        If IsLoaded = True Then
            If DebugModeCheckBox.Checked Then
                writeIniAny(SavePath & "Game.ini", "HGame.HPConsole", "bDebugMode", "True")
                writeIniAny(SavePath & "Game.ini", "HGame.baseConsole", "bDebugMode", "True")
            Else
                writeIniAny(SavePath & "Game.ini", "HGame.baseConsole", "bDebugMode", "False")
                writeIniAny(SavePath & "Game.ini", "HGame.HPConsole", "bDebugMode", "False")
            End If
        End If
    End Sub
    Private Sub SavePreview_Click(sender As Object, e As EventArgs) Handles SavePreview.Click
        VersionLabel.Text = "I made that"
    End Sub
    ''' <summary>
    ''' Writes without checking IsLoaded, so the text LoadStuff sets is written back unchanged.
    ''' </summary>
    Private Sub GameStateSelector_SelectedIndexChanged(sender As Object, e As EventArgs) Handles GameStateSelector.SelectedIndexChanged
        writeIni("LevelSelect", "GameState", GameStateSelector.Text)
    End Sub
    ''' <summary>
    ''' TextChanged fires on every keystroke, so each edit rewrites the key at once.
    ''' </summary>
    Private Sub AdditionalLaunchOptions_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdditionalLaunchOptions.TextChanged
        writeIni("LevelSelect", "AdditionalLaunchOptions", AdditionalLaunchOptions.Text)
    End Sub
    Private Sub OfficialSiteText_Click(sender As Object, e As EventArgs) Handles OfficialSiteText.Click
        Process.Start("http://selvelia.example/HarryPotter2/hp2gui.html")
    End Sub
    Private Sub DelSaveCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelSaveCheckBox.CheckedChanged
        If IsLoaded = True Then
            writeIni("LevelSelect", "DelSave", DelSaveCheckBox.Checked)
        End If
    End Sub
    ''' <summary>
    ''' Acts only when CheckForUpdates left a notice. With an update, Yes opens the changelog page,
    ''' No downloads the new build and Cancel does nothing. After a failed check, it explains the
    ''' failure instead.
    ''' </summary>
    Private Sub MadeByText_Click(sender As Object, e As EventArgs) Handles MadeByText.Click
        If UpdateAvailable = True Then
            Select Case MsgBox("Would you like to view the changelog (yes) or download the update (no)?" & _
                               vbNewLine & vbNewLine & "You can manually download HP2GUI from the changelog page", MsgBoxStyle.YesNoCancel, "Update available!")
                Case MsgBoxResult.Cancel
                Case MsgBoxResult.No
                    Try
                        ' The save dialog opens in the launcher's own folder with the name
                        ' HP2GUI_<version>.exe. A cancelled dialog clears FileName so the check
                        ' below can tell.
                        DownloadUpdateSaveDialog.InitialDirectory = IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath)
                        DownloadUpdateSaveDialog.FileName = "HP2GUI_" & OnlineVersion & ".exe"
                        If DownloadUpdateSaveDialog.ShowDialog() <> DialogResult.OK Then DownloadUpdateSaveDialog.FileName = ""
                        If DownloadUpdateSaveDialog.FileName = "" Then
                            MsgBox("Filename not specified?") 'this happens when you press cancel
                        Else
                            MsgBox("Press OK to start the download" & vbNewLine & "HP2GUI might freeze for a few seconds", MsgBoxStyle.OkOnly, "Start download?")
                            'Downloading, this might freeze the application so just warn them
                            My.Computer.Network.DownloadFile("https://selvelia.example/HarryPotter2/HP2GUI_" & OnlineVersion & ".exe", DownloadUpdateSaveDialog.FileName)

                            'Run and close
                            If MsgBox("It should be downloaded now" & vbNewLine & "Would you like to launch it?", MsgBoxStyle.YesNo, "Downloaded!") = DialogResult.Yes Then
                                ' Starts the downloaded file and closes this form when the user
                                ' agrees.
                                Process.Start(DownloadUpdateSaveDialog.FileName)
                                Me.Close()
                            End If
                        End If
                    Catch
                        MsgBox("Error while downloading/saving," & vbNewLine & "please try to download it manually", MsgBoxStyle.OkOnly, "Error!")
                    End Try
                Case MsgBoxResult.Yes
                    Process.Start("http://selvelia.example/HarryPotter2/hp2guiversions.html")
                Case Else
                    MsgBox("r u a 1337 haxor? no wories, i got noting 2 hid lul")
            End Select
        ElseIf NoConnect = True Then
            MsgBox("My website is temporarily down and can't be checked for updates" & vbNewLine & "This might also cause the launcher to load longer," & vbNewLine & "if that bothers you, you can turn" & vbNewLine & "off update checking in the settings", MsgBoxStyle.OkOnly, ":(")
        End If
    End Sub 'Offers the changelog or the download of an available update.
    Private Sub CheckForUpdatesCheckBox_CheckedChanged(sender As Object, e As EventArgs)
    End Sub 'obsolete
    Private Sub FixFPSButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        writeIniAny(SavePath & "Game.ini", "Engine.engine", "D3DDrv.D3DRenderDevice", "HighDetailActors")
    End Sub 'obsolete
    Private Sub AlwaysOnTopCheckbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub 'obsolete
    ''' <summary>
    ''' One-shot: the timer disables itself after its first tick, whether or not the move worked.
    ''' The game window is moved to WindowLocationX/Y and sized from ActualWindowSizeX/Y, which
    ''' default to this form's size. If no game was started, HP2Process is Nothing and the exception
    ''' is swallowed.
    ''' </summary>
    Private Sub MoveWindowTimer_Tick(sender As Object, e As EventArgs) Handles MoveWindowTimer.Tick
        Try
            MoveWindow(HP2Process.MainWindowHandle, ReadIni("General", "WindowLocationX", 0), ReadIni("General", "WindowLocationY", 0), ReadIni("General", "ActualWindowSizeX", Me.Size.Width), ReadIni("General", "ActualWindowSizeY", Me.Size.Height), True)
        Catch
        End Try
        MoveWindowTimer.Enabled = False
    End Sub
    Private Sub WLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WLocation.Click
        WindowLocationSettings.ShowDialog()
    End Sub
    Private Sub RictucheckraCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RictucheckraCheckBox.CheckedChanged
        If IsLoaded = True Then
            writeIni("General", "Rictucheckra", RictucheckraCheckBox.Checked)
        End If
    End Sub
    ''' <summary>
    ''' An empty or wrong HPEditorPath makes Process.Start throw, which shows the error message.
    ''' </summary>
    Private Sub HPEditorLaunchButton_Click(sender As Object, e As EventArgs) Handles HPEditorLaunchButton.Click
        Try
            Process.Start(ReadIni("General", "HPEditorPath", ""))
        Catch
            MsgBox("Error running the editor, are you sure the path is correct?", MsgBoxStyle.OkOnly, "Error!")
        End Try
    End Sub
    ''' <summary>
    ''' Reads the pack ini chosen in OpenSPDialog. Info/Name, Desc1 and Desc2 fill the title and
    ''' description. Info/SaveCount decides how many names are read from the Saves section under
    ''' keys "1", "2" and so on; SaveCount 3 lists Saves/1 to Saves/3 and selects the first. An
    ''' empty FileName skips all of it, and any exception shows four messages in a row.
    ''' </summary>
    Private Sub SPLoadSPButton_Click(sender As Object, e As EventArgs) Handles SPLoadSPButton.Click
        Try
            OpenSPDialog.ShowDialog()
            If (Not OpenSPDialog.FileName = "") Then
                SPSelector.Enabled = True
                SPLoadSaveButton.Enabled = True
                SPTitle.Text = ReadIniAny(OpenSPDialog.FileName, "Info", "Name", "Unnamed")
                SPDescription.Text = ReadIniAny(OpenSPDialog.FileName, "Info", "Desc1", "Description missing") & Microsoft.VisualBasic.vbNewLine & _
                    ReadIniAny(OpenSPDialog.FileName, "Info", "Desc2", "Description missing")
                SPSelector.Items.Clear()
                ' The loop bound is read once. With SaveCount 0 nothing is added, so setting
                ' SelectedIndex to 0 below throws and the Catch reports it.
                For i As Integer = 1 To ReadIniAny(OpenSPDialog.FileName, "Info", "SaveCount", 1)
                    SPSelector.Items.Add(ReadIniAny(OpenSPDialog.FileName, "Saves", i, "No savename found for save " & i))
                Next
                SPSelector.Text = ReadIniAny(OpenSPDialog.FileName, "Saves", 1, "No savename found for save 1")
                SPSelector.SelectedIndex = 0
            End If
        Catch
            MsgBox("Much bugs", MsgBoxStyle.OkOnly, "Error")
            MsgBox("Such error", MsgBoxStyle.OkOnly, "Error")
            MsgBox("Wow", MsgBoxStyle.OkOnly, "Error")
            MsgBox("(error while loading SP)", MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Copies the chosen pack save into the selected slot and starts the game loading it. It
    ''' requires Load game to be checked and asks before overwriting unless NoAskForOverwrite is
    ''' set. It then deletes the slot folder and copies the pack folder in.
    ''' </summary>
    Private Sub SPLoadSaveButton_Click(sender As Object, e As EventArgs) Handles SPLoadSaveButton.Click
        Dim proceed As Boolean = True
        If Not LoadGameCheckBox.Checked Then
            MsgBox("Please check the ""Load game"" checkbox :)", MsgBoxStyle.OkOnly, "Load game")
        Else
            If Not CBool(ReadIni("General", "NoAskForOverwrite", False)) Then
                If MsgBox("This will overwrite your current savegame, wish to continue?" & Microsoft.VisualBasic.vbNewLine & _
                          "This message can be turned off in the settings", MsgBoxStyle.YesNo, "Load game") = DialogResult.No Then
                    proceed = False
                End If
            End If

            If proceed = True Then
                Try
                    Try
                        Directory.Delete(SavePath & "Save\Slot" & SlotSelect.Value.ToString, True)
                    Catch
                    End Try
                    ' Selection index 0 maps to folder "1". With the pack at C:\Packs\pack.ini and
                    ' the second save selected, C:\Packs\Saves\2 is copied to SavePath\Save\SlotN,
                    ' overwriting files.
                    My.Computer.FileSystem.CopyDirectory(IO.Path.GetDirectoryName(OpenSPDialog.FileName) & "\Saves\" & (SPSelector.SelectedIndex + 1), SavePath & "Save\Slot" & SlotSelect.Value.ToString, True)
                    ' Runs LaunchGame through the button. LoadGameCheckBox is checked on this
                    ' path, so LaunchGame skips its slot deletion and the copied save is kept.
                    LaunchGameButton.PerformClick()
                    Try 'Trying to load savepic
                        SavePreview.Image = SafeImageFromFile(SavePath & "Save\Slot" & SlotSelect.Value.ToString & "\Save0.bmp")
                    Catch 'If can't, it will load the initial image
                        SavePreview.Image = My.Resources.HP2GUIImageLowRes
                    End Try
                Catch
                    MsgBox("Much bugs", MsgBoxStyle.OkOnly, "Error")
                    MsgBox("Such error", MsgBoxStyle.OkOnly, "Error")
                    MsgBox("Wow", MsgBoxStyle.OkOnly, "Error")
                    MsgBox("(error while loading save from SP)", MsgBoxStyle.OkOnly, "Error")
                End Try
            End If
        End If
    End Sub
    Private Sub SPCreatorButton_Click(sender As Object, e As EventArgs)
        MsgBox("This feature is not fully ready yet", MsgBoxStyle.OkOnly, "Sorry!")
    End Sub
    Private Sub ProfilesButton_Click(sender As Object, e As EventArgs) Handles ProfilesButton.Click
        ProfilesWindow.ShowDialog()
    End Sub
    Private Sub SimpleModeButton_Click(sender As Object, e As EventArgs) Handles SimpleModeButton.Click
        Me.Hide()
        SimpleMode.Show()
    End Sub
    ''' <summary>
    ''' Applies the profile named in the combobox, and the order matters. The profile's HP2GUI.ini
    ''' replaces the main one, and LoadStuff reads it so SavePath points at the profile's save
    ''' folder. The profile's Game.ini and User.ini are then copied there, and LoadStuff runs again
    ''' to read them. An empty name does nothing; a missing file stops the sequence at that copy and
    ''' shows an error.
    ''' </summary>
    Public Function EasyProfilesTrigger()
        Try
            If (Not EasyProfilesCombobox.Text = "") Then
                FileCopy(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Profiles\" & EasyProfilesCombobox.Text & "\HP2GUI.ini", HP2GUIPath)
                LoadStuff()
                FileCopy(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Profiles\" & EasyProfilesCombobox.Text & "\Game.ini", SavePath & "\Game.ini")
                FileCopy(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Profiles\" & EasyProfilesCombobox.Text & "\User.ini", SavePath & "\User.ini")
                LoadStuff()
                EasyProfilesLoad()
            End If
        Catch
            MsgBox("Error while loading the profile, are its files there?", MsgBoxStyle.OkOnly, "Error!")
        End Try
    End Function
    ''' <summary>
    ''' SelectionChangeCommitted fires only for choices the user makes, not when EasyProfilesLoad
    ''' sets Text. Rebuilding the list inside the trigger therefore does not apply the profile
    ''' again.
    ''' </summary>
    Private Sub EasyProfilesCombobox_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EasyProfilesCombobox.SelectionChangeCommitted
        EasyProfilesTrigger()
    End Sub
End Class

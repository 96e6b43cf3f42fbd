Imports HP2GUI.My
Public Class StandInTests
    <Fact> Public Sub LaunchPassesLevelStateSlotAndOptionsOrLoadsTheGame()
        OnUi(Sub()
                 Dim window = Arrange("[LevelSelect]|CurrentLevel=Quidditch.unr|GameState=GSTATE050|CurrentSlot=2|AdditionalLaunchOptions=-windowed")
                 window.Show()
                 ' Three launches log three argument lines. A new game passes the level,
                 ' -GAMESTATE, -SAVESLOT and then the extra options. Load game replaces the level
                 ' and state with -LOADGAME=0. NONE leaves out -GAMESTATE.
                 window.LaunchGameButton.PerformClick()
                 window.LoadGameCheckBox.Checked = True
                 window.LaunchGameButton.PerformClick()
                 window.LoadGameCheckBox.Checked = False
                 window.GameStateSelector.SelectedItem = "NONE"
                 window.LaunchGameButton.PerformClick()
                 ' GameLog(3) waits for the third line, since the game processes write their lines
                 ' on their own.
                 Assert.Equal({"Quidditch.unr -GAMESTATE=GSTATE050 -SAVESLOT=2 -windowed", "-LOADGAME=0 -SAVESLOT=2 -windowed", "Quidditch.unr -SAVESLOT=2 -windowed"}, GameLog(3))
             End Sub)
    End Sub

    <Fact> Public Sub DelSaveRemovesTheSlotBeforeANewGameOnly()
        OnUi(Sub()
                 ' LoadGame=True makes the first launch a load, which must leave Slot1. The second
                 ' launch is a new game with DelSave left at its default, and it deletes the slot.
                 Dim window = Arrange("[LevelSelect]|LoadGame=True")
                 Directory.CreateDirectory(Saves & "Save/Slot1")
                 window.Show()
                 window.LaunchGameButton.PerformClick()
                 ' Waits for the first launch to log, so the check below runs after that launch
                 ' has happened.
                 GameLog(1)
                 Assert.True(Directory.Exists(Saves & "Save/Slot1"))
                 ' The first game is ended and waited for, so the second launch finds no game
                 ' running.
                 For Each running In Process.GetProcessesByName("Game") : running.Kill() : running.WaitForExit() : Next
                 window.LoadGameCheckBox.Checked = False
                 window.LaunchGameButton.PerformClick()
                 Assert.False(Directory.Exists(Saves & "Save/Slot1"))
             End Sub)
    End Sub

    <Fact> Public Sub RictucheckraOffersToLoadACompletedSave()
        OnUi(Sub()
                 Dim window = Arrange("Rictucheckra=True")
                 Directory.CreateDirectory(Saves & "Save/Slot1")
                 ' This file in Slot1 marks a save past that point. With Rictucheckra on, the
                 ' launch asks Game progressed, and Yes turns on Load game and loads slot 1,
                 ' leaving the file in place.
                 File.WriteAllText(Saves & "Save/Slot1/Ch1Rictusempra_pa.usa", "")
                 window.Show()
                 Answer(DialogResult.Yes)
                 window.LaunchGameButton.PerformClick()
                 Assert.Equal({"Game progressed"}, Captions)
                 Assert.True(window.LoadGameCheckBox.Checked)
                 Assert.Equal({"-LOADGAME=0 -SAVESLOT=1"}, GameLog(1))
                 Assert.True(File.Exists(Saves & "Save/Slot1/Ch1Rictusempra_pa.usa"))
             End Sub)
    End Sub

    <Fact> Public Sub SaveFromASavepackIsCopiedIntoTheSlotAndLaunched()
        OnUi(Sub()
                 Dim window = Arrange("[LevelSelect]|LoadGame=True|CurrentSlot=3")
                 window.Show()
                 MainWindowTests.OpenSavepack(window)
                 Answer(DialogResult.Yes)
                 ' After Yes to Load game, the first pack entry's folder, with its Save0.bmp, is
                 ' copied into Slot3 and the game loads that slot. The 4 by 3 preview shows that
                 ' the picture displayed is the copied one.
                 window.SPLoadSaveButton.PerformClick()
                 Assert.Equal({"Load game"}, Captions)
                 Assert.True(File.Exists(Saves & "Save/Slot3/Save0.bmp"))
                 Assert.Equal({"-LOADGAME=0 -SAVESLOT=3"}, GameLog(1))
                 Assert.Equal(New Size(4, 3), window.SavePreview.Image.Size)
             End Sub)
    End Sub

    <Fact> Public Sub MissingGameIniAndUserIniAreMadeByTheGame()
        OnUi(Sub()
                 Dim window = Arrange()
                 ' With no SavePath key, the save folder in Documents is used. Deleting it first
                 ' makes both files missing, Yes has them generated, and their values 640 and 90
                 ' are then read back.
                 Dim defaultSaves = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "/Harry Potter II/"
                 If Directory.Exists(defaultSaves) Then Directory.Delete(defaultSaves, True)
                 ' Renaming the key keeps the rest of the ini but leaves SavePath absent.
                 File.WriteAllText(window.HP2GUIPath, File.ReadAllText(window.HP2GUIPath).Replace("SavePath=", "Unused="))
                 Answer(DialogResult.Yes, DialogResult.OK)
                 window.Show()
                 Assert.Equal({"Missing files!", "Files generated"}, Captions)
                 Assert.Equal("640", ReadIniAny(defaultSaves & "Game.ini", "WinDrv.WindowsClient", "WindowedViewportX", ""))
                 Assert.Equal("90", ReadIniAny(defaultSaves & "User.ini", "Engine.PlayerPawn", "DefaultFOV", ""))
                 Assert.Equal(90, window.FovTrackBar.Value)
                 window.Close()
                 ' The wait for Game.ini in this Saves folder would never end on its own, so the
                 ' task below ends it.
                 window = Arrange() 'the game makes its files in its own folder, never in this one
                 File.Delete(Saves & "Game.ini")
                 Dim shown As New Threading.ManualResetEventSlim()
                 Threading.Tasks.Task.Run(Sub() If Not shown.Wait(40000) Then File.WriteAllText(Saves & "Game.ini", "")) 'a wait with no end then fails instead of hanging
                 Answer(DialogResult.Yes, DialogResult.OK)
                 window.Show()
                 shown.Set()
                 ' When Game.ini is still not made, an error box follows in place of Files
                 ' generated.
                 Assert.Equal({"Missing files!", "Error!"}, Captions)
             End Sub)
    End Sub

    <Fact> Public Sub UpdateCheckShowsTheOfferTheMessageOrTheError()
        OnUi(Sub()
                 ' Each case uses a new window. A newer version on the server shows the offer, the
                 ' same version shows the site's message, and no server shows the error text.
                 For Each shown In {"Update to v2.0 available! Click here!", "Hello from the site", "Error contacting selvelia.example"}
                     Dim window = Arrange()
                     ' Arrange wrote CheckForUpdates=False, so it is turned on before Show, where
                     ' the check runs.
                     writeIni("General", "CheckForUpdates", "True")
                     If shown.StartsWith("Update") Then Website("HarryPotter2/hp2guiversion", "2.0")
                     If shown.StartsWith("Hello") Then Website("HarryPotter2/hp2guiversion", "1.1", "HarryPotter2/hp2guisecretmessage", shown)
                     ' Passes a null array, which leaves the proxy on a port with no listener.
                     If shown.StartsWith("Error") Then Website(Nothing)
                     window.Show()
                     Assert.Equal(shown, window.MadeByText.Text)
                     window.Close()
                 Next
             End Sub)
    End Sub

    <Fact> Public Sub UpdateIsDownloadedWhereTheUserSaysSo()
        OnUi(Sub()
                 Dim window = Arrange()
                 writeIni("General", "CheckForUpdates", "True")
                 Website("HarryPotter2/hp2guiversion", "2.0", "HarryPotter2/HP2GUI_2.0.exe", "new launcher")
                 window.Show()
                 ' The replies in order: No for Update available!, the typed path for the file
                 ' dialog, OK for Start download? and No for Downloaded!.
                 Answer(DialogResult.No, Choose(Root & "HP2GUI_2.0.exe"), DialogResult.OK, DialogResult.No)
                 ' The link's click handler is protected, so OnClick is raised by reflection.
                 Raise(window.MadeByText, "OnClick", EventArgs.Empty)
                 Assert.Equal({"Update available!", "Choose location to download to...", "Start download?", "Downloaded!"}, Captions)
                 Assert.Equal("new launcher", File.ReadAllText(Root & "HP2GUI_2.0.exe"))
                 Dim log = WebLog() 'a request for a path alone comes through the TLS tunnel, a plain one names the whole address
                 Assert.Contains("CONNECT selvelia.example:443", log)
                 Assert.Contains("""GET /HarryPotter2/HP2GUI_2.0.exe ", log)
             End Sub)
    End Sub

    <Fact> Public Sub FpsFixDownloadsOrRemovesThePatch()
        OnUi(Sub()
                 Dim window = Arrange()
                 Website("HarryPotter2/fpspatch", "patch")
                 window.Show()
                 Dim settings = MyProject.Forms.PathSettings
                 settings.Show()
                 ' Yes puts the downloaded patch in the game's system folder as DDRAW.dll, and No
                 ' removes it. Each is followed by a box answered OK.
                 Answer(DialogResult.Yes, DialogResult.OK, DialogResult.No, DialogResult.OK)
                 settings.FPSFixButton.PerformClick()
                 Assert.Equal("patch", File.ReadAllText(Game & "system/DDRAW.dll"))
                 settings.FPSFixButton.PerformClick()
                 Assert.False(File.Exists(Game & "system/DDRAW.dll"))
                 Assert.Equal({"What do you want to do?", "HP2GUI", "What do you want to do?", "HP2GUI"}, Captions)
                 Dim log = WebLog()
                 Assert.Contains("CONNECT fpspatch.example:443", log)
                 Assert.Contains("""GET /HarryPotter2/fpspatch ", log)
             End Sub)
    End Sub

    <Fact> Public Sub OriginalLauncherStartsTheGameWithNoArguments()
        OnUi(Sub()
                 Arrange().Show()
                 Dim settings = MyProject.Forms.PathSettings
                 settings.Show()
                 settings.LaunchOriginalLauncherButton.PerformClick()
                 ' The log's single empty line shows that the game got no arguments.
                 Assert.Equal({""}, GameLog(1))
             End Sub)
    End Sub

    <Fact> Public Sub HideWhileRunningHidesTheWindowUntilTheGameEnds()
        OnUi(Sub()
                 Dim window = Arrange("HideWhenRunning=True")
                 window.Show()
                 window.LaunchGameButton.PerformClick()
                 ' The hide timer hides the window once the game is running. Killing HP2Process
                 ' lets the window show again.
                 Assert.True(WaitFor(Function() Not window.Visible))
                 window.HP2Process.Kill()
                 Assert.True(WaitFor(Function() window.Visible))
             End Sub)
    End Sub

    <Fact> Public Sub IsProcessRunningSkipsProcessesThatEndWhileListed()
        OnUi(Sub()
                 Dim window = Arrange()
                 ' The shell starts 200 short sleep processes in quick succession, so processes
                 ' keep ending while the list is read. None is named Game, so every check must
                 ' return False without throwing.
                 Dim churn = Process.Start("sh", "-c ""for i in $(seq 100); do sleep 0.01 & sleep 0.01; done""")
                 While Not churn.HasExited
                     Assert.False(window.IsProcessRunning("Game"))
                 End While
             End Sub)
    End Sub

    <Fact> Public Sub WindowLocationArmsTheMoveTimerWithTheSavedSeconds()
        OnUi(Sub()
                 Dim window = Arrange("WindowLocation=True|WindowLocationTime=3")
                 window.Show()
                 Assert.False(window.MoveWindowTimer.Enabled)
                 window.LaunchGameButton.PerformClick()
                 Assert.True(window.MoveWindowTimer.Enabled)
                 ' The saved time is in seconds, so the timer is armed at 3 × 1000 = 3000 ms, and
                 ' only at launch, not when the window is shown.
                 Assert.Equal(3000, window.MoveWindowTimer.Interval)
             End Sub)
    End Sub
End Class

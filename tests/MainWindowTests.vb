Imports HP2GUI.My
Public Class MainWindowTests
    <Fact> Public Sub StartLoadsSettingsMapsStatesAndGameSettings()
        OnUi(Sub()
                 ' Arrange adds a LevelSelect section after General. The slot and the game state
                 ' load from it, and the other values come from the Game.ini and User.ini that
                 ' Arrange wrote.
                 Dim window = Arrange("[LevelSelect]|CurrentSlot=3|GameState=GSTATE050")
                 window.Show()
                 Assert.Equal(3D, window.SlotSelect.Value)
                 Assert.Equal("GSTATE050", window.GameStateSelector.Text)
                 ' Only the two .unr files appear; readme.txt is left out. The items are sorted
                 ' because the list's own order is not checked.
                 Assert.Equal({"PrivetDr.unr", "Quidditch.unr"}, window.LevelSelect.Items.Cast(Of String)().OrderBy(Function(s) s))
                 Assert.Equal(26, window.GameStateSelector.Items.Count)
                 Assert.Equal({"NONE", "GSTATE000", "GSTATE010"}, window.GameStateSelector.Items.Cast(Of String)().Take(3))
                 Assert.Equal(100, window.FovTrackBar.Value)
                 ' These come from WindowedViewportX, WindowedViewportY and UseFullscreen=False in
                 ' Game.ini, and from DefaultFOV=100 in User.ini.
                 Assert.Equal({800D, 600D}, {window.ResolutionX.Value, window.ResolutionY.Value})
                 Assert.True(window.WindowedCheckBox.Checked)
                 Assert.True(window.DebugModeCheckBox.Checked)
                 ' Loading the window writes a Version key into General, which the ini from
                 ' Arrange lacked.
                 Assert.Equal("1.1", ReadIni("General", "Version", ""))
             End Sub)
    End Sub

    <Fact> Public Sub ChoicesAreKeptForTheNextStart()
        OnUi(Sub()
                 Dim window = Arrange()
                 window.Show()
                 window.LevelSelect.SelectedItem = "Quidditch.unr"
                 window.SlotSelect.Value = 4
                 window.GameStateSelector.SelectedItem = "GSTATE090"
                 window.AdditionalLaunchOptions.Text = "-windowed"
                 window.DelSaveCheckBox.Checked = False
                 window.RictucheckraCheckBox.Checked = True
                 window.LoadGameCheckBox.Checked = True
                 window.Close()
                 ' Close disposes the shown default instance, so reading it again builds a new
                 ' window. That window can know the choices only through the saved ini.
                 window = MyProject.Forms.MainWindow
                 window.Show()
                 Assert.Equal("Quidditch.unr", window.LevelSelect.Text)
                 Assert.Equal(4D, window.SlotSelect.Value)
                 Assert.Equal("GSTATE090", window.GameStateSelector.Text)
                 Assert.Equal("-windowed", window.AdditionalLaunchOptions.Text)
                 Assert.False(window.DelSaveCheckBox.Checked)
                 Assert.True(window.RictucheckraCheckBox.Checked)
                 Assert.True(window.LoadGameCheckBox.Checked)
                 ' After the restart, the level list stays disabled while Load game is checked.
                 Assert.False(window.LevelSelect.Enabled)
             End Sub)
    End Sub

    <Fact> Public Sub GameSettingsAreWrittenIntoGameIniAndUserIni()
        OnUi(Sub()
                 Dim window = Arrange()
                 window.Show()
                 window.FovTrackBar.Value = 120
                 ' Setting Value does not raise Scroll, which fires only when a person moves the
                 ' bar. The scroll handler is therefore raised by reflection.
                 Raise(window.FovTrackBar, "OnScroll", EventArgs.Empty)
                 window.WindowedCheckBox.Checked = False
                 window.ResolutionX.Value = 1024
                 window.ResolutionY.Value = 768
                 window.DebugModeCheckBox.Checked = False
                 Assert.Equal("120", ReadIniAny(Saves & "User.ini", "Engine.PlayerPawn", "DefaultFOV", ""))
                 ' Unchecking Windowed writes UseFullscreen=True, the opposite value.
                 Assert.Equal("True", ReadIniAny(Saves & "Game.ini", "D3DDrv.D3DRenderDevice", "UseFullscreen", ""))
                 Assert.Equal("1024", ReadIniAny(Saves & "Game.ini", "WinDrv.WindowsClient", "WindowedViewportX", ""))
                 ' The width goes into both the windowed and the fullscreen key, and the
                 ' fullscreen key was absent before.
                 Assert.Equal("1024", ReadIniAny(Saves & "Game.ini", "WinDrv.WindowsClient", "FullscreenViewportX", ""))
                 Assert.Equal("768", ReadIniAny(Saves & "Game.ini", "WinDrv.WindowsClient", "WindowedViewportY", ""))
                 Assert.Equal("False", ReadIniAny(Saves & "Game.ini", "HGame.baseConsole", "bDebugMode", ""))
                 ' bDebugMode is also written under HGame.HPConsole, a section Arrange never
                 ' created.
                 Assert.Equal("False", ReadIniAny(Saves & "Game.ini", "HGame.HPConsole", "bDebugMode", ""))
             End Sub)
    End Sub

    <Fact> Public Sub SettingsDialogKeepsPathsEditorAndCheckBoxesAndResets()
        OnUi(Sub()
                 Dim window = Arrange()
                 window.Show()
                 Dim settings = MyProject.Forms.PathSettings
                 ' The dialog is shown modeless here, so its controls can be set directly without
                 ' blocking the UI thread.
                 settings.Show()
                 Assert.Equal(Game, settings.GamePath.Text)
                 settings.hpeditorCheckbox.Checked = True
                 settings.hpeditorPath.Text = "/opt/editor"
                 settings.HideWhileRunningCheckbox.Checked = True
                 settings.AlwaysOnTopCheckbox.Checked = True
                 settings.CheckForUpdatesCheckBox.Checked = True
                 settings.NoAskForOverwriteCheckbox.Checked = True
                 settings.EasyProfilesCheckbox.Checked = True
                 settings.KeyCodeUpDown.Value = 113
                 Assert.True(window.HPEditorLaunchButton.Visible)
                 Assert.True(window.HideWhileRunningTimer.Enabled)
                 Assert.True(window.TopMost)
                 ' Each change was saved as it was made, with no OK pressed, and the key code 113
                 ' is stored as text.
                 For Each key In {"HPEditorChecked", "HideWhenRunning", "AlwaysOnTop", "CheckForUpdates", "NoAskForOverwrite", "EasyProfiles"}
                     Assert.Equal("True", ReadIni("General", key, ""))
                 Next
                 Assert.Equal("/opt/editor", ReadIni("General", "HPEditorPath", ""))
                 Assert.Equal("113", ReadIni("General", "KeyCode", ""))
                 ' GamePath is reset to a fixed default, and the editor path reads back empty
                 ' rather than as the default passed in.
                 settings.RestoreDefaults.PerformClick()
                 Assert.Equal("C:\Program Files (x86)\EA Games\Harry Potter and the Chamber of Secrets\", ReadIni("General", "GamePath", ""))
                 Assert.Equal("False", ReadIni("General", "HPEditorChecked", ""))
                 Assert.Equal("", ReadIni("General", "HPEditorPath", "unset"))
             End Sub)
    End Sub

    <Fact> Public Sub SavePathChangedInSettingsIsUsedAfterTheDialog()
        OnUi(Sub()
                 Dim window = Arrange()
                 window.Show()
                 Dim moved = Root & "moved/"
                 Directory.CreateDirectory(moved)
                 ' PerformClick opens the settings dialog modally. This reply runs inside it,
                 ' changing the save path there and then cancelling, to show that the change is
                 ' kept even on Cancel.
                 Answer(Function(dialog)
                            MyProject.Forms.PathSettings.SavePath.Text = moved
                            Return DialogResult.Cancel
                        End Function)
                 window.PathSettingsButton.PerformClick()
                 ' The window takes the new save path after the dialog closes. The next game
                 ' setting then goes into a Game.ini in that folder, which the write creates.
                 Assert.Equal(moved, window.SavePath)
                 window.DebugModeCheckBox.Checked = False
                 Assert.Equal("False", ReadIniAny(moved & "Game.ini", "HGame.baseConsole", "bDebugMode", ""))
             End Sub)
    End Sub

    <Fact> Public Sub WindowLocationDialogKeepsItsValues()
        OnUi(Sub()
                 Dim window = Arrange()
                 window.Show()
                 Dim location = MyProject.Forms.WindowLocationSettings
                 location.Show()
                 ' Showing the dialog records the window's actual size in General, and the size is
                 ' at least the 800 by 600 from Game.ini.
                 Assert.True(CInt(ReadIni("General", "ActualWindowSizeX", "0")) >= 800)
                 Assert.True(CInt(ReadIni("General", "ActualWindowSizeY", "0")) >= 600)
                 location.WindowLocationCheckBox.Checked = True
                 location.WindowLocationX.Value = 120
                 location.WindowLocationY.Value = 45
                 location.WindowTime.Value = 3
                 location.WindowOkButton.PerformClick()
                 ' The default instance is read again after OK. The checks show that the check box
                 ' and the three values come back as they were set.
                 location = MyProject.Forms.WindowLocationSettings
                 location.Show()
                 Assert.True(location.WindowLocationCheckBox.Checked)
                 Assert.Equal({"120", "45", "3"}, {location.WindowLocationX.Text, location.WindowLocationY.Text, location.WindowTime.Text})
             End Sub)
    End Sub

    <Fact> Public Sub OpeningASavepackShowsItsTitleDescriptionAndSaves()
        OnUi(Sub()
                 Dim window = Arrange()
                 window.Show()
                 OpenSavepack(window)
                 Assert.Equal("Chapter saves", window.SPTitle.Text)
                 ' With only Desc1 in the pack, the description gets a second line reading
                 ' Description missing.
                 Assert.Equal("Two saves" & vbNewLine & "Description missing", window.SPDescription.Text)
                 Assert.Equal({"Privet Drive", "Burrow"}, window.SPSelector.Items.Cast(Of String)())
                 Assert.True(window.SPLoadSaveButton.Enabled)
             End Sub)
    End Sub

    'Opens a savepack of two saves, each a folder under Saves\, the first with a Save0.bmp.
    Public Shared Sub OpenSavepack(window As MainWindow)
        Dim pack = Root & "pack/"
        Directory.CreateDirectory(pack & "Saves/1")
        Directory.CreateDirectory(pack & "Saves/2")
        Using picture As New Bitmap(4, 3) : picture.Save(pack & "Saves/1/Save0.bmp", Imaging.ImageFormat.Bmp) : End Using
        File.WriteAllText(pack & "pack.hp2sp", "[Info]" & vbCrLf & "Name=Chapter saves" & vbCrLf & "Desc1=Two saves" & vbCrLf & "SaveCount=2" & vbCrLf &
                          "[Saves]" & vbCrLf & "1=Privet Drive" & vbCrLf & "2=Burrow" & vbCrLf)
        ' The reply is set before the click, because the click blocks inside the modal file dialog
        ' until the answerer fills it in.
        Answer(Choose(pack & "pack.hp2sp"))
        window.SPLoadSPButton.PerformClick()
    End Sub

    <Fact> Public Sub EasyProfilesAreListedAndOneIsLoaded()
        OnUi(Sub()
                 Dim window = Arrange("EasyProfiles=True")
                 ' The profile sits in the application data folder that Arrange emptied. Its ini
                 ' is a copy with CurrentSlot=7 added, and its Game.ini and User.ini hold values
                 ' unlike the defaults, so each file can be seen to load.
                 Dim profile = AppData & "Profiles/Fast/"
                 Directory.CreateDirectory(profile)
                 File.Copy(window.HP2GUIPath, profile & "HP2GUI.ini")
                 File.AppendAllText(profile & "HP2GUI.ini", "[LevelSelect]" & vbCrLf & "CurrentSlot=7" & vbCrLf)
                 File.WriteAllText(profile & "Game.ini", "[WinDrv.WindowsClient]" & vbCrLf & "WindowedViewportX=1280" & vbCrLf)
                 File.WriteAllText(profile & "User.ini", "[Engine.PlayerPawn]" & vbCrLf & "DefaultFOV=75" & vbCrLf)
                 window.Show()
                 Assert.True(window.EasyProfilesCombobox.Visible)
                 ' EasyProfiles=True shows the combo box, and its one item is the profile's folder
                 ' name.
                 Assert.Equal({"Fast"}, window.EasyProfilesCombobox.Items.Cast(Of String)())
                 window.EasyProfilesCombobox.SelectedItem = "Fast"
                 ' The trigger applies the selected profile. Its slot, resolution and FOV reach
                 ' the window, and the FOV also reaches the save folder's User.ini.
                 window.EasyProfilesTrigger()
                 Assert.Equal(7D, window.SlotSelect.Value)
                 Assert.Equal(1280D, window.ResolutionX.Value)
                 Assert.Equal(75, window.FovTrackBar.Value)
                 Assert.Equal("75", ReadIniAny(Saves & "User.ini", "Engine.PlayerPawn", "DefaultFOV", ""))
             End Sub)
    End Sub

    <Fact> Public Sub UpgradeFrom07MovesTheSettingsToApplicationData()
        OnUi(Sub()
                 Dim window = Arrange()
                 ' The old settings file sits in the Documents folder and uses lower-case editor
                 ' keys. Moving the new file there leaves it as the only settings file.
                 Dim old = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "/Harry Potter II/HP2GUI.ini"
                 Directory.CreateDirectory(Path.GetDirectoryName(old))
                 File.Move(window.HP2GUIPath, old)
                 File.AppendAllText(old, "hpeditorChecked=True" & vbCrLf & "hpeditorPath=/opt/editor" & vbCrLf)
                 Try
                     ' Two boxes are expected, Upgrading and Done!, and each is answered OK.
                     Answer(DialogResult.OK, DialogResult.OK)
                     window.Show()
                     Assert.Equal({"Upgrading", "Done!"}, Captions)
                     Assert.Equal("True", ReadIni("General", "HPEditorChecked", ""))
                     Assert.Equal("/opt/editor", ReadIni("General", "HPEditorPath", ""))
                     Assert.True(window.HPEditorLaunchButton.Visible)
                 Finally
                     ' The Documents file is outside the test's temp folder, so it is removed even
                     ' when an assert fails.
                     File.Delete(old)
                 End Try
             End Sub)
    End Sub
End Class

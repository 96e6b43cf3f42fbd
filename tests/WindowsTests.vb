Imports HP2GUI.My
Public Class WindowsTests
    ''' <summary>
    ''' Saves a profile while the slot is 2, then changes the slot, the resolution and User.ini.
    ''' Loading the profile must put the saved values back into both the ini files and the main
    ''' window's controls.
    ''' </summary>
    <Fact> Public Sub ProfileSavedAndLoadedBackRestoresTheSettings()
        OnUi(Sub()
                 Dim window = Arrange("[LevelSelect]|CurrentSlot=2")
                 window.Show()
                 Dim profiles = MyProject.Forms.ProfilesWindow
                 profiles.Show()
                 profiles.ProfileName.Text = "Speedrun"
                 profiles.SaveProfileButton.PerformClick()
                 Assert.Equal({"Speedrun"}, profiles.ProfilesList.Items.Cast(Of String)())
                 window.SlotSelect.Value = 6
                 window.ResolutionX.Value = 1024
                 ' Overwriting User.ini after the save forces the load to rewrite it, so the FOV
                 ' check below can only pass if the profile's own copy is restored.
                 File.WriteAllText(Saves & "User.ini", "[Engine.PlayerPawn]" & vbCrLf & "DefaultFOV=60" & vbCrLf)
                 profiles.ProfilesList.SelectedItem = "Speedrun"
                 profiles.LoadProfileButton.PerformClick()
                 Assert.Equal("2", ReadIni("LevelSelect", "CurrentSlot", ""))
                 Assert.Equal("800", ReadIniAny(Saves & "Game.ini", "WinDrv.WindowsClient", "WindowedViewportX", ""))
                 Assert.Equal("100.000000", ReadIniAny(Saves & "User.ini", "Engine.PlayerPawn", "DefaultFOV", ""))
                 ' NumericUpDown.Value is Decimal, so the expected pair uses Decimal literals.
                 Assert.Equal({2D, 800D}, {window.SlotSelect.Value, window.ResolutionX.Value})
                 Assert.Equal(100, window.FovTrackBar.Value)
             End Sub)
    End Sub

    <Fact> Public Sub DeletedProfileIsGoneFromTheList()
        OnUi(Sub()
                 Dim window = Arrange()
                 window.Show()
                 Dim profiles = MyProject.Forms.ProfilesWindow
                 profiles.Show()
                 ' The blank name is saved too, yet only "Two" is expected to remain after
                 ' deleting "One". So an empty name must produce no profile.
                 For Each name In {"One", "Two", ""}
                     profiles.ProfileName.Text = name
                     profiles.SaveProfileButton.PerformClick()
                 Next
                 profiles.ProfilesList.SelectedItem = "One"
                 profiles.DeleteProfileButton.PerformClick()
                 Assert.Equal({"Two"}, profiles.ProfilesList.Items.Cast(Of String)())
                 ' Profiles live as folders under AppData's Profiles directory, and deleting a
                 ' profile must remove its folder as well as its list entry.
                 Assert.Equal({"Two"}, Directory.GetDirectories(AppData & "Profiles").Select(Function(d) Path.GetFileName(d)))
             End Sub)
    End Sub

    <Fact> Public Sub SimpleModeLaunchesFromItsButtonAndItsKeyOnly()
        OnUi(Sub()
                 ' KeyCode 113 is Keys.F2, which makes F2 the launch key pressed below.
                 Dim window = Arrange("KeyCode=113|[LevelSelect]|CurrentSlot=5|CurrentLevel=Quidditch.unr")
                 window.Show()
                 window.SimpleModeButton.PerformClick()
                 Dim simple = MyProject.Forms.SimpleMode
                 Assert.False(window.Visible)
                 Assert.True(simple.Visible)
                 simple.SimpleLaunchButton.PerformClick()
                 ' The launch arguments come from CurrentLevel and CurrentSlot, which give level
                 ' Quidditch.unr and -SAVESLOT=5.
                 Assert.Equal({"Quidditch.unr -GAMESTATE=GSTATE000 -SAVESLOT=5"}, GameLog(1))
                 Raise(simple, "OnKeyDown", New KeyEventArgs(Keys.F3))
                 Raise(simple, "OnKeyDown", New KeyEventArgs(Keys.F2))
                 Assert.Equal(2, GameLog(2).Length)
                 ' Waiting and checking again catches any launch that arrives late, for example
                 ' one triggered by F3.
                 Threading.Thread.Sleep(300)
                 Assert.Equal(2, GameLog(2).Length)
             End Sub)
    End Sub

    <Fact> Public Sub LeavingSimpleModeShowsTheMainWindow()
        OnUi(Sub()
                 Dim window = Arrange()
                 window.Show()
                 window.SimpleModeButton.PerformClick()
                 ' Returning to full mode must bring the main window back and hide the simple
                 ' window.
                 MyProject.Forms.SimpleMode.FullModeButton.PerformClick()
                 Assert.True(window.Visible)
                 Assert.False(MyProject.Forms.SimpleMode.Visible)
             End Sub)
    End Sub
End Class

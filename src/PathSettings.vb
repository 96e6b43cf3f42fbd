''' <summary>
''' Settings dialog that edits the program's ini values in the "General" section and pushes some of
''' them straight to the main window. Load fills the controls from the ini with built-in defaults,
''' while the Pathloaded flag holds false so the checkbox and key-code handlers don't write the
''' values they are being loaded with. After that, each control writes its ini key as soon as it
''' changes. The save button copies the stored paths into MainWindow and calls LoadStuff before
''' closing. Other buttons start or stop the game executable under GamePath and install or remove a
''' DLL in its system folder.
''' </summary>
Public Class PathSettings
    ''' <summary>
    ''' False while Load fills the controls and True afterwards; every CheckedChanged and
    ''' ValueChanged handler checks it before writing.
    ''' </summary>
    Dim Pathloaded As Boolean = False

    Private Sub RestoreDefaults_Click(sender As Object, e As EventArgs) Handles RestoreDefaults.Click
        SaveButton.Visible = True
        GamePath.Enabled = False
        SavePath.Enabled = False
        hpeditorPath.Enabled = False
        hpeditorCheckbox.Enabled = False
        RestoreDefaults.Enabled = False
        hpeditorPath.Text = ""
        ' Once the form has loaded, this fires hpeditorCheckbox_CheckedChanged, which already
        ' writes HPEditorChecked as False and hides the main window's editor button.
        hpeditorCheckbox.Checked = False
        hpeditorPath.Enabled = False
        ' The TextChanged handlers still fire on disabled boxes, so these assignments write the
        ' ini themselves. The explicit writes below also cover the case where the text already
        ' matched and no event fired.
        GamePath.Text = "C:\Program Files (x86)\EA Games\Harry Potter and the Chamber of Secrets\"
        SavePath.Text = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Harry Potter II\"
        writeIni("General", "GamePath", "C:\Program Files (x86)\EA Games\Harry Potter and the Chamber of Secrets\")
        writeIni("General", "SavePath", My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Harry Potter II\")
        writeIni("General", "HPEditorPath", "")
        writeIni("General", "HPEditorChecked", False)
    End Sub

    Private Sub PathSettings_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Reset on every load so the assignments below don't pass the handler guard.
        Pathloaded = False
        GamePath.Enabled = True
        SavePath.Enabled = True
        RestoreDefaults.Text = "Reset to defaults"
        SaveButton.Visible = True
        ' The path TextChanged handlers ignore Pathloaded, so each of these assignments writes the
        ' value it just read back to the ini.
        GamePath.Text = ReadIni("General", "GamePath", "C:\Program Files (x86)\EA Games\Harry Potter and the Chamber of Secrets\")
        SavePath.Text = ReadIni("General", "SavePath", My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Harry Potter II\")
        hpeditorPath.Text = ReadIni("General", "HPEditorPath", "")
        ' CBool turns stored text such as "True" into a Boolean, and the same key decides whether
        ' the editor path box is editable.
        hpeditorCheckbox.Checked = CBool(ReadIni("General", "HPEditorChecked", False))
        hpeditorPath.Enabled = CBool(ReadIni("General", "HPEditorChecked", False))
        HideWhileRunningCheckbox.Checked = CBool(ReadIni("General", "HideWhenRunning", False))
        CheckForUpdatesCheckBox.Checked = CBool(ReadIni("General", "CheckForUpdates", True))
        AlwaysOnTopCheckbox.Checked = CBool(ReadIni("General", "AlwaysOnTop", False))
        NoAskForOverwriteCheckbox.Checked = CBool(ReadIni("General", "NoAskForOverwrite", False))
        EasyProfilesCheckbox.Checked = CBool(ReadIni("General", "EasyProfiles", False))
        ' CDec is used because NumericUpDown.Value is Decimal, and a stored value outside the
        ' control's Minimum to Maximum range throws.
        KeyCodeUpDown.Value = CDec(ReadIni("General", "KeyCode", 0))
        Pathloaded = True
    End Sub

    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' The paths are read from the ini rather than the text boxes. The two agree because the
        ' TextChanged handlers write on every edit.
        MainWindow.GamePath = ReadIni("General", "GamePath", "C:\Program Files (x86)\EA Games\Harry Potter and the Chamber of Secrets\")
        MainWindow.SavePath = ReadIni("General", "SavePath", My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Harry Potter II\")
        MainWindow.LoadStuff()
        Me.Close()
    End Sub

    Private Sub hpeditorCheckbox_CheckedChanged(sender As Object, e As EventArgs) Handles hpeditorCheckbox.CheckedChanged
        If Pathloaded = True Then
            writeIni("General", "HPEditorChecked", hpeditorCheckbox.Checked)
            hpeditorPath.Enabled = hpeditorCheckbox.Checked
            ' Visibility is taken from the value just written and read back, not from the checkbox
            ' directly.
            MainWindow.HPEditorLaunchButton.Visible = ReadIni("General", "HPEditorChecked", False)
        End If
    End Sub

    Private Sub GamePath_TextChanged(sender As Object, e As EventArgs) Handles GamePath.TextChanged
        ' Fires on every keystroke, so partly typed paths are stored too.
        writeIni("General", "GamePath", GamePath.Text)
    End Sub

    Private Sub SavePath_TextChanged(sender As Object, e As EventArgs) Handles SavePath.TextChanged
        writeIni("General", "SavePath", SavePath.Text)
    End Sub

    Private Sub hpeditorPath_TextChanged(sender As Object, e As EventArgs) Handles hpeditorPath.TextChanged
        writeIni("General", "HPEditorPath", hpeditorPath.Text)
    End Sub
    Private Sub GenerateDataButton_Click(sender As Object, e As EventArgs)
        ' Assumes GamePath ends with a backslash, as the default does, giving
        ' "...\system\Game.exe". It starts slot 0, blocks for 10 seconds, then kills the first
        ' process named Game.
        Process.Start(MainWindow.GamePath & "system\Game.exe", "-SAVESLOT=0")
        System.Threading.Thread.Sleep(10000)
        Process.GetProcessesByName("Game")(0).Kill()
    End Sub

    Private Sub FPSFixButton_Click(sender As Object, e As EventArgs) Handles FPSFixButton.Click
        ' Yes installs, No removes, and Cancel matches neither branch and does nothing.
        Dim result As Integer = MsgBox("If you want to install the patch, press yes, if you want to remove it press no." & vbCrLf & "Make sure you have connection to the internet before continuing" & vbCrLf & "This patch was made for me by Sam :)", MsgBoxStyle.YesNoCancel, "What do you want to do?")
        If result = MsgBoxResult.Yes Then
            Try
                Try
                    ' The inner Try ignores a failed delete, for example when no DLL exists, so
                    ' the download is still attempted. A download failure reaches the outer Catch.
                    My.Computer.FileSystem.DeleteFile(MainWindow.GamePath & "system\DDRAW.dll")
                Catch : End Try
                My.Computer.Network.DownloadFile("https://fpspatch.example/HarryPotter2/fpspatch",
               MainWindow.GamePath & "system\DDRAW.dll")
                MsgBox("Patched!")
            Catch
                MsgBox("Error, my website can't be reached or you need to run HP2GUI as admin")
            End Try
        ElseIf result = MsgBoxResult.No Then
            Try
                My.Computer.FileSystem.DeleteFile(MainWindow.GamePath & "system\DDRAW.dll")
                MsgBox("Patch removed successfully!")
            Catch
                MsgBox("Error, the patch might already be removed or you need to run HP2GUI as admin")
            End Try
        End If
    End Sub

    Private Sub HideWhileRunningCheckbox_CheckedChanged(sender As Object, e As EventArgs) Handles HideWhileRunningCheckbox.CheckedChanged
        If Pathloaded = True Then
            If HideWhileRunningCheckbox.Checked = True Then
                ' Stored as the literal text "True" or "False". The main window's timer is
                ' switched at once, without waiting for Save.
                writeIni("General", "HideWhenRunning", "True")
                MainWindow.HideWhileRunningTimer.Enabled = True
            Else
                writeIni("General", "HideWhenRunning", "False")
                MainWindow.HideWhileRunningTimer.Enabled = False
            End If
        End If
    End Sub

    Private Sub CheckForUpdatesCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles CheckForUpdatesCheckBox.CheckedChanged
        If Pathloaded = True Then
            If CheckForUpdatesCheckBox.Checked = True Then
                writeIni("General", "CheckForUpdates", "True")
            Else
                writeIni("General", "CheckForUpdates", "False")
            End If
        End If
    End Sub

    Private Sub AlwaysOnTopCheckbox_CheckedChanged(sender As Object, e As EventArgs) Handles AlwaysOnTopCheckbox.CheckedChanged
        If Pathloaded = True Then
            writeIni("General", "AlwaysOnTop", AlwaysOnTopCheckbox.Checked)
            ' Applied to the main window immediately as well as stored.
            MainWindow.TopMost = AlwaysOnTopCheckbox.Checked
        End If
    End Sub

    Private Sub NoAskForOverwriteCheckbox_CheckedChanged(sender As Object, e As EventArgs) Handles NoAskForOverwriteCheckbox.CheckedChanged
        If Pathloaded = True Then
            writeIni("General", "NoAskForOverwrite", NoAskForOverwriteCheckbox.Checked)
        End If
    End Sub

    Private Sub LaunchOriginalLauncherButton_Click(sender As Object, e As EventArgs) Handles LaunchOriginalLauncherButton.Click
        ' Starts the game with no arguments, unlike the slot-0 launch above.
        Process.Start(MainWindow.GamePath & "system\Game.exe")
    End Sub

    Private Sub ProfilesSettingsButton_Click(sender As Object, e As EventArgs) Handles ProfilesSettingsButton.Click
        ' Modal, so this dialog waits until the profiles window closes.
        ProfilesWindow.ShowDialog()
    End Sub

    Private Sub EasyProfilesCheckbox_CheckedChanged(sender As Object, e As EventArgs) Handles EasyProfilesCheckbox.CheckedChanged
        If Pathloaded = True Then
            writeIni("General", "EasyProfiles", EasyProfilesCheckbox.Checked)
        End If
    End Sub

    Private Sub KeyCodeUpDown_ValueChanged(sender As Object, e As EventArgs) Handles KeyCodeUpDown.ValueChanged
        If Pathloaded = True Then
            ' Stores the Decimal value, which Load reads back through CDec.
            writeIni("General", "KeyCode", KeyCodeUpDown.Value)
        End If
    End Sub
End Class

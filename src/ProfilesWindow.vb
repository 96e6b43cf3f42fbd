Imports System.IO
''' <summary>
''' Saves, lists, loads and deletes named profiles. Each profile is a folder under the user's
''' application data holding copies of the launcher's settings file and the game's two settings
''' files. Loading passes the chosen name to the main window's easy-profiles combo box and its
''' trigger, which apply it. After a save or a delete, the list is rebuilt from the main window's
''' reloaded combo box, so the two lists show the same names.
''' </summary>
Public Class ProfilesWindow
    'A profile is a folder Profiles\<name>\ in the application data, holding HP2GUI.ini, Game.ini and User.ini.
    Dim ProfilesPath As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Profiles\"

    Private Sub ProfilesWindow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ListProfiles()
    End Sub

    'Shows the profiles that the main window's easy-profiles list holds once it is reloaded.
    Private Sub ListProfiles()
        MainWindow.EasyProfilesLoad()
        ProfilesList.Items.Clear()
        For Each profile As String In MainWindow.EasyProfilesCombobox.Items
            ProfilesList.Items.Add(profile)
        Next
    End Sub

    Private Sub SaveProfileButton_Click(sender As Object, e As EventArgs) Handles SaveProfileButton.Click
        If Not ProfileName.Text = "" Then
            Try
                Directory.CreateDirectory(ProfilesPath & ProfileName.Text)
                ' A failure in any of the three copies goes straight to the one message box, and
                ' files copied before it stay in the folder. The list is refreshed either way.
                FileCopy(MainWindow.HP2GUIPath, ProfilesPath & ProfileName.Text & "\HP2GUI.ini")
                FileCopy(MainWindow.SavePath & "Game.ini", ProfilesPath & ProfileName.Text & "\Game.ini")
                FileCopy(MainWindow.SavePath & "User.ini", ProfilesPath & ProfileName.Text & "\User.ini")
            Catch
                MsgBox("Error while saving the profile, are the game's settings files there?", MsgBoxStyle.OkOnly, "Error!")
            End Try
            ListProfiles()
        End If
    End Sub

    Private Sub LoadProfileButton_Click(sender As Object, e As EventArgs) Handles LoadProfileButton.Click
        If ProfilesList.SelectedItem IsNot Nothing Then
            MainWindow.EasyProfilesCombobox.Text = ProfilesList.SelectedItem
            MainWindow.EasyProfilesTrigger()
        End If
    End Sub

    Private Sub DeleteProfileButton_Click(sender As Object, e As EventArgs) Handles DeleteProfileButton.Click
        If ProfilesList.SelectedItem IsNot Nothing Then
            Directory.Delete(ProfilesPath & ProfilesList.SelectedItem, True)
            ListProfiles()
        End If
    End Sub
End Class

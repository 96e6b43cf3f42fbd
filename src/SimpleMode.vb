Public Class SimpleMode
    'Launches the game as the main window's Launch button does, from the button or the key set in Settings
    '(General/KeyCode). The main window is hidden meanwhile, and PerformClick does nothing on a hidden button.
    Private Sub SimpleLaunchButton_Click(sender As Object, e As EventArgs) Handles SimpleLaunchButton.Click
        MainWindow.LaunchGame()
    End Sub

    Private Sub SimpleMode_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = ReadIni("General", "KeyCode", 0) Then
            MainWindow.LaunchGame()
        End If
    End Sub

    Private Sub FullModeButton_Click(sender As Object, e As EventArgs) Handles FullModeButton.Click
        Me.Close()
    End Sub

    Private Sub SimpleMode_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        MainWindow.Show()
    End Sub
End Class

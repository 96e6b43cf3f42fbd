Public Class SimpleMode
    'Launches the game through the main window, from the button or the key set in Settings (General/KeyCode).
    Private Sub SimpleLaunchButton_Click(sender As Object, e As EventArgs) Handles SimpleLaunchButton.Click
        MainWindow.LaunchGameButton.PerformClick()
    End Sub

    Private Sub SimpleMode_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = ReadIni("General", "KeyCode", 0) Then
            MainWindow.LaunchGameButton.PerformClick()
        End If
    End Sub

    Private Sub FullModeButton_Click(sender As Object, e As EventArgs) Handles FullModeButton.Click
        Me.Close()
    End Sub

    Private Sub SimpleMode_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        MainWindow.Show()
    End Sub
End Class

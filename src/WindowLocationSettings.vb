''' <summary>
''' Lets the user pick and save a screen position for a window, kept under General through writeIni
''' and ReadIni as WindowLocation, WindowLocationX/Y and WindowLocationTime. Pressing the set button
''' resizes the form to the windowed viewport size from Game.ini and starts a timer. While the timer
''' runs, dragging the form copies its position into the X/Y fields, and editing those fields moves
''' the form. isChanging stops these two directions from feeding into each other, and HasLoaded
''' stops the checkbox from writing while Load fills the controls. Stopping the timer or pressing OK
''' shrinks the form back to 177 by 190.
''' </summary>
Public Class WindowLocationSettings

    Dim isChanging As Boolean = False
    Dim HasLoaded As Boolean = False


    Private Sub WindowLocationCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles WindowLocationCheckBox.CheckedChanged


        ' Load sets Checked, which raises this event; without the guard, the value just read would
        ' be written straight back.
        If HasLoaded Then
            If WindowLocationCheckBox.Checked = True Then
                writeIni("General", "WindowLocation", "True")
            Else
                writeIni("General", "WindowLocation", "False")
            End If
        End If

    End Sub

    Private Sub WindowLocationSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        HasLoaded = False

        ' Client size comes from the viewport in Game.ini, 640 by 480 if unset. Size, not
        ' ClientSize, is then recorded, so any border and title bar are included in
        ' ActualWindowSize.
        Me.ClientSize = New Size(ReadIniAny(MainWindow.SavePath & "Game.ini", "WinDrv.WindowsClient", "WindowedViewportX", 640), ReadIniAny(MainWindow.SavePath & "Game.ini", "WinDrv.WindowsClient", "WindowedViewportY", 480))
        writeIni("General", "ActualWindowSizeX", Size.Width)
        writeIni("General", "ActualWindowSizeY", Size.Height)

        ' The preview size was only needed for the measurement above, so the form returns to its
        ' compact size.
        Me.Size = New Size(177, 190)

        WindowLocationCheckBox.Checked = CBool(ReadIni("General", "WindowLocation", "False"))

        WindowLocationX.Text = ReadIni("General", "WindowLocationX", 0)
        WindowLocationY.Text = ReadIni("General", "WindowLocationY", 0)

        WindowTime.Text = ReadIni("General", "WindowLocationTime", "5")

        HasLoaded = True

    End Sub

    Private Sub WindowLocationX_ValueChanged(sender As Object, e As EventArgs) Handles WindowLocationX.ValueChanged

        writeIni("General", "WindowLocationX", WindowLocationX.Value)
        ' isChanging is True while the timer is copying the form's own position into the fields,
        ' so those writes do not move the form again.
        If SetTheThingyTimer.Enabled = True And isChanging = False Then
            Me.Location = New Size(Convert.ToInt32(WindowLocationX.Value), Convert.ToInt32(WindowLocationY.Value))
        End If

    End Sub

    Private Sub WindowLocationY_ValueChanged(sender As Object, e As EventArgs) Handles WindowLocationY.ValueChanged

        writeIni("General", "WindowLocationY", WindowLocationY.Value)
        If SetTheThingyTimer.Enabled = True And isChanging = False Then
            Me.Location = New Size(Convert.ToInt32(WindowLocationX.Value), Convert.ToInt32(WindowLocationY.Value))
        End If

    End Sub

    Private Sub WindowOkButton_Click(sender As Object, e As EventArgs) Handles WindowOkButton.Click

        Me.ClientSize = New Size(ReadIniAny(MainWindow.SavePath & "Game.ini", "WinDrv.WindowsClient", "WindowedViewportX", 640), ReadIniAny(MainWindow.SavePath & "Game.ini", "WinDrv.WindowsClient", "WindowedViewportY", 480))
        writeIni("General", "ActualWindowSizeX", Size.Width)
        writeIni("General", "ActualWindowSizeY", Size.Height)

        Me.Size = New Size(177, 190)
        SetTheThingyTimer.Enabled = False
        SetTheThingyButton.Text = "Set the thingy"
        Me.Close()

    End Sub

    Private Sub WindowTime_ValueChanged(sender As Object, e As EventArgs) Handles WindowTime.ValueChanged

        writeIni("General", "WindowLocationTime", WindowTime.Value)

    End Sub

    Private Sub SetTheThingyTimer_Tick(sender As Object, e As EventArgs) Handles SetTheThingyTimer.Tick


        ' The form was dragged, so its position is copied into the fields. Their ValueChanged
        ' handlers then save it to the ini. If a field rejects the value, the Catch closes the
        ' form.
        If (Me.Location.X <> WindowLocationX.Value) Or (Me.Location.Y <> WindowLocationY.Value) Then
            isChanging = True
            Try
                WindowLocationX.Value = Me.Location.X
                WindowLocationY.Value = Me.Location.Y
            Catch
                MsgBox("You are not allowed to move this window to that location and I don't even understand how you managed to do that")
                Me.Close()
            End Try
        Else
            ' The positions match again, so later edits to the fields may move the form.
            isChanging = False
        End If

    End Sub

    Private Sub SetTheThingyButton_Click(sender As Object, e As EventArgs) Handles SetTheThingyButton.Click


        If Not SetTheThingyTimer.Enabled Then
            Me.ClientSize = New Size(ReadIniAny(MainWindow.SavePath & "Game.ini", "WinDrv.WindowsClient", "WindowedViewportX", 640), ReadIniAny(MainWindow.SavePath & "Game.ini", "WinDrv.WindowsClient", "WindowedViewportY", 480))
            writeIni("General", "ActualWindowSizeX", Size.Width)
            writeIni("General", "ActualWindowSizeY", Size.Height)

            ' Preview starts at the saved position, with 0,0 if none is saved.
            Me.Location = New Size(ReadIni("General", "WindowLocationX", 0), ReadIni("General", "WindowLocationY", 0))
            SetTheThingyTimer.Enabled = True
            SetTheThingyButton.Text = "Stop the thingy"
        Else
            ' Stopping only restores the size; the form stays where it was placed.
            Me.Size = New Size(177, 190)
            SetTheThingyTimer.Enabled = False
            SetTheThingyButton.Text = "Set the thingy"
        End If

    End Sub

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PathSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PathSettings))
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.GamePathLabel = New System.Windows.Forms.Label()
        Me.SavePathLabel = New System.Windows.Forms.Label()
        Me.SavePath = New System.Windows.Forms.TextBox()
        Me.GamePath = New System.Windows.Forms.TextBox()
        Me.RestoreDefaults = New System.Windows.Forms.Button()
        Me.hpeditorPathLabel = New System.Windows.Forms.Label()
        Me.hpeditorPath = New System.Windows.Forms.TextBox()
        Me.hpeditorCheckbox = New System.Windows.Forms.CheckBox()
        Me.FPSFixButton = New System.Windows.Forms.Button()
        Me.HideWhileRunningCheckbox = New System.Windows.Forms.CheckBox()
        Me.CheckForUpdatesCheckBox = New System.Windows.Forms.CheckBox()
        Me.AlwaysOnTopCheckbox = New System.Windows.Forms.CheckBox()
        Me.NoAskForOverwriteCheckbox = New System.Windows.Forms.CheckBox()
        Me.LaunchOriginalLauncherButton = New System.Windows.Forms.Button()
        Me.ProfilesSettingsButton = New System.Windows.Forms.Button()
        Me.EasyProfilesCheckbox = New System.Windows.Forms.CheckBox()
        Me.KeyCodeUpDown = New System.Windows.Forms.NumericUpDown()
        Me.KeyCodeLabel = New System.Windows.Forms.Label()
        CType(Me.KeyCodeUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(201, 291)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveButton.TabIndex = 0
        Me.SaveButton.Text = "OK"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'GamePathLabel
        '
        Me.GamePathLabel.AutoSize = True
        Me.GamePathLabel.Location = New System.Drawing.Point(10, 9)
        Me.GamePathLabel.Name = "GamePathLabel"
        Me.GamePathLabel.Size = New System.Drawing.Size(63, 13)
        Me.GamePathLabel.TabIndex = 1
        Me.GamePathLabel.Text = "Game Path:"
        '
        'SavePathLabel
        '
        Me.SavePathLabel.AutoSize = True
        Me.SavePathLabel.Location = New System.Drawing.Point(10, 32)
        Me.SavePathLabel.Name = "SavePathLabel"
        Me.SavePathLabel.Size = New System.Drawing.Size(60, 13)
        Me.SavePathLabel.TabIndex = 2
        Me.SavePathLabel.Text = "Save Path:"
        '
        'SavePath
        '
        Me.SavePath.Location = New System.Drawing.Point(71, 29)
        Me.SavePath.Name = "SavePath"
        Me.SavePath.Size = New System.Drawing.Size(208, 20)
        Me.SavePath.TabIndex = 4
        '
        'GamePath
        '
        Me.GamePath.Location = New System.Drawing.Point(71, 6)
        Me.GamePath.Name = "GamePath"
        Me.GamePath.Size = New System.Drawing.Size(208, 20)
        Me.GamePath.TabIndex = 5
        '
        'RestoreDefaults
        '
        Me.RestoreDefaults.Location = New System.Drawing.Point(9, 97)
        Me.RestoreDefaults.Name = "RestoreDefaults"
        Me.RestoreDefaults.Size = New System.Drawing.Size(270, 23)
        Me.RestoreDefaults.TabIndex = 6
        Me.RestoreDefaults.Text = "Reset Path Settings to defaults"
        Me.RestoreDefaults.UseVisualStyleBackColor = True
        '
        'hpeditorPathLabel
        '
        Me.hpeditorPathLabel.AutoSize = True
        Me.hpeditorPathLabel.Location = New System.Drawing.Point(1, 74)
        Me.hpeditorPathLabel.Name = "hpeditorPathLabel"
        Me.hpeditorPathLabel.Size = New System.Drawing.Size(69, 13)
        Me.hpeditorPathLabel.TabIndex = 8
        Me.hpeditorPathLabel.Text = "Editor's Path:"
        '
        'hpeditorPath
        '
        Me.hpeditorPath.Location = New System.Drawing.Point(71, 71)
        Me.hpeditorPath.Name = "hpeditorPath"
        Me.hpeditorPath.Size = New System.Drawing.Size(208, 20)
        Me.hpeditorPath.TabIndex = 9
        '
        'hpeditorCheckbox
        '
        Me.hpeditorCheckbox.AutoSize = True
        Me.hpeditorCheckbox.Location = New System.Drawing.Point(9, 53)
        Me.hpeditorCheckbox.Name = "hpeditorCheckbox"
        Me.hpeditorCheckbox.Size = New System.Drawing.Size(172, 17)
        Me.hpeditorCheckbox.TabIndex = 10
        Me.hpeditorCheckbox.Text = "Enable a Harry Potter 2 Editor?"
        Me.hpeditorCheckbox.UseVisualStyleBackColor = True
        '
        'FPSFixButton
        '
        Me.FPSFixButton.Location = New System.Drawing.Point(9, 126)
        Me.FPSFixButton.Name = "FPSFixButton"
        Me.FPSFixButton.Size = New System.Drawing.Size(129, 23)
        Me.FPSFixButton.TabIndex = 12
        Me.FPSFixButton.Text = "Low fullscreen FPS fix"
        Me.FPSFixButton.UseVisualStyleBackColor = True
        '
        'HideWhileRunningCheckbox
        '
        Me.HideWhileRunningCheckbox.AutoSize = True
        Me.HideWhileRunningCheckbox.Location = New System.Drawing.Point(9, 155)
        Me.HideWhileRunningCheckbox.Name = "HideWhileRunningCheckbox"
        Me.HideWhileRunningCheckbox.Size = New System.Drawing.Size(193, 17)
        Me.HideWhileRunningCheckbox.TabIndex = 13
        Me.HideWhileRunningCheckbox.Text = "Hide program while game is running"
        Me.HideWhileRunningCheckbox.UseVisualStyleBackColor = True
        '
        'CheckForUpdatesCheckBox
        '
        Me.CheckForUpdatesCheckBox.AutoSize = True
        Me.CheckForUpdatesCheckBox.Location = New System.Drawing.Point(9, 178)
        Me.CheckForUpdatesCheckBox.Name = "CheckForUpdatesCheckBox"
        Me.CheckForUpdatesCheckBox.Size = New System.Drawing.Size(118, 17)
        Me.CheckForUpdatesCheckBox.TabIndex = 27
        Me.CheckForUpdatesCheckBox.Text = "Check For Updates"
        Me.CheckForUpdatesCheckBox.UseVisualStyleBackColor = True
        '
        'AlwaysOnTopCheckbox
        '
        Me.AlwaysOnTopCheckbox.AutoSize = True
        Me.AlwaysOnTopCheckbox.Location = New System.Drawing.Point(9, 201)
        Me.AlwaysOnTopCheckbox.Name = "AlwaysOnTopCheckbox"
        Me.AlwaysOnTopCheckbox.Size = New System.Drawing.Size(92, 17)
        Me.AlwaysOnTopCheckbox.TabIndex = 29
        Me.AlwaysOnTopCheckbox.Text = "Always on top"
        Me.AlwaysOnTopCheckbox.UseVisualStyleBackColor = True
        '
        'NoAskForOverwriteCheckbox
        '
        Me.NoAskForOverwriteCheckbox.AutoSize = True
        Me.NoAskForOverwriteCheckbox.Location = New System.Drawing.Point(9, 224)
        Me.NoAskForOverwriteCheckbox.Name = "NoAskForOverwriteCheckbox"
        Me.NoAskForOverwriteCheckbox.Size = New System.Drawing.Size(211, 17)
        Me.NoAskForOverwriteCheckbox.TabIndex = 30
        Me.NoAskForOverwriteCheckbox.Text = "Don't ask for overwrite when using SPs"
        Me.NoAskForOverwriteCheckbox.UseVisualStyleBackColor = True
        '
        'LaunchOriginalLauncherButton
        '
        Me.LaunchOriginalLauncherButton.Location = New System.Drawing.Point(144, 126)
        Me.LaunchOriginalLauncherButton.Name = "LaunchOriginalLauncherButton"
        Me.LaunchOriginalLauncherButton.Size = New System.Drawing.Size(132, 23)
        Me.LaunchOriginalLauncherButton.TabIndex = 31
        Me.LaunchOriginalLauncherButton.Text = "Launch original launcher"
        Me.LaunchOriginalLauncherButton.UseVisualStyleBackColor = True
        '
        'ProfilesSettingsButton
        '
        Me.ProfilesSettingsButton.Location = New System.Drawing.Point(13, 291)
        Me.ProfilesSettingsButton.Name = "ProfilesSettingsButton"
        Me.ProfilesSettingsButton.Size = New System.Drawing.Size(75, 23)
        Me.ProfilesSettingsButton.TabIndex = 32
        Me.ProfilesSettingsButton.Text = "Profiles"
        Me.ProfilesSettingsButton.UseVisualStyleBackColor = True
        '
        'EasyProfilesCheckbox
        '
        Me.EasyProfilesCheckbox.AutoSize = True
        Me.EasyProfilesCheckbox.Location = New System.Drawing.Point(9, 247)
        Me.EasyProfilesCheckbox.Name = "EasyProfilesCheckbox"
        Me.EasyProfilesCheckbox.Size = New System.Drawing.Size(122, 17)
        Me.EasyProfilesCheckbox.TabIndex = 33
        Me.EasyProfilesCheckbox.Text = "Enable Easy Profiles"
        Me.EasyProfilesCheckbox.UseVisualStyleBackColor = True
        '
        'KeyCodeUpDown
        '
        Me.KeyCodeUpDown.Location = New System.Drawing.Point(138, 265)
        Me.KeyCodeUpDown.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.KeyCodeUpDown.Name = "KeyCodeUpDown"
        Me.KeyCodeUpDown.Size = New System.Drawing.Size(138, 20)
        Me.KeyCodeUpDown.TabIndex = 34
        '
        'KeyCodeLabel
        '
        Me.KeyCodeLabel.AutoSize = True
        Me.KeyCodeLabel.Location = New System.Drawing.Point(1, 267)
        Me.KeyCodeLabel.Name = "KeyCodeLabel"
        Me.KeyCodeLabel.Size = New System.Drawing.Size(131, 13)
        Me.KeyCodeLabel.TabIndex = 35
        Me.KeyCodeLabel.Text = "Keycode for Simple Mode:"
        '
        'PathSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(288, 319)
        Me.ControlBox = False
        Me.Controls.Add(Me.KeyCodeLabel)
        Me.Controls.Add(Me.KeyCodeUpDown)
        Me.Controls.Add(Me.EasyProfilesCheckbox)
        Me.Controls.Add(Me.ProfilesSettingsButton)
        Me.Controls.Add(Me.LaunchOriginalLauncherButton)
        Me.Controls.Add(Me.NoAskForOverwriteCheckbox)
        Me.Controls.Add(Me.AlwaysOnTopCheckbox)
        Me.Controls.Add(Me.CheckForUpdatesCheckBox)
        Me.Controls.Add(Me.HideWhileRunningCheckbox)
        Me.Controls.Add(Me.FPSFixButton)
        Me.Controls.Add(Me.hpeditorCheckbox)
        Me.Controls.Add(Me.hpeditorPath)
        Me.Controls.Add(Me.hpeditorPathLabel)
        Me.Controls.Add(Me.RestoreDefaults)
        Me.Controls.Add(Me.GamePath)
        Me.Controls.Add(Me.SavePath)
        Me.Controls.Add(Me.SavePathLabel)
        Me.Controls.Add(Me.GamePathLabel)
        Me.Controls.Add(Me.SaveButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PathSettings"
        Me.Text = "Settings"
        CType(Me.KeyCodeUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents GamePathLabel As System.Windows.Forms.Label
    Friend WithEvents SavePathLabel As System.Windows.Forms.Label
    Friend WithEvents SavePath As System.Windows.Forms.TextBox
    Friend WithEvents GamePath As System.Windows.Forms.TextBox
    Friend WithEvents RestoreDefaults As System.Windows.Forms.Button
    Friend WithEvents hpeditorPathLabel As System.Windows.Forms.Label
    Friend WithEvents hpeditorPath As System.Windows.Forms.TextBox
    Friend WithEvents hpeditorCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents FPSFixButton As System.Windows.Forms.Button
    Friend WithEvents HideWhileRunningCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents CheckForUpdatesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents AlwaysOnTopCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents NoAskForOverwriteCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents LaunchOriginalLauncherButton As System.Windows.Forms.Button
    Friend WithEvents ProfilesSettingsButton As System.Windows.Forms.Button
    Friend WithEvents EasyProfilesCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents KeyCodeUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents KeyCodeLabel As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainWindow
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainWindow))
        Me.HideWhileRunningTimer = New System.Windows.Forms.Timer(Me.components)
        Me.VersionLabel = New System.Windows.Forms.Label()
        Me.LaunchGameButton = New System.Windows.Forms.Button()
        Me.LevelSelect = New System.Windows.Forms.ComboBox()
        Me.PathSettingsButton = New System.Windows.Forms.Button()
        Me.SlotSelect = New System.Windows.Forms.NumericUpDown()
        Me.LevelLabel = New System.Windows.Forms.Label()
        Me.SlotLabel = New System.Windows.Forms.Label()
        Me.LoadGameCheckBox = New System.Windows.Forms.CheckBox()
        Me.SavePreview = New System.Windows.Forms.PictureBox()
        Me.AdditionalLaunchOptions = New System.Windows.Forms.TextBox()
        Me.FovLabel1 = New System.Windows.Forms.Label()
        Me.FovTrackBar = New System.Windows.Forms.TrackBar()
        Me.FovLabel2 = New System.Windows.Forms.Label()
        Me.WindowedCheckBox = New System.Windows.Forms.CheckBox()
        Me.ResolutionLabel1 = New System.Windows.Forms.Label()
        Me.ResolutionX = New System.Windows.Forms.NumericUpDown()
        Me.ResolutionY = New System.Windows.Forms.NumericUpDown()
        Me.ResolutionLabel2 = New System.Windows.Forms.Label()
        Me.DebugModeCheckBox = New System.Windows.Forms.CheckBox()
        Me.MadeByText = New System.Windows.Forms.Label()
        Me.GameStateSelector = New System.Windows.Forms.ComboBox()
        Me.DelSaveCheckBox = New System.Windows.Forms.CheckBox()
        Me.OfficialSiteText = New System.Windows.Forms.Label()
        Me.OfficialSiteAltText = New System.Windows.Forms.Label()
        Me.DownloadUpdateSaveDialog = New System.Windows.Forms.SaveFileDialog()
        Me.MoveWindowTimer = New System.Windows.Forms.Timer(Me.components)
        Me.WLocation = New System.Windows.Forms.Button()
        Me.RictucheckraCheckBox = New System.Windows.Forms.CheckBox()
        Me.HPEditorLaunchButton = New System.Windows.Forms.Button()
        Me.SPLoadSaveButton = New System.Windows.Forms.Button()
        Me.SPGroupBox = New System.Windows.Forms.GroupBox()
        Me.SPDescription = New System.Windows.Forms.Label()
        Me.SPSelector = New System.Windows.Forms.ComboBox()
        Me.SPTitle = New System.Windows.Forms.Label()
        Me.SPLoadSPButton = New System.Windows.Forms.Button()
        Me.OpenSPDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ProfilesButton = New System.Windows.Forms.Button()
        Me.SimpleModeButton = New System.Windows.Forms.Button()
        Me.EasyProfilesCombobox = New System.Windows.Forms.ComboBox()
        CType(Me.SlotSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SavePreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FovTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResolutionX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResolutionY, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SPGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'VersionLabel
        '
        Me.VersionLabel.AutoSize = True
        Me.VersionLabel.Location = New System.Drawing.Point(12, 224)
        Me.VersionLabel.Name = "VersionLabel"
        Me.VersionLabel.Size = New System.Drawing.Size(60, 13)
        Me.VersionLabel.TabIndex = 1
        Me.VersionLabel.Text = "Version 0.0"
        '
        'LaunchGameButton
        '
        Me.LaunchGameButton.Location = New System.Drawing.Point(137, 146)
        Me.LaunchGameButton.Name = "LaunchGameButton"
        Me.LaunchGameButton.Size = New System.Drawing.Size(89, 64)
        Me.LaunchGameButton.TabIndex = 2
        Me.LaunchGameButton.Text = "Launch"
        Me.LaunchGameButton.UseVisualStyleBackColor = True
        '
        'LevelSelect
        '
        Me.LevelSelect.FormattingEnabled = True
        Me.LevelSelect.Location = New System.Drawing.Point(51, 40)
        Me.LevelSelect.Name = "LevelSelect"
        Me.LevelSelect.Size = New System.Drawing.Size(174, 21)
        Me.LevelSelect.TabIndex = 3
        '
        'PathSettingsButton
        '
        Me.PathSettingsButton.Location = New System.Drawing.Point(12, 11)
        Me.PathSettingsButton.Name = "PathSettingsButton"
        Me.PathSettingsButton.Size = New System.Drawing.Size(214, 23)
        Me.PathSettingsButton.TabIndex = 4
        Me.PathSettingsButton.Text = "Settings"
        Me.PathSettingsButton.UseVisualStyleBackColor = True
        '
        'SlotSelect
        '
        Me.SlotSelect.Location = New System.Drawing.Point(51, 67)
        Me.SlotSelect.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.SlotSelect.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SlotSelect.Name = "SlotSelect"
        Me.SlotSelect.Size = New System.Drawing.Size(75, 20)
        Me.SlotSelect.TabIndex = 5
        Me.SlotSelect.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LevelLabel
        '
        Me.LevelLabel.AutoSize = True
        Me.LevelLabel.Location = New System.Drawing.Point(9, 43)
        Me.LevelLabel.Name = "LevelLabel"
        Me.LevelLabel.Size = New System.Drawing.Size(36, 13)
        Me.LevelLabel.TabIndex = 6
        Me.LevelLabel.Text = "Level:"
        '
        'SlotLabel
        '
        Me.SlotLabel.AutoSize = True
        Me.SlotLabel.Location = New System.Drawing.Point(9, 69)
        Me.SlotLabel.Name = "SlotLabel"
        Me.SlotLabel.Size = New System.Drawing.Size(28, 13)
        Me.SlotLabel.TabIndex = 7
        Me.SlotLabel.Text = "Slot:"
        '
        'LoadGameCheckBox
        '
        Me.LoadGameCheckBox.AccessibleDescription = ""
        Me.LoadGameCheckBox.AutoSize = True
        Me.LoadGameCheckBox.Location = New System.Drawing.Point(140, 68)
        Me.LoadGameCheckBox.Name = "LoadGameCheckBox"
        Me.LoadGameCheckBox.Size = New System.Drawing.Size(85, 17)
        Me.LoadGameCheckBox.TabIndex = 8
        Me.LoadGameCheckBox.Text = "Load game?"
        Me.LoadGameCheckBox.UseVisualStyleBackColor = True
        '
        'SavePreview
        '
        Me.SavePreview.ErrorImage = My.Resources.Resources.HP2GUIImageLowRes
        Me.SavePreview.Image = My.Resources.Resources.HP2GUIImageLowRes
        Me.SavePreview.InitialImage = My.Resources.Resources.HP2GUIImageLowRes
        Me.SavePreview.Location = New System.Drawing.Point(12, 119)
        Me.SavePreview.Name = "SavePreview"
        Me.SavePreview.Size = New System.Drawing.Size(120, 90)
        Me.SavePreview.TabIndex = 9
        Me.SavePreview.TabStop = False
        '
        'AdditionalLaunchOptions
        '
        Me.AdditionalLaunchOptions.Location = New System.Drawing.Point(12, 93)
        Me.AdditionalLaunchOptions.Name = "AdditionalLaunchOptions"
        Me.AdditionalLaunchOptions.Size = New System.Drawing.Size(120, 20)
        Me.AdditionalLaunchOptions.TabIndex = 10
        Me.AdditionalLaunchOptions.Tag = ""
        '
        'FovLabel1
        '
        Me.FovLabel1.AutoSize = True
        Me.FovLabel1.Location = New System.Drawing.Point(230, 11)
        Me.FovLabel1.Name = "FovLabel1"
        Me.FovLabel1.Size = New System.Drawing.Size(28, 13)
        Me.FovLabel1.TabIndex = 11
        Me.FovLabel1.Text = "Fov:"
        '
        'FovTrackBar
        '
        Me.FovTrackBar.LargeChange = 10
        Me.FovTrackBar.Location = New System.Drawing.Point(264, 11)
        Me.FovTrackBar.Maximum = 180
        Me.FovTrackBar.Name = "FovTrackBar"
        Me.FovTrackBar.Size = New System.Drawing.Size(290, 45)
        Me.FovTrackBar.TabIndex = 12
        Me.FovTrackBar.TickFrequency = 10
        Me.FovTrackBar.Value = 90
        '
        'FovLabel2
        '
        Me.FovLabel2.AutoSize = True
        Me.FovLabel2.Location = New System.Drawing.Point(230, 24)
        Me.FovLabel2.Name = "FovLabel2"
        Me.FovLabel2.Size = New System.Drawing.Size(19, 13)
        Me.FovLabel2.TabIndex = 13
        Me.FovLabel2.Text = "90"
        '
        'WindowedCheckBox
        '
        Me.WindowedCheckBox.AutoSize = True
        Me.WindowedCheckBox.Location = New System.Drawing.Point(477, 44)
        Me.WindowedCheckBox.Name = "WindowedCheckBox"
        Me.WindowedCheckBox.Size = New System.Drawing.Size(77, 17)
        Me.WindowedCheckBox.TabIndex = 14
        Me.WindowedCheckBox.Text = "Windowed"
        Me.WindowedCheckBox.UseVisualStyleBackColor = True
        '
        'ResolutionLabel1
        '
        Me.ResolutionLabel1.AutoSize = True
        Me.ResolutionLabel1.Location = New System.Drawing.Point(230, 43)
        Me.ResolutionLabel1.Name = "ResolutionLabel1"
        Me.ResolutionLabel1.Size = New System.Drawing.Size(60, 13)
        Me.ResolutionLabel1.TabIndex = 15
        Me.ResolutionLabel1.Text = "Resolution:"
        '
        'ResolutionX
        '
        Me.ResolutionX.Location = New System.Drawing.Point(296, 40)
        Me.ResolutionX.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.ResolutionX.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ResolutionX.Name = "ResolutionX"
        Me.ResolutionX.Size = New System.Drawing.Size(74, 20)
        Me.ResolutionX.TabIndex = 16
        Me.ResolutionX.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ResolutionY
        '
        Me.ResolutionY.Location = New System.Drawing.Point(394, 40)
        Me.ResolutionY.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.ResolutionY.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ResolutionY.Name = "ResolutionY"
        Me.ResolutionY.Size = New System.Drawing.Size(74, 20)
        Me.ResolutionY.TabIndex = 17
        Me.ResolutionY.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ResolutionLabel2
        '
        Me.ResolutionLabel2.AutoSize = True
        Me.ResolutionLabel2.Location = New System.Drawing.Point(377, 42)
        Me.ResolutionLabel2.Name = "ResolutionLabel2"
        Me.ResolutionLabel2.Size = New System.Drawing.Size(12, 13)
        Me.ResolutionLabel2.TabIndex = 18
        Me.ResolutionLabel2.Text = "x"
        '
        'DebugModeCheckBox
        '
        Me.DebugModeCheckBox.AutoSize = True
        Me.DebugModeCheckBox.Location = New System.Drawing.Point(233, 67)
        Me.DebugModeCheckBox.Name = "DebugModeCheckBox"
        Me.DebugModeCheckBox.Size = New System.Drawing.Size(88, 17)
        Me.DebugModeCheckBox.TabIndex = 19
        Me.DebugModeCheckBox.Text = "Debug Mode"
        Me.DebugModeCheckBox.UseVisualStyleBackColor = True
        '
        'MadeByText
        '
        Me.MadeByText.AutoSize = True
        Me.MadeByText.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.MadeByText.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.MadeByText.Location = New System.Drawing.Point(101, 216)
        Me.MadeByText.Name = "MadeByText"
        Me.MadeByText.Size = New System.Drawing.Size(234, 25)
        Me.MadeByText.TabIndex = 21
        Me.MadeByText.Text = "Made by selvelia"
        Me.MadeByText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GameStateSelector
        '
        Me.GameStateSelector.FormattingEnabled = True
        Me.GameStateSelector.Location = New System.Drawing.Point(138, 119)
        Me.GameStateSelector.Name = "GameStateSelector"
        Me.GameStateSelector.Size = New System.Drawing.Size(87, 21)
        Me.GameStateSelector.TabIndex = 22
        Me.GameStateSelector.Text = "GSTATE000"
        '
        'DelSaveCheckBox
        '
        Me.DelSaveCheckBox.AutoSize = True
        Me.DelSaveCheckBox.Location = New System.Drawing.Point(140, 95)
        Me.DelSaveCheckBox.Name = "DelSaveCheckBox"
        Me.DelSaveCheckBox.Size = New System.Drawing.Size(74, 17)
        Me.DelSaveCheckBox.TabIndex = 23
        Me.DelSaveCheckBox.Text = "Del save?"
        Me.DelSaveCheckBox.UseVisualStyleBackColor = True
        '
        'OfficialSiteText
        '
        Me.OfficialSiteText.AutoSize = True
        Me.OfficialSiteText.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OfficialSiteText.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.OfficialSiteText.ForeColor = System.Drawing.Color.Blue
        Me.OfficialSiteText.Location = New System.Drawing.Point(363, 208)
        Me.OfficialSiteText.Name = "OfficialSiteText"
        Me.OfficialSiteText.Size = New System.Drawing.Size(191, 20)
        Me.OfficialSiteText.TabIndex = 24
        Me.OfficialSiteText.Text = "Official website/guide"
        Me.OfficialSiteText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OfficialSiteAltText
        '
        Me.OfficialSiteAltText.AutoSize = True
        Me.OfficialSiteAltText.BackColor = System.Drawing.Color.Transparent
        Me.OfficialSiteAltText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.OfficialSiteAltText.ForeColor = System.Drawing.Color.DodgerBlue
        Me.OfficialSiteAltText.Location = New System.Drawing.Point(362, 228)
        Me.OfficialSiteAltText.Name = "OfficialSiteAltText"
        Me.OfficialSiteAltText.Size = New System.Drawing.Size(192, 13)
        Me.OfficialSiteAltText.TabIndex = 25
        Me.OfficialSiteAltText.Text = "Please read it before using this program" & Global.Microsoft.VisualBasic.vbCrLf
        Me.OfficialSiteAltText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DownloadUpdateSaveDialog
        '
        Me.DownloadUpdateSaveDialog.DefaultExt = "exe"
        Me.DownloadUpdateSaveDialog.FileName = "HP2GUI.exe"
        Me.DownloadUpdateSaveDialog.Filter = "*.exe|*.exe|All files|*.*"
        Me.DownloadUpdateSaveDialog.InitialDirectory = "C:\"
        Me.DownloadUpdateSaveDialog.Title = "Choose location to download to..."
        '
        'MoveWindowTimer
        '
        Me.MoveWindowTimer.Interval = 10
        '
        'WLocation
        '
        Me.WLocation.Location = New System.Drawing.Point(477, 62)
        Me.WLocation.Name = "WLocation"
        Me.WLocation.Size = New System.Drawing.Size(75, 20)
        Me.WLocation.TabIndex = 29
        Me.WLocation.Text = "WLocation"
        Me.WLocation.UseVisualStyleBackColor = True
        '
        'RictucheckraCheckBox
        '
        Me.RictucheckraCheckBox.AutoSize = True
        Me.RictucheckraCheckBox.Location = New System.Drawing.Point(327, 68)
        Me.RictucheckraCheckBox.Name = "RictucheckraCheckBox"
        Me.RictucheckraCheckBox.Size = New System.Drawing.Size(90, 17)
        Me.RictucheckraCheckBox.TabIndex = 30
        Me.RictucheckraCheckBox.Text = "Rictucheckra"
        Me.RictucheckraCheckBox.UseVisualStyleBackColor = True
        '
        'HPEditorLaunchButton
        '
        Me.HPEditorLaunchButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.HPEditorLaunchButton.Location = New System.Drawing.Point(477, 140)
        Me.HPEditorLaunchButton.Name = "HPEditorLaunchButton"
        Me.HPEditorLaunchButton.Size = New System.Drawing.Size(75, 20)
        Me.HPEditorLaunchButton.TabIndex = 31
        Me.HPEditorLaunchButton.Text = "Editor"
        Me.HPEditorLaunchButton.UseVisualStyleBackColor = True
        '
        'SPLoadSaveButton
        '
        Me.SPLoadSaveButton.Enabled = False
        Me.SPLoadSaveButton.Location = New System.Drawing.Point(153, 92)
        Me.SPLoadSaveButton.Name = "SPLoadSaveButton"
        Me.SPLoadSaveButton.Size = New System.Drawing.Size(75, 23)
        Me.SPLoadSaveButton.TabIndex = 32
        Me.SPLoadSaveButton.Text = "Load"
        Me.SPLoadSaveButton.UseVisualStyleBackColor = True
        '
        'SPGroupBox
        '
        Me.SPGroupBox.Controls.Add(Me.SPDescription)
        Me.SPGroupBox.Controls.Add(Me.SPSelector)
        Me.SPGroupBox.Controls.Add(Me.SPTitle)
        Me.SPGroupBox.Controls.Add(Me.SPLoadSPButton)
        Me.SPGroupBox.Controls.Add(Me.SPLoadSaveButton)
        Me.SPGroupBox.Location = New System.Drawing.Point(233, 88)
        Me.SPGroupBox.Name = "SPGroupBox"
        Me.SPGroupBox.Size = New System.Drawing.Size(234, 121)
        Me.SPGroupBox.TabIndex = 34
        Me.SPGroupBox.TabStop = False
        Me.SPGroupBox.Text = "Savepacks"
        '
        'SPDescription
        '
        Me.SPDescription.AutoSize = True
        Me.SPDescription.Location = New System.Drawing.Point(6, 34)
        Me.SPDescription.Name = "SPDescription"
        Me.SPDescription.Size = New System.Drawing.Size(0, 13)
        Me.SPDescription.TabIndex = 36
        '
        'SPSelector
        '
        Me.SPSelector.Enabled = False
        Me.SPSelector.FormattingEnabled = True
        Me.SPSelector.Location = New System.Drawing.Point(6, 65)
        Me.SPSelector.Name = "SPSelector"
        Me.SPSelector.Size = New System.Drawing.Size(222, 21)
        Me.SPSelector.TabIndex = 35
        '
        'SPTitle
        '
        Me.SPTitle.AutoSize = True
        Me.SPTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.SPTitle.Location = New System.Drawing.Point(5, 16)
        Me.SPTitle.Name = "SPTitle"
        Me.SPTitle.Size = New System.Drawing.Size(225, 16)
        Me.SPTitle.TabIndex = 34
        Me.SPTitle.Text = "Open a savepack to get started"
        '
        'SPLoadSPButton
        '
        Me.SPLoadSPButton.Location = New System.Drawing.Point(6, 92)
        Me.SPLoadSPButton.Name = "SPLoadSPButton"
        Me.SPLoadSPButton.Size = New System.Drawing.Size(75, 23)
        Me.SPLoadSPButton.TabIndex = 33
        Me.SPLoadSPButton.Text = "Open"
        Me.SPLoadSPButton.UseVisualStyleBackColor = True
        '
        'OpenSPDialog
        '
        Me.OpenSPDialog.Filter = "HP2GUI SP files|*.hp2sp"
        '
        'ProfilesButton
        '
        Me.ProfilesButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ProfilesButton.Location = New System.Drawing.Point(477, 88)
        Me.ProfilesButton.Name = "ProfilesButton"
        Me.ProfilesButton.Size = New System.Drawing.Size(75, 20)
        Me.ProfilesButton.TabIndex = 35
        Me.ProfilesButton.Text = "Profiles"
        Me.ProfilesButton.UseVisualStyleBackColor = True
        '
        'SimpleModeButton
        '
        Me.SimpleModeButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.SimpleModeButton.Location = New System.Drawing.Point(477, 114)
        Me.SimpleModeButton.Name = "SimpleModeButton"
        Me.SimpleModeButton.Size = New System.Drawing.Size(75, 20)
        Me.SimpleModeButton.TabIndex = 36
        Me.SimpleModeButton.Text = "Simple"
        Me.SimpleModeButton.UseVisualStyleBackColor = True
        '
        'EasyProfilesCombobox
        '
        Me.EasyProfilesCombobox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.EasyProfilesCombobox.FormattingEnabled = True
        Me.EasyProfilesCombobox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.EasyProfilesCombobox.Items.AddRange(New Object() {"a", "bbbb", "cccccccccccc"})
        Me.EasyProfilesCombobox.Location = New System.Drawing.Point(477, 166)
        Me.EasyProfilesCombobox.Name = "EasyProfilesCombobox"
        Me.EasyProfilesCombobox.Size = New System.Drawing.Size(75, 21)
        Me.EasyProfilesCombobox.TabIndex = 37
        '
        'MainWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 247)
        Me.Controls.Add(Me.EasyProfilesCombobox)
        Me.Controls.Add(Me.SimpleModeButton)
        Me.Controls.Add(Me.ProfilesButton)
        Me.Controls.Add(Me.SPGroupBox)
        Me.Controls.Add(Me.HPEditorLaunchButton)
        Me.Controls.Add(Me.RictucheckraCheckBox)
        Me.Controls.Add(Me.WLocation)
        Me.Controls.Add(Me.OfficialSiteAltText)
        Me.Controls.Add(Me.OfficialSiteText)
        Me.Controls.Add(Me.DelSaveCheckBox)
        Me.Controls.Add(Me.GameStateSelector)
        Me.Controls.Add(Me.MadeByText)
        Me.Controls.Add(Me.DebugModeCheckBox)
        Me.Controls.Add(Me.ResolutionLabel2)
        Me.Controls.Add(Me.ResolutionY)
        Me.Controls.Add(Me.ResolutionX)
        Me.Controls.Add(Me.ResolutionLabel1)
        Me.Controls.Add(Me.WindowedCheckBox)
        Me.Controls.Add(Me.FovLabel2)
        Me.Controls.Add(Me.FovTrackBar)
        Me.Controls.Add(Me.FovLabel1)
        Me.Controls.Add(Me.AdditionalLaunchOptions)
        Me.Controls.Add(Me.SavePreview)
        Me.Controls.Add(Me.LoadGameCheckBox)
        Me.Controls.Add(Me.SlotLabel)
        Me.Controls.Add(Me.LevelLabel)
        Me.Controls.Add(Me.SlotSelect)
        Me.Controls.Add(Me.PathSettingsButton)
        Me.Controls.Add(Me.LevelSelect)
        Me.Controls.Add(Me.LaunchGameButton)
        Me.Controls.Add(Me.VersionLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "MainWindow"
        Me.Text = "HP2GUI"
        CType(Me.SlotSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SavePreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FovTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResolutionX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResolutionY, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SPGroupBox.ResumeLayout(False)
        Me.SPGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HideWhileRunningTimer As System.Windows.Forms.Timer
    Friend WithEvents VersionLabel As System.Windows.Forms.Label
    Friend WithEvents LevelSelect As System.Windows.Forms.ComboBox
    Friend WithEvents PathSettingsButton As System.Windows.Forms.Button
    Friend WithEvents SlotSelect As System.Windows.Forms.NumericUpDown
    Friend WithEvents LevelLabel As System.Windows.Forms.Label
    Friend WithEvents SlotLabel As System.Windows.Forms.Label
    Friend WithEvents LoadGameCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SavePreview As System.Windows.Forms.PictureBox
    Friend WithEvents AdditionalLaunchOptions As System.Windows.Forms.TextBox
    Friend WithEvents FovLabel1 As System.Windows.Forms.Label
    Friend WithEvents FovTrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents FovLabel2 As System.Windows.Forms.Label
    Friend WithEvents WindowedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ResolutionLabel1 As System.Windows.Forms.Label
    Friend WithEvents ResolutionX As System.Windows.Forms.NumericUpDown
    Friend WithEvents ResolutionY As System.Windows.Forms.NumericUpDown
    Friend WithEvents ResolutionLabel2 As System.Windows.Forms.Label
    Friend WithEvents DebugModeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents MadeByText As System.Windows.Forms.Label
    Friend WithEvents GameStateSelector As System.Windows.Forms.ComboBox
    Friend WithEvents DelSaveCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents OfficialSiteText As System.Windows.Forms.Label
    Friend WithEvents OfficialSiteAltText As System.Windows.Forms.Label
    Friend WithEvents DownloadUpdateSaveDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents MoveWindowTimer As System.Windows.Forms.Timer
    Friend WithEvents WLocation As System.Windows.Forms.Button
    Friend WithEvents RictucheckraCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents HPEditorLaunchButton As System.Windows.Forms.Button
    Friend WithEvents SPLoadSaveButton As System.Windows.Forms.Button
    Friend WithEvents SPGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SPLoadSPButton As System.Windows.Forms.Button
    Friend WithEvents SPTitle As System.Windows.Forms.Label
    Friend WithEvents OpenSPDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SPSelector As System.Windows.Forms.ComboBox
    Friend WithEvents SPDescription As System.Windows.Forms.Label
    Friend WithEvents ProfilesButton As System.Windows.Forms.Button
    Friend WithEvents SimpleModeButton As System.Windows.Forms.Button
    Public WithEvents LaunchGameButton As System.Windows.Forms.Button
    Friend WithEvents EasyProfilesCombobox As System.Windows.Forms.ComboBox
End Class

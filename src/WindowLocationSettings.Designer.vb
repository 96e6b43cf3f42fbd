<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WindowLocationSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WindowLocationSettings))
        Me.WindowLocationCheckBox = New System.Windows.Forms.CheckBox()
        Me.BuggyLabel = New System.Windows.Forms.Label()
        Me.WindowXLabel = New System.Windows.Forms.Label()
        Me.WindowYLabel = New System.Windows.Forms.Label()
        Me.WindowLocationX = New System.Windows.Forms.NumericUpDown()
        Me.WindowLocationY = New System.Windows.Forms.NumericUpDown()
        Me.WindowTimeLabel = New System.Windows.Forms.Label()
        Me.WindowTime = New System.Windows.Forms.NumericUpDown()
        Me.WindowOkButton = New System.Windows.Forms.Button()
        Me.SetTheThingyButton = New System.Windows.Forms.Button()
        Me.SetTheThingyTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.WindowLocationX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WindowLocationY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WindowTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'WindowLocationCheckBox
        '
        Me.WindowLocationCheckBox.AutoSize = True
        Me.WindowLocationCheckBox.Location = New System.Drawing.Point(13, 13)
        Me.WindowLocationCheckBox.Name = "WindowLocationCheckBox"
        Me.WindowLocationCheckBox.Size = New System.Drawing.Size(138, 17)
        Me.WindowLocationCheckBox.TabIndex = 0
        Me.WindowLocationCheckBox.Text = "Enable window location"
        Me.WindowLocationCheckBox.UseVisualStyleBackColor = True
        '
        'BuggyLabel
        '
        Me.BuggyLabel.AutoSize = True
        Me.BuggyLabel.Location = New System.Drawing.Point(7, 128)
        Me.BuggyLabel.Name = "BuggyLabel"
        Me.BuggyLabel.Size = New System.Drawing.Size(148, 13)
        Me.BuggyLabel.TabIndex = 1
        Me.BuggyLabel.Text = "This feature is still quite buggy"
        '
        'WindowXLabel
        '
        Me.WindowXLabel.AutoSize = True
        Me.WindowXLabel.Location = New System.Drawing.Point(12, 33)
        Me.WindowXLabel.Name = "WindowXLabel"
        Me.WindowXLabel.Size = New System.Drawing.Size(17, 13)
        Me.WindowXLabel.TabIndex = 2
        Me.WindowXLabel.Text = "X:"
        '
        'WindowYLabel
        '
        Me.WindowYLabel.AutoSize = True
        Me.WindowYLabel.Location = New System.Drawing.Point(12, 56)
        Me.WindowYLabel.Name = "WindowYLabel"
        Me.WindowYLabel.Size = New System.Drawing.Size(17, 13)
        Me.WindowYLabel.TabIndex = 3
        Me.WindowYLabel.Text = "Y:"
        '
        'WindowLocationX
        '
        Me.WindowLocationX.Location = New System.Drawing.Point(35, 30)
        Me.WindowLocationX.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.WindowLocationX.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.WindowLocationX.Name = "WindowLocationX"
        Me.WindowLocationX.Size = New System.Drawing.Size(113, 20)
        Me.WindowLocationX.TabIndex = 4
        '
        'WindowLocationY
        '
        Me.WindowLocationY.Location = New System.Drawing.Point(35, 53)
        Me.WindowLocationY.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.WindowLocationY.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.WindowLocationY.Name = "WindowLocationY"
        Me.WindowLocationY.Size = New System.Drawing.Size(113, 20)
        Me.WindowLocationY.TabIndex = 5
        '
        'WindowTimeLabel
        '
        Me.WindowTimeLabel.AutoSize = True
        Me.WindowTimeLabel.Location = New System.Drawing.Point(12, 78)
        Me.WindowTimeLabel.Name = "WindowTimeLabel"
        Me.WindowTimeLabel.Size = New System.Drawing.Size(33, 13)
        Me.WindowTimeLabel.TabIndex = 6
        Me.WindowTimeLabel.Text = "Time:"
        '
        'WindowTime
        '
        Me.WindowTime.Location = New System.Drawing.Point(51, 76)
        Me.WindowTime.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.WindowTime.Name = "WindowTime"
        Me.WindowTime.Size = New System.Drawing.Size(97, 20)
        Me.WindowTime.TabIndex = 7
        '
        'WindowOkButton
        '
        Me.WindowOkButton.Location = New System.Drawing.Point(13, 102)
        Me.WindowOkButton.Name = "WindowOkButton"
        Me.WindowOkButton.Size = New System.Drawing.Size(32, 23)
        Me.WindowOkButton.TabIndex = 8
        Me.WindowOkButton.Text = "OK"
        Me.WindowOkButton.UseVisualStyleBackColor = True
        '
        'SetTheThingyButton
        '
        Me.SetTheThingyButton.Location = New System.Drawing.Point(51, 102)
        Me.SetTheThingyButton.Name = "SetTheThingyButton"
        Me.SetTheThingyButton.Size = New System.Drawing.Size(97, 23)
        Me.SetTheThingyButton.TabIndex = 9
        Me.SetTheThingyButton.Text = "Set the thingy"
        Me.SetTheThingyButton.UseVisualStyleBackColor = True
        '
        'SetTheThingyTimer
        '
        Me.SetTheThingyTimer.Interval = 10
        '
        'WindowLocationSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(161, 151)
        Me.ControlBox = False
        Me.Controls.Add(Me.SetTheThingyButton)
        Me.Controls.Add(Me.WindowOkButton)
        Me.Controls.Add(Me.WindowTime)
        Me.Controls.Add(Me.WindowTimeLabel)
        Me.Controls.Add(Me.WindowLocationY)
        Me.Controls.Add(Me.WindowLocationX)
        Me.Controls.Add(Me.WindowYLabel)
        Me.Controls.Add(Me.WindowXLabel)
        Me.Controls.Add(Me.BuggyLabel)
        Me.Controls.Add(Me.WindowLocationCheckBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "WindowLocationSettings"
        Me.Text = "Window Location"
        Me.TopMost = True
        CType(Me.WindowLocationX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WindowLocationY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WindowTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WindowLocationCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents BuggyLabel As System.Windows.Forms.Label
    Friend WithEvents WindowXLabel As System.Windows.Forms.Label
    Friend WithEvents WindowYLabel As System.Windows.Forms.Label
    Friend WithEvents WindowLocationX As System.Windows.Forms.NumericUpDown
    Friend WithEvents WindowLocationY As System.Windows.Forms.NumericUpDown
    Friend WithEvents WindowTimeLabel As System.Windows.Forms.Label
    Friend WithEvents WindowTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents WindowOkButton As System.Windows.Forms.Button
    Friend WithEvents SetTheThingyButton As System.Windows.Forms.Button
    Friend WithEvents SetTheThingyTimer As System.Windows.Forms.Timer
End Class

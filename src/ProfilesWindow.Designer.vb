<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProfilesWindow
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProfilesWindow))
        Me.ProfilesList = New System.Windows.Forms.ListBox()
        Me.ProfileNameLabel = New System.Windows.Forms.Label()
        Me.ProfileName = New System.Windows.Forms.TextBox()
        Me.SaveProfileButton = New System.Windows.Forms.Button()
        Me.LoadProfileButton = New System.Windows.Forms.Button()
        Me.DeleteProfileButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ProfilesList
        '
        Me.ProfilesList.FormattingEnabled = True
        Me.ProfilesList.Location = New System.Drawing.Point(12, 12)
        Me.ProfilesList.Name = "ProfilesList"
        Me.ProfilesList.Size = New System.Drawing.Size(160, 134)
        Me.ProfilesList.TabIndex = 0
        '
        'ProfileNameLabel
        '
        Me.ProfileNameLabel.AutoSize = True
        Me.ProfileNameLabel.Location = New System.Drawing.Point(9, 156)
        Me.ProfileNameLabel.Name = "ProfileNameLabel"
        Me.ProfileNameLabel.Size = New System.Drawing.Size(38, 13)
        Me.ProfileNameLabel.TabIndex = 1
        Me.ProfileNameLabel.Text = "Name:"
        '
        'ProfileName
        '
        Me.ProfileName.Location = New System.Drawing.Point(53, 153)
        Me.ProfileName.Name = "ProfileName"
        Me.ProfileName.Size = New System.Drawing.Size(119, 20)
        Me.ProfileName.TabIndex = 2
        '
        'SaveProfileButton
        '
        Me.SaveProfileButton.Location = New System.Drawing.Point(178, 151)
        Me.SaveProfileButton.Name = "SaveProfileButton"
        Me.SaveProfileButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveProfileButton.TabIndex = 3
        Me.SaveProfileButton.Text = "Save"
        Me.SaveProfileButton.UseVisualStyleBackColor = True
        '
        'LoadProfileButton
        '
        Me.LoadProfileButton.Location = New System.Drawing.Point(178, 12)
        Me.LoadProfileButton.Name = "LoadProfileButton"
        Me.LoadProfileButton.Size = New System.Drawing.Size(75, 23)
        Me.LoadProfileButton.TabIndex = 4
        Me.LoadProfileButton.Text = "Load"
        Me.LoadProfileButton.UseVisualStyleBackColor = True
        '
        'DeleteProfileButton
        '
        Me.DeleteProfileButton.Location = New System.Drawing.Point(178, 41)
        Me.DeleteProfileButton.Name = "DeleteProfileButton"
        Me.DeleteProfileButton.Size = New System.Drawing.Size(75, 23)
        Me.DeleteProfileButton.TabIndex = 5
        Me.DeleteProfileButton.Text = "Delete"
        Me.DeleteProfileButton.UseVisualStyleBackColor = True
        '
        'ProfilesWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(265, 185)
        Me.Controls.Add(Me.DeleteProfileButton)
        Me.Controls.Add(Me.LoadProfileButton)
        Me.Controls.Add(Me.SaveProfileButton)
        Me.Controls.Add(Me.ProfileName)
        Me.Controls.Add(Me.ProfileNameLabel)
        Me.Controls.Add(Me.ProfilesList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ProfilesWindow"
        Me.Text = "Profiles"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProfilesList As System.Windows.Forms.ListBox
    Friend WithEvents ProfileNameLabel As System.Windows.Forms.Label
    Friend WithEvents ProfileName As System.Windows.Forms.TextBox
    Friend WithEvents SaveProfileButton As System.Windows.Forms.Button
    Friend WithEvents LoadProfileButton As System.Windows.Forms.Button
    Friend WithEvents DeleteProfileButton As System.Windows.Forms.Button
End Class

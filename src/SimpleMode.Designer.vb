<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SimpleMode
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SimpleMode))
        Me.SimpleLaunchButton = New System.Windows.Forms.Button()
        Me.FullModeButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'SimpleLaunchButton
        '
        Me.SimpleLaunchButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.SimpleLaunchButton.Location = New System.Drawing.Point(12, 12)
        Me.SimpleLaunchButton.Name = "SimpleLaunchButton"
        Me.SimpleLaunchButton.Size = New System.Drawing.Size(160, 50)
        Me.SimpleLaunchButton.TabIndex = 0
        Me.SimpleLaunchButton.Text = "Launch"
        Me.SimpleLaunchButton.UseVisualStyleBackColor = True
        '
        'FullModeButton
        '
        Me.FullModeButton.Location = New System.Drawing.Point(12, 68)
        Me.FullModeButton.Name = "FullModeButton"
        Me.FullModeButton.Size = New System.Drawing.Size(160, 23)
        Me.FullModeButton.TabIndex = 1
        Me.FullModeButton.Text = "Full mode"
        Me.FullModeButton.UseVisualStyleBackColor = True
        '
        'SimpleMode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(184, 103)
        Me.Controls.Add(Me.FullModeButton)
        Me.Controls.Add(Me.SimpleLaunchButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "SimpleMode"
        Me.Text = "HP2GUI"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SimpleLaunchButton As System.Windows.Forms.Button
    Friend WithEvents FullModeButton As System.Windows.Forms.Button
End Class

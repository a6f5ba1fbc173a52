<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lsEDID = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbMonitors = New System.Windows.Forms.ComboBox
        Me.bkRefresh = New System.Windows.Forms.Button
        Me.groupBox1 = New System.Windows.Forms.GroupBox
        Me.bkGetDisplayType = New System.Windows.Forms.Button
        Me.bkGetCapabilities = New System.Windows.Forms.Button
        Me.bkSetBrightness = New System.Windows.Forms.Button
        Me.bkGetBrightness = New System.Windows.Forms.Button
        Me.edBright = New System.Windows.Forms.TextBox
        Me.label3 = New System.Windows.Forms.Label
        Me.groupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lsEDID
        '
        Me.lsEDID.FormattingEnabled = True
        Me.lsEDID.Location = New System.Drawing.Point(12, 89)
        Me.lsEDID.Name = "lsEDID"
        Me.lsEDID.Size = New System.Drawing.Size(465, 186)
        Me.lsEDID.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Raw EDID:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Available monitors:"
        '
        'cbMonitors
        '
        Me.cbMonitors.FormattingEnabled = True
        Me.cbMonitors.Location = New System.Drawing.Point(12, 30)
        Me.cbMonitors.Name = "cbMonitors"
        Me.cbMonitors.Size = New System.Drawing.Size(465, 21)
        Me.cbMonitors.TabIndex = 3
        '
        'bkRefresh
        '
        Me.bkRefresh.Location = New System.Drawing.Point(483, 30)
        Me.bkRefresh.Name = "bkRefresh"
        Me.bkRefresh.Size = New System.Drawing.Size(75, 23)
        Me.bkRefresh.TabIndex = 4
        Me.bkRefresh.Text = "Refresh"
        Me.bkRefresh.UseVisualStyleBackColor = True
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.bkGetDisplayType)
        Me.groupBox1.Controls.Add(Me.bkGetCapabilities)
        Me.groupBox1.Controls.Add(Me.bkSetBrightness)
        Me.groupBox1.Controls.Add(Me.bkGetBrightness)
        Me.groupBox1.Controls.Add(Me.edBright)
        Me.groupBox1.Controls.Add(Me.label3)
        Me.groupBox1.Location = New System.Drawing.Point(486, 89)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(246, 212)
        Me.groupBox1.TabIndex = 7
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "DDC/CI"
        '
        'bkGetDisplayType
        '
        Me.bkGetDisplayType.Location = New System.Drawing.Point(59, 170)
        Me.bkGetDisplayType.Name = "bkGetDisplayType"
        Me.bkGetDisplayType.Size = New System.Drawing.Size(124, 23)
        Me.bkGetDisplayType.TabIndex = 5
        Me.bkGetDisplayType.Text = "Get display type"
        Me.bkGetDisplayType.UseVisualStyleBackColor = True
        '
        'bkGetCapabilities
        '
        Me.bkGetCapabilities.Location = New System.Drawing.Point(59, 141)
        Me.bkGetCapabilities.Name = "bkGetCapabilities"
        Me.bkGetCapabilities.Size = New System.Drawing.Size(124, 23)
        Me.bkGetCapabilities.TabIndex = 4
        Me.bkGetCapabilities.Text = "Get capabilites string"
        Me.bkGetCapabilities.UseVisualStyleBackColor = True
        '
        'bkSetBrightness
        '
        Me.bkSetBrightness.Location = New System.Drawing.Point(128, 95)
        Me.bkSetBrightness.Name = "bkSetBrightness"
        Me.bkSetBrightness.Size = New System.Drawing.Size(75, 23)
        Me.bkSetBrightness.TabIndex = 3
        Me.bkSetBrightness.Text = "Set"
        Me.bkSetBrightness.UseVisualStyleBackColor = True
        '
        'bkGetBrightness
        '
        Me.bkGetBrightness.Location = New System.Drawing.Point(35, 95)
        Me.bkGetBrightness.Name = "bkGetBrightness"
        Me.bkGetBrightness.Size = New System.Drawing.Size(75, 23)
        Me.bkGetBrightness.TabIndex = 2
        Me.bkGetBrightness.Text = "Get"
        Me.bkGetBrightness.UseVisualStyleBackColor = True
        '
        'edBright
        '
        Me.edBright.Location = New System.Drawing.Point(72, 57)
        Me.edBright.Name = "edBright"
        Me.edBright.Size = New System.Drawing.Size(100, 20)
        Me.edBright.TabIndex = 1
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(32, 31)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(59, 13)
        Me.label3.TabIndex = 0
        Me.label3.Text = "Brightness:"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(744, 342)
        Me.Controls.Add(Me.groupBox1)
        Me.Controls.Add(Me.bkRefresh)
        Me.Controls.Add(Me.cbMonitors)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lsEDID)
        Me.Name = "Form1"
        Me.Text = "WinI2C/DDC VB.NET Sample"
        Me.groupBox1.ResumeLayout(False)
        Me.groupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lsEDID As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbMonitors As System.Windows.Forms.ComboBox
    Friend WithEvents bkRefresh As System.Windows.Forms.Button
    Private WithEvents groupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents bkGetDisplayType As System.Windows.Forms.Button
    Private WithEvents bkGetCapabilities As System.Windows.Forms.Button
    Private WithEvents bkSetBrightness As System.Windows.Forms.Button
    Private WithEvents bkGetBrightness As System.Windows.Forms.Button
    Private WithEvents edBright As System.Windows.Forms.TextBox
    Private WithEvents label3 As System.Windows.Forms.Label

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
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
        Me.cbRaw = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.edTimeout = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.edFreq = New System.Windows.Forms.TextBox
        Me.rb5 = New System.Windows.Forms.RadioButton
        Me.rb4 = New System.Windows.Forms.RadioButton
        Me.rb3 = New System.Windows.Forms.RadioButton
        Me.rb2 = New System.Windows.Forms.RadioButton
        Me.rb1 = New System.Windows.Forms.RadioButton
        Me.bkDefault = New System.Windows.Forms.Button
        Me.bkCancel = New System.Windows.Forms.Button
        Me.bkOK = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cbRaw
        '
        Me.cbRaw.AutoSize = True
        Me.cbRaw.Location = New System.Drawing.Point(7, 340)
        Me.cbRaw.Name = "cbRaw"
        Me.cbRaw.Size = New System.Drawing.Size(108, 17)
        Me.cbRaw.TabIndex = 31
        Me.cbRaw.Text = "Raw buses mode"
        Me.cbRaw.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(119, 295)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 13)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "microseconds"
        '
        'edTimeout
        '
        Me.edTimeout.Location = New System.Drawing.Point(36, 288)
        Me.edTimeout.Name = "edTimeout"
        Me.edTimeout.Size = New System.Drawing.Size(75, 20)
        Me.edTimeout.TabIndex = 29
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(119, 210)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 13)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "Hz"
        '
        'edFreq
        '
        Me.edFreq.Location = New System.Drawing.Point(36, 203)
        Me.edFreq.Name = "edFreq"
        Me.edFreq.Size = New System.Drawing.Size(75, 20)
        Me.edFreq.TabIndex = 27
        '
        'rb5
        '
        Me.rb5.AutoSize = True
        Me.rb5.Location = New System.Drawing.Point(36, 136)
        Me.rb5.Name = "rb5"
        Me.rb5.Size = New System.Drawing.Size(328, 17)
        Me.rb5.TabIndex = 26
        Me.rb5.Text = "Ask video driver and if nothing found then native communication"
        Me.rb5.UseVisualStyleBackColor = True
        '
        'rb4
        '
        Me.rb4.AutoSize = True
        Me.rb4.Location = New System.Drawing.Point(36, 113)
        Me.rb4.Name = "rb4"
        Me.rb4.Size = New System.Drawing.Size(248, 17)
        Me.rb4.TabIndex = 25
        Me.rb4.Text = "No native communication, ask video driver only"
        Me.rb4.UseVisualStyleBackColor = True
        '
        'rb3
        '
        Me.rb3.AutoSize = True
        Me.rb3.Location = New System.Drawing.Point(36, 90)
        Me.rb3.Name = "rb3"
        Me.rb3.Size = New System.Drawing.Size(253, 17)
        Me.rb3.TabIndex = 24
        Me.rb3.Text = "Native communication and then ask video driver"
        Me.rb3.UseVisualStyleBackColor = True
        '
        'rb2
        '
        Me.rb2.AutoSize = True
        Me.rb2.Location = New System.Drawing.Point(36, 67)
        Me.rb2.Name = "rb2"
        Me.rb2.Size = New System.Drawing.Size(152, 17)
        Me.rb2.TabIndex = 23
        Me.rb2.Text = "Native communication only"
        Me.rb2.UseVisualStyleBackColor = True
        '
        'rb1
        '
        Me.rb1.AutoSize = True
        Me.rb1.Checked = True
        Me.rb1.Location = New System.Drawing.Point(36, 44)
        Me.rb1.Name = "rb1"
        Me.rb1.Size = New System.Drawing.Size(370, 17)
        Me.rb1.TabIndex = 22
        Me.rb1.TabStop = True
        Me.rb1.Text = "Native communication and if nothing found then ask video driver (default)"
        Me.rb1.UseVisualStyleBackColor = True
        '
        'bkDefault
        '
        Me.bkDefault.Location = New System.Drawing.Point(362, 413)
        Me.bkDefault.Name = "bkDefault"
        Me.bkDefault.Size = New System.Drawing.Size(75, 23)
        Me.bkDefault.TabIndex = 21
        Me.bkDefault.Text = "Default"
        Me.bkDefault.UseVisualStyleBackColor = True
        '
        'bkCancel
        '
        Me.bkCancel.Location = New System.Drawing.Point(281, 413)
        Me.bkCancel.Name = "bkCancel"
        Me.bkCancel.Size = New System.Drawing.Size(75, 23)
        Me.bkCancel.TabIndex = 20
        Me.bkCancel.Text = "Cancel"
        Me.bkCancel.UseVisualStyleBackColor = True
        '
        'bkOK
        '
        Me.bkOK.Location = New System.Drawing.Point(200, 413)
        Me.bkOK.Name = "bkOK"
        Me.bkOK.Size = New System.Drawing.Size(75, 23)
        Me.bkOK.TabIndex = 19
        Me.bkOK.Text = "OK"
        Me.bkOK.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, 204)
        Me.Label3.Location = New System.Drawing.Point(12, 263)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "I2C bus timeout:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, 204)
        Me.Label2.Location = New System.Drawing.Point(12, 178)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 13)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "I2C bus frequency:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, 204)
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Communication logic:"
        '
        'Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(644, 448)
        Me.Controls.Add(Me.cbRaw)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.edTimeout)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.edFreq)
        Me.Controls.Add(Me.rb5)
        Me.Controls.Add(Me.rb4)
        Me.Controls.Add(Me.rb3)
        Me.Controls.Add(Me.rb2)
        Me.Controls.Add(Me.rb1)
        Me.Controls.Add(Me.bkDefault)
        Me.Controls.Add(Me.bkCancel)
        Me.Controls.Add(Me.bkOK)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Library Options"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbRaw As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents edTimeout As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents edFreq As System.Windows.Forms.TextBox
    Friend WithEvents rb5 As System.Windows.Forms.RadioButton
    Friend WithEvents rb4 As System.Windows.Forms.RadioButton
    Friend WithEvents rb3 As System.Windows.Forms.RadioButton
    Friend WithEvents rb2 As System.Windows.Forms.RadioButton
    Friend WithEvents rb1 As System.Windows.Forms.RadioButton
    Friend WithEvents bkDefault As System.Windows.Forms.Button
    Friend WithEvents bkCancel As System.Windows.Forms.Button
    Friend WithEvents bkOK As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class

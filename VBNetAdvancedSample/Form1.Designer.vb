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
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbVer = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RefreshToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HomePageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbDevices = New System.Windows.Forms.ComboBox
        Me.bkRefresh = New System.Windows.Forms.Button
        Me.bkOptions = New System.Windows.Forms.Button
        Me.pc = New System.Windows.Forms.TabControl
        Me.ts1 = New System.Windows.Forms.TabPage
        Me.grPower = New System.Windows.Forms.GroupBox
        Me.bkTest = New System.Windows.Forms.Button
        Me.gbSave = New System.Windows.Forms.GroupBox
        Me.bkSave = New System.Windows.Forms.Button
        Me.gbRestColor = New System.Windows.Forms.GroupBox
        Me.bkRestoreColor = New System.Windows.Forms.Button
        Me.gbRestAll = New System.Windows.Forms.GroupBox
        Me.bkRestoreAll = New System.Windows.Forms.Button
        Me.gbDegauss = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.bkDegauss = New System.Windows.Forms.Button
        Me.gbTech = New System.Windows.Forms.GroupBox
        Me.lbTech = New System.Windows.Forms.Label
        Me.bkGetTech = New System.Windows.Forms.Button
        Me.gbCaps = New System.Windows.Forms.GroupBox
        Me.mmCapabilites = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.bkGetCaps = New System.Windows.Forms.Button
        Me.gbEDID = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.bkParseEDID = New System.Windows.Forms.Button
        Me.bkGetEDID = New System.Windows.Forms.Button
        Me.lbEDID = New System.Windows.Forms.ListBox
        Me.ts2 = New System.Windows.Forms.TabPage
        Me.gbHeight = New System.Windows.Forms.GroupBox
        Me.lbHeightMax = New System.Windows.Forms.Label
        Me.lbHeightCur = New System.Windows.Forms.Label
        Me.tbHeight = New System.Windows.Forms.TrackBar
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.gbWidth = New System.Windows.Forms.GroupBox
        Me.lbWidthMax = New System.Windows.Forms.Label
        Me.lbWidthCur = New System.Windows.Forms.Label
        Me.tbWidth = New System.Windows.Forms.TrackBar
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.gbPosY = New System.Windows.Forms.GroupBox
        Me.lbPosYMax = New System.Windows.Forms.Label
        Me.lbPosYCur = New System.Windows.Forms.Label
        Me.tbPosY = New System.Windows.Forms.TrackBar
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.gbPosX = New System.Windows.Forms.GroupBox
        Me.lbPosXMax = New System.Windows.Forms.Label
        Me.lbPosXCur = New System.Windows.Forms.Label
        Me.tbPosX = New System.Windows.Forms.TrackBar
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.gbBlueGain = New System.Windows.Forms.GroupBox
        Me.lbBlueGainMax = New System.Windows.Forms.Label
        Me.lbBlueGainCur = New System.Windows.Forms.Label
        Me.tbBlueGain = New System.Windows.Forms.TrackBar
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.gbGreenGain = New System.Windows.Forms.GroupBox
        Me.lbGreenGainMax = New System.Windows.Forms.Label
        Me.lbGreenGainCur = New System.Windows.Forms.Label
        Me.tbGreenGain = New System.Windows.Forms.TrackBar
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.gbRedGain = New System.Windows.Forms.GroupBox
        Me.lbRedGainMax = New System.Windows.Forms.Label
        Me.lbRedGainCur = New System.Windows.Forms.Label
        Me.tbRedGain = New System.Windows.Forms.TrackBar
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.gbContrast = New System.Windows.Forms.GroupBox
        Me.lbContrastMax = New System.Windows.Forms.Label
        Me.lbContrastCur = New System.Windows.Forms.Label
        Me.tbContrast = New System.Windows.Forms.TrackBar
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.gbBrightness = New System.Windows.Forms.GroupBox
        Me.lbBrightMax = New System.Windows.Forms.Label
        Me.lbBrightCur = New System.Windows.Forms.Label
        Me.tbBrightness = New System.Windows.Forms.TrackBar
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.MenuStrip1.SuspendLayout()
        Me.pc.SuspendLayout()
        Me.ts1.SuspendLayout()
        Me.grPower.SuspendLayout()
        Me.gbSave.SuspendLayout()
        Me.gbRestColor.SuspendLayout()
        Me.gbRestAll.SuspendLayout()
        Me.gbDegauss.SuspendLayout()
        Me.gbTech.SuspendLayout()
        Me.gbCaps.SuspendLayout()
        Me.gbEDID.SuspendLayout()
        Me.ts2.SuspendLayout()
        Me.gbHeight.SuspendLayout()
        CType(Me.tbHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbWidth.SuspendLayout()
        CType(Me.tbWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPosY.SuspendLayout()
        CType(Me.tbPosY, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPosX.SuspendLayout()
        CType(Me.tbPosX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbBlueGain.SuspendLayout()
        CType(Me.tbBlueGain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbGreenGain.SuspendLayout()
        CType(Me.tbGreenGain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbRedGain.SuspendLayout()
        CType(Me.tbRedGain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbContrast.SuspendLayout()
        CType(Me.tbContrast, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbBrightness.SuspendLayout()
        CType(Me.tbBrightness, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(145, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "WinI2C/DDC Library Version:"
        '
        'lbVer
        '
        Me.lbVer.AutoSize = True
        Me.lbVer.Location = New System.Drawing.Point(163, 48)
        Me.lbVer.Name = "lbVer"
        Me.lbVer.Size = New System.Drawing.Size(16, 13)
        Me.lbVer.TabIndex = 1
        Me.lbVer.Text = "---"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(739, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RefreshToolStripMenuItem, Me.ToolStripMenuItem1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'RefreshToolStripMenuItem
        '
        Me.RefreshToolStripMenuItem.Name = "RefreshToolStripMenuItem"
        Me.RefreshToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.RefreshToolStripMenuItem.Text = "Refresh"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(120, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HomePageToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'HomePageToolStripMenuItem
        '
        Me.HomePageToolStripMenuItem.Name = "HomePageToolStripMenuItem"
        Me.HomePageToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.HomePageToolStripMenuItem.Text = "Home Page"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Select Device:"
        '
        'cbDevices
        '
        Me.cbDevices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDevices.FormattingEnabled = True
        Me.cbDevices.Location = New System.Drawing.Point(95, 77)
        Me.cbDevices.Name = "cbDevices"
        Me.cbDevices.Size = New System.Drawing.Size(552, 21)
        Me.cbDevices.TabIndex = 4
        '
        'bkRefresh
        '
        Me.bkRefresh.Location = New System.Drawing.Point(653, 77)
        Me.bkRefresh.Name = "bkRefresh"
        Me.bkRefresh.Size = New System.Drawing.Size(75, 23)
        Me.bkRefresh.TabIndex = 5
        Me.bkRefresh.Text = "Refresh"
        Me.bkRefresh.UseVisualStyleBackColor = True
        '
        'bkOptions
        '
        Me.bkOptions.Location = New System.Drawing.Point(580, 43)
        Me.bkOptions.Name = "bkOptions"
        Me.bkOptions.Size = New System.Drawing.Size(148, 23)
        Me.bkOptions.TabIndex = 6
        Me.bkOptions.Text = "Library options..."
        Me.bkOptions.UseVisualStyleBackColor = True
        '
        'pc
        '
        Me.pc.Controls.Add(Me.ts1)
        Me.pc.Controls.Add(Me.ts2)
        Me.pc.Location = New System.Drawing.Point(0, 127)
        Me.pc.Name = "pc"
        Me.pc.SelectedIndex = 0
        Me.pc.Size = New System.Drawing.Size(739, 552)
        Me.pc.TabIndex = 7
        '
        'ts1
        '
        Me.ts1.Controls.Add(Me.grPower)
        Me.ts1.Controls.Add(Me.gbSave)
        Me.ts1.Controls.Add(Me.gbRestColor)
        Me.ts1.Controls.Add(Me.gbRestAll)
        Me.ts1.Controls.Add(Me.gbDegauss)
        Me.ts1.Controls.Add(Me.gbTech)
        Me.ts1.Controls.Add(Me.gbCaps)
        Me.ts1.Controls.Add(Me.gbEDID)
        Me.ts1.Location = New System.Drawing.Point(4, 22)
        Me.ts1.Name = "ts1"
        Me.ts1.Padding = New System.Windows.Forms.Padding(3)
        Me.ts1.Size = New System.Drawing.Size(731, 526)
        Me.ts1.TabIndex = 0
        Me.ts1.Text = "Settings1"
        Me.ts1.UseVisualStyleBackColor = True
        '
        'grPower
        '
        Me.grPower.Controls.Add(Me.bkTest)
        Me.grPower.Location = New System.Drawing.Point(369, 440)
        Me.grPower.Name = "grPower"
        Me.grPower.Size = New System.Drawing.Size(355, 74)
        Me.grPower.TabIndex = 8
        Me.grPower.TabStop = False
        Me.grPower.Text = "Standby Mode: "
        '
        'bkTest
        '
        Me.bkTest.Location = New System.Drawing.Point(242, 45)
        Me.bkTest.Name = "bkTest"
        Me.bkTest.Size = New System.Drawing.Size(107, 23)
        Me.bkTest.TabIndex = 1
        Me.bkTest.Text = "Test"
        Me.bkTest.UseVisualStyleBackColor = True
        '
        'gbSave
        '
        Me.gbSave.Controls.Add(Me.bkSave)
        Me.gbSave.Location = New System.Drawing.Point(6, 440)
        Me.gbSave.Name = "gbSave"
        Me.gbSave.Size = New System.Drawing.Size(355, 74)
        Me.gbSave.TabIndex = 7
        Me.gbSave.TabStop = False
        Me.gbSave.Text = "Save current settings: "
        '
        'bkSave
        '
        Me.bkSave.Location = New System.Drawing.Point(242, 45)
        Me.bkSave.Name = "bkSave"
        Me.bkSave.Size = New System.Drawing.Size(107, 23)
        Me.bkSave.TabIndex = 0
        Me.bkSave.Text = "Save"
        Me.bkSave.UseVisualStyleBackColor = True
        '
        'gbRestColor
        '
        Me.gbRestColor.Controls.Add(Me.bkRestoreColor)
        Me.gbRestColor.Location = New System.Drawing.Point(369, 360)
        Me.gbRestColor.Name = "gbRestColor"
        Me.gbRestColor.Size = New System.Drawing.Size(355, 74)
        Me.gbRestColor.TabIndex = 6
        Me.gbRestColor.TabStop = False
        Me.gbRestColor.Text = "Restore Color Factory Defaults:  "
        '
        'bkRestoreColor
        '
        Me.bkRestoreColor.Location = New System.Drawing.Point(242, 45)
        Me.bkRestoreColor.Name = "bkRestoreColor"
        Me.bkRestoreColor.Size = New System.Drawing.Size(107, 23)
        Me.bkRestoreColor.TabIndex = 1
        Me.bkRestoreColor.Text = "Restore"
        Me.bkRestoreColor.UseVisualStyleBackColor = True
        '
        'gbRestAll
        '
        Me.gbRestAll.Controls.Add(Me.bkRestoreAll)
        Me.gbRestAll.Location = New System.Drawing.Point(6, 360)
        Me.gbRestAll.Name = "gbRestAll"
        Me.gbRestAll.Size = New System.Drawing.Size(355, 74)
        Me.gbRestAll.TabIndex = 5
        Me.gbRestAll.TabStop = False
        Me.gbRestAll.Text = "Restore All Factory Defaults:  "
        '
        'bkRestoreAll
        '
        Me.bkRestoreAll.Location = New System.Drawing.Point(242, 45)
        Me.bkRestoreAll.Name = "bkRestoreAll"
        Me.bkRestoreAll.Size = New System.Drawing.Size(107, 23)
        Me.bkRestoreAll.TabIndex = 0
        Me.bkRestoreAll.Text = "Restore"
        Me.bkRestoreAll.UseVisualStyleBackColor = True
        '
        'gbDegauss
        '
        Me.gbDegauss.Controls.Add(Me.Label6)
        Me.gbDegauss.Controls.Add(Me.bkDegauss)
        Me.gbDegauss.Location = New System.Drawing.Point(369, 280)
        Me.gbDegauss.Name = "gbDegauss"
        Me.gbDegauss.Size = New System.Drawing.Size(355, 74)
        Me.gbDegauss.TabIndex = 4
        Me.gbDegauss.TabStop = False
        Me.gbDegauss.Text = "Degauss: "
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Crimson
        Me.Label6.Location = New System.Drawing.Point(6, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Only for CRT monitors"
        '
        'bkDegauss
        '
        Me.bkDegauss.Location = New System.Drawing.Point(242, 45)
        Me.bkDegauss.Name = "bkDegauss"
        Me.bkDegauss.Size = New System.Drawing.Size(107, 23)
        Me.bkDegauss.TabIndex = 1
        Me.bkDegauss.Text = "Degauss"
        Me.bkDegauss.UseVisualStyleBackColor = True
        '
        'gbTech
        '
        Me.gbTech.Controls.Add(Me.lbTech)
        Me.gbTech.Controls.Add(Me.bkGetTech)
        Me.gbTech.Location = New System.Drawing.Point(6, 280)
        Me.gbTech.Name = "gbTech"
        Me.gbTech.Size = New System.Drawing.Size(355, 74)
        Me.gbTech.TabIndex = 3
        Me.gbTech.TabStop = False
        Me.gbTech.Text = "Dsiplay Technology: "
        '
        'lbTech
        '
        Me.lbTech.AutoSize = True
        Me.lbTech.Location = New System.Drawing.Point(6, 32)
        Me.lbTech.Name = "lbTech"
        Me.lbTech.Size = New System.Drawing.Size(16, 13)
        Me.lbTech.TabIndex = 1
        Me.lbTech.Text = "---"
        '
        'bkGetTech
        '
        Me.bkGetTech.Location = New System.Drawing.Point(242, 45)
        Me.bkGetTech.Name = "bkGetTech"
        Me.bkGetTech.Size = New System.Drawing.Size(107, 23)
        Me.bkGetTech.TabIndex = 0
        Me.bkGetTech.Text = "Get"
        Me.bkGetTech.UseVisualStyleBackColor = True
        '
        'gbCaps
        '
        Me.gbCaps.Controls.Add(Me.mmCapabilites)
        Me.gbCaps.Controls.Add(Me.Label4)
        Me.gbCaps.Controls.Add(Me.bkGetCaps)
        Me.gbCaps.Location = New System.Drawing.Point(6, 187)
        Me.gbCaps.Name = "gbCaps"
        Me.gbCaps.Size = New System.Drawing.Size(718, 87)
        Me.gbCaps.TabIndex = 2
        Me.gbCaps.TabStop = False
        Me.gbCaps.Text = "Capabilites: "
        '
        'mmCapabilites
        '
        Me.mmCapabilites.BackColor = System.Drawing.SystemColors.Window
        Me.mmCapabilites.Location = New System.Drawing.Point(127, 19)
        Me.mmCapabilites.Multiline = True
        Me.mmCapabilites.Name = "mmCapabilites"
        Me.mmCapabilites.ReadOnly = True
        Me.mmCapabilites.Size = New System.Drawing.Size(576, 56)
        Me.mmCapabilites.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Capabilites String:"
        '
        'bkGetCaps
        '
        Me.bkGetCaps.Location = New System.Drawing.Point(6, 52)
        Me.bkGetCaps.Name = "bkGetCaps"
        Me.bkGetCaps.Size = New System.Drawing.Size(75, 23)
        Me.bkGetCaps.TabIndex = 2
        Me.bkGetCaps.Text = "Get"
        Me.bkGetCaps.UseVisualStyleBackColor = True
        '
        'gbEDID
        '
        Me.gbEDID.Controls.Add(Me.Label2)
        Me.gbEDID.Controls.Add(Me.bkParseEDID)
        Me.gbEDID.Controls.Add(Me.bkGetEDID)
        Me.gbEDID.Controls.Add(Me.lbEDID)
        Me.gbEDID.Location = New System.Drawing.Point(6, 17)
        Me.gbEDID.Name = "gbEDID"
        Me.gbEDID.Size = New System.Drawing.Size(718, 164)
        Me.gbEDID.TabIndex = 1
        Me.gbEDID.TabStop = False
        Me.gbEDID.Text = "EDID: "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "EDID data:"
        '
        'bkParseEDID
        '
        Me.bkParseEDID.Location = New System.Drawing.Point(6, 130)
        Me.bkParseEDID.Name = "bkParseEDID"
        Me.bkParseEDID.Size = New System.Drawing.Size(75, 23)
        Me.bkParseEDID.TabIndex = 2
        Me.bkParseEDID.Text = "Parse"
        Me.bkParseEDID.UseVisualStyleBackColor = True
        '
        'bkGetEDID
        '
        Me.bkGetEDID.Location = New System.Drawing.Point(6, 101)
        Me.bkGetEDID.Name = "bkGetEDID"
        Me.bkGetEDID.Size = New System.Drawing.Size(75, 23)
        Me.bkGetEDID.TabIndex = 1
        Me.bkGetEDID.Text = "Get"
        Me.bkGetEDID.UseVisualStyleBackColor = True
        '
        'lbEDID
        '
        Me.lbEDID.FormattingEnabled = True
        Me.lbEDID.Location = New System.Drawing.Point(127, 19)
        Me.lbEDID.Name = "lbEDID"
        Me.lbEDID.Size = New System.Drawing.Size(576, 134)
        Me.lbEDID.TabIndex = 0
        '
        'ts2
        '
        Me.ts2.Controls.Add(Me.gbHeight)
        Me.ts2.Controls.Add(Me.gbWidth)
        Me.ts2.Controls.Add(Me.gbPosY)
        Me.ts2.Controls.Add(Me.gbPosX)
        Me.ts2.Controls.Add(Me.gbBlueGain)
        Me.ts2.Controls.Add(Me.gbGreenGain)
        Me.ts2.Controls.Add(Me.gbRedGain)
        Me.ts2.Controls.Add(Me.gbContrast)
        Me.ts2.Controls.Add(Me.gbBrightness)
        Me.ts2.Location = New System.Drawing.Point(4, 22)
        Me.ts2.Name = "ts2"
        Me.ts2.Padding = New System.Windows.Forms.Padding(3)
        Me.ts2.Size = New System.Drawing.Size(731, 526)
        Me.ts2.TabIndex = 1
        Me.ts2.Text = "Settings2"
        Me.ts2.UseVisualStyleBackColor = True
        '
        'gbHeight
        '
        Me.gbHeight.Controls.Add(Me.lbHeightMax)
        Me.gbHeight.Controls.Add(Me.lbHeightCur)
        Me.gbHeight.Controls.Add(Me.tbHeight)
        Me.gbHeight.Controls.Add(Me.Label12)
        Me.gbHeight.Controls.Add(Me.Label13)
        Me.gbHeight.Location = New System.Drawing.Point(369, 236)
        Me.gbHeight.Name = "gbHeight"
        Me.gbHeight.Size = New System.Drawing.Size(354, 67)
        Me.gbHeight.TabIndex = 8
        Me.gbHeight.TabStop = False
        Me.gbHeight.Text = "Display Area Height: "
        '
        'lbHeightMax
        '
        Me.lbHeightMax.AutoSize = True
        Me.lbHeightMax.ForeColor = System.Drawing.Color.Maroon
        Me.lbHeightMax.Location = New System.Drawing.Point(96, 42)
        Me.lbHeightMax.Name = "lbHeightMax"
        Me.lbHeightMax.Size = New System.Drawing.Size(16, 13)
        Me.lbHeightMax.TabIndex = 4
        Me.lbHeightMax.Text = "---"
        '
        'lbHeightCur
        '
        Me.lbHeightCur.AutoSize = True
        Me.lbHeightCur.ForeColor = System.Drawing.Color.Maroon
        Me.lbHeightCur.Location = New System.Drawing.Point(96, 21)
        Me.lbHeightCur.Name = "lbHeightCur"
        Me.lbHeightCur.Size = New System.Drawing.Size(16, 13)
        Me.lbHeightCur.TabIndex = 3
        Me.lbHeightCur.Text = "---"
        '
        'tbHeight
        '
        Me.tbHeight.Location = New System.Drawing.Point(156, 16)
        Me.tbHeight.Maximum = 100
        Me.tbHeight.Name = "tbHeight"
        Me.tbHeight.Size = New System.Drawing.Size(192, 45)
        Me.tbHeight.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(16, 42)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 13)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Max value:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(16, 21)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(74, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Current Value:"
        '
        'gbWidth
        '
        Me.gbWidth.Controls.Add(Me.lbWidthMax)
        Me.gbWidth.Controls.Add(Me.lbWidthCur)
        Me.gbWidth.Controls.Add(Me.tbWidth)
        Me.gbWidth.Controls.Add(Me.Label20)
        Me.gbWidth.Controls.Add(Me.Label21)
        Me.gbWidth.Location = New System.Drawing.Point(369, 163)
        Me.gbWidth.Name = "gbWidth"
        Me.gbWidth.Size = New System.Drawing.Size(354, 67)
        Me.gbWidth.TabIndex = 7
        Me.gbWidth.TabStop = False
        Me.gbWidth.Text = "Display Area Width: "
        '
        'lbWidthMax
        '
        Me.lbWidthMax.AutoSize = True
        Me.lbWidthMax.ForeColor = System.Drawing.Color.Maroon
        Me.lbWidthMax.Location = New System.Drawing.Point(96, 42)
        Me.lbWidthMax.Name = "lbWidthMax"
        Me.lbWidthMax.Size = New System.Drawing.Size(16, 13)
        Me.lbWidthMax.TabIndex = 4
        Me.lbWidthMax.Text = "---"
        '
        'lbWidthCur
        '
        Me.lbWidthCur.AutoSize = True
        Me.lbWidthCur.ForeColor = System.Drawing.Color.Maroon
        Me.lbWidthCur.Location = New System.Drawing.Point(96, 21)
        Me.lbWidthCur.Name = "lbWidthCur"
        Me.lbWidthCur.Size = New System.Drawing.Size(16, 13)
        Me.lbWidthCur.TabIndex = 3
        Me.lbWidthCur.Text = "---"
        '
        'tbWidth
        '
        Me.tbWidth.Location = New System.Drawing.Point(156, 16)
        Me.tbWidth.Maximum = 100
        Me.tbWidth.Name = "tbWidth"
        Me.tbWidth.Size = New System.Drawing.Size(192, 45)
        Me.tbWidth.TabIndex = 2
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(16, 42)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(59, 13)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "Max value:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(16, 21)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(74, 13)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Current Value:"
        '
        'gbPosY
        '
        Me.gbPosY.Controls.Add(Me.lbPosYMax)
        Me.gbPosY.Controls.Add(Me.lbPosYCur)
        Me.gbPosY.Controls.Add(Me.tbPosY)
        Me.gbPosY.Controls.Add(Me.Label26)
        Me.gbPosY.Controls.Add(Me.Label27)
        Me.gbPosY.Location = New System.Drawing.Point(369, 90)
        Me.gbPosY.Name = "gbPosY"
        Me.gbPosY.Size = New System.Drawing.Size(354, 67)
        Me.gbPosY.TabIndex = 6
        Me.gbPosY.TabStop = False
        Me.gbPosY.Text = "Display Area Position Y: "
        '
        'lbPosYMax
        '
        Me.lbPosYMax.AutoSize = True
        Me.lbPosYMax.ForeColor = System.Drawing.Color.Maroon
        Me.lbPosYMax.Location = New System.Drawing.Point(96, 42)
        Me.lbPosYMax.Name = "lbPosYMax"
        Me.lbPosYMax.Size = New System.Drawing.Size(16, 13)
        Me.lbPosYMax.TabIndex = 4
        Me.lbPosYMax.Text = "---"
        '
        'lbPosYCur
        '
        Me.lbPosYCur.AutoSize = True
        Me.lbPosYCur.ForeColor = System.Drawing.Color.Maroon
        Me.lbPosYCur.Location = New System.Drawing.Point(96, 21)
        Me.lbPosYCur.Name = "lbPosYCur"
        Me.lbPosYCur.Size = New System.Drawing.Size(16, 13)
        Me.lbPosYCur.TabIndex = 3
        Me.lbPosYCur.Text = "---"
        '
        'tbPosY
        '
        Me.tbPosY.Location = New System.Drawing.Point(156, 16)
        Me.tbPosY.Maximum = 100
        Me.tbPosY.Name = "tbPosY"
        Me.tbPosY.Size = New System.Drawing.Size(192, 45)
        Me.tbPosY.TabIndex = 2
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(16, 42)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(59, 13)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "Max value:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(16, 21)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(74, 13)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Current Value:"
        '
        'gbPosX
        '
        Me.gbPosX.Controls.Add(Me.lbPosXMax)
        Me.gbPosX.Controls.Add(Me.lbPosXCur)
        Me.gbPosX.Controls.Add(Me.tbPosX)
        Me.gbPosX.Controls.Add(Me.Label30)
        Me.gbPosX.Controls.Add(Me.Label31)
        Me.gbPosX.Location = New System.Drawing.Point(369, 17)
        Me.gbPosX.Name = "gbPosX"
        Me.gbPosX.Size = New System.Drawing.Size(354, 67)
        Me.gbPosX.TabIndex = 5
        Me.gbPosX.TabStop = False
        Me.gbPosX.Text = "Display Area Position X: "
        '
        'lbPosXMax
        '
        Me.lbPosXMax.AutoSize = True
        Me.lbPosXMax.ForeColor = System.Drawing.Color.Maroon
        Me.lbPosXMax.Location = New System.Drawing.Point(96, 42)
        Me.lbPosXMax.Name = "lbPosXMax"
        Me.lbPosXMax.Size = New System.Drawing.Size(16, 13)
        Me.lbPosXMax.TabIndex = 4
        Me.lbPosXMax.Text = "---"
        '
        'lbPosXCur
        '
        Me.lbPosXCur.AutoSize = True
        Me.lbPosXCur.ForeColor = System.Drawing.Color.Maroon
        Me.lbPosXCur.Location = New System.Drawing.Point(96, 21)
        Me.lbPosXCur.Name = "lbPosXCur"
        Me.lbPosXCur.Size = New System.Drawing.Size(16, 13)
        Me.lbPosXCur.TabIndex = 3
        Me.lbPosXCur.Text = "---"
        '
        'tbPosX
        '
        Me.tbPosX.Location = New System.Drawing.Point(156, 16)
        Me.tbPosX.Maximum = 100
        Me.tbPosX.Name = "tbPosX"
        Me.tbPosX.Size = New System.Drawing.Size(192, 45)
        Me.tbPosX.TabIndex = 2
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(16, 42)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(59, 13)
        Me.Label30.TabIndex = 1
        Me.Label30.Text = "Max value:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(16, 21)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(74, 13)
        Me.Label31.TabIndex = 0
        Me.Label31.Text = "Current Value:"
        '
        'gbBlueGain
        '
        Me.gbBlueGain.Controls.Add(Me.lbBlueGainMax)
        Me.gbBlueGain.Controls.Add(Me.lbBlueGainCur)
        Me.gbBlueGain.Controls.Add(Me.tbBlueGain)
        Me.gbBlueGain.Controls.Add(Me.Label22)
        Me.gbBlueGain.Controls.Add(Me.Label23)
        Me.gbBlueGain.Location = New System.Drawing.Point(6, 309)
        Me.gbBlueGain.Name = "gbBlueGain"
        Me.gbBlueGain.Size = New System.Drawing.Size(354, 67)
        Me.gbBlueGain.TabIndex = 4
        Me.gbBlueGain.TabStop = False
        Me.gbBlueGain.Text = "Blue Video Gain: "
        '
        'lbBlueGainMax
        '
        Me.lbBlueGainMax.AutoSize = True
        Me.lbBlueGainMax.ForeColor = System.Drawing.Color.Maroon
        Me.lbBlueGainMax.Location = New System.Drawing.Point(96, 42)
        Me.lbBlueGainMax.Name = "lbBlueGainMax"
        Me.lbBlueGainMax.Size = New System.Drawing.Size(16, 13)
        Me.lbBlueGainMax.TabIndex = 4
        Me.lbBlueGainMax.Text = "---"
        '
        'lbBlueGainCur
        '
        Me.lbBlueGainCur.AutoSize = True
        Me.lbBlueGainCur.ForeColor = System.Drawing.Color.Maroon
        Me.lbBlueGainCur.Location = New System.Drawing.Point(96, 21)
        Me.lbBlueGainCur.Name = "lbBlueGainCur"
        Me.lbBlueGainCur.Size = New System.Drawing.Size(16, 13)
        Me.lbBlueGainCur.TabIndex = 3
        Me.lbBlueGainCur.Text = "---"
        '
        'tbBlueGain
        '
        Me.tbBlueGain.Location = New System.Drawing.Point(156, 16)
        Me.tbBlueGain.Maximum = 100
        Me.tbBlueGain.Name = "tbBlueGain"
        Me.tbBlueGain.Size = New System.Drawing.Size(192, 45)
        Me.tbBlueGain.TabIndex = 2
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(16, 42)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(59, 13)
        Me.Label22.TabIndex = 1
        Me.Label22.Text = "Max value:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(16, 21)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(74, 13)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "Current Value:"
        '
        'gbGreenGain
        '
        Me.gbGreenGain.Controls.Add(Me.lbGreenGainMax)
        Me.gbGreenGain.Controls.Add(Me.lbGreenGainCur)
        Me.gbGreenGain.Controls.Add(Me.tbGreenGain)
        Me.gbGreenGain.Controls.Add(Me.Label18)
        Me.gbGreenGain.Controls.Add(Me.Label19)
        Me.gbGreenGain.Location = New System.Drawing.Point(6, 236)
        Me.gbGreenGain.Name = "gbGreenGain"
        Me.gbGreenGain.Size = New System.Drawing.Size(354, 67)
        Me.gbGreenGain.TabIndex = 3
        Me.gbGreenGain.TabStop = False
        Me.gbGreenGain.Text = "Green Video Gain: "
        '
        'lbGreenGainMax
        '
        Me.lbGreenGainMax.AutoSize = True
        Me.lbGreenGainMax.ForeColor = System.Drawing.Color.Maroon
        Me.lbGreenGainMax.Location = New System.Drawing.Point(96, 42)
        Me.lbGreenGainMax.Name = "lbGreenGainMax"
        Me.lbGreenGainMax.Size = New System.Drawing.Size(16, 13)
        Me.lbGreenGainMax.TabIndex = 4
        Me.lbGreenGainMax.Text = "---"
        '
        'lbGreenGainCur
        '
        Me.lbGreenGainCur.AutoSize = True
        Me.lbGreenGainCur.ForeColor = System.Drawing.Color.Maroon
        Me.lbGreenGainCur.Location = New System.Drawing.Point(96, 21)
        Me.lbGreenGainCur.Name = "lbGreenGainCur"
        Me.lbGreenGainCur.Size = New System.Drawing.Size(16, 13)
        Me.lbGreenGainCur.TabIndex = 3
        Me.lbGreenGainCur.Text = "---"
        '
        'tbGreenGain
        '
        Me.tbGreenGain.Location = New System.Drawing.Point(156, 16)
        Me.tbGreenGain.Maximum = 100
        Me.tbGreenGain.Name = "tbGreenGain"
        Me.tbGreenGain.Size = New System.Drawing.Size(192, 45)
        Me.tbGreenGain.TabIndex = 2
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(16, 42)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(59, 13)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Max value:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(16, 21)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(74, 13)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Current Value:"
        '
        'gbRedGain
        '
        Me.gbRedGain.Controls.Add(Me.lbRedGainMax)
        Me.gbRedGain.Controls.Add(Me.lbRedGainCur)
        Me.gbRedGain.Controls.Add(Me.tbRedGain)
        Me.gbRedGain.Controls.Add(Me.Label14)
        Me.gbRedGain.Controls.Add(Me.Label15)
        Me.gbRedGain.Location = New System.Drawing.Point(6, 163)
        Me.gbRedGain.Name = "gbRedGain"
        Me.gbRedGain.Size = New System.Drawing.Size(354, 67)
        Me.gbRedGain.TabIndex = 2
        Me.gbRedGain.TabStop = False
        Me.gbRedGain.Text = "Red Video Gain: "
        '
        'lbRedGainMax
        '
        Me.lbRedGainMax.AutoSize = True
        Me.lbRedGainMax.ForeColor = System.Drawing.Color.Maroon
        Me.lbRedGainMax.Location = New System.Drawing.Point(96, 42)
        Me.lbRedGainMax.Name = "lbRedGainMax"
        Me.lbRedGainMax.Size = New System.Drawing.Size(16, 13)
        Me.lbRedGainMax.TabIndex = 4
        Me.lbRedGainMax.Text = "---"
        '
        'lbRedGainCur
        '
        Me.lbRedGainCur.AutoSize = True
        Me.lbRedGainCur.ForeColor = System.Drawing.Color.Maroon
        Me.lbRedGainCur.Location = New System.Drawing.Point(96, 21)
        Me.lbRedGainCur.Name = "lbRedGainCur"
        Me.lbRedGainCur.Size = New System.Drawing.Size(16, 13)
        Me.lbRedGainCur.TabIndex = 3
        Me.lbRedGainCur.Text = "---"
        '
        'tbRedGain
        '
        Me.tbRedGain.Location = New System.Drawing.Point(156, 16)
        Me.tbRedGain.Maximum = 100
        Me.tbRedGain.Name = "tbRedGain"
        Me.tbRedGain.Size = New System.Drawing.Size(192, 45)
        Me.tbRedGain.TabIndex = 2
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(16, 42)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 13)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Max value:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(16, 21)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(74, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Current Value:"
        '
        'gbContrast
        '
        Me.gbContrast.Controls.Add(Me.lbContrastMax)
        Me.gbContrast.Controls.Add(Me.lbContrastCur)
        Me.gbContrast.Controls.Add(Me.tbContrast)
        Me.gbContrast.Controls.Add(Me.Label10)
        Me.gbContrast.Controls.Add(Me.Label11)
        Me.gbContrast.Location = New System.Drawing.Point(6, 90)
        Me.gbContrast.Name = "gbContrast"
        Me.gbContrast.Size = New System.Drawing.Size(354, 67)
        Me.gbContrast.TabIndex = 1
        Me.gbContrast.TabStop = False
        Me.gbContrast.Text = "Contrast: "
        '
        'lbContrastMax
        '
        Me.lbContrastMax.AutoSize = True
        Me.lbContrastMax.ForeColor = System.Drawing.Color.Maroon
        Me.lbContrastMax.Location = New System.Drawing.Point(96, 42)
        Me.lbContrastMax.Name = "lbContrastMax"
        Me.lbContrastMax.Size = New System.Drawing.Size(16, 13)
        Me.lbContrastMax.TabIndex = 4
        Me.lbContrastMax.Text = "---"
        '
        'lbContrastCur
        '
        Me.lbContrastCur.AutoSize = True
        Me.lbContrastCur.ForeColor = System.Drawing.Color.Maroon
        Me.lbContrastCur.Location = New System.Drawing.Point(96, 21)
        Me.lbContrastCur.Name = "lbContrastCur"
        Me.lbContrastCur.Size = New System.Drawing.Size(16, 13)
        Me.lbContrastCur.TabIndex = 3
        Me.lbContrastCur.Text = "---"
        '
        'tbContrast
        '
        Me.tbContrast.Location = New System.Drawing.Point(156, 16)
        Me.tbContrast.Maximum = 100
        Me.tbContrast.Name = "tbContrast"
        Me.tbContrast.Size = New System.Drawing.Size(192, 45)
        Me.tbContrast.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(16, 42)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Max value:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(16, 21)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(74, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Current Value:"
        '
        'gbBrightness
        '
        Me.gbBrightness.Controls.Add(Me.lbBrightMax)
        Me.gbBrightness.Controls.Add(Me.lbBrightCur)
        Me.gbBrightness.Controls.Add(Me.tbBrightness)
        Me.gbBrightness.Controls.Add(Me.Label7)
        Me.gbBrightness.Controls.Add(Me.Label5)
        Me.gbBrightness.Location = New System.Drawing.Point(6, 17)
        Me.gbBrightness.Name = "gbBrightness"
        Me.gbBrightness.Size = New System.Drawing.Size(354, 67)
        Me.gbBrightness.TabIndex = 0
        Me.gbBrightness.TabStop = False
        Me.gbBrightness.Text = "Brightness: "
        '
        'lbBrightMax
        '
        Me.lbBrightMax.AutoSize = True
        Me.lbBrightMax.ForeColor = System.Drawing.Color.Maroon
        Me.lbBrightMax.Location = New System.Drawing.Point(96, 42)
        Me.lbBrightMax.Name = "lbBrightMax"
        Me.lbBrightMax.Size = New System.Drawing.Size(16, 13)
        Me.lbBrightMax.TabIndex = 4
        Me.lbBrightMax.Text = "---"
        '
        'lbBrightCur
        '
        Me.lbBrightCur.AutoSize = True
        Me.lbBrightCur.ForeColor = System.Drawing.Color.Maroon
        Me.lbBrightCur.Location = New System.Drawing.Point(96, 21)
        Me.lbBrightCur.Name = "lbBrightCur"
        Me.lbBrightCur.Size = New System.Drawing.Size(16, 13)
        Me.lbBrightCur.TabIndex = 3
        Me.lbBrightCur.Text = "---"
        '
        'tbBrightness
        '
        Me.tbBrightness.Location = New System.Drawing.Point(156, 16)
        Me.tbBrightness.Maximum = 100
        Me.tbBrightness.Name = "tbBrightness"
        Me.tbBrightness.Size = New System.Drawing.Size(192, 45)
        Me.tbBrightness.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 42)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Max value:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Current Value:"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(739, 678)
        Me.Controls.Add(Me.pc)
        Me.Controls.Add(Me.bkOptions)
        Me.Controls.Add(Me.bkRefresh)
        Me.Controls.Add(Me.cbDevices)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lbVer)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WinI2C/DDC VB.NET VS2005 Advanced Sample Application"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.pc.ResumeLayout(False)
        Me.ts1.ResumeLayout(False)
        Me.grPower.ResumeLayout(False)
        Me.gbSave.ResumeLayout(False)
        Me.gbRestColor.ResumeLayout(False)
        Me.gbRestAll.ResumeLayout(False)
        Me.gbDegauss.ResumeLayout(False)
        Me.gbDegauss.PerformLayout()
        Me.gbTech.ResumeLayout(False)
        Me.gbTech.PerformLayout()
        Me.gbCaps.ResumeLayout(False)
        Me.gbCaps.PerformLayout()
        Me.gbEDID.ResumeLayout(False)
        Me.gbEDID.PerformLayout()
        Me.ts2.ResumeLayout(False)
        Me.gbHeight.ResumeLayout(False)
        Me.gbHeight.PerformLayout()
        CType(Me.tbHeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbWidth.ResumeLayout(False)
        Me.gbWidth.PerformLayout()
        CType(Me.tbWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPosY.ResumeLayout(False)
        Me.gbPosY.PerformLayout()
        CType(Me.tbPosY, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPosX.ResumeLayout(False)
        Me.gbPosX.PerformLayout()
        CType(Me.tbPosX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbBlueGain.ResumeLayout(False)
        Me.gbBlueGain.PerformLayout()
        CType(Me.tbBlueGain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbGreenGain.ResumeLayout(False)
        Me.gbGreenGain.PerformLayout()
        CType(Me.tbGreenGain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbRedGain.ResumeLayout(False)
        Me.gbRedGain.PerformLayout()
        CType(Me.tbRedGain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbContrast.ResumeLayout(False)
        Me.gbContrast.PerformLayout()
        CType(Me.tbContrast, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbBrightness.ResumeLayout(False)
        Me.gbBrightness.PerformLayout()
        CType(Me.tbBrightness, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbVer As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HomePageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbDevices As System.Windows.Forms.ComboBox
    Friend WithEvents bkRefresh As System.Windows.Forms.Button
    Friend WithEvents bkOptions As System.Windows.Forms.Button
    Friend WithEvents pc As System.Windows.Forms.TabControl
    Friend WithEvents ts1 As System.Windows.Forms.TabPage
    Friend WithEvents ts2 As System.Windows.Forms.TabPage
    Friend WithEvents gbEDID As System.Windows.Forms.GroupBox
    Friend WithEvents bkParseEDID As System.Windows.Forms.Button
    Friend WithEvents bkGetEDID As System.Windows.Forms.Button
    Friend WithEvents lbEDID As System.Windows.Forms.ListBox
    Friend WithEvents gbCaps As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents bkGetCaps As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mmCapabilites As System.Windows.Forms.TextBox
    Friend WithEvents gbDegauss As System.Windows.Forms.GroupBox
    Friend WithEvents gbTech As System.Windows.Forms.GroupBox
    Friend WithEvents grPower As System.Windows.Forms.GroupBox
    Friend WithEvents bkTest As System.Windows.Forms.Button
    Friend WithEvents gbSave As System.Windows.Forms.GroupBox
    Friend WithEvents bkSave As System.Windows.Forms.Button
    Friend WithEvents gbRestColor As System.Windows.Forms.GroupBox
    Friend WithEvents bkRestoreColor As System.Windows.Forms.Button
    Friend WithEvents gbRestAll As System.Windows.Forms.GroupBox
    Friend WithEvents bkRestoreAll As System.Windows.Forms.Button
    Friend WithEvents bkDegauss As System.Windows.Forms.Button
    Friend WithEvents bkGetTech As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lbTech As System.Windows.Forms.Label
    Friend WithEvents gbBrightness As System.Windows.Forms.GroupBox
    Friend WithEvents tbBrightness As System.Windows.Forms.TrackBar
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbBrightMax As System.Windows.Forms.Label
    Friend WithEvents lbBrightCur As System.Windows.Forms.Label
    Friend WithEvents gbBlueGain As System.Windows.Forms.GroupBox
    Friend WithEvents lbBlueGainMax As System.Windows.Forms.Label
    Friend WithEvents lbBlueGainCur As System.Windows.Forms.Label
    Friend WithEvents tbBlueGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents gbGreenGain As System.Windows.Forms.GroupBox
    Friend WithEvents lbGreenGainMax As System.Windows.Forms.Label
    Friend WithEvents lbGreenGainCur As System.Windows.Forms.Label
    Friend WithEvents tbGreenGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents gbRedGain As System.Windows.Forms.GroupBox
    Friend WithEvents lbRedGainMax As System.Windows.Forms.Label
    Friend WithEvents lbRedGainCur As System.Windows.Forms.Label
    Friend WithEvents tbRedGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents gbContrast As System.Windows.Forms.GroupBox
    Friend WithEvents lbContrastMax As System.Windows.Forms.Label
    Friend WithEvents lbContrastCur As System.Windows.Forms.Label
    Friend WithEvents tbContrast As System.Windows.Forms.TrackBar
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents gbHeight As System.Windows.Forms.GroupBox
    Friend WithEvents lbHeightMax As System.Windows.Forms.Label
    Friend WithEvents lbHeightCur As System.Windows.Forms.Label
    Friend WithEvents tbHeight As System.Windows.Forms.TrackBar
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents gbWidth As System.Windows.Forms.GroupBox
    Friend WithEvents lbWidthMax As System.Windows.Forms.Label
    Friend WithEvents lbWidthCur As System.Windows.Forms.Label
    Friend WithEvents tbWidth As System.Windows.Forms.TrackBar
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents gbPosY As System.Windows.Forms.GroupBox
    Friend WithEvents lbPosYMax As System.Windows.Forms.Label
    Friend WithEvents lbPosYCur As System.Windows.Forms.Label
    Friend WithEvents tbPosY As System.Windows.Forms.TrackBar
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents gbPosX As System.Windows.Forms.GroupBox
    Friend WithEvents lbPosXMax As System.Windows.Forms.Label
    Friend WithEvents lbPosXCur As System.Windows.Forms.Label
    Friend WithEvents tbPosX As System.Windows.Forms.TrackBar
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label

End Class

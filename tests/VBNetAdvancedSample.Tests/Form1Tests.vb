Imports System.Diagnostics
Imports System.IO
Imports System.Threading
Imports Timer = System.Windows.Forms.Timer

Public Class Form1Tests

    ''' <summary>
    ''' First dump rows of the two monitors and the first one's capabilities string; Form3Numbers
    ''' must match Form3's message box text exactly.
    ''' </summary>
    Const LcdRow0 = "00: 00 FF FF FF FF FF FF 00 63 3A 2B 1A 00 00 00 00 "
    Const CrtRow0 = "00: 00 FF FF FF FF FF FF 00 46 53 70 01 00 00 00 00 "
    Const Form3Numbers = "The I2C bus frequency and timeout must be whole numbers."
    Const LcdCaps = "(prot(monitor)type(lcd)model(XYZ 24 Wide)cmds(01 02 03 07 0C F3)vcp(02 04 08 10 12 16 18 1A B6 D6(01 04))mccs_ver(2.1))"

    ''' <summary>
    ''' Clicks Parse EDID and answers the parser window that opens modally: the answer runs from
    ''' Ui.Modal's timer inside that window's loop, checks its 19 rows, copies each row's second
    ''' column, then closes it with bkClose so PerformClick can return with values filled in.
    ''' </summary>
    Private Shared Function Parse(ByVal f As Form1) As String()
        Dim values As String() = Nothing
        Ui.Modal(AddressOf f.bkParseEDID.PerformClick,
            Sub(w)
                Dim parser As Form2 = w
                Assert.Equal(19, parser.lv.Items.Count)
                Assert.Equal("EDID_PNPID", parser.lv.Items(0).Text)
                Assert.Equal("EDID_DISPLAYTYPE", parser.lv.Items(18).Text)
                values = parser.lv.Items.Cast(Of ListViewItem)().Select(Function(r) r.SubItems(1).Text).ToArray()
                parser.bkClose.PerformClick()
            End Sub)
        Return values
    End Function

    <Fact>
    Public Sub StartListsTheMonitorsAndShowsTheFirstOnesEdid()
        Using f = Ui.Start()
            Assert.Equal("1.0", f.lbVer.Text)
            Assert.Equal(New Object() {"XYZ 24 Wide (XYZ1A2B)", "QRS 17 CRT (QRS0170)"}, f.cbDevices.Items.Cast(Of Object)())
            Assert.Equal(0, f.cbDevices.SelectedIndex)
            Assert.Equal(8, f.lbEDID.Items.Count)
            Assert.Equal(LcdRow0, f.lbEDID.Items(0).ToString())
            Assert.Equal("70: 00 41 31 42 32 43 33 44 34 0A 20 20 20 20 00 BF ", f.lbEDID.Items(7).ToString())
        End Using
    End Sub

    <Fact>
    Public Sub StartWithoutTheHelperSaysSoAndListsNothing()
        Ui.WithoutMonitors(
            Sub()
                Dim f As Form1 = Nothing
                ' Start runs inside Modal because, with the monitors unreadable, showing the form
                ' opens a message box that blocks until closed; f is set only after that box is
                ' gone.
                Assert.Equal("Cannot open driver, probably driver is not installed or busy by another application.", Ui.Modal(Sub() f = Ui.Start()))
                Assert.Empty(f.cbDevices.Items)
                ' Disposed by hand since f is assigned inside the lambda and a Using block can't
                ' wrap it.
                f.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub RefreshBuildsTheListAgain()
        Using f = Ui.Start()
            ' The button and the menu item are checked in turn; choosing the second device first
            ' makes the reset to index 0 visible.
            For Each refresh As Action In New Action() {AddressOf f.bkRefresh.PerformClick, AddressOf f.RefreshToolStripMenuItem.PerformClick}
                f.cbDevices.SelectedIndex = 1
                refresh()
                Assert.Equal(2, f.cbDevices.Items.Count)
                Assert.Equal(0, f.cbDevices.SelectedIndex)
                Assert.Equal(LcdRow0, f.lbEDID.Items(0).ToString())
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingADeviceReloadsTheShownTabAndTheOtherWhenShown()
        Using f = Ui.Start()
            f.cbDevices.SelectedIndex = 1
            Assert.Equal(CrtRow0, f.lbEDID.Items(0).ToString())
            ' pc's second tab holds the sliders: changing device while it is shown reloads its
            ' values, and the EDID tab is reloaded when shown again.
            f.pc.SelectedIndex = 1
            Assert.Equal("50", f.lbBrightCur.Text)
            f.cbDevices.SelectedIndex = 0
            Assert.Equal("60", f.lbBrightCur.Text)
            f.pc.SelectedIndex = 0
            Assert.Equal(LcdRow0, f.lbEDID.Items(0).ToString())
        End Using
    End Sub

    <Fact>
    Public Sub EdidGetDumpsItAgain()
        Using f = Ui.Start()
            f.lbEDID.Items.Clear()
            f.bkGetEDID.PerformClick()
            Assert.Equal(8, f.lbEDID.Items.Count)
            Assert.Equal(LcdRow0, f.lbEDID.Items(0).ToString())
            ' After DeinitDDCHelper, Get shows an error box and leaves the dump list empty.
            f.i2c.DeinitDDCHelper()
            Assert.Equal("Error #70000007", Ui.Modal(AddressOf f.bkGetEDID.PerformClick))
            Assert.Empty(f.lbEDID.Items)
        End Using
    End Sub

    <Fact>
    Public Sub EdidParseShowsEveryOptionOfTheChosenMonitorOrADash()
        Using f = Ui.Start()
            Assert.Equal(New String() {"XYZ1A2B", "XYZ", "1920", "1200", "A1B2C3D4", "XYZ 24 Wide", "30", "81", "56", "76", "2.20", "Week 12, 2010",
                "Digital", "52", "32", "1.60", "Standby, Suspend, Active Off", "1.3", "RGB color"}, Parse(f))
            f.cbDevices.SelectedIndex = 1
            ' A dash stands for an option the monitor doesn't give, here the fifth row for the
            ' second monitor.
            Assert.Equal(New String() {"QRS0170", "QRS", "1024", "768", "-", "QRS 17 CRT", "30", "70", "50", "120", "2.50", "Week 30, 2001",
                "Analog", "32", "24", "1.33", "Standby, Suspend, Active Off", "1.3", "RGB color"}, Parse(f))
        End Using
    End Sub

    <Fact>
    Public Sub CapabilitiesGetShowsTheCapsString()
        Using f = Ui.Start()
            f.bkGetCaps.PerformClick()
            Assert.Equal(LcdCaps, f.mmCapabilites.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DisplayTechnologyGetNamesIt()
        Using f = Ui.Start()
            f.bkGetTech.PerformClick()
            Assert.Equal("Thin-film transistor (TFT) display", f.lbTech.Text)
            f.cbDevices.SelectedIndex = 1
            f.bkGetTech.PerformClick()
            Assert.Equal("Shadow-mask cathode ray tube (CRT)", f.lbTech.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DegaussWorksOnTheCrtAndIsAnErrorOnTheLcd()
        Using f = Ui.Start()
            ' Modal returns Nothing when no window opened, so Assert.Null means the command
            ' succeeded without any box.
            Assert.Equal("Error #7000001A", Ui.Modal(AddressOf f.bkDegauss.PerformClick))
            f.cbDevices.SelectedIndex = 1
            Assert.Null(Ui.Modal(AddressOf f.bkDegauss.PerformClick))
        End Using
    End Sub

    <Fact>
    Public Sub SaveWorksOnTheLcdAndIsAnErrorOnTheCrt()
        Using f = Ui.Start()
            Assert.Null(Ui.Modal(AddressOf f.bkSave.PerformClick))
            f.cbDevices.SelectedIndex = 1
            Assert.Equal("Error #7000001A", Ui.Modal(AddressOf f.bkSave.PerformClick))
        End Using
    End Sub

    <Fact>
    Public Sub RestoreAllFactoryDefaultsPutsEveryValueBack()
        Using f = Ui.Start()
            f.pc.SelectedIndex = 1
            ' Moving a slider writes the value to the monitor, so these changes must be undone by
            ' the restore.
            f.tbBrightness.Value = 30
            f.tbRedGain.Value = 20
            f.pc.SelectedIndex = 0
            Assert.Null(Ui.Modal(AddressOf f.bkRestoreAll.PerformClick))
            ' Refresh and reopening the tab reread the monitor, so the labels show what the
            ' restore left there.
            f.bkRefresh.PerformClick()
            f.pc.SelectedIndex = 1
            Assert.Equal("60", f.lbBrightCur.Text)
            Assert.Equal("50", f.lbRedGainCur.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RestoreColorFactoryDefaultsPutsOnlyTheGainsBack()
        Using f = Ui.Start()
            f.pc.SelectedIndex = 1
            f.tbBrightness.Value = 30
            f.tbRedGain.Value = 20
            f.tbBlueGain.Value = 90
            f.pc.SelectedIndex = 0
            Assert.Null(Ui.Modal(AddressOf f.bkRestoreColor.PerformClick))
            f.bkRefresh.PerformClick()
            f.pc.SelectedIndex = 1
            ' Brightness keeps its changed 30; only the gains return to 50.
            Assert.Equal("30", f.lbBrightCur.Text)
            Assert.Equal("50", f.lbRedGainCur.Text)
            Assert.Equal("50", f.lbBlueGainCur.Text)
        End Using
    End Sub

    <Fact>
    Public Sub StandbyTestTurnsThePowerOffForFiveSeconds()
        Using f = Ui.Start()
            Dim during, after As Integer
            ' The watcher wakes 2.5 s in, midway through the 5 s standby, and reads the power mode
            ' from its own thread while the UI thread is busy in the click.
            Dim watch As New Thread(
                Sub()
                    Thread.Sleep(2500)
                    f.i2c.GetMonitorPowerMode(f.Displays(0), during)
                End Sub)
            Dim clock As Stopwatch = Stopwatch.StartNew()
            ' The click first shows this notice; Modal closes it, and the standby then runs before
            ' PerformClick returns.
            Assert.Equal("This test will set standby mode for 5 seconds.", Ui.Modal(
                Sub()
                    watch.Start()
                    f.bkTest.PerformClick()
                End Sub))
            ' At least 5 s passed, so the click returned only after the standby ended.
            Assert.True(clock.Elapsed >= TimeSpan.FromSeconds(5))
            ' Join before reading during, which the watcher thread writes.
            watch.Join()
            Assert.Equal(Form1.POWER_OFF, during)
            f.i2c.GetMonitorPowerMode(f.Displays(0), after)
            Assert.Equal(Form1.POWER_ON, after)
        End Using
    End Sub

    <Fact>
    Public Sub Settings2ShowsEachValueAndASliderWritesIt()
        Using f = Ui.Start()
            f.pc.SelectedIndex = 1
            ' Current and maximum labels in pairs: brightness, contrast, then red, green and blue
            ' gain.
            Assert.Equal(New String() {"60", "100", "75", "100", "50", "100", "50", "100", "50", "100"},
                {f.lbBrightCur, f.lbBrightMax, f.lbContrastCur, f.lbContrastMax, f.lbRedGainCur, f.lbRedGainMax,
                 f.lbGreenGainCur, f.lbGreenGainMax, f.lbBlueGainCur, f.lbBlueGainMax}.Select(Function(l) l.Text))
            Assert.Equal(60, f.tbBrightness.Value)
            ' Setting the slider updates its label and writes the monitor, which
            ' GetMonitorBrightness reads back.
            f.tbBrightness.Value = 30
            Assert.Equal("30", f.lbBrightCur.Text)
            Dim min, cur, max As Integer
            f.i2c.GetMonitorBrightness(f.Displays(0), min, cur, max)
            Assert.Equal(30, cur)
        End Using
    End Sub

    <Fact>
    Public Sub AControlTheMonitorLacksStaysDisabledWithDashes()
        Using f = Ui.Start()
            f.pc.SelectedIndex = 1
            ' The first monitor lacks position and size controls, so their groups are disabled and
            ' their labels show three dashes; the second has them, and its red gain maximum of 255
            ' is read from the monitor.
            Dim lacked As GroupBox() = {f.gbPosX, f.gbPosY, f.gbWidth, f.gbHeight}
            Dim current As Label() = {f.lbPosXCur, f.lbPosYCur, f.lbWidthCur, f.lbHeightCur}
            Assert.All(lacked, Sub(g) Assert.False(g.Enabled))
            Assert.All(current, Sub(l) Assert.Equal("---", l.Text))
            f.cbDevices.SelectedIndex = 1
            Assert.All(lacked, Sub(g) Assert.True(g.Enabled))
            Assert.Equal(New String() {"40", "50", "60", "55"}, current.Select(Function(l) l.Text))
            Assert.Equal("255", f.lbRedGainMax.Text)
            Assert.Equal(50, f.tbRedGain.Value)
        End Using
    End Sub

    <Fact>
    Public Sub ARefusedSliderWriteShowsTheErrorAndKeepsTheValue()
        Using f = Ui.Start()
            f.pc.SelectedIndex = 1
            f.i2c.DeinitDDCHelper()
            ' After DeinitDDCHelper a slider write shows an error box and the label keeps the old
            ' 75.
            Assert.Equal("Error #70000007", Ui.Modal(Sub() f.tbContrast.Value = 10))
            Assert.Equal("75", f.lbContrastCur.Text)
        End Using
    End Sub

    <Fact>
    Public Sub LibraryOptionsShowsTheOptionsAndOkSetsThemClamped()
        Using f = Ui.Start()
            ' Known options are set before opening the dialog so that Load's reading can be
            ' checked; choosing the second device lets OK's refresh be seen returning to index 0.
            f.i2c.SetLibraryOption(Form3.OPT_COMMLOGIC, 2)
            f.i2c.SetLibraryOption(Form3.OPT_I2CFREQ, 30000)
            f.i2c.SetLibraryOption(Form3.OPT_I2CTIMEOUT, 500)
            f.i2c.SetLibraryOption(Form3.OPT_RAWBUS, 1)
            f.cbDevices.SelectedIndex = 1
            Ui.Modal(AddressOf f.bkOptions.PerformClick,
                Sub(w)
                    Dim o As Form3 = w
                    Assert.True(o.rb2.Checked)
                    Assert.Equal("30000", o.edFreq.Text)
                    Assert.Equal("500", o.edTimeout.Text)
                    Assert.True(o.cbRaw.Checked)
                    o.bkDefault.PerformClick()
                    Assert.True(o.rb1.Checked)
                    Assert.Equal("20000", o.edFreq.Text)
                    Assert.Equal("2500", o.edTimeout.Text)
                    o.rb4.Checked = True
                    ' OK clamps 500 up to 1000 and 20000 down to 10000; raw bus stays 1 because
                    ' Default leaves cbRaw alone.
                    o.edFreq.Text = "500"
                    o.edTimeout.Text = "20000"
                    o.bkOK.PerformClick()
                End Sub)
            Assert.Equal(New Integer() {4, 1000, 10000, 1}, Enumerable.Range(0, 4).Select(Function(i) f.i2c.GetLibraryOption(i)))
            Assert.Equal(0, f.cbDevices.SelectedIndex)
            Ui.Modal(AddressOf f.bkOptions.PerformClick,
                Sub(w)
                    Dim o As Form3 = w
                    o.rb2.Checked = True
                    ' The number error opens a message box over the dialog; Modal's LastOrDefault
                    ' picks that newest modal window rather than the dialog.
                    o.edFreq.Text = ""
                    Assert.Equal(Form3Numbers, Ui.Modal(AddressOf o.bkOK.PerformClick))
                    o.edFreq.Text = "400000"
                    o.edTimeout.Text = "x"
                    Assert.Equal(Form3Numbers, Ui.Modal(AddressOf o.bkOK.PerformClick))
                    ' Two failed OKs wrote nothing: the options still hold the first round's
                    ' values.
                    Assert.Equal(New Integer() {4, 1000, 10000}, Enumerable.Range(0, 3).Select(Function(i) f.i2c.GetLibraryOption(i)))
                    o.edTimeout.Text = "0"
                    ' With both numbers valid, 400000 clamps to 100000 and 0 to 1, and mode 2 is
                    ' written.
                    o.bkOK.PerformClick()
                End Sub)
            Assert.Equal(New Integer() {2, 100000, 1}, Enumerable.Range(0, 3).Select(Function(i) f.i2c.GetLibraryOption(i)))
        End Using
    End Sub

    <Fact>
    Public Sub LibraryOptionsCancelChangesNothing()
        Using f = Ui.Start()
            ' Cancel must leave all four options as read here.
            Dim before As Integer() = Enumerable.Range(0, 4).Select(Function(i) f.i2c.GetLibraryOption(i)).ToArray()
            Ui.Modal(AddressOf f.bkOptions.PerformClick,
                Sub(w)
                    Dim o As Form3 = w
                    o.rb3.Checked = True
                    o.edFreq.Text = "50000"
                    o.bkCancel.PerformClick()
                End Sub)
            Assert.Equal(before, Enumerable.Range(0, 4).Select(Function(i) f.i2c.GetLibraryOption(i)))
        End Using
    End Sub

    <Fact>
    Public Sub HomePageHandsTheUrlToTheSystemsOpener()
        ' A script named xdg-open, put first on PATH, writes its first argument to xdg-open.url
        ' beside it, so the test can read what the menu item handed to the opener.
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(dir)
        File.WriteAllText(Path.Combine(dir, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > ""$0.url""" & vbLf)
        ' The script must be executable for the lookup on PATH to run it.
        Process.Start("chmod", "+x " & Path.Combine(dir, "xdg-open")).WaitForExit()
        Dim searchPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", dir & ":" & searchPath)
        Try
            Using f = Ui.Start()
                f.HomePageToolStripMenuItem.PerformClick()
            End Using
            Dim url As String = Path.Combine(dir, "xdg-open.url")
            ' The opener runs as its own process, so the file is polled up to 50 times at 100 ms,
            ' 5 s in all.
            For i = 1 To 50
                If File.Exists(url) Then Exit For
                Thread.Sleep(100)
            Next
            Assert.Equal("http://www.vendor.example/wini2cddc/", File.ReadAllText(url).Trim())
        Finally
            ' PATH is put back even when an assertion fails.
            Environment.SetEnvironmentVariable("PATH", searchPath)
        End Try
    End Sub

    <Fact>
    Public Sub FileExitEndsTheProgram()
        Dim closedByExit As Boolean = False
        ' The timer is started before the entry point so that its ticks run in the message loop
        ' the program starts, which blocks Invoke until the main form closes.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim f As Form1 = Application.OpenForms.OfType(Of Form1)().FirstOrDefault()
                If f Is Nothing Then Exit Sub
                timer.Stop()
                f.ExitToolStripMenuItem.PerformClick()
                ' True only if Exit disposed the form before PerformClick returned.
                closedByExit = f.IsDisposed
                f.Dispose()
            End Sub
        timer.Start()
        GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
        timer.Dispose()
        Assert.True(closedByExit)
    End Sub
End Class

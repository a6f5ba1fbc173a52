''' <summary>
''' Exercises the simple sample's main window the way a person would, through Ui. Ui.Start shows
''' Form1's default instance, the tests set or click its controls, and then they compare the monitor
''' combo box, the EDID dump list and the brightness box against known values. Buttons that pop up a
''' message box are clicked through Ui.Click, which returns the box's text. Ui.WithoutMonitors hides
''' the monitors file for one test, which leaves both lists empty. Tests run one at a time under the
''' assembly's CollectionBehavior setting, since each drives Form1's default instance.
''' </summary>
Public Class Form1Tests

    Const LcdRow0 = "00: 00 FF FF FF FF FF FF 00 63 3A 2B 1A 00 00 00 00 "

    <Fact>
    Public Sub StartListsTheMonitorsAndShowsTheFirstOnesEdid()
        Using f = Ui.Start()
            Assert.Equal(New Object() {"XYZ 24 Wide (XYZ1A2B)", "QRS 17 CRT (QRS0170)"}, f.cbMonitors.Items.Cast(Of Object)())
            Assert.Equal(0, f.cbMonitors.SelectedIndex)
            ' Eight rows of 16 bytes make the 128-byte dump, labelled 00 to 70 in hex; rows are
            ' compared as exact strings, trailing space included.
            Assert.Equal(8, f.lsEDID.Items.Count)
            Assert.Equal(LcdRow0, f.lsEDID.Items(0).ToString())
            Assert.Equal("70: 00 41 31 42 32 43 33 44 34 0A 20 20 20 20 00 BF ", f.lsEDID.Items(7).ToString())
        End Using
    End Sub

    <Fact>
    Public Sub StartWithoutTheHelperListsNothing()
        Ui.WithoutMonitors(
            Sub()
                Using f = Ui.Start()
                    Assert.Empty(f.cbMonitors.Items)
                    Assert.Empty(f.lsEDID.Items)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub RefreshBuildsTheListAgain()
        Using f = Ui.Start()
            f.cbMonitors.SelectedIndex = 1
            f.bkRefresh.PerformClick()
            Assert.Equal(2, f.cbMonitors.Items.Count)
            ' Refresh resets the selection to the first monitor even when the second was chosen.
            Assert.Equal(0, f.cbMonitors.SelectedIndex)
            Assert.Equal(LcdRow0, f.lsEDID.Items(0).ToString())
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingAMonitorShowsItsEdid()
        Using f = Ui.Start()
            f.cbMonitors.SelectedIndex = 1
            Assert.Equal(8, f.lsEDID.Items.Count)
            Assert.Equal("00: 00 FF FF FF FF FF FF 00 46 53 70 01 00 00 00 00 ", f.lsEDID.Items(0).ToString())
        End Using
    End Sub

    <Fact>
    Public Sub BrightnessGetShowsTheCurrentValue()
        Using f = Ui.Start()
            Ui.Click(f, "bkGetBrightness")
            Assert.Equal("60", Ui.Find(f, "edBright").Text)
        End Using
    End Sub

    <Fact>
    Public Sub BrightnessSetWritesTheValueTyped()
        Using f = Ui.Start()
            Ui.Find(f, "edBright").Text = "40"
            Ui.Click(f, "bkSetBrightness")
            ' Clearing the box first shows that the 40 read back came from the monitor, not from
            ' text left in the box.
            Ui.Find(f, "edBright").Text = ""
            Ui.Click(f, "bkGetBrightness")
            Assert.Equal("40", Ui.Find(f, "edBright").Text)
        End Using
    End Sub

    <Fact>
    Public Sub BrightnessAboveTheMaximumIsRefused()
        Using f = Ui.Start()
            Ui.Find(f, "edBright").Text = "150"
            Ui.Click(f, "bkSetBrightness")
            Ui.Click(f, "bkGetBrightness")
            ' 150 is refused, so the value read back is still the 60 seen at start.
            Assert.Equal("60", Ui.Find(f, "edBright").Text)
        End Using
    End Sub

    <Fact>
    Public Sub CapabilitiesStringShowsInAMessageBox()
        Using f = Ui.Start()
            Assert.Equal("(prot(monitor)type(lcd)model(XYZ 24 Wide)cmds(01 02 03 07 0C F3)vcp(02 04 08 10 12 16 18 1A B6 D6(01 04))mccs_ver(2.1))",
                         Ui.Click(f, "bkGetCapabilities"))
        End Using
    End Sub

    <Fact>
    Public Sub DisplayTypeShowsInAMessageBox()
        Using f = Ui.Start()
            Assert.Equal("Thin-film transistor (TFT) display", Ui.Click(f, "bkGetDisplayType"))
            f.cbMonitors.SelectedIndex = 1
            Assert.Equal("Shadow-mask cathode ray tube (CRT)", Ui.Click(f, "bkGetDisplayType"))
        End Using
    End Sub
End Class

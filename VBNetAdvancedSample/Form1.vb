''' <summary>
''' Lets the user pick one of the displays found by the DDCHelperXLib library, then read its data
''' and change its settings over I2C. The Load handler starts the library and runs the refresh,
''' which stores one handle per display in Displays and adds a matching name to cbDevices. When the
''' selection changes, CurInd is updated and both tab pages are marked stale through their Tag
''' values. pc_SelectedIndexChanged then reloads only the visible page: the first page shows an EDID
''' hex dump and has single-action buttons, and the second page holds sliders. Each slider works in
''' percent and is mapped to device units through the maximum read for its feature. Most library
''' calls return 0 on success, and any other code is shown in hex by ShowError.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' One library instance is shared by every handler, and InitDDCHelper in Form1_Load is the
    ''' first call made on it.
    ''' </summary>
    Public i2c As DDCHelperXLib.WinI2CDDC = New DDCHelperXLib.WinI2CDDCClass
    ''' <summary>
    ''' Holds the number of displays enumerated so far, and it is also the next free slot in
    ''' Displays while the refresh is running.
    ''' </summary>
    Public DevCnt As Integer
    ''' <summary>
    ''' The selected combo index, which is also the index into Displays. The refresh sets it to -1,
    ''' and every device handler returns early while it is negative.
    ''' </summary>
    Public CurInd As Integer
    ''' <summary>
    ''' The upper bound is 10, so the array holds 11 handles. Index n is the handle for combo box
    ''' item n.
    ''' </summary>
    Public Displays(10) As Integer

    ''' <summary>
    ''' These maxima are written by the reads in ts2show and are used by the slider handlers to turn
    ''' a percent back into device units. When a read fails, its field keeps the value from an
    ''' earlier read.
    ''' </summary>
    Private BrightMax As Integer
    Private ContrastMax As Integer
    Private RedGainMax As Integer
    Private GreenGainMax As Integer
    Private BlueGainMax As Integer
    Private PosXMax As Integer
    Private PosYMax As Integer
    Private WidthMax As Integer
    Private HeightMax As Integer

#Region "Constants"
    ''' <summary>
    ''' Option ids passed to GetEDIDOption to pick one field out of an EDID buffer returned by
    ''' ReadEDID.
    ''' </summary>
    Public Const EDID_PNPID = 1
    Public Const EDID_MANUFACTURER = 2
    Public Const EDID_OPTIMALRESX = 3
    Public Const EDID_OPTIMALRESY = 4
    Public Const EDID_SERIALNUMBER = 5
    Public Const EDID_MONITORNAME = 6
    Public Const EDID_MINHFREQ = 7
    Public Const EDID_MAXHFREQ = 8
    Public Const EDID_MINVFREQ = 9
    Public Const EDID_MAXVFREQ = 10
    Public Const EDID_GAMMA = 11
    Public Const EDID_MANUFACTUREDATE = 12
    Public Const EDID_INPUTTYPE = 13
    Public Const EDID_HSIZE = 14
    Public Const EDID_VSIZE = 15
    Public Const EDID_ASPECTRATIO = 16
    Public Const EDID_POWERMAN = 17
    Public Const EDID_VERSION = 18
    Public Const EDID_DISPLAYTYPE = 19

    ''' <summary>
    ''' Result codes returned by the library. bkGetCaps and bkGetTech treat any result above
    ''' ERROR_FIRST as an error, and Form1_Load checks ERROR_CANNOTOPENDRIVER to show its own
    ''' message.
    ''' </summary>
    Public Const ERROR_FIRST = &H70000000
    Public Const ERROR_CANNOTINSTALLDRIVER = &H70000001
    Public Const ERROR_CANNOTUNNSTALLDRIVER = &H70000002
    Public Const ERROR_CANNOTSTARTDRIVER = &H70000003
    Public Const ERROR_CANNOTSTOPDRIVER = &H70000004
    Public Const ERROR_DRIVERNOTINSTALLED = &H70000005
    Public Const ERROR_CANNOTOPENDRIVER = &H70000006
    Public Const ERROR_DRIVERNOTOPENED = &H70000007
    Public Const ERROR_INVALIDPARAMETER = &H70000010
    Public Const ERROR_I2CREAD = &H70000011
    Public Const ERROR_I2CWRITE = &H70000012
    Public Const ERROR_INVALIDEDID = &H70000013
    Public Const ERROR_INVALIDI2CADDRESS = &H70000014
    Public Const ERROR_READCAPABILITES = &H70000015
    Public Const ERROR_NOMOREDEVICES = &H70000016
    Public Const ERROR_ENUMNOTSTARTED = &H70000017
    Public Const ERROR_INVALIDDEVICE = &H70000018
    Public Const ERROR_SMALLBUFFER = &H70000019
    Public Const ERROR_COMMANDCODE = &H7000001A
    Public Const ERROR_UNKNOWN = &H7000001B
    Public Const ERROR_NOT_PCI_MODE = &H7000001C
    Public Const ERROR_UNKNOWNOPTION = &H7000001D
    Public Const ERROR_DATANOTFOUND = &H7000001E
    Public Const ERROR_DEMOVERSION_NOTSUPPORTED = &H700000F0
    Public Const ERROR_DEMOVERSION_EXPIRED = &H700000F1

    ''' <summary>
    ''' Values returned by GetMonitorTechnologyType on success. bkGetTech maps each one to a
    ''' description.
    ''' </summary>
    Public Const TECHNOLOGY_MASKCRT = 1
    Public Const TECHNOLOGY_GRILLCRT = 2
    Public Const TECHNOLOGY_TFT = 3
    Public Const TECHNOLOGY_LCOS = 4
    Public Const TECHNOLOGY_PLASMA = 5
    Public Const TECHNOLOGY_OLED = 6
    Public Const TECHNOLOGY_EL = 7
    Public Const TECHNOLOGY_MEM = 8
    Public Const TECHNOLOGY_FED = 9

    ''' <summary>
    ''' Modes passed to SetMonitorPowerMode. Only POWER_OFF and POWER_ON are used, both in
    ''' bkTest_Click.
    ''' </summary>
    Public Const POWER_ON = 1
    Public Const POWER_STANDBY = 2
    Public Const POWER_SUSPEND = 3
    Public Const POWER_OFF = 4

    ''' <summary>
    ''' Selectors for GetMonitorGain and SetMonitorGain, telling the library which colour channel
    ''' one call affects.
    ''' </summary>
    Public Const GAINTYPE_RED = 0
    Public Const GAINTYPE_GREEN = 1
    Public Const GAINTYPE_BLUE = 2

    ''' <summary>
    ''' Axis and dimension selectors for the display-area position and size calls, used in both the
    ''' reads and the writes.
    ''' </summary>
    Public Const POSTYPE_X = 0
    Public Const POSTYPE_Y = 1

    Public Const SIZETYPE_WIDTH = 0
    Public Const SIZETYPE_HEIGHT = 1

#End Region

    ''' <summary>
    ''' Hex prints without a prefix, so ERROR_I2CREAD is shown as "Error #70000011".
    ''' </summary>
    Sub ShowError(ByVal err As Integer)
        MsgBox("Error #" + Hex(err))
    End Sub

    ''' <summary>
    ''' The fixed-size string buffers filled by the library can end in spaces, NUL characters, or
    ''' both. Whitespace is trimmed before and after the NUL pass, so "ABC \0\0  " becomes "ABC
    ''' \0\0", then "ABC ", then "ABC".
    ''' </summary>
    Sub TrimBuffer(ByRef buf As String)
        buf = buf.Trim
        buf = buf.Trim(New Char() {Chr(0)})
        buf = buf.Trim
    End Sub

    ''' <summary>
    ''' When the library fails to start, the handler returns before the refresh, so no display is
    ''' enumerated. WriteLog is called whatever InitDDCHelper returned.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim res As Integer

        res = i2c.InitDDCHelper()
        i2c.WriteLog("VB.NET Advanced Sample")
        If res <> 0 Then
            If res = ERROR_CANNOTOPENDRIVER Then
                MsgBox("Cannot open driver, probably driver is not installed or busy by another application.")
            Else
                ShowError(res)
            End If
            Exit Sub
        End If
        Dim ver As Integer
        ver = i2c.GetLibraryVersion()
        ' The version is an integer whose hundreds form the major part, so 215 is shown as "2.15".
        lbVer.Text = (ver \ 100).ToString & "." & (ver Mod 100).ToString

        bkRefresh_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Enumerates the displays again, filling Displays and cbDevices at the same index so that a
    ''' combo index always selects the matching handle. If EnumGetFirst fails, the handler returns
    ''' with an empty list and CurInd at -1.
    ''' </summary>
    Private Sub bkRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bkRefresh.Click

        Dim res As Integer
        Dim name As String, pnpId As String
        Dim buf As New Object

        cbDevices.Items.Clear()
        DevCnt = 0
        CurInd = -1
        res = i2c.EnumGetFirst(Displays(DevCnt))
        If res <> 0 Then
            Exit Sub
        End If
        ' The library writes into strings passed with a length of 256, so each one is refilled
        ' with 256 spaces before every call.
        name = Space(256)
        pnpId = Space(256)
        ' The EDID buffer is late-bound, and the name and PnP id are both pulled from the single
        ' buffer that ReadEDID returns.
        i2c.ReadEDID(Displays(DevCnt), buf)
        i2c.GetEDIDOption(buf, EDID_MONITORNAME, name, 256)
        TrimBuffer(name)
        i2c.GetEDIDOption(buf, EDID_PNPID, pnpId, 256)
        TrimBuffer(pnpId)
        cbDevices.Items.Add(name + " (" + pnpId + ")")

        DevCnt += 1
        ' EnumGetNext writes the next handle into the slot at DevCnt and returns 0 while displays
        ' remain. The loop ends at its first nonzero result.
        Do While i2c.EnumGetNext(Displays(DevCnt)) = 0
            name = Space(256)
            pnpId = Space(256)
            i2c.ReadEDID(Displays(DevCnt), buf)
            i2c.GetEDIDOption(buf, EDID_MONITORNAME, name, 256)
            TrimBuffer(name)
            i2c.GetEDIDOption(buf, EDID_PNPID, pnpId, 256)
            TrimBuffer(pnpId)
            cbDevices.Items.Add(name + " (" + pnpId + ")")
            DevCnt += 1
        Loop

        ' Clearing the items reset SelectedIndex to -1, so selecting item 0 raises the selection
        ' event and CurInd becomes 0.
        If cbDevices.Items.Count > 0 Then
            cbDevices.SelectedIndex = 0
        End If

        ' Both pages are marked stale again here, so the explicit call below reloads the visible
        ' page even when the selection event has already run.
        ts1.Tag = 1
        ts2.Tag = 1

        cbDevices_SelectedIndexChanged(sender, e)

    End Sub

    Public Sub ClickRefresh()
        bkRefresh_Click(Me, System.EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Pages are marked stale only when the index really changes, and CurInd is the record used for
    ''' that comparison. The call to pc_SelectedIndexChanged then reloads the visible page.
    ''' </summary>
    Private Sub cbDevices_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDevices.SelectedIndexChanged
        If CurInd <> cbDevices.SelectedIndex Then
            ts1.Tag = 1
            ts2.Tag = 1
        End If
        CurInd = cbDevices.SelectedIndex
        pc_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Turns one nibble from 0 to 15 into an ASCII hex digit. The value 9 gives '9' (9+48), and 10
    ''' gives 'A' (10+55=65).
    ''' </summary>
    Public Function ToHex(ByVal h As Long) As String
        If (h < 10) Then
            ToHex = Chr(h + 48)
        Else
            ToHex = Chr(h + 55)
        End If
    End Function

    ''' <summary>
    ''' Reads the display's EDID and lists it in lbEDID as 8 rows of 16 bytes. On a read error, the
    ''' list is left empty and the code is shown.
    ''' </summary>
    Public Sub DumpEDID(ByVal Display As Object)

        Dim v1 As Integer, v2 As Integer, v3 As Integer, v4 As Integer, vd As Integer
        Dim str1 As String
        Dim buf As New Object
        Dim res As Integer
        Dim i As Integer

        lbEDID.Items.Clear()
        res = i2c.ReadEDID(Display, buf)
        If res <> 0 Then
            ShowError(res)
            Exit Sub
        End If
        ' The row label is the offset split into two nibbles, so i=32 gives "20: ". Only 128 bytes
        ' are read.
        For i = 0 To 128 - 16 Step 16
            v1 = i \ 16
            v2 = i Mod 16
            str1 = ToHex(v1) + ToHex(v2) + ": "
            For v3 = 0 To 16 - 1
                ' Each byte is split into its high and low nibble, so 171 is shown as "AB". v1 is
                ' reused to hold the low nibble.
                vd = buf(i + v3)
                v4 = vd \ 16
                v1 = vd Mod 16
                str1 = str1 + ToHex(v4) + ToHex(v1) + " "
            Next
            lbEDID.Items.Add(str1)
        Next
    End Sub

    ''' <summary>
    ''' A Tag of 1 means the EDID page is stale. The tag is cleared before the device check, so when
    ''' no device is selected the page stays cleared until the next refresh or selection change.
    ''' </summary>
    Private Sub ts1show()

        If ts1.Tag = 0 Then
            Exit Sub
        End If

        ts1.Tag = 0

        gbEDID.Enabled = False
        gbCaps.Enabled = False
        gbTech.Enabled = False
        gbDegauss.Enabled = False
        gbRestAll.Enabled = False
        gbRestColor.Enabled = False
        gbSave.Enabled = False
        grPower.Enabled = False
        lbEDID.Items.Clear()
        mmCapabilites.Clear()
        lbTech.Text = "---"

        ' With no selection, every group stays disabled and the lists stay empty after the reset
        ' above.
        If CurInd < 0 Then
            Exit Sub
        End If

        gbEDID.Enabled = True
        gbCaps.Enabled = True
        gbTech.Enabled = True
        gbDegauss.Enabled = True
        gbRestAll.Enabled = True
        gbRestColor.Enabled = True
        gbSave.Enabled = True
        grPower.Enabled = True
        DumpEDID(Displays(CurInd))

    End Sub

    ''' <summary>
    ''' Maps a device value to a slider percent, returning 0 when the maximum is 0 so there is no
    ''' division by zero. The Double result is rounded when stored: cur=37 and max=75 give 49.33,
    ''' which becomes 49.
    ''' </summary>
    Private Function CalculatePos(ByVal cur As Integer, ByVal max As Integer) As Integer
        Dim pos As Integer
        If max = 0 Then
            CalculatePos = 0
            Exit Function
        End If
        pos = 100.0 * (cur / max)
        CalculatePos = pos
    End Function

    ''' <summary>
    ''' Unlike ts1show, this clears the Tag only at the end. Every slider handler returns while the
    ''' Tag is nonzero, so the slider values set during loading are not written back to the monitor.
    ''' </summary>
    Private Sub ts2show()
        Dim res As Integer, min As Integer, cur As Integer

        If ts2.Tag = 0 Then
            Exit Sub
        End If

        ' Each feature group is reset to disabled with "---" and a slider at 0 before its read. A
        ' feature whose read fails therefore shows no stale data from an earlier display.
        gbBrightness.Enabled = False
        lbBrightCur.Text = "---"
        lbBrightMax.Text = "---"
        tbBrightness.Value = 0

        gbContrast.Enabled = False
        lbContrastCur.Text = "---"
        lbContrastMax.Text = "---"
        tbContrast.Value = 0

        gbRedGain.Enabled = False
        lbRedGainCur.Text = "---"
        lbRedGainMax.Text = "---"
        tbRedGain.Value = 0

        gbGreenGain.Enabled = False
        lbGreenGainCur.Text = "---"
        lbGreenGainMax.Text = "---"
        tbGreenGain.Value = 0

        gbBlueGain.Enabled = False
        lbBlueGainCur.Text = "---"
        lbBlueGainMax.Text = "---"
        tbBlueGain.Value = 0

        gbPosX.Enabled = False
        lbPosXCur.Text = "---"
        lbPosXMax.Text = "---"
        tbPosX.Value = 0

        gbPosY.Enabled = False
        lbPosYCur.Text = "---"
        lbPosYMax.Text = "---"
        tbPosY.Value = 0

        gbWidth.Enabled = False
        lbWidthCur.Text = "---"
        lbWidthMax.Text = "---"
        tbWidth.Value = 0

        gbHeight.Enabled = False
        lbHeightCur.Text = "---"
        lbHeightMax.Text = "---"
        tbHeight.Value = 0

        If CurInd < 0 Then
            Exit Sub
        End If

        ' The current value is shown and scaled onto the slider; the minimum is not used.
        ' Each control is enabled only when its own read returns 0, so an unsupported feature
        ' keeps "---".
        res = i2c.GetMonitorBrightness(Displays(CurInd), min, cur, BrightMax)

        If res = 0 Then
            gbBrightness.Enabled = True
            lbBrightCur.Text = cur
            lbBrightMax.Text = BrightMax
            tbBrightness.Value = CalculatePos(cur, BrightMax)
        End If

        res = i2c.GetMonitorContrast(Displays(CurInd), min, cur, ContrastMax)

        If res = 0 Then
            gbContrast.Enabled = True
            lbContrastCur.Text = cur
            lbContrastMax.Text = ContrastMax
            tbContrast.Value = CalculatePos(cur, ContrastMax)
        End If

        res = i2c.GetMonitorGain(Displays(CurInd), GAINTYPE_RED, min, cur, RedGainMax)

        If res = 0 Then
            gbRedGain.Enabled = True
            lbRedGainCur.Text = cur
            lbRedGainMax.Text = RedGainMax
            tbRedGain.Value = CalculatePos(cur, RedGainMax)
        End If

        res = i2c.GetMonitorGain(Displays(CurInd), GAINTYPE_GREEN, min, cur, GreenGainMax)

        If res = 0 Then
            gbGreenGain.Enabled = True
            lbGreenGainCur.Text = cur
            lbGreenGainMax.Text = GreenGainMax
            tbGreenGain.Value = CalculatePos(cur, GreenGainMax)
        End If

        res = i2c.GetMonitorGain(Displays(CurInd), GAINTYPE_BLUE, min, cur, BlueGainMax)

        If res = 0 Then
            gbBlueGain.Enabled = True
            lbBlueGainCur.Text = cur
            lbBlueGainMax.Text = BlueGainMax
            tbBlueGain.Value = CalculatePos(cur, BlueGainMax)
        End If

        res = i2c.GetMonitorDisplayAreaPosition(Displays(CurInd), POSTYPE_X, min, cur, PosXMax)

        ' Position and size also need a reported maximum below &HFFFF. A larger maximum leaves the
        ' group disabled, just like a failed read.
        If res = 0 And PosXMax < &HFFFF Then
            gbPosX.Enabled = True
            lbPosXCur.Text = cur
            lbPosXMax.Text = PosXMax
            tbPosX.Value = CalculatePos(cur, PosXMax)
        End If

        res = i2c.GetMonitorDisplayAreaPosition(Displays(CurInd), POSTYPE_Y, min, cur, PosYMax)

        If res = 0 And PosYMax < &HFFFF Then
            gbPosY.Enabled = True
            lbPosYCur.Text = cur
            lbPosYMax.Text = PosYMax
            tbPosY.Value = CalculatePos(cur, PosYMax)
        End If

        res = i2c.GetMonitorDisplayAreaSize(Displays(CurInd), SIZETYPE_WIDTH, min, cur, WidthMax)

        If res = 0 And WidthMax < &HFFFF Then
            gbWidth.Enabled = True
            lbWidthCur.Text = cur
            lbWidthMax.Text = WidthMax
            tbWidth.Value = CalculatePos(cur, WidthMax)
        End If

        res = i2c.GetMonitorDisplayAreaSize(Displays(CurInd), SIZETYPE_HEIGHT, min, cur, HeightMax)

        If res = 0 And HeightMax < &HFFFF Then
            gbHeight.Enabled = True
            lbHeightCur.Text = cur
            lbHeightMax.Text = HeightMax
            tbHeight.Value = CalculatePos(cur, HeightMax)
        End If

        ' From this point the sliders send writes to the monitor.
        ts2.Tag = 0

    End Sub

    ''' <summary>
    ''' Only the selected tab is refreshed. A hidden tab keeps its stale Tag and is reloaded the
    ''' next time it is selected.
    ''' </summary>
    Private Sub pc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pc.SelectedIndexChanged
        If pc.SelectedIndex = 0 Then
            ts1show()
        End If
        If pc.SelectedIndex = 1 Then
            ts2show()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the dump without changing the page's Tag.
    ''' </summary>
    Private Sub bkGetEDID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bkGetEDID.Click
        If CurInd < 0 Then
            Exit Sub
        End If
        DumpEDID(Displays(CurInd))
    End Sub

    ''' <summary>
    ''' The result is checked only against the error range, so a non-error return still shows the
    ''' trimmed text. The buffer is trimmed even when the call fails.
    ''' </summary>
    Private Sub bkGetCaps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bkGetCaps.Click
        Dim res As Integer
        Dim caps As String
        If CurInd < 0 Then
            Exit Sub
        End If
        mmCapabilites.Clear()
        caps = Space(1024)
        res = i2c.GetMonitorCapabilitesStr(Displays(CurInd), caps, 1024)
        TrimBuffer(caps)
        If res > ERROR_FIRST Then
            ShowError(res)
            Exit Sub
        End If
        mmCapabilites.Text = caps
    End Sub

    ''' <summary>
    ''' The call returns either an error code above ERROR_FIRST or a technology value. A value that
    ''' matches no case leaves "---".
    ''' </summary>
    Private Sub bkGetTech_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bkGetTech.Click
        Dim res As Integer
        If CurInd < 0 Then
            Exit Sub
        End If
        lbTech.Text = "---"
        res = i2c.GetMonitorTechnologyType(Displays(CurInd))
        If res > ERROR_FIRST Then
            ShowError(res)
            Exit Sub
        End If
        Select Case res
            Case TECHNOLOGY_MASKCRT
                lbTech.Text = "Shadow-mask cathode ray tube (CRT)"
            Case TECHNOLOGY_GRILLCRT
                lbTech.Text = "Aperture-grill CRT"
            Case TECHNOLOGY_TFT
                lbTech.Text = "Thin-film transistor (TFT) display"
            Case TECHNOLOGY_LCOS
                lbTech.Text = "Liquid crystal on silicon (LCOS) display"
            Case TECHNOLOGY_PLASMA
                lbTech.Text = "Plasma display"
            Case TECHNOLOGY_OLED
                lbTech.Text = "Organic light emitting diode (LED) display"
            Case TECHNOLOGY_EL
                lbTech.Text = "Electroluminescent display"
            Case TECHNOLOGY_MEM
                lbTech.Text = "Microelectromechanical display"
            Case TECHNOLOGY_FED
                lbTech.Text = "Field emission device (FED) display"
        End Select
    End Sub

    ''' <summary>
    ''' These four command handlers send one request for the selected display and report only
    ''' failures. Nothing on the pages is reloaded afterwards.
    ''' </summary>
    Private Sub bkRestoreAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bkRestoreAll.Click
        Dim res As Integer
        If CurInd < 0 Then
            Exit Sub
        End If
        res = i2c.RestoreMonitorFactoryDefaults(Displays(CurInd))
        If res <> 0 Then
            ShowError(res)
            Exit Sub
        End If
    End Sub

    Private Sub bkSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bkSave.Click
        Dim res As Integer
        If CurInd < 0 Then
            Exit Sub
        End If
        res = i2c.SaveCurrentMonitorSettings(Displays(CurInd))
        If res <> 0 Then
            ShowError(res)
            Exit Sub
        End If
    End Sub

    Private Sub bkDegauss_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bkDegauss.Click
        Dim res As Integer
        If CurInd < 0 Then
            Exit Sub
        End If
        res = i2c.DegaussMonitor(Displays(CurInd))
        If res <> 0 Then
            ShowError(res)
            Exit Sub
        End If
    End Sub

    Private Sub bkRestoreColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bkRestoreColor.Click
        Dim res As Integer
        If CurInd < 0 Then
            Exit Sub
        End If
        res = i2c.RestoreMonitorFactoryColorDefaults(Displays(CurInd))
        If res <> 0 Then
            ShowError(res)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The five-second Sleep runs on the UI thread, so the form does not respond until power is
    ''' restored. If the power-off request fails, no power-on request is sent.
    ''' </summary>
    Private Sub bkTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bkTest.Click
        Dim res As Integer
        If CurInd < 0 Then
            Exit Sub
        End If
        MsgBox("This test will set standby mode for 5 seconds.")
        res = i2c.SetMonitorPowerMode(Displays(CurInd), POWER_OFF)
        If res <> 0 Then
            ShowError(res)
            Exit Sub
        End If
        System.Threading.Thread.Sleep(5000)
        res = i2c.SetMonitorPowerMode(Displays(CurInd), POWER_ON)
        If res <> 0 Then
            ShowError(res)
        End If
    End Sub

    ''' <summary>
    ''' The dialog opens only when a display is selected, while the options dialog below opens
    ''' without that check.
    ''' </summary>
    Private Sub bkParseEDID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bkParseEDID.Click

        If CurInd < 0 Then
            Exit Sub
        End If

        Form2.ShowDialog()

    End Sub

    Private Sub bkOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bkOptions.Click

        Form3.ShowDialog()

    End Sub

    Private Sub RefreshToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshToolStripMenuItem.Click
        ClickRefresh()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub HomePageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HomePageToolStripMenuItem.Click
        Try
            System.Diagnostics.Process.Start("http://www.vendor.example/wini2cddc/")
        Catch ex As System.ComponentModel.Win32Exception
            ' Mono opens no URL through the shell; xdg-open is the system's opener there.
            System.Diagnostics.Process.Start("xdg-open", "http://www.vendor.example/wini2cddc/")
        End Try
    End Sub

    ''' <summary>
    ''' Does the reverse of CalculatePos: a percent of 49 with max=75 gives 36.75, which rounds to
    ''' 37. A value can therefore come back slightly different from the one read.
    ''' </summary>
    Private Function CalculateValue(ByVal pos As Integer, ByVal max As Integer) As Integer
        Dim val As Integer
        val = max * (pos / 100.0)
        CalculateValue = val
    End Function

    ''' <summary>
    ''' Raised both by the user and by ts2show setting the value. The Tag check lets only user moves
    ''' made after loading reach the monitor, and the label changes only after the write succeeds.
    ''' </summary>
    Private Sub tbBrightness_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbBrightness.ValueChanged
        If ts2.Tag <> 0 Then
            Exit Sub
        End If
        If CurInd < 0 Then
            Exit Sub
        End If
        Dim val As Integer, res As Integer
        val = CalculateValue(tbBrightness.Value, BrightMax)
        res = i2c.SetMonitorBrightness(Displays(CurInd), val)
        If res <> 0 Then
            ShowError(res)
            Exit Sub
        End If
        lbBrightCur.Text = val
    End Sub

    ''' <summary>
    ''' Follows the same guard, scale and write order as the brightness handler, using ContrastMax.
    ''' </summary>
    Private Sub tbContrast_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbContrast.ValueChanged
        If ts2.Tag <> 0 Then
            Exit Sub
        End If
        If CurInd < 0 Then
            Exit Sub
        End If
        Dim val As Integer, res As Integer
        val = CalculateValue(tbContrast.Value, ContrastMax)
        res = i2c.SetMonitorContrast(Displays(CurInd), val)
        If res <> 0 Then
            ShowError(res)
            Exit Sub
        End If
        lbContrastCur.Text = val
    End Sub

    ''' <summary>
    ''' The gain handlers differ only in their GAINTYPE selector and in the maximum used for
    ''' scaling.
    ''' </summary>
    Private Sub tbRedGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRedGain.ValueChanged
        If ts2.Tag <> 0 Then
            Exit Sub
        End If
        If CurInd < 0 Then
            Exit Sub
        End If
        Dim val As Integer, res As Integer
        val = CalculateValue(tbRedGain.Value, RedGainMax)
        res = i2c.SetMonitorGain(Displays(CurInd), GAINTYPE_RED, val)
        If res <> 0 Then
            ShowError(res)
            Exit Sub
        End If
        lbRedGainCur.Text = val
    End Sub

    Private Sub tbGreenGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbGreenGain.ValueChanged
        If ts2.Tag <> 0 Then
            Exit Sub
        End If
        If CurInd < 0 Then
            Exit Sub
        End If
        Dim val As Integer, res As Integer
        val = CalculateValue(tbGreenGain.Value, GreenGainMax)
        res = i2c.SetMonitorGain(Displays(CurInd), GAINTYPE_GREEN, val)
        If res <> 0 Then
            ShowError(res)
            Exit Sub
        End If
        lbGreenGainCur.Text = val
    End Sub

    ''' <summary>
    ''' If the blue gain read failed, BlueGainMax still holds an older value. The disabled group
    ''' keeps the slider from being moved.
    ''' </summary>
    Private Sub tbBlueGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbBlueGain.ValueChanged
        If ts2.Tag <> 0 Then
            Exit Sub
        End If
        If CurInd < 0 Then
            Exit Sub
        End If
        Dim val As Integer, res As Integer
        val = CalculateValue(tbBlueGain.Value, BlueGainMax)
        res = i2c.SetMonitorGain(Displays(CurInd), GAINTYPE_BLUE, val)
        If res <> 0 Then
            ShowError(res)
            Exit Sub
        End If
        lbBlueGainCur.Text = val
    End Sub

    ''' <summary>
    ''' The position handlers scale with the maximum that passed the &amp;HFFFF check in ts2show,
    ''' and pass a POSTYPE axis.
    ''' </summary>
    Private Sub tbPosX_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbPosX.ValueChanged
        If ts2.Tag <> 0 Then
            Exit Sub
        End If
        If CurInd < 0 Then
            Exit Sub
        End If
        Dim val As Integer, res As Integer
        val = CalculateValue(tbPosX.Value, PosXMax)
        res = i2c.SetMonitorDisplayAreaPosition(Displays(CurInd), POSTYPE_X, val)
        If res <> 0 Then
            ShowError(res)
            Exit Sub
        End If
        lbPosXCur.Text = val
    End Sub

    Private Sub tbPosY_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbPosY.ValueChanged
        If ts2.Tag <> 0 Then
            Exit Sub
        End If
        If CurInd < 0 Then
            Exit Sub
        End If
        Dim val As Integer, res As Integer
        val = CalculateValue(tbPosY.Value, PosYMax)
        res = i2c.SetMonitorDisplayAreaPosition(Displays(CurInd), POSTYPE_Y, val)
        If res <> 0 Then
            ShowError(res)
            Exit Sub
        End If
        lbPosYCur.Text = val
    End Sub

    ''' <summary>
    ''' The size handlers write through SetMonitorDisplayAreaSize with a SIZETYPE selector, and the
    ''' shown value is updated only on success.
    ''' </summary>
    Private Sub tbWidth_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbWidth.ValueChanged
        If ts2.Tag <> 0 Then
            Exit Sub
        End If
        If CurInd < 0 Then
            Exit Sub
        End If
        Dim val As Integer, res As Integer
        val = CalculateValue(tbWidth.Value, WidthMax)
        res = i2c.SetMonitorDisplayAreaSize(Displays(CurInd), SIZETYPE_WIDTH, val)
        If res <> 0 Then
            ShowError(res)
            Exit Sub
        End If
        lbWidthCur.Text = val
    End Sub

    Private Sub tbHeight_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbHeight.ValueChanged
        If ts2.Tag <> 0 Then
            Exit Sub
        End If
        If CurInd < 0 Then
            Exit Sub
        End If
        Dim val As Integer, res As Integer
        val = CalculateValue(tbHeight.Value, HeightMax)
        res = i2c.SetMonitorDisplayAreaSize(Displays(CurInd), SIZETYPE_HEIGHT, val)
        If res <> 0 Then
            ShowError(res)
            Exit Sub
        End If
        lbHeightCur.Text = val
    End Sub
End Class

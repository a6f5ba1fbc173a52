''' <summary>
''' Lists the attached displays through the DDCHelperXLib I2C/DDC component and, for the chosen one,
''' shows its EDID as a hex dump and reads or sets its brightness, capability string and technology
''' type. On load the component is initialized, and then bkRefresh_Click enumerates the displays
''' into the Displays array. Each index in that array matches the cbMonitors entry at the same
''' position. Every other handler turns the combo box's SelectedIndex back into a display handle
''' through that array, and returns early when nothing is selected.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' One component instance is shared by every handler, and InitDDCHelper runs on it before any
    ''' enumeration.
    ''' </summary>
    Dim i2c As New DDCHelperXLib.WinI2CDDC

    ''' <summary>
    ''' These codes are matched in ShowDisplayType against the result of GetMonitorTechnologyType,
    ''' and any other value shows "Unknown".
    ''' </summary>
    Const TECHNOLOGY_MASKCRT As Integer = 1
    Const TECHNOLOGY_GRILLCRT As Integer = 2
    Const TECHNOLOGY_TFT As Integer = 3
    Const TECHNOLOGY_LCOS As Integer = 4
    Const TECHNOLOGY_PLASMA As Integer = 5
    Const TECHNOLOGY_OLED As Integer = 6
    Const TECHNOLOGY_EL As Integer = 7
    Const TECHNOLOGY_MEM As Integer = 8
    Const TECHNOLOGY_FED As Integer = 9

    ''' <summary>
    ''' Turns one nibble from 0 to 15 into an uppercase hex digit by adding 48 below 10 and 55
    ''' otherwise, so 11 becomes Chr(66), which is "B"; inputs above 15 give characters that are not
    ''' hex digits.
    ''' </summary>
    Public  Function ToHex(ByVal h As Long) As String
         If h < 10 Then
          ToHex = Chr(h + 48)
         Else ToHex = Chr(h + 55)
      End If
    End Function

    ''' <summary>
    ''' Fills lsEDID with the first 128 EDID bytes at 16 per line, each line starting with its
    ''' offset in hex, so the row for i = 32 starts "20: "; the list stays empty when ReadEDID
    ''' returns nonzero.
    ''' </summary>
    Public Sub DumpEDID(ByRef Display)
    Dim i As Integer
    Dim col, v, offset As Integer
    Dim line As String
    Dim  buf
      lsEDID.Items.Clear()
      buf = New Object
      If  i2c.ReadEDID(Display, buf) = 0 Then
        For i = 0 To 127 Step 16
            v = i \ 16
            col = i Mod 16
            line = ToHex(v) & ToHex(col) & ": "

            For offset = 0 To 15
                ' Splits each byte into its high and low nibble, so 163 gives 10 and 3 and is
                ' printed as "A3 ".
                v = buf(i + offset) \ 16
                col = buf(i + offset) Mod 16
                line = line & ToHex(v) & ToHex(col) & " "
            Next offset
            lsEDID.Items.Add(line)
        Next
    End If


    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ver As Long
        ver = i2c.GetLibraryVersion()
     
        i2c.InitDDCHelper()

      ' Calls the refresh handler directly so the combo box is filled at startup.
      bkRefresh_Click(sender, e)
    End Sub

   ''' <summary>
   ''' Holds up to 11 handles at indices 0 to 10, and the While loop stops at Displays.Length, so
   ''' any further displays are not listed.
   ''' </summary>
   Dim Displays(10) As Integer
    Dim MyDisplayCount as Integer
    Private Sub bkRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bkRefresh.Click
        ' The buffers are filled with nulls and passed along with their size of 256, and
        ' Trim(Chr(0)) later strips the unused padding; option 6 supplies the name and option 1
        ' the PnP ID shown in parentheses.
        Dim DisplayName As String = New String(vbNullChar, 256)
        Dim edid As Object
        Dim pnpId As String = New String(vbNullChar, 256)
        MyDisplayCount = 0
        cbMonitors.Items.Clear()
        If i2c.EnumGetFirst(Displays(MyDisplayCount)) = i2c.CTL_RES_OK Then
            i2c.ReadEDID(Displays(MyDisplayCount), edid)
            i2c.GetEDIDOption(edid, 6, DisplayName, 256)
            i2c.GetEDIDOption(edid, 1, pnpId, 256)
            cbMonitors.Items.Add(DisplayName.Trim(Chr(0)) + " (" + pnpId.Trim(Chr(0)) + ")")
            MyDisplayCount += 1

            While MyDisplayCount < Displays.Length AndAlso i2c.EnumGetNext(Displays(MyDisplayCount)) = i2c.CTL_RES_OK
                i2c.ReadEDID(Displays(MyDisplayCount), edid)
                i2c.GetEDIDOption(edid, 6, DisplayName, 256)
                i2c.GetEDIDOption(edid, 1, pnpId, 256)
                cbMonitors.Items.Add(DisplayName.Trim(Chr(0)) + " (" + pnpId.Trim(Chr(0)) + ")")
                MyDisplayCount += 1

            End While
            ' Setting SelectedIndex on the freshly cleared list raises SelectedIndexChanged, which
            ' already calls DumpEDID, so the next line dumps display 0 a second time.
            cbMonitors.SelectedIndex = 0
            DumpEDID(Displays(0))
        End If
    End Sub

    Private Sub cbMonitors_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbMonitors.SelectedIndexChanged
        If cbMonitors.SelectedIndex < 0 Then Exit Sub
        DumpEDID(Displays(cbMonitors.SelectedIndex))
    End Sub

    Private Sub bkGetBrightness_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bkGetBrightness.Click
        Dim idMonitor As Integer
        Dim min, max, cur As Object
        idMonitor = cbMonitors.SelectedIndex
        If idMonitor < 0 Then Exit Sub

        min=0
        max=0
        cur = 0
        ' min and max are passed as Object for the component to fill, but only cur is displayed.
        i2c.GetMonitorBrightness(Displays(idMonitor), min, cur, max)
        edBright.Text = cur.ToString
    End Sub

    Private Sub bkSetBrightness_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bkSetBrightness.Click
        Dim idMonitor As Integer
        Dim CurBright As Integer
        idMonitor = cbMonitors.SelectedIndex
        If idMonitor < 0 Then Exit Sub
        ' Empty or non-numeric text makes Convert.ToInt32 throw before anything is sent to the
        ' monitor.
        CurBright = Convert.ToInt32(edBright.Text)
        i2c.SetMonitorBrightness(Displays(idMonitor), CurBright)

    End Sub

    Private Sub bkGetCapabilities_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bkGetCapabilities.Click
        Dim idMonitor As Integer
        idMonitor = cbMonitors.SelectedIndex
        If idMonitor < 0 Then Exit Sub
        ' Reserves 1024 characters for the capability string, and the trailing nulls are trimmed
        ' before it is shown.
        Dim Caps As String = New String(vbNullChar, 1024)
        i2c.GetMonitorCapabilitesStr(Displays(idMonitor), Caps, 1024)
        Caps = Caps.Trim(Chr(0))
        MessageBox.Show(Caps)


    End Sub

    Sub ShowDisplayType(ByVal t As Long)
        Dim d As String
        d = "Unknown"
        Select Case t
            Case TECHNOLOGY_MASKCRT
                d = "Shadow-mask cathode ray tube (CRT)"
            Case TECHNOLOGY_GRILLCRT
                d = "Aperture-grill CRT"
            Case TECHNOLOGY_TFT
                d = "Thin-film transistor (TFT) display"
            Case TECHNOLOGY_LCOS
                d = "Liquid crystal on silicon (LCOS) display"
            Case TECHNOLOGY_PLASMA
                d = "Plasma display"
            Case TECHNOLOGY_OLED
                d = "Organic light emitting diode (LED) display"
            Case TECHNOLOGY_EL
                d = "Electroluminescent display"
            Case TECHNOLOGY_MEM
                d = "Microelectromechanical display"
            Case TECHNOLOGY_FED
                d = "Field emission device (FED) display"
        End Select
        MsgBox(d)
    End Sub
    Private Sub bkGetDisplayType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bkGetDisplayType.Click
        Dim idMonitor As Integer
        Dim typ As Integer
        idMonitor = cbMonitors.SelectedIndex
        If idMonitor < 0 Then Exit Sub
        typ = i2c.GetMonitorTechnologyType(Displays(idMonitor))
        ShowDisplayType(typ)
    End Sub

End Class

''' <summary>
''' Reads the EDID data of the display selected in Form1 when the form loads, and fills the ListView
''' with one row per EDID option, showing the option's value or "-" when the query fails. It depends
''' on state held by Form1: the Displays collection, the CurInd index, the i2c object that performs
''' the reads, and the TrimBuffer helper that cleans up returned strings. ReadEDID must run before
''' any GetEDIDOption call, because every query reads from the edid object it was given. The close
''' button simply closes the form.
''' </summary>
Public Class Form2

    ''' <summary>
    ''' Results from GetEDIDOption below this value count as success and anything at or above it
    ''' counts as failure; &amp;H70000000 is 1879048192.
    ''' </summary>
    Public Const ERROR_FIRST = &H70000000
    ''' <summary>
    ''' Option identifiers passed to GetEDIDOption, numbered 1 through 19; Form2_Load queries each
    ''' of them once, in this same order.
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
    ''' Builds the whole list in one pass: it reads the EDID once, then runs the same buffer, query,
    ''' check and add steps for each option constant.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Form1.CurInd must be a valid index into Form1.Displays before this form is shown,
        ' otherwise this lookup fails before anything is listed.
        Dim Display As Object = Form1.Displays(Form1.CurInd)
        ' A placeholder object handed to ReadEDID, which receives the EDID data that every later
        ' GetEDIDOption call reads.
        Dim edid = New Object
        Dim lvItem As ListViewItem
        Dim res As Integer

        Dim s As String

        ' Clearing first ensures the list holds only the rows added below.
        lv.Items.Clear()

        ' Has to come before all the option queries, since each of them takes edid as its source.
        Form1.i2c.ReadEDID(Display, edid)

        lvItem = lv.Items.Add("EDID_PNPID")
        ' The buffer is 1024 spaces so that its length matches the size argument of 1024 passed in
        ' the call; the two numbers must be changed together.
        s = Space(1024)
        res = Form1.i2c.GetEDIDOption(edid, EDID_PNPID, s, 1024)
        ' For example, a result of 0 is below &H70000000, so the value is shown, while a result of
        ' &H70000000 or higher adds "-"; either way each row gets exactly one subitem.
        If res < ERROR_FIRST Then
            ' The text is passed through TrimBuffer before display because the value was written
            ' into a buffer padded to 1024 characters.
            Form1.TrimBuffer(s)
            lvItem.SubItems.Add(s)
        Else
            ' A dash marks an option that could not be read, keeping the row present with its
            ' name.
            lvItem.SubItems.Add("-")
        End If

        lvItem = lv.Items.Add("EDID_MANUFACTURER")
        ' s is refilled with 1024 spaces for every option, so each query gets a full-length buffer
        ' no matter what the previous call or TrimBuffer left in it.
        s = Space(1024)
        res = Form1.i2c.GetEDIDOption(edid, EDID_MANUFACTURER, s, 1024)
        If res < ERROR_FIRST Then
            Form1.TrimBuffer(s)
            lvItem.SubItems.Add(s)
        Else
            lvItem.SubItems.Add("-")
        End If


        lvItem = lv.Items.Add("EDID_OPTIMALRESX")
        s = Space(1024)
        res = Form1.i2c.GetEDIDOption(edid, EDID_OPTIMALRESX, s, 1024)
        If res < ERROR_FIRST Then
            Form1.TrimBuffer(s)
            lvItem.SubItems.Add(s)
        Else
            lvItem.SubItems.Add("-")
        End If


        lvItem = lv.Items.Add("EDID_OPTIMALRESY")
        s = Space(1024)
        res = Form1.i2c.GetEDIDOption(edid, EDID_OPTIMALRESY, s, 1024)
        If res < ERROR_FIRST Then
            Form1.TrimBuffer(s)
            lvItem.SubItems.Add(s)
        Else
            lvItem.SubItems.Add("-")
        End If

        lvItem = lv.Items.Add("EDID_SERIALNUMBER")
        s = Space(1024)
        res = Form1.i2c.GetEDIDOption(edid, EDID_SERIALNUMBER, s, 1024)
        If res < ERROR_FIRST Then
            Form1.TrimBuffer(s)
            lvItem.SubItems.Add(s)
        Else
            lvItem.SubItems.Add("-")
        End If


        lvItem = lv.Items.Add("EDID_MONITORNAME")
        s = Space(1024)
        res = Form1.i2c.GetEDIDOption(edid, EDID_MONITORNAME, s, 1024)
        If res < ERROR_FIRST Then
            Form1.TrimBuffer(s)
            lvItem.SubItems.Add(s)
        Else
            lvItem.SubItems.Add("-")
        End If

        lvItem = lv.Items.Add("EDID_MINHFREQ")
        s = Space(1024)
        res = Form1.i2c.GetEDIDOption(edid, EDID_MINHFREQ, s, 1024)
        If res < ERROR_FIRST Then
            Form1.TrimBuffer(s)
            lvItem.SubItems.Add(s)
        Else
            lvItem.SubItems.Add("-")
        End If

        lvItem = lv.Items.Add("EDID_MAXHFREQ")
        s = Space(1024)
        res = Form1.i2c.GetEDIDOption(edid, EDID_MAXHFREQ, s, 1024)
        If res < ERROR_FIRST Then
            Form1.TrimBuffer(s)
            lvItem.SubItems.Add(s)
        Else
            lvItem.SubItems.Add("-")
        End If

        lvItem = lv.Items.Add("EDID_MINVFREQ")
        s = Space(1024)
        res = Form1.i2c.GetEDIDOption(edid, EDID_MINVFREQ, s, 1024)
        If res < ERROR_FIRST Then
            Form1.TrimBuffer(s)
            lvItem.SubItems.Add(s)
        Else
            lvItem.SubItems.Add("-")
        End If


        lvItem = lv.Items.Add("EDID_MAXVFREQ")
        s = Space(1024)
        res = Form1.i2c.GetEDIDOption(edid, EDID_MAXVFREQ, s, 1024)
        If res < ERROR_FIRST Then
            Form1.TrimBuffer(s)
            lvItem.SubItems.Add(s)
        Else
            lvItem.SubItems.Add("-")
        End If


        ' Like the other options, the gamma value is shown only as the string the query returns;
        ' no number is parsed here.
        lvItem = lv.Items.Add("EDID_GAMMA")
        s = Space(1024)
        res = Form1.i2c.GetEDIDOption(edid, EDID_GAMMA, s, 1024)
        If res < ERROR_FIRST Then
            Form1.TrimBuffer(s)
            lvItem.SubItems.Add(s)
        Else
            lvItem.SubItems.Add("-")
        End If

        lvItem = lv.Items.Add("EDID_MANUFACTUREDATE")
        s = Space(1024)
        res = Form1.i2c.GetEDIDOption(edid, EDID_MANUFACTUREDATE, s, 1024)
        If res < ERROR_FIRST Then
            Form1.TrimBuffer(s)
            lvItem.SubItems.Add(s)
        Else
            lvItem.SubItems.Add("-")
        End If

        lvItem = lv.Items.Add("EDID_INPUTTYPE")
        s = Space(1024)
        res = Form1.i2c.GetEDIDOption(edid, EDID_INPUTTYPE, s, 1024)
        If res < ERROR_FIRST Then
            Form1.TrimBuffer(s)
            lvItem.SubItems.Add(s)
        Else
            lvItem.SubItems.Add("-")
        End If


        lvItem = lv.Items.Add("EDID_HSIZE")
        s = Space(1024)
        res = Form1.i2c.GetEDIDOption(edid, EDID_HSIZE, s, 1024)
        If res < ERROR_FIRST Then
            Form1.TrimBuffer(s)
            lvItem.SubItems.Add(s)
        Else
            lvItem.SubItems.Add("-")
        End If

        lvItem = lv.Items.Add("EDID_VSIZE")
        s = Space(1024)
        res = Form1.i2c.GetEDIDOption(edid, EDID_VSIZE, s, 1024)
        If res < ERROR_FIRST Then
            Form1.TrimBuffer(s)
            lvItem.SubItems.Add(s)
        Else
            lvItem.SubItems.Add("-")
        End If

        lvItem = lv.Items.Add("EDID_ASPECTRATIO")
        s = Space(1024)
        res = Form1.i2c.GetEDIDOption(edid, EDID_ASPECTRATIO, s, 1024)
        If res < ERROR_FIRST Then
            Form1.TrimBuffer(s)
            lvItem.SubItems.Add(s)
        Else
            lvItem.SubItems.Add("-")
        End If

        lvItem = lv.Items.Add("EDID_POWERMAN")
        s = Space(1024)
        res = Form1.i2c.GetEDIDOption(edid, EDID_POWERMAN, s, 1024)
        If res < ERROR_FIRST Then
            Form1.TrimBuffer(s)
            lvItem.SubItems.Add(s)
        Else
            lvItem.SubItems.Add("-")
        End If


        lvItem = lv.Items.Add("EDID_VERSION")
        s = Space(1024)
        res = Form1.i2c.GetEDIDOption(edid, EDID_VERSION, s, 1024)
        If res < ERROR_FIRST Then
            Form1.TrimBuffer(s)
            lvItem.SubItems.Add(s)
        Else
            lvItem.SubItems.Add("-")
        End If

        ' This is the last option queried, and its row closes the list in the same order the
        ' constants are declared.
        lvItem = lv.Items.Add("EDID_DISPLAYTYPE")
        s = Space(1024)
        res = Form1.i2c.GetEDIDOption(edid, EDID_DISPLAYTYPE, s, 1024)
        If res < ERROR_FIRST Then
            Form1.TrimBuffer(s)
            lvItem.SubItems.Add(s)
        Else
            lvItem.SubItems.Add("-")
        End If

    End Sub

    ''' <summary>
    ''' Closing only discards this window; the EDID is read again the next time the form loads.
    ''' </summary>
    Private Sub bkClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bkClose.Click
        Me.Close()
    End Sub
End Class

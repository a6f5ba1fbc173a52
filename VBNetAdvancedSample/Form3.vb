''' <summary>
''' Dialog for the helper library's settings. Settings are read when it opens and written only on
''' OK.
''' </summary>
Public Class Form3

    ''' <summary>
    ''' The OPT_ values are the option indexes given to GetLibraryOption and SetLibraryOption; the
    ''' tests read all four by looping over 0 to 3, so they must stay contiguous from 0.
    ''' </summary>
    Public Const OPT_COMMLOGIC = 0
    Public Const OPT_I2CFREQ = 1
    Public Const OPT_I2CTIMEOUT = 2
    Public Const OPT_RAWBUS = 3
    ''' <summary>
    ''' Stored values of OPT_COMMLOGIC, one per radio button: MODE1 goes with rb1, through MODE5
    ''' with rb5.
    ''' </summary>
    Public Const COMMLOGIC_MODE1 = 1
    Public Const COMMLOGIC_MODE2 = 2
    Public Const COMMLOGIC_MODE3 = 3
    Public Const COMMLOGIC_MODE4 = 4
    Public Const COMMLOGIC_MODE5 = 5

    Private Sub Form3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The library is the one that Form1's default instance holds.
        Select Case Form1.i2c.GetLibraryOption(OPT_COMMLOGIC)
            ' A stored value outside 1 to 5 matches no case, so no button is set here and the
            ' designer's default stays.
            Case COMMLOGIC_MODE1
                rb1.Checked = True
            Case COMMLOGIC_MODE2
                rb2.Checked = True
            Case COMMLOGIC_MODE3
                rb3.Checked = True
            Case COMMLOGIC_MODE4
                rb4.Checked = True
            Case COMMLOGIC_MODE5
                rb5.Checked = True
        End Select
        edFreq.Text = Form1.i2c.GetLibraryOption(OPT_I2CFREQ).ToString
        edTimeout.Text = Form1.i2c.GetLibraryOption(OPT_I2CTIMEOUT).ToString
        ' Any nonzero raw-bus value shows as checked.
        cbRaw.Checked = Form1.i2c.GetLibraryOption(OPT_RAWBUS) <> 0
    End Sub

    Private Sub bkOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bkOK.Click
        ' Nothing is set until both numbers read.
        Dim Freq, Timeout As Integer
        ' OrElse skips the timeout when the frequency fails; either way the message shows, nothing
        ' is written and the dialog stays open.
        If Not Integer.TryParse(edFreq.Text, Freq) OrElse Not Integer.TryParse(edTimeout.Text, Timeout) Then
            MsgBox("The I2C bus frequency and timeout must be whole numbers.")
            Exit Sub
        End If
        Dim Value As Integer
        If rb2.Checked Then
            Value = COMMLOGIC_MODE2
        ElseIf rb3.Checked Then
            Value = COMMLOGIC_MODE3
        ElseIf rb4.Checked Then
            Value = COMMLOGIC_MODE4
        ElseIf rb5.Checked Then
            Value = COMMLOGIC_MODE5
        Else
            ' rb1, or no button checked at all, gives MODE1.
            Value = COMMLOGIC_MODE1
        End If
        Form1.i2c.SetLibraryOption(OPT_COMMLOGIC, Value)

        ' The frequency is clamped to 1000 to 100000 Hz, the timeout to 1 to 10000.
        Value = Freq
        ' For example 500 becomes 1000 and 400000 becomes 100000; a timeout of 20000 becomes 10000
        ' and 0 becomes 1.
        If Value < 1000 Then Value = 1000
        If Value > 100000 Then Value = 100000
        Form1.i2c.SetLibraryOption(OPT_I2CFREQ, Value)

        Value = Timeout
        If Value < 1 Then Value = 1
        If Value > 10000 Then Value = 10000
        Form1.i2c.SetLibraryOption(OPT_I2CTIMEOUT, Value)

        If cbRaw.Checked Then
            Form1.i2c.SetLibraryOption(OPT_RAWBUS, 1)
        Else
            Form1.i2c.SetLibraryOption(OPT_RAWBUS, 0)
        End If

        ' Form1's device list is refreshed after the dialog closes; the tests see the first device
        ' selected again.
        Me.Close()
        Form1.ClickRefresh()
    End Sub

    Private Sub bkCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bkCancel.Click
        Me.Close()
    End Sub

    Private Sub bkDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bkDefault.Click
        ' Only the dialog's controls change, and cbRaw keeps its state; nothing reaches the
        ' library until OK.
        rb1.Checked = True
        edFreq.Text = "20000"
        edTimeout.Text = "2500"
    End Sub
End Class

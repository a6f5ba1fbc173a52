Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the window as a person would. A message box that an action opens is closed from a
''' System.Windows.Forms.Timer, and what it said is read.
''' </summary>
Module Ui

    ''' <summary>
    ''' Shows Form1's default instance, the main form that My.Application runs.
    ''' </summary>
    Function Start() As Form1
        Dim f As Form1 = Global.VBNETSample.My.MyProject.Forms.Form1
        f.Show()
        Return f
    End Function

    ''' <summary>
    ''' The control of that name on the form.
    ''' </summary>
    Function Find(ByVal f As Form, ByVal name As String) As Control
        Return f.Controls.Find(name, True)(0)
    End Function

    ''' <summary>
    ''' Clicks the named button and returns what the message box it opens said; Nothing when none
    ''' opened.
    ''' </summary>
    Function Click(ByVal f As Form, ByVal name As String) As String
        Dim said As String = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                Dim w As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Modal)
                If w Is Nothing Then Exit Sub
                timer.Stop()
                said = CStr(w.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(w))
                w.Close()
            End Sub
        timer.Start()
        DirectCast(Find(f, name), Button).PerformClick()
        timer.Dispose()
        Return said
    End Function

    ''' <summary>
    ''' Runs act while monitors.txt, the stand-in's monitors, can't be read.
    ''' </summary>
    Sub WithoutMonitors(ByVal act As Action)
        Dim file As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "monitors.txt")
        IO.File.Move(file, file & ".off")
        Try
            act()
        Finally
            IO.File.Move(file & ".off", file)
        End Try
    End Sub
End Module

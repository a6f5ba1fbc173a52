Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the windows as a person would. A modal window that an action opens is answered from a
''' System.Windows.Forms.Timer, and what it said is read.
''' </summary>
Module Ui

    ''' <summary>
    ''' Shows Form1's default instance, the main form that My.Application runs and that Form2 and
    ''' Form3 read.
    ''' </summary>
    Function Start() As Form1
        Dim f As Form1 = Global.VBNetAdvancedSample.My.MyProject.Forms.Form1
        f.Show()
        Return f
    End Function

    ''' <summary>
    ''' Runs act and hands the modal window it opens, the newest, to answer, or closes it. Returns the
    ''' message box's text or the window's title; Nothing when no window opened.
    ''' </summary>
    Function Modal(ByVal act As Action, Optional ByVal answer As Action(Of Form) = Nothing) As String
        Dim said As String = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                Dim w As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal)
                If w Is Nothing Then Exit Sub
                timer.Stop()
                Dim text As FieldInfo = w.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                said = If(text IsNot Nothing, CStr(text.GetValue(w)), w.Text)
                If answer IsNot Nothing Then answer(w) Else w.Close()
            End Sub
        timer.Start()
        act()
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

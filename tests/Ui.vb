Imports System.IO
Imports System.Reflection

' Drives the program's windows as a person would: a copy of the sample terminal, the buttons, and
' answers to the modal dialogs that a job opens.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Tests run one at a time because they all share the process's PT2_DEVICE variable, the Shared
''' state of the simulated chip and Application.OpenForms.
''' </summary>
Friend Module Ui
    ' A fresh copy of stubs/pt2-device.txt, named in PT2_DEVICE.
    Function AttachTerminal() As String
        ' GetTempFileName already creates an empty file, hence overwrite True; setting PT2_DEVICE
        ' for the process makes every later terminal read use this copy.
        Dim strPath As String = Path.GetTempFileName()
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "pt2-device.txt"), strPath, True)
        Environment.SetEnvironmentVariable("PT2_DEVICE", strPath)
        Return strPath
    End Function

    Function OpenMain() As frmDiagnose
        Dim main As New frmDiagnose
        main.Show()
        ' A short pump lets the window's load and first queued messages run before the test
        ' touches it.
        Pump(100)
        Return main
    End Function

    Sub Pump(ByVal intMs As Integer)
        ' Timers and other queued messages run through DoEvents; the sleep keeps the loop from
        ' spinning.
        Dim until As Date = Now.AddMilliseconds(intMs)
        Do While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Function Find(ByVal parent As Control, ByVal test As Func(Of Control, Boolean)) As Control
        ' Depth first: a control is tested before its children and the first match wins; Nothing
        ' when no control matches.
        For Each c As Control In parent.Controls
            If test(c) Then Return c
            Dim inner As Control = Find(c, test)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    Function Named(ByVal parent As Control, ByVal strName As String) As Control
        Return Find(parent, Function(c) c.Name = strName)
    End Function

    Sub Click(ByVal parent As Control, ByVal strName As String)
        ' A name that matches no control gives Nothing from Named, so PerformClick then throws a
        ' NullReferenceException.
        DirectCast(Named(parent, strName), Button).PerformClick()
    End Sub

    Function Results(ByVal main As frmDiagnose) As String
        Return String.Join(vbLf, main.LstResult.Items.Cast(Of String))
    End Function

    ' Types the text, when given, into the dialog's text box and presses the named button.
    Function Reply(Optional ByVal strTyped As String = Nothing, Optional ByVal strButton As String = "OK") As Action(Of Form)
        Return Sub(dialog)
                   ' The first text box or combo box found gets the text, such as the printer name
                   ' in Form2's combo box.
                   If strTyped IsNot Nothing Then Find(dialog, Function(c) TypeOf c Is TextBox OrElse TypeOf c Is ComboBox).Text = strTyped
                   DirectCast(Find(dialog, Function(c) TypeOf c Is Button AndAlso c.Text = strButton), Button).PerformClick()
               End Sub
    End Function

    ' Runs act, answering each modal dialog it opens with the next reply; returns the dialogs' texts.
    Function Answering(ByVal act As Action, ByVal ParamArray replies() As Action(Of Form)) As List(Of String)
        Dim pending As New Queue(Of Action(Of Form))(replies)
        Dim answered As New List(Of Form)
        Dim texts As New List(Of String)
        ' The tick runs on the UI thread from inside the message loop of whatever modal dialog act
        ' opened, so dialogs get answered while act is still blocked.
        Using watch As New Timer With {.Interval = 50}
            AddHandler watch.Tick, Sub()
                                       For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           ' A dialog is answered once and remembered, so later
                                           ' ticks skip it while it closes; once the replies run
                                           ' out, further dialogs stay open.
                                           If dialog.Modal AndAlso dialog.Visible AndAlso Not answered.Contains(dialog) AndAlso pending.Count > 0 Then
                                               answered.Add(dialog)
                                               ' A dialog whose type keeps its message in a private
                                               ' msgbox_text field is recorded by that message, any
                                               ' other by its title.
                                               Dim message As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                               texts.Add(If(message Is Nothing, dialog.Text, CStr(message.GetValue(dialog))))
                                               pending.Dequeue()(dialog)
                                           End If
                                       Next
                                   End Sub
            watch.Start()
            act()
        End Using
        Return texts
    End Function
End Module

' Closes every window a test left open.
Public MustInherit Class WindowTest
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The forms are copied to a list first because disposing a form removes it from OpenForms
        ' during the loop; xUnit calls Dispose after each test.
        For Each window As Form In Application.OpenForms.Cast(Of Form).ToList()
            window.Dispose()
        Next
    End Sub
End Class

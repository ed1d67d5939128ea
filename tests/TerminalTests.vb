Imports System.IO

Public Class TerminalTests
    Inherits WindowTest

    ''' <summary>
    ''' Replaces only the text of the inputs line, leaving the other terminal settings as they are;
    ''' the simulated terminal then gives these numbers one per read, starting over at the end.
    ''' </summary>
    Private Shared Sub SetInputs(ByVal strPath As String, ByVal strInputs As String)
        File.WriteAllText(strPath, Text.RegularExpressions.Regex.Replace(File.ReadAllText(strPath), "inputs=[^\r\n]*", "inputs=" & strInputs))
    End Sub

    <Fact>
    Public Sub CommDiagnosticPassesWithTheTerminalAndFailsWithout()
        AttachTerminal()
        Dim main As frmDiagnose = OpenMain()
        Click(main, "Button2")
        ' Only the last list line, the run's overall verdict, is checked here.
        Assert.Equal("Overall Communication Diagnostic Test :PASS", main.LstResult.Items(main.LstResult.Items.Count - 1))
        Assert.Equal("PASS", strCommResult)

        ' PT2_DEVICE now names a deleted file, which counts as no terminal attached; each failed
        ' step is expected with a tab after FAIL.
        File.Delete(AttachTerminal())
        main = OpenMain()
        Click(main, "Button2")
        Assert.Contains("Checking Receive Configuration....FAIL" & vbTab, Results(main))
        Assert.Contains("Configure I/O Configuration....FAIL" & vbTab, Results(main))
        Assert.Equal("FAIL", strCommResult)

        ' Once the terminal is attached, the same window passes again.
        AttachTerminal()
        Click(main, "Button2")
        Assert.Equal("PASS", strCommResult)
    End Sub

    <Fact>
    Public Sub TestInputCountsPulsesAndSeesEachLight()
        AttachTerminal()
        Dim main As frmDiagnose = OpenMain()
        ' Four replies for the four prompts of one input run; 25 is the pulse count expected from
        ' the sample terminal's inputs line.
        Dim prompts As List(Of String) = Answering(Sub() Click(main, "btnTestInput"), Reply(), Reply(), Reply(), Reply())
        Assert.Equal(4, prompts.Count)
        Assert.Equal("25", Named(main, "txtQuantity").Text)
        ' The text from the first Testing line on must match exactly, including the two spaces
        ' after YELLOW.
        Assert.Equal("Testing Input Data......" & vbLf & "Testing Input Data:PULSE PASS" & vbLf & "Testing Input Data:GREEN TOWER LIGHT PASS" & vbLf &
                     "Testing Input Data:YELLOW  TOWER LIGHT PASS" & vbLf & "Testing Input Data:RED TOWER LIGHT PASS" & vbLf & "Testing Input Data:PASS",
                     Results(main).Substring(Results(main).IndexOf("Testing")))
        Assert.Equal(Color.Red, Named(main, "pnlRed").BackColor)
        Assert.Equal("PASS", strInputResult)
    End Sub

    <Fact>
    Public Sub TestInputLogsACancelAndFailsALightThatStaysOff()
        Dim strPath As String = AttachTerminal()
        ' With 9 1 the reads alternate 9, 1, 9, 1 and so on; the test expects that to fail the
        ' green light and pass the yellow one.
        SetInputs(strPath, "9 1")
        Dim main As frmDiagnose = OpenMain()
        ' The first prompt is cancelled and the other three are confirmed.
        Answering(Sub() Click(main, "btnTestInput"), Reply(strButton:="Cancel"), Reply(), Reply(), Reply())
        Assert.Contains("Testing Input Data:PULSE CANCEL", Results(main))
        Assert.Contains("Testing Input Data:GREEN TOWER LIGHT FAIL", Results(main))
        Assert.Contains("Testing Input Data:YELLOW  TOWER LIGHT PASS", Results(main))
        Assert.Equal("FAIL", strInputResult)

        ' Each run counts afresh: a good run passes after a failed one, and a run without pulses
        ' fails after one with them.
        SetInputs(strPath, "8 0")
        Answering(Sub() Click(main, "btnTestInput"), Reply(), Reply(), Reply(), Reply())
        Assert.Equal("PASS", strInputResult)
        ' With only 0 every read gives 0, and the run is expected to count no pulse and show 0.
        SetInputs(strPath, "0")
        Answering(Sub() Click(main, "btnTestInput"), Reply(), Reply(), Reply(), Reply())
        Assert.Contains("Testing Input Data:PULSE FAIL", Results(main))
        Assert.Equal("0", Named(main, "txtQuantity").Text)
    End Sub

    <Fact>
    Public Sub TestOutputLeavesGreenOn()
        Dim strPath As String = AttachTerminal()
        Dim main As frmDiagnose = OpenMain()
        ' Deleting the file after the window opened means the output run meets no terminal.
        File.Delete(strPath)
        Click(main, "btn")
        Assert.Equal("FAIL", strOutputResult)
        strPath = AttachTerminal()
        Click(main, "btn")
        ' Assert.Contains on the lines array matches a whole line, so pin 5 must be the only one
        ' on after the run.
        Assert.Contains("outputs=5", File.ReadAllLines(strPath))
        Assert.Contains("RED Test Output:PASS" & vbLf & "YELLOW Test Output:PASS" & vbLf & "GREEN Test Output:PASS" & vbLf & "Testing Input Data:PASS", Results(main))
        Assert.Equal("PASS", strOutputResult)
    End Sub

    <Fact>
    Public Sub SingleOutputsSwitchTheirLightAlone()
        Dim strPath As String = AttachTerminal()
        Dim main As frmDiagnose = OpenMain()
        ' Each pair is a button and the whole outputs line expected after it: each light button
        ' leaves only its own pin on, and Button6 turns all off.
        For Each light As String() In {New String() {"button10", "outputs=7"}, New String() {"button11", "outputs=6"}, New String() {"Button7", "outputs=5"}, New String() {"Button6", "outputs="}}
            Click(main, light(0))
            Assert.Contains(light(1), File.ReadAllLines(strPath))
        Next
        Assert.Contains("RED Test Output:PASS" & vbLf & "YELLOW Test Output:PASS" & vbLf & "GREEN Test Output:PASS" & vbLf & "OFF ALL Test Output:PASS", Results(main))

        File.Delete(strPath)
        Click(main, "button10")
        ' The failure line is matched exactly, with its space before the colon.
        Assert.Contains("RED Test Output :FAIL", Results(main))
    End Sub

    <Fact>
    Public Sub BuzzerToggles()
        Dim strPath As String = AttachTerminal()
        Dim main As frmDiagnose = OpenMain()
        Click(main, "button8")
        Assert.Equal("BUZZER OFF", Named(main, "button8").Text)
        Assert.Contains("outputs=4", File.ReadAllLines(strPath))
        Click(main, "button8")
        Assert.Equal("BUZZER ON", Named(main, "button8").Text)
        ' A whole-line match: outputs= with nothing after it means no pin is on after the second
        ' click.
        Assert.Contains("outputs=", File.ReadAllLines(strPath))
        Assert.Equal("BUZZER Test Output:PASS" & vbLf & "BUZZER Test Output:PASS", Results(main).Substring(Results(main).IndexOf("BUZZER")))
    End Sub

    <Fact>
    Public Sub ConfigureWritesTheSettings()
        Dim strPath As String = AttachTerminal()
        Dim main As frmDiagnose = OpenMain()
        File.Delete(strPath)
        Click(main, "Button12")
        Assert.Equal("FAIL", strConfigResult)
        strPath = AttachTerminal()
        Click(main, "Button12")
        Dim settings As String() = File.ReadAllLines(strPath)
        ' The settings are joined with spaces, so Byte 15, UInteger 9600, the two LED modes 0 and
        ' three False Booleans give the ConfigureMCP2200 line; each setting must match a whole
        ' line.
        For Each strSetting As String In {"fnRxLED=0", "fnTxLED=0", "fnHardwareFlowControl=0", "fnULoad=0", "fnSuspend=0", "fnSetBaudRate=9600", "ConfigureMCP2200=15 9600 0 0 False False False", "ConfigureIoDefaultOutput=15 15"}
            Assert.Contains(strSetting, settings)
        Next
        Assert.Equal("Overall Configuration :PASS", main.LstResult.Items(main.LstResult.Items.Count - 1))
        Assert.Equal("PASS", strConfigResult)
    End Sub
End Class

' Runs a diagnostic form for a device driven through SimpleIOClass: it reads an 18-character
' serial number from the device EEPROM on load, polls the connection on a timer, and runs
' configuration, communication, input and output tests that add PASS or FAIL lines to LstResult.
' Each test resets its own failure counter and makes its device calls one after another on the UI
' thread, with Thread.Sleep pauses and LstResult.Refresh calls so that progress still paints. It
' then sets a result string and a PASS or FAIL picture. The result strings strCommResult,
' strInputResult, strOutputResult and strConfigResult are read by the email handler and reset by
' btnClear_Click. The Load handler calls InitMCP2200 before ReadEEPROM, and every other device
' call comes from later events.
Imports System.Threading
Imports System.Net.Mail
Imports SimpleIO

Public Class frmDiagnose
    ''' <summary>
    ''' Passed as the two arguments of InitMCP2200 when the form loads.
    ''' </summary>
    Const mcp2200_vid As UInteger = &H4D8
    Const mcp2200_pid As UInteger = &HDF
    ''' <summary>
    ''' The pause in milliseconds between device steps; the first step waits 400 ms more.
    ''' </summary>
    Dim intSleepTime As Integer = 500

    ''' <summary>
    ''' True until the first tick handles a disconnected device, so that tick logs NOT CONNECTED
    ''' once even though strPrevConn already reads Not Connected.
    ''' </summary>
    Dim bFirstTime As Boolean = True
    Dim intFail As Integer
    ''' <summary>
    ''' The last connection state written to the log, compared on each tick so a line is added only
    ''' when the state changes; it only ever holds Not Connected or Connected.
    ''' </summary>
    Dim strPrevConn As String = "Not Connected"
    ''' <summary>
    ''' Failure counters, one per test; each test sets its counter to 0 at its start, and any value
    ''' above 0 makes that test's overall result FAIL.
    ''' </summary>
    Dim intCommFail As Integer = 0
    Dim intTestInputFail As Integer = 0
    Dim intTestOutputFail As Integer = 0
    Dim intConfigfail As Integer = 0
    Dim blnConnected As Boolean
    Dim intCurrLang As Integer


    ''' <summary>
    ''' Clears the three test flags, opens the device with the two constants and only then reads the
    ''' serial number from the EEPROM.
    ''' </summary>
    Private Sub frmDiagnose_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        blnDiagnostic = False
        blnInput = False
        blnOutput = False
        SimpleIOClass.InitMCP2200(mcp2200_vid, mcp2200_pid)
        ReadEEPROM()
    End Sub
    ''' <summary>
    ''' Repaints the status label on every tick but logs only on transitions. For example, ticks
    ''' reading connected, connected, disconnected, disconnected add CONNECTED once and then NOT
    ''' CONNECTED once. If the first tick is disconnected, the bFirstTime branch logs NOT CONNECTED
    ''' and later disconnected ticks add nothing.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If SimpleIOClass.IsConnected Then


            lblConnected.Text = "Terminal Connected"
            lblConnected.BackColor = Color.Blue
            lblConnected.ForeColor = Color.White
            If strPrevConn = "Not Connected" Then
                bFirstTime = False
                strPrevConn = "Connected"
                LstResult.Items.Add("EST-PT2 TERMINAL :: CONNECTED" & vbTab)
            End If
            blnConnected = True
        Else
            lblConnected.Text = "EST-PT2 TERMINAL :: NOT CONNECTED"
            lblConnected.BackColor = Color.Red
            lblConnected.ForeColor = Color.White

            If bFirstTime Then
                bFirstTime = False
                strPrevConn = "Not Connected"
                LstResult.Items.Add("EST-PT2 TERMINAL :: NOT CONNECTED" & vbTab)
            Else

                If strPrevConn = "Connected" Then
                    strPrevConn = "Not Connected"
                    LstResult.Items.Add("EST-PT2 TERMINAL :: NOT CONNECTED" & vbTab)
                End If

            End If
            ' Set on every tick, so it holds the IsConnected result of the most recent tick.
            blnConnected = False

        End If
    End Sub
    ''' <summary>
    ''' Builds the serial number from EEPROM addresses 1 through 18, one character per byte through
    ''' Convert.ToChar, so the label and _SerialNo always get 18 characters. _DateManufactured is
    ''' the 8 characters from position 4 (Mid is 1-based): for ABCDEFGHIJKLMNOPQR it is DEFGHIJK.
    ''' </summary>
    Public Sub ReadEEPROM()
        Dim iRead As Integer
        Dim strEEPROM As String = ""
        For iRead = 1 To 18
            strEEPROM = strEEPROM & Convert.ToChar(SimpleIOClass.ReadEEPROM(iRead))

        Next

        lblSerialNo.Text = strEEPROM
        _SerialNo = strEEPROM
        _DateManufactured = Mid(strEEPROM, 4, 8)
    End Sub
    ''' <summary>
    ''' Emails the serial number label and the four stored result strings as an HTML body. The
    ''' address typed into InputBox becomes the sender; Cancel or a blank entry returns an empty
    ''' string, which the MailAddress constructor rejects with an exception that the Catch shows. A
    ''' send failure is reported the same way, and Finally disposes the message whether or not
    ''' sending worked.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim intRowCount As Integer

        intRowCount = LstResult.Items.Count

        Dim Mail As New MailMessage
        Dim strResult As String = ""
        Try
            ' Joins every log line with CRLF between them; with an empty list the loop does not
            ' run and strResult stays empty.
            For i = 0 To intRowCount - 1
                If i = 0 Then
                    strResult = LstResult.Items(i)
                Else
                    strResult = strResult & vbCrLf & LstResult.Items(i)
                End If

            Next

            Dim strEmail As String = InputBox("Please enter your email address")


            Mail.From = New MailAddress(strEmail)
            Mail.To.Add("diagnostics@support.example")
            Mail.Subject = "EST-PT2 Problem " & lblSerialNo.Text
            ' The body reads the four result strings as they stand, so it carries whatever the
            ' last test or btnClear_Click left there, such as NOT TESTED.
            Mail.Body = "<html><body>Hi, <br/><br/>Below are the details of PT2 Troubleshooting application." & _
            "<br/><br/>Serial No: " & lblSerialNo.Text & _
            "<br/>Communication Test Result: " & strCommResult & _
            "<br/>Input Test Result: " & strInputResult & _
            "<br/>Output Test Result: " & strOutputResult & _
            "<br/>Configuration Result: " & strConfigResult & _
            "<br/><br/><br/>Thank you.</body></html>"
            Mail.IsBodyHtml = True
            Mail.Priority = MailPriority.High

            Dim strHost As String = "mail.customer.example"
            ' Using disposes the SmtpClient whether Send returns or throws; the MailMessage is
            ' disposed separately in Finally.
            Using SmtpMail As New SmtpClient(strHost)
                SmtpMail.Port = 26
                SmtpMail.Send(Mail)
            End Using
            MsgBox("Email Sent")
        Catch ex As Exception
            MsgBox("Email Sending Error::" & ex.Message)
        Finally
            Mail.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the form to its untested state: placeholder pictures, grey light panels, an empty
    ''' log and the default result strings. txtQuantity is given the Integer 0, which becomes the
    ''' text 0 by implicit conversion.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        picOut.BackgroundImage = My.Resources.Picture11
        picComm.BackgroundImage = My.Resources.Picture11
        PicInput.BackgroundImage = My.Resources.Picture11
        picConfig.BackgroundImage = My.Resources.XConfig
        txtQuantity.Text = 0
        pnlGreen.BackColor = Color.Gray
        pnlRed.BackColor = Color.Gray
        pnlYellow.BackColor = Color.Gray
        LstResult.Items.Clear()
        LstResult.Refresh()
        strCommResult = "NOT TESTED"
        strConfigResult = "NOT CONFIGURED"
        strInputResult = "NOT TESTED"
        strOutputResult = "NOT TESTED"


    End Sub

    ''' <summary>
    ''' Copies the CRLF-joined log into strTestResultLst and the serial label into strSerialNo, and
    ''' only then shows frmReport.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim intRowCount As Integer

        intRowCount = LstResult.Items.Count
        ' With an empty list the loop does not run, and the report gets an empty list.
        strTestResultLst = ""
        For i = 0 To intRowCount - 1
            If i = 0 Then
                strTestResultLst = LstResult.Items(i)
            Else
                strTestResultLst = strTestResultLst & vbCrLf & LstResult.Items(i)
            End If
        Next
        strSerialNo = lblSerialNo.Text
        frmReport.WindowState = FormWindowState.Normal
        frmReport.Show()
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Configure()
    End Sub


    ''' <summary>
    ''' Applies six device settings in a fixed order, logging each as PASS or FAIL and counting
    ''' failures in intConfigfail, then applies the I/O configuration and sets strConfigResult. The
    ''' waits block the UI thread: 900 ms before the first step and 500 ms after each of the six,
    ''' 3900 ms in all, so the Refresh calls are what make new lines appear meanwhile. It always
    ''' returns Nothing, and the outcome is read from strConfigResult and the log.
    ''' </summary>
    Public Function Configure()
        Dim fResult As Boolean
        ' An exception from any step leaves this Try after a message box; steps not yet run add
        ' nothing to intConfigfail.
        Try

            intConfigfail = 0
            LstResult.Items.Add("Configuring...." & vbTab)
            LstResult.Refresh()
            Thread.Sleep(intSleepTime + 400)


            fResult = SimpleIOClass.fnRxLED(0)
            If fResult Then
                LstResult.Items.Add("Configure Receive Configuration....PASS" & vbTab)
            Else
                LstResult.Items.Add("Configure Receive Configuration....FAIL" & vbTab)
                intConfigfail = intConfigfail + 1
            End If
            LstResult.Refresh()
            Thread.Sleep(intSleepTime)

            fResult = SimpleIOClass.fnTxLED(0)
            If fResult Then
                LstResult.Items.Add("Configure Transmit Configuration....PASS" & vbTab)
            Else
                LstResult.Items.Add("Configure Transmit Configuration....FAIL" & vbTab)
                intConfigfail = intConfigfail + 1

            End If
            LstResult.Refresh()
            Thread.Sleep(intSleepTime)

            fResult = SimpleIOClass.fnHardwareFlowControl(0)
            If fResult Then
                LstResult.Items.Add("Configure Hardware Control....PASS" & vbTab)
            Else
                LstResult.Items.Add("Configure Hardware Control....FAIL" & vbTab)
                intConfigfail = intConfigfail + 1
            End If
            LstResult.Refresh()

            Thread.Sleep(intSleepTime)
            fResult = SimpleIOClass.fnULoad(0)
            If fResult Then
                LstResult.Items.Add("Setting USB Load....PASS" & vbTab)
            Else
                LstResult.Items.Add("Setting USB Load....FAIL" & vbTab)
                intConfigfail = intConfigfail + 1
            End If
            LstResult.Refresh()

            Thread.Sleep(intSleepTime)
            fResult = SimpleIOClass.fnSuspend(0)
            If fResult Then
                LstResult.Items.Add("Configure USB Suspension....PASS" & vbTab)
            Else
                LstResult.Items.Add("Configure USB Suspension....FAIL" & vbTab)
                intConfigfail = intConfigfail + 1
            End If
            LstResult.Refresh()

            Thread.Sleep(intSleepTime)
            fResult = SimpleIOClass.fnSetBaudRate(9600)
            If fResult Then
                LstResult.Items.Add("Configure Transmission Rate....PASS" & vbTab)
            Else
                LstResult.Items.Add("Configure Transmission Rate....FAIL" & vbTab)
                intConfigfail = intConfigfail + 1
            End If
            LstResult.Refresh()
            Thread.Sleep(intSleepTime)

        Catch ex As Exception
            MsgBox("Error Configure 1: " & ex.Message)
        End Try

        ' Sits outside the first Try, so it runs even after an exception there; only the
        ' ConfigureIoDefaultOutput result is counted.
        SimpleIOClass.ConfigureMCP2200(&HF, 9600, 0, 0, False, False, False)
        fResult = SimpleIOClass.ConfigureIoDefaultOutput(&HF, &HF)


        If fResult Then
            LstResult.Items.Add("Configure I/O Configuration....PASS" & vbTab)
        Else
            LstResult.Items.Add("Configure I/O Configuration....FAIL" & vbTab)
            intConfigfail = intConfigfail + 1
        End If

        Try

            ' intConfigfail is only ever incremented from 0, so the ElseIf covers every remaining
            ' case.
            If intConfigfail > 0 Then
                LstResult.Items.Add("Overall Configuration :FAIL")
                strConfigResult = "FAIL"
                picConfig.BackgroundImage = My.Resources.FAIL
            ElseIf intConfigfail = 0 Then
                LstResult.Items.Add("Overall Configuration :PASS")
                strConfigResult = "PASS"
                picConfig.BackgroundImage = My.Resources.PASS
            End If
            LstResult.Refresh()
        Catch ex As Exception
            MsgBox("Error Configure 4: " & ex.Message)
        End Try

        Return Nothing
    End Function


    ''' <summary>
    ''' Sets blnDiagnostic before running the communication test; the Boolean returned by
    ''' StartChecking is ignored here.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        blnDiagnostic = True
        StartChecking()
    End Sub

    ''' <summary>
    ''' Runs the same six device calls as Configure, with the same 3900 ms of waits, counting
    ''' failures in intCommFail. It then applies the I/O configuration built from strIoMap and sets
    ''' strCommResult and picComm. It always returns False, so the outcome is read from
    ''' strCommResult.
    ''' </summary>
    Public Function StartChecking() As Boolean
        Dim i As Integer = 1
        Dim fResult As Boolean

        ' As in Configure, an exception skips the remaining checks without counting them, and
        ' execution carries on to the I/O configuration below.
        Try
            intCommFail = 0
            LstResult.Items.Add("Probing Data...." & vbTab)
            LstResult.Items.Add("Checking Terminal Communication Interface...." & vbTab)

            LstResult.Refresh()

            Thread.Sleep(intSleepTime + 400)
            fResult = SimpleIOClass.fnRxLED(0)
            If fResult Then
                LstResult.Items.Add("Checking Receive Configuration....PASS" & vbTab)
            Else
                LstResult.Items.Add("Checking Receive Configuration....FAIL" & vbTab)
                intCommFail = intCommFail + 1
            End If
            LstResult.Refresh()

            Thread.Sleep(intSleepTime)
            fResult = SimpleIOClass.fnTxLED(0)
            If fResult Then
                LstResult.Items.Add("Checking Transmit Configuration....PASS" & vbTab)
            Else
                LstResult.Items.Add("Checking Transmit Configuration....FAIL" & vbTab)
                intCommFail = intCommFail + 1
            End If
            LstResult.Refresh()

            Thread.Sleep(intSleepTime)
            fResult = SimpleIOClass.fnHardwareFlowControl(0)
            If fResult Then
                LstResult.Items.Add("Checking Hardware Control....PASS" & vbTab)
            Else
                LstResult.Items.Add("Checking Hardware Control....FAIL" & vbTab)
                intCommFail = intCommFail + 1
            End If
            LstResult.Refresh()

            Thread.Sleep(intSleepTime)
            fResult = SimpleIOClass.fnULoad(0)
            If fResult Then
                LstResult.Items.Add("Setting USB Load....PASS" & vbTab)
            Else
                LstResult.Items.Add("Setting USB Load....FAIL" & vbTab)
                intCommFail = intCommFail + 1
            End If
            LstResult.Refresh()

            Thread.Sleep(intSleepTime)
            fResult = SimpleIOClass.fnSuspend(0)
            If fResult Then
                LstResult.Items.Add("Checking USB Suspension....PASS" & vbTab)
            Else
                LstResult.Items.Add("Checking USB Suspension....FAIL" & vbTab)
                intCommFail = intCommFail + 1
            End If
            LstResult.Refresh()

            Thread.Sleep(intSleepTime)
            fResult = SimpleIOClass.fnSetBaudRate(9600)
            If fResult Then
                LstResult.Items.Add("Checking Transmission Rate....PASS" & vbTab)
            Else
                LstResult.Items.Add("Checking Transmission Rate....FAIL" & vbTab)
                intCommFail = intCommFail + 1
            End If
            LstResult.Refresh()
            Thread.Sleep(intSleepTime)

        Catch ex As Exception
            MsgBox("Error Checking 1: " & ex.Message)
        End Try


        ' The string is read left to right with its first character as bit 0, so "11110000" sets
        ' bits 0 to 3: ioMap = 1 + 2 + 4 + 8 = 15 = &HF, not &HF0. With ioDefault = &HF this passes
        ' the same pair of values that Configure passes.
        Dim strIoMap As String = "11110000"

        ' Parses the hex text 0F as 15, which fits in UInt16 and later in a Byte.
        Dim ioDefault As UInt16 = Convert.ToUInt32("0F", 16)
        Dim ioMap As UInt16 = 0
        For i = 0 To 7
            ' Mid returns a one-character string that is compared with the number 1 by implicit
            ' conversion, so every character of strIoMap must be a digit or the comparison throws.
            If Mid(strIoMap, i + 1, 1) = 1 Then
                ' 2 ^ i is a Double that converts implicitly for the Or; with i from 0 to 7 ioMap
                ' stays at most 255, so CByte below cannot overflow.
                ioMap = ioMap Or (2 ^ i)
            End If
        Next

        fResult = SimpleIOClass.ConfigureIoDefaultOutput(CByte(ioMap), CByte(ioDefault))

        If fResult Then
            LstResult.Items.Add("Configure I/O Configuration....PASS" & vbTab)
        Else
            LstResult.Items.Add("Configure I/O Configuration....FAIL" & vbTab)

            intCommFail = intCommFail + 1
        End If

        Try
            If intCommFail > 0 Then
                LstResult.Items.Add("Overall Communication Diagnostic Test :FAIL")
                picComm.BackgroundImage = My.Resources.FAIL
                strCommResult = "FAIL"
            ElseIf intCommFail = 0 Then
                LstResult.Items.Add("Overall Communication Diagnostic Test :PASS")
                picComm.BackgroundImage = My.Resources.PASS
                strCommResult = "PASS"
            End If
            LstResult.Refresh()
        Catch ex As Exception
            MsgBox("Error Checking 4: " & ex.Message)
        End Try


        Return False

    End Function
    ''' <summary>
    ''' Closes the form.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets blnInput and then runs the interactive input test.
    ''' </summary>
    Private Sub btnTestInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestInput.Click
        blnInput = True
        CheckPulse()
    End Sub


    ''' <summary>
    ''' Runs four interactive steps, each behind an OK/Cancel prompt: it counts pulse edges on bit
    ''' 3, then checks bits 0, 1 and 2 for the green, yellow and red lights. Each failed step adds 1
    ''' to intTestInputFail. A Cancel logs CANCEL and adds nothing, so cancelling every step still
    ''' gives an overall PASS.
    ''' </summary>
    Public Sub CheckPulse()
        Dim RdValue As UInteger
        ' Static keeps its value across calls, so if the last read of one run had bit 3 set, the
        ' first cleared read of the next run counts as an edge.
        Static flgRdLow As Boolean
        Dim intPassGreen As Integer = 0
        Dim intPassYellow As Integer = 0
        Dim intPassRed As Integer = 0
        Dim i As Integer
        Dim dlgResult As MsgBoxResult


        Try

            intTestInputFail = 0
            LstResult.Items.Add("Testing Input Data......")

            dlgResult = MsgBox("Please ensure PULSE signal is active!! If there is no active pulse, system would declare diagnostic as FAIL!", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel)

            If dlgResult = MsgBoxResult.Ok Then

                ' Counts falling edges of bit 3 over 50 back-to-back reads with no delay between
                ' them. For example, reads of 8, 8, 0, 8, 0 give a mycount of 2.
                mycount = 0
                For i = 1 To 50
                    RdValue = PT2.ReadPT2
                    RdValue = RdValue And CUInt(8)

                    If RdValue > 0 Then
                        flgRdLow = True
                    End If

                    If flgRdLow Then
                        If RdValue = 0 Then
                            flgRdLow = False
                            mycount = mycount + 1
                        End If
                    End If
                Next
                ' mycount is at most 25 here, because each counted edge needs a cleared read that
                ' follows a set read, which can come from the previous run.
                txtQuantity.Text = mycount

                If mycount = 0 Then
                    intTestInputFail = intTestInputFail + 1
                    LstResult.Items.Add("Testing Input Data:PULSE FAIL")
                ElseIf mycount > 0 Then

                    LstResult.Items.Add("Testing Input Data:PULSE PASS")

                End If

            Else
                LstResult.Items.Add("Testing Input Data:PULSE CANCEL")

            End If

            dlgResult = MsgBox("Please ON GREEN TOWER LIGHT!! If GREEN is NOT ON, system would declare diagnostic as FAIL!", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel)

            If dlgResult = MsgBoxResult.Ok Then


                ' Every read overwrites intPassGreen, so only the last of the 50 reads decides PASS
                ' or FAIL. A single read with bit 0 cleared does change the panel colour. A cleared
                ' bit counts as the light being on; the YELLOW and RED loops below follow the same
                ' rule with bits 1 and 2.
                For i = 1 To 50
                    RdValue = PT2.ReadPT2
                    If (RdValue And 1) = 1 Then
                        intPassGreen = 0
                    Else
                        intPassGreen = 1
                        pnlRed.BackColor = Color.Gray
                        pnlYellow.BackColor = Color.Gray
                        pnlGreen.BackColor = Color.Green
                    End If
                Next
                If intPassGreen = 1 Then
                    LstResult.Items.Add("Testing Input Data:GREEN TOWER LIGHT PASS")
                Else
                    intTestInputFail = intTestInputFail + 1
                    LstResult.Items.Add("Testing Input Data:GREEN TOWER LIGHT FAIL")
                End If
            Else
                LstResult.Items.Add("Testing Input Data:GREEN TOWER LIGHT CANCEL")
            End If

            dlgResult = MsgBox("Please ON YELLOW TOWER LIGHT!! If YELLOW is NOT ON, system would declare diagnostic as FAIL!", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel)

            If dlgResult = MsgBoxResult.Ok Then


                For i = 1 To 50

                    RdValue = PT2.ReadPT2
                    If (RdValue And 2) = 2 Then
                        intPassYellow = 0
                    Else
                        intPassYellow = 1
                        pnlRed.BackColor = Color.Gray
                        pnlYellow.BackColor = Color.Yellow
                        pnlGreen.BackColor = Color.Gray
                    End If
                Next
                If intPassYellow = 1 Then
                    LstResult.Items.Add("Testing Input Data:YELLOW  TOWER LIGHT PASS")
                Else
                    intTestInputFail = intTestInputFail + 1
                    LstResult.Items.Add("Testing Input Data:YELLOW  TOWER LIGHT FAIL")
                End If
            Else
                LstResult.Items.Add("Testing Input Data:YELLOW  TOWER LIGHT CANCEL")
            End If

            dlgResult = MsgBox("Please ON RED TOWER LIGHT!! If RED is NOT ON, system would declare diagnostic as FAIL!", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel)

            If dlgResult = MsgBoxResult.Ok Then


                For i = 1 To 50
                    RdValue = PT2.ReadPT2

                    If (RdValue And 4) = 4 Then
                        intPassRed = 0
                    Else
                        intPassRed = 1
                        pnlRed.BackColor = Color.Red
                        pnlYellow.BackColor = Color.Gray
                        pnlGreen.BackColor = Color.Gray
                    End If
                Next
                If intPassRed = 1 Then
                    LstResult.Items.Add("Testing Input Data:RED TOWER LIGHT PASS")
                Else

                    intTestInputFail = intTestInputFail + 1
                    LstResult.Items.Add("Testing Input Data:RED TOWER LIGHT FAIL")
                End If
            Else
                LstResult.Items.Add("Testing Input Data:RED TOWER LIGHT CANCEL")
            End If
            Try

                If intTestInputFail > 0 Then
                    LstResult.Items.Add("Testing Input Data:FAIL")
                    PicInput.BackgroundImage = My.Resources.FAIL
                    strInputResult = "FAIL"
                ElseIf intTestInputFail = 0 Then
                    LstResult.Items.Add("Testing Input Data:PASS")
                    PicInput.BackgroundImage = My.Resources.PASS
                    strInputResult = "PASS"
                End If



                LstResult.Refresh()

            Catch ex As Exception
                MsgBox("Error CheckPulse 4: " & ex.Message)

            End Try


            System.GC.Collect()

        Catch ex As Exception
            ' Catches anything not handled by the inner Try and shows the full exception text; the
            ' steps after the failing one are skipped.
            MsgBox("mPT2::CheckPulse:" & ex.ToString)
            ex = Nothing

        End Try
    End Sub

    ''' <summary>
    ''' Runs the three light handlers in the order red, yellow, green, with a 500 ms pause after
    ''' each, so each output pattern holds for about half a second. Me.Refresh repaints while the UI
    ''' thread is blocked. intTestOutputFail is reset first, so only this run's pin failures decide
    ''' the result, and because green runs last pin 5 is left set.
    ''' </summary>
    Private Sub btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn.Click

        blnOutput = True
        intTestOutputFail = 0
        button10_Click(sender, e)
        Thread.Sleep(intSleepTime)

        Me.Refresh()
        button11_Click(sender, e)
        Thread.Sleep(intSleepTime)

        Me.Refresh()
        Button7_Click(sender, e)
        Thread.Sleep(intSleepTime)

        Me.Refresh()
        Try

            ' intTestOutputFail starts at 0 for this run and is added to by the three light handlers.
            If intTestOutputFail > 0 Then

                LstResult.Items.Add("Testing Input Data:FAIL")
                picOut.BackgroundImage = My.Resources.FAIL
                strOutputResult = "FAIL"
            ElseIf intTestOutputFail = 0 Then

                LstResult.Items.Add("Testing Input Data:PASS")
                picOut.BackgroundImage = My.Resources.PASS
                strOutputResult = "PASS"
            End If
            LstResult.Refresh()

        Catch ex As Exception
            MsgBox("Error CheckPulse 4: " & ex.Message)

        End Try
    End Sub


    ''' <summary>
    ''' Sets pin 6 and clears pins 5 and 7, so when all three calls succeed only the yellow pin is
    ''' set. Each failed call counts once in intErr, which decides this line's log entry, and once
    ''' in intTestOutputFail, which is up to 3 per click.
    ''' </summary>
    Private Sub button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button11.Click
        Dim fPass As Boolean = False
        Dim intErr As Integer = 0

        fPass = SimpleIOClass.SetPin(6)
        If Not fPass Then
            intErr = intErr + 1
            intTestOutputFail = intTestOutputFail + 1
        End If

        fPass = SimpleIOClass.ClearPin(5)
        If Not fPass Then
            intErr = intErr + 1
            intTestOutputFail = intTestOutputFail + 1
        End If


        fPass = SimpleIOClass.ClearPin(7)
        If Not fPass Then
            intErr = intErr + 1
            intTestOutputFail = intTestOutputFail + 1
        End If

        Try

            If intErr > 0 Then
                LstResult.Items.Add("YELLOW Test Output :FAIL")
            ElseIf intErr = 0 Then
                LstResult.Items.Add("YELLOW Test Output:PASS")
            End If
            LstResult.Refresh()
        Catch ex As Exception
            MsgBox("YELLOW OUT: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets pin 7 and clears pins 5 and 6, logged as RED. Clicked on its own it still adds to
    ''' intTestOutputFail, which only btn_Click resets.
    ''' </summary>
    Private Sub button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button10.Click
        Dim fPass As Boolean = False
        Dim intErr As Integer = 0

        fPass = SimpleIOClass.SetPin(7)
        If Not fPass Then
            intErr = intErr + 1
            intTestOutputFail = intTestOutputFail + 1
        End If

        fPass = SimpleIOClass.ClearPin(5)
        If Not fPass Then
            intErr = intErr + 1
            intTestOutputFail = intTestOutputFail + 1
        End If

        fPass = SimpleIOClass.ClearPin(6)
        If Not fPass Then
            intErr = intErr + 1
            intTestOutputFail = intTestOutputFail + 1
        End If

        Try

            If intErr > 0 Then
                LstResult.Items.Add("RED Test Output :FAIL")
            ElseIf intErr = 0 Then
                LstResult.Items.Add("RED Test Output:PASS")
            End If
            LstResult.Refresh()
        Catch ex As Exception
            MsgBox("RED OUT: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Sets pin 5 before clearing pins 7 and 6, so until the clears run the newly set pin and any
    ''' previously set one are set together.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim fPass As Boolean = False
        Dim intErr As Integer = 0


        fPass = SimpleIOClass.SetPin(5)
        If Not fPass Then
            intErr = intErr + 1
            intTestOutputFail = intTestOutputFail + 1
        End If

        fPass = SimpleIOClass.ClearPin(7)
        If Not fPass Then
            intErr = intErr + 1
            intTestOutputFail = intTestOutputFail + 1
        End If

        fPass = SimpleIOClass.ClearPin(6)
        If Not fPass Then
            intErr = intErr + 1
            intTestOutputFail = intTestOutputFail + 1
        End If

        Try

            If intErr > 0 Then
                LstResult.Items.Add("GREEN Test Output :FAIL")

            ElseIf intErr = 0 Then
                LstResult.Items.Add("GREEN Test Output:PASS")
            End If
            LstResult.Refresh()

        Catch ex As Exception
            MsgBox("GREEN OUT: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears pins 5, 7 and 6 so no light pin is left set; failures are logged and added to
    ''' intTestOutputFail in the same way as in the light handlers.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim fPass As Boolean = False
        Dim intErr As Integer = 0

        fPass = SimpleIOClass.ClearPin(5)
        If Not fPass Then
            intErr = intErr + 1
            intTestOutputFail = intTestOutputFail + 1
        End If

        fPass = SimpleIOClass.ClearPin(7)
        If Not fPass Then
            intErr = intErr + 1
            intTestOutputFail = intTestOutputFail + 1
        End If

        fPass = SimpleIOClass.ClearPin(6)
        If Not fPass Then
            intErr = intErr + 1
            intTestOutputFail = intTestOutputFail + 1
        End If

        Try

            If intErr > 0 Then
                LstResult.Items.Add("OFF ALL Test Output :FAIL")
            ElseIf intErr = 0 Then
                LstResult.Items.Add("OFF ALL Test Output:PASS")
            End If
            LstResult.Refresh()
        Catch ex As Exception
            MsgBox("OFF ALL OUT: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the button text as the buzzer state on pin 4: BUZZER ON sets the pin and relabels the
    ''' button BUZZER OFF, and the reverse. The label changes before the pin call, so it flips even
    ''' when that call fails. Any other text makes no call and logs PASS, and failures here are
    ''' never added to intTestOutputFail.
    ''' </summary>
    Private Sub button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button8.Click
        Dim fPass As Boolean = False, intErr As Integer = 0
        If button8.Text = "BUZZER ON" Then

            button8.Text = "BUZZER OFF"
            fPass = SimpleIOClass.SetPin(4)
            If Not fPass Then
                intErr = intErr + 1

            End If
        ElseIf button8.Text = "BUZZER OFF" Then

            button8.Text = "BUZZER ON"
            fPass = SimpleIOClass.ClearPin(4)
            If Not fPass Then
                intErr = intErr + 1

            End If
        End If
        Try

            If intErr > 0 Then
                LstResult.Items.Add("BUZZER Test Output :FAIL")

            ElseIf intErr = 0 Then
                LstResult.Items.Add("BUZZER Test Output:PASS")
            End If
            LstResult.Refresh()
        Catch ex As Exception
            MsgBox("BUZZER OUT: " & ex.Message)
        End Try
    End Sub
End Class

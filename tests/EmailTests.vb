Imports System.IO
Imports System.Net
Imports System.Net.Sockets

Public Class EmailTests
    Inherits WindowTest

    ' A mail server on 127.0.0.1:26 that takes one connection and returns all that it was sent.
    Private Shared Function Receive(ByVal listener As TcpListener) As Task(Of String)
        ' Runs on a pool thread so that the blocking accept and reads go on while the UI thread
        ' clicks and answers dialogs; it answers 354 to DATA, 221 to QUIT and 250 to every other
        ' command, collects message lines until a line that is just a dot, and at QUIT returns the
        ' commands and message together.
        Return Task.Run(Function()
                            Using client As TcpClient = listener.AcceptTcpClient()
                                Dim reader As New StreamReader(client.GetStream())
                                Dim writer As New StreamWriter(client.GetStream()) With {.AutoFlush = True, .NewLine = vbCrLf}
                                Dim received As New Text.StringBuilder
                                Dim blnData As Boolean
                                writer.WriteLine("220 ready")
                                Do
                                    Dim strLine As String = reader.ReadLine()
                                    received.AppendLine(strLine)
                                    If blnData Then
                                        blnData = strLine <> "."
                                        If Not blnData Then writer.WriteLine("250 ok")
                                    ElseIf strLine.StartsWith("DATA") Then
                                        blnData = True
                                        writer.WriteLine("354 go on")
                                    ElseIf strLine.StartsWith("QUIT") Then
                                        writer.WriteLine("221 bye")
                                        Return received.ToString()
                                    Else
                                        writer.WriteLine("250 ok")
                                    End If
                                Loop
                            End Using
                        End Function)
    End Function

    <Fact>
    Public Sub EmailSendsTheResultsOrSaysWhyNot()
        AttachTerminal()
        Dim main As frmDiagnose = OpenMain()
        Click(main, "btnClear")
        Click(main, "Button2")
        ' The listener starts before the first attempt so that any connection would queue; with
        ' nothing accepting yet, Pending staying False shows that an empty sender address ends in
        ' the error without a connection.
        Dim listener As New TcpListener(IPAddress.Loopback, 26)
        listener.Start()
        Try
            ' Reply("") leaves the first dialog's text box empty; said(1) is the text of the
            ' second dialog, the one that reports the outcome.
            Dim said As List(Of String) = Answering(Sub() Click(main, "Button1"), Reply(""), Reply())
            Assert.StartsWith("Email Sending Error::", said(1))
            Assert.False(listener.Pending())

            ' Receive starts before the click so the connection gets accepted; mail.Result then
            ' blocks until the client sends QUIT.
            Dim mail As Task(Of String) = Receive(listener)
            said = Answering(Sub() Click(main, "Button1"), Reply("tester@example.com"), Reply())
            Assert.Equal("Email Sent", said(1))
            Dim strMail As String = mail.Result
            Assert.Contains("MAIL FROM:<tester@example.com>", strMail)
            Assert.Contains("RCPT TO:<diagnostics@support.example>", strMail)
            Assert.Contains("Serial No: PT2201406150000042", strMail)
            ' After CLEAR RESULT and one communication run, only that result is expected to differ
            ' from its cleared value, the four joined by <br/> in the mail body.
            Assert.Contains("Communication Test Result: PASS<br/>Input Test Result: NOT TESTED<br/>Output Test Result: NOT TESTED<br/>Configuration Result: NOT CONFIGURED", strMail)
        Finally
            listener.Stop()
        End Try
    End Sub
End Class

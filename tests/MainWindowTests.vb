Imports System.IO

Public Class MainWindowTests
    Inherits WindowTest

    ' Starts the program as My.Application does and hands its main window to look, then to quit.
    Private Shared Function RunProgram(ByVal look As Action(Of frmDiagnose)) As frmDiagnose
        Dim main As frmDiagnose = Nothing
        ' MyApplication.Run blocks in the program's message loop until the main window closes, so
        ' the check runs from a tick inside that loop: after 1.5 s it finds the one frmDiagnose,
        ' runs look, and disposes the window if look did not, which ends Run.
        Using watch As New Timer With {.Interval = 1500}
            AddHandler watch.Tick, Sub()
                                       ' Stopping first keeps the tick to one run even if look
                                       ' pumps messages itself.
                                       watch.Stop()
                                       main = Application.OpenForms.OfType(Of frmDiagnose).Single()
                                       look(main)
                                       If Not main.IsDisposed Then main.Dispose()
                                   End Sub
            watch.Start()
            Call New Global.PT2TestConfig.My.MyApplication().Run(New String() {})
        End Using
        Return main
    End Function

    <Fact>
    Public Sub StartShowsTheTerminalSerialAndConnection()
        AttachTerminal()
        Dim strSerial As String = "", strConnected As String = ""
        RunProgram(Sub(main)
                       strSerial = main.lblSerialNo.Text
                       strConnected = main.lblConnected.Text
                   End Sub)
        Assert.Equal("PT2201406150000042", strSerial)
        ' The date is expected as characters 4 to 11 of the sample serial PT2201406150000042,
        ' which are 20140615.
        Assert.Equal("20140615", _DateManufactured)
        Assert.Equal("Terminal Connected", strConnected)
    End Sub

    <Fact>
    Public Sub CloseEndsTheProgram()
        AttachTerminal()
        Dim blnClosed As Boolean
        RunProgram(Sub(main)
                       Click(main, "Button4")
                       ' Read inside look because the click alone must have disposed the window;
                       ' RunProgram then skips its own Dispose.
                       blnClosed = main.IsDisposed
                   End Sub)
        Assert.True(blnClosed)
    End Sub

    <Fact>
    Public Sub ConnectionWatchFollowsTheTerminal()
        Dim strPath As String = AttachTerminal()
        ' PT2_DEVICE stays set but names no file, so the window opens with no terminal attached.
        File.Delete(strPath)
        Dim main As frmDiagnose = OpenMain()
        ' Runs the message loop for 1.2 s so the window can see each change of the terminal before
        ' its label is read.
        Pump(1200)
        Assert.Equal("EST-PT2 TERMINAL :: NOT CONNECTED", main.lblConnected.Text)
        AttachTerminal()
        Pump(1200)
        Assert.Equal("Terminal Connected", main.lblConnected.Text)
        File.Delete(Environment.GetEnvironmentVariable("PT2_DEVICE"))
        Pump(1200)
        Assert.Equal("EST-PT2 TERMINAL :: NOT CONNECTED", main.lblConnected.Text)
        Assert.Equal(Color.Red, main.lblConnected.BackColor)
        ' Each change is expected in the list once and in order, each line ending in a tab;
        ' Results joins the lines with vbLf.
        Assert.Equal("EST-PT2 TERMINAL :: NOT CONNECTED" & vbTab & vbLf & "EST-PT2 TERMINAL :: CONNECTED" & vbTab & vbLf & "EST-PT2 TERMINAL :: NOT CONNECTED" & vbTab, Results(main))
    End Sub

    <Fact>
    Public Sub ClearResultResetsTheWindowAndResults()
        AttachTerminal()
        Dim main As frmDiagnose = OpenMain()
        Click(main, "Button2")
        Click(main, "btnClear")
        Assert.Equal(0, main.LstResult.Items.Count)
        Assert.Equal("0", Named(main, "txtQuantity").Text)
        Assert.Equal(Color.Gray, Named(main, "pnlGreen").BackColor)
        ' The communication and configuration results are expected back at their not-run values
        ' even after a communication run.
        Assert.Equal("NOT TESTED", strCommResult)
        Assert.Equal("NOT CONFIGURED", strConfigResult)
    End Sub
End Class

Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine

Public Class ReportTests
    Inherits WindowTest

    <Fact>
    Public Sub PrintFillsShowsAndPrintsTheReport()
        Dim strPrinted As String = Path.Combine(Path.GetTempPath(), "PT2 Test Printer.txt")
        ' Deleting first means the read below sees only this print; the simulated printer writes
        ' to this temp file, named after the printer typed into Form2.
        File.Delete(strPrinted)
        AttachTerminal()
        Dim main As frmDiagnose = OpenMain()
        Click(main, "btnClear")
        Click(main, "Button2")
        Click(main, "Button12")
        ' The one reply types the printer name into Form2's combo box and presses OK; the report
        ' window is found open after the click returns, so it is not a modal dialog.
        Answering(Sub() Click(main, "btnPrint"), Reply("PT2 Test Printer"))

        Dim strPage As String = File.ReadAllText(strPrinted)
        Dim strImages As String = Application.StartupPath & "\Image\"
        Assert.Contains("Serial No: PT2201406150000042", strPage)
        Assert.Contains("Overall Communication Diagnostic Test :PASS" & vbCrLf & "Configuring....", strPage)
        Assert.Contains("Communication Test: " & strImages & "PASS.png", strPage)
        Assert.Contains("Input Test: " & strImages & "Picture1.png", strPage)
        Assert.Contains("Output Test: " & strImages & "Picture1.png", strPage)
        Assert.Contains("Configuration: " & strImages & "PASS.png", strPage)
        Dim report As frmReport = Application.OpenForms.OfType(Of frmReport).Single()
        ' TrimEnd drops the line break WriteLine adds after the printed page, so the viewer's text
        ' box must show the same page.
        Assert.Equal(strPage.TrimEnd(), Find(report, Function(c) TypeOf c Is TextBox).Text.TrimEnd())

        ' After CLEAR RESULT the report carries no list lines from before.
        report.Close()
        Click(main, "btnClear")
        Answering(Sub() Click(main, "btnPrint"), Reply("PT2 Test Printer"))
        ' Printing again overwrites the file, so only the second page is checked.
        Assert.DoesNotContain("Overall Communication", File.ReadAllText(strPrinted))
    End Sub

    <Fact>
    Public Sub CachedReportGivesTheLayoutByPosition()
        Dim report As crMain = DirectCast(New CachedcrMain().CreateReport(), crMain)
        Assert.Equal("crSerialNo", report.Parameter_crSerialNo.Name)
        Assert.Equal("PicPathConfig", report.Parameter_PicPathConfig.Name)
        Assert.Equal("Section5", report.Section5.Name)
    End Sub
End Class

''' <summary>
''' Builds and prints the test report when the form loads. It fills crMain's parameters from the
''' shared Module1 results, picks a result image for each test, and waits on Form2. It then shows
''' the report in the viewer and sends it to the printer.
''' </summary>
Public Class frmReport
    Private _CustCompany, _CustName, _CustOffice, _CustHP, _CustEmail As String
    Private Sub frmReport_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim crReport As New crMain
        ' The report is released with the window.
        AddHandler Disposed, Sub() crReport.Dispose()


        ' Day, abbreviated month, four-digit year and 24-hour time, taken from the clock when the
        ' form loads.
        crReport.SetParameterValue("crDate", Format(Now, "dd-MMM-yyyy HH:mm"))
        crReport.SetParameterValue("crSerialNo", strSerialNo)
        crReport.SetParameterValue("ctListVal", strTestResultLst)
        ' Comparisons are exact; any other value, including the NOT TESTED default, selects the
        ' neutral Picture1.png.
        If strCommResult = "FAIL" Then
            crReport.SetParameterValue("picPath", Application.StartupPath & "\Image\FAIL.png")
        ElseIf strCommResult = "PASS" Then
            crReport.SetParameterValue("picPath", Application.StartupPath & "\Image\PASS.png")
        Else
            crReport.SetParameterValue("picPath", Application.StartupPath & "\Image\Picture1.png")
        End If

        If strInputResult = "FAIL" Then
            crReport.SetParameterValue("picPathInput", Application.StartupPath & "\Image\FAIL.png")
        ElseIf strInputResult = "PASS" Then
            crReport.SetParameterValue("picPathInput", Application.StartupPath & "\Image\PASS.png")
        Else
            crReport.SetParameterValue("picPathInput", Application.StartupPath & "\Image\Picture1.png")
        End If

        If strOutputResult = "FAIL" Then
            crReport.SetParameterValue("picPathoutput", Application.StartupPath & "\Image\FAIL.png")
        ElseIf strOutputResult = "PASS" Then
            crReport.SetParameterValue("picPathoutput", Application.StartupPath & "\Image\PASS.png")
        Else
            crReport.SetParameterValue("picPathoutput", Application.StartupPath & "\Image\Picture1.png")
        End If
        ' Configuration falls back to XConfig.png instead, which covers its NOT CONFIGURED
        ' default.
        If strConfigResult = "FAIL" Then
            crReport.SetParameterValue("picPathConfig", Application.StartupPath & "\Image\FAIL.png")
        ElseIf strConfigResult = "PASS" Then
            crReport.SetParameterValue("picPathConfig", Application.StartupPath & "\Image\PASS.png")
        Else
            crReport.SetParameterValue("picPathConfig", Application.StartupPath & "\Image\XConfig.png")
        End If
        ' Load stops here until Form2 closes; the printer name is read only afterwards.
        Form2.ShowDialog()
        crReport.PrintOptions.PrinterName = strPrinterName

        With Me
            .CrystalReportViewer1.ReportSource = crReport
            .Show()
        End With
        ' Prints one collated copy of page 1 only, after the viewer is already showing the report.
        crReport.PrintToPrinter(1, True, 1, 1)


    End Sub
  
End Class

''' <summary>
''' Holds program-wide state shared by the forms: a PT2 instance, printer and serial settings, and
''' the result strings that frmReport reads.
''' </summary>
Module Module1
    Public strTestResultLst, strSerialNo, strPrinterName As String
    Public PT2 As New MEXTERPT2.PT2
    Public _DateManufactured, _SerialNo, _FinalResult, _DBServer As String
    Public mycount As Long
    Public blnDiagnostic, blnInput, blnOutput As Boolean
    ''' <summary>
    ''' Results start as placeholder text; frmReport shows its neutral image for anything other than
    ''' PASS or FAIL.
    ''' </summary>
    Public strPrevious As String = "000", strCommResult As String = "NOT TESTED"
    Public strInputResult As String = "NOT TESTED", strOutputResult As String = "NOT TESTED"
    Public strConfigResult As String = "NOT CONFIGURED"
    Public CurrValue As String = "000"
End Module

Imports System.Drawing.Printing

''' <summary>
''' Asks which printer frmReport prints to: the installed printers, or a typed name, preset to the
''' default printer. OK stores the choice in strPrinterName.
''' </summary>
Public Class Form2
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboPrinter.Items.Clear()
        For Each strPrinter As String In PrinterSettings.InstalledPrinters
            cboPrinter.Items.Add(strPrinter)
        Next
        cboPrinter.Text = New PrinterSettings().PrinterName
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        strPrinterName = cboPrinter.Text
        Me.Close()
    End Sub
End Class

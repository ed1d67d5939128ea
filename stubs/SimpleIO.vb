' Stand-in for the MCP2200 USB chip's SimpleIO library: the Shared members that frmDiagnose calls,
' working on the simulated terminal of Pt2Device. The terminal answers only to VID 04D8 / PID 00DF.
Namespace SimpleIO
    Public Class SimpleIOClass
        Private Shared vid, pid As UInteger

        Public Shared Sub InitMCP2200(ByVal VendorID As UInteger, ByVal ProductID As UInteger)
            vid = VendorID
            pid = ProductID
        End Sub

        Public Shared Function IsConnected() As Boolean
            Return vid = &H4D8 AndAlso pid = &HDF AndAlso Pt2Device.Attached()
        End Function

        ''' <summary>
        ''' The MCP2200's EEPROM is 256 bytes from address 0; this stub instead gives, for address n
        ''' counted from 1, the character code of the n-th character of the terminal's serial line,
        ''' and 0 for address 0, past the serial's end or with no terminal.
        ''' </summary>
        Public Shared Function ReadEEPROM(ByVal uiEEPAddress As UInteger) As Integer
            If Not IsConnected() Then Return 0
            Dim strSerial As String = Pt2Device.GetValue("serial")
            If uiEEPAddress < 1 OrElse uiEEPAddress > strSerial.Length Then Return 0
            Return AscW(strSerial(CInt(uiEEPAddress) - 1))
        End Function

        ' Writes the values a setting call was given under the call's own name.
        Private Shared Function Store(ByVal strKey As String, ByVal ParamArray values() As Object) As Boolean
            If Not IsConnected() Then Return False
            Pt2Device.SetValue(strKey, String.Join(" ", values))
            Return True
        End Function

        Public Shared Function fnRxLED(ByVal mode As UInteger) As Boolean
            Return Store("fnRxLED", mode)
        End Function

        Public Shared Function fnTxLED(ByVal mode As UInteger) As Boolean
            Return Store("fnTxLED", mode)
        End Function

        Public Shared Function fnHardwareFlowControl(ByVal onOff As UInteger) As Boolean
            Return Store("fnHardwareFlowControl", onOff)
        End Function

        Public Shared Function fnULoad(ByVal onOff As UInteger) As Boolean
            Return Store("fnULoad", onOff)
        End Function

        Public Shared Function fnSuspend(ByVal onOff As UInteger) As Boolean
            Return Store("fnSuspend", onOff)
        End Function

        Public Shared Function fnSetBaudRate(ByVal BaudRateParam As UInteger) As Boolean
            Return Store("fnSetBaudRate", BaudRateParam)
        End Function

        Public Shared Function ConfigureMCP2200(ByVal IOMap As Byte, ByVal BaudRateParam As UInteger, ByVal RxLEDMode As UInteger, ByVal TxLEDMode As UInteger, ByVal FLOW As Boolean, ByVal ULOAD As Boolean, ByVal SSPND As Boolean) As Boolean
            Return Store("ConfigureMCP2200", IOMap, BaudRateParam, RxLEDMode, TxLEDMode, FLOW, ULOAD, SSPND)
        End Function

        Public Shared Function ConfigureIoDefaultOutput(ByVal ucIoMap As Byte, ByVal ucDefValue As Byte) As Boolean
            Return Store("ConfigureIoDefaultOutput", ucIoMap, ucDefValue)
        End Function

        Public Shared Function SetPin(ByVal pin As UInteger) As Boolean
            Return SwitchPin(pin, True)
        End Function

        Public Shared Function ClearPin(ByVal pin As UInteger) As Boolean
            Return SwitchPin(pin, False)
        End Function

        ' The `outputs` line lists the pins that are on.
        Private Shared Function SwitchPin(ByVal pin As UInteger, ByVal blnOn As Boolean) As Boolean
            If Not IsConnected() Then Return False
            Dim pins As New SortedSet(Of String)(Pt2Device.GetValue("outputs").Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries))
            If blnOn Then pins.Add(pin.ToString()) Else pins.Remove(pin.ToString())
            Return Store("outputs", pins.ToArray())
        End Function
    End Class
End Namespace

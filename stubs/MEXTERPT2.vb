' Stand-in for the terminal's input-reading library MEXTERPT2: ReadPT2 gives the numbers of the
' simulated terminal's `inputs` line one per call, starting over at the end, and 15 (all input
' lines high) when no terminal is attached.
Namespace MEXTERPT2
    Public Class PT2
        Private intNext As Integer

        Public Function ReadPT2() As UInteger
            If Not Pt2Device.Attached() Then Return 15
            Dim inputs() As String = Pt2Device.GetValue("inputs").Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            If inputs.Length = 0 Then Return 15
            intNext = intNext Mod inputs.Length
            intNext += 1
            Return CUInt(inputs(intNext - 1))
        End Function
    End Class
End Namespace

' Stand-in: the simulated EST-PT2 terminal that the SimpleIO and MEXTERPT2 stand-ins share.
' It is a text file of key=value lines whose path is in the environment variable PT2_DEVICE;
' no variable or no file means that no terminal is attached.
Imports System.IO

Friend Module Pt2Device
    Friend Function Attached() As Boolean
        Dim strPath As String = Environment.GetEnvironmentVariable("PT2_DEVICE")
        Return Not String.IsNullOrEmpty(strPath) AndAlso File.Exists(strPath)
    End Function

    Friend Function GetValue(ByVal strKey As String) As String
        For Each strLine As String In File.ReadAllLines(Environment.GetEnvironmentVariable("PT2_DEVICE"))
            If strLine.StartsWith(strKey & "=") Then Return strLine.Substring(strKey.Length + 1)
        Next
        Return ""
    End Function

    Friend Sub SetValue(ByVal strKey As String, ByVal strValue As String)
        Dim strPath As String = Environment.GetEnvironmentVariable("PT2_DEVICE")
        Dim lines As New List(Of String)(File.ReadAllLines(strPath))
        lines.RemoveAll(Function(l) l.StartsWith(strKey & "="))
        lines.Add(strKey & "=" & strValue)
        File.WriteAllLines(strPath, lines)
    End Sub
End Module

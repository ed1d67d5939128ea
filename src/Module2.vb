''' <summary>
''' Imports the Win32 SetWindowPos function, with flags that keep a window's size or position.
''' </summary>
Module Module2
    Public Declare Function SetWindowPos Lib "user32" (ByVal hwnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer

    Public Const SWP_NOSIZE As Short = &H1
    Public Const SWP_NOMOVE As Short = &H2
End Module

Module Module2
    Public Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Long, ByVal hWndInsertAfter As Long, ByVal X As Long, ByVal Y As Long, ByVal cx As Long, ByVal cy As Long, ByVal wFlags As Long) As Long

    ''' <summary>
    ''' SetWindowPos flag to keep the current size, ignoring cx and cy.
    ''' </summary>
    Public Const SWP_NOSIZE As Short = &H1
    ''' <summary>
    ''' SetWindowPos flag to keep the current position, ignoring X and Y.
    ''' </summary>
    Public Const SWP_NOMOVE As Short = &H2
End Module

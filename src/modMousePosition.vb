''' <summary>
''' Declares the Win32 GetCursorPos call, which fills a POINTAPI with the screen cursor position.
''' </summary>
Module modMousePosition
    ''' <summary>
    ''' Returns nonzero on success; lpPoint holds screen, not client, coordinates.
    ''' </summary>
    Public Declare Function GetCursorPos Lib "user32.dll" (ByRef lpPoint As POINTAPI) As Integer
    Public Structure POINTAPI
        Dim X As Integer
        Dim Y As Integer
    End Structure
End Module

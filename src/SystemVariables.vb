''' <summary>Windows constants and calls that the forms use to give a window its owner.</summary>
Public Module SystemVariables
    ''' <summary>SetWindowLong's index of a window's owner.</summary>
    Public Const GWL_HWNDPARENT As Integer = -8

    Public Declare Ansi Function SetWindowLong Lib "user32" Alias "SetWindowLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
End Module

Namespace ELROVEX
''' <summary>
''' Windows API 与 VB 运行库的薄包装。窗体里 Left、Right 指窗体的位置，故字符串函数经此取用。
''' </summary>
Module VBAPI
    ''' <summary>
    ''' Handles are taken as 32-bit Integer values, which is how callers pass them, for example
    ''' Me.Handle.ToInt32 and AcadHwnd.
    ''' </summary>
    Public Declare Function SetParent Lib "user32" (ByVal hWndChild As Integer, ByVal hWndNewParent As Integer) As Integer
    Public Declare Function GetParent Lib "user32" (ByVal hwnd As Integer) As Integer
    Private Declare Function SetForegroundWindow Lib "user32" (ByVal hwnd As Integer) As Integer

    ''' <summary>
    ''' 把 AutoCAD 窗口（或其他窗口）调到前台
    ''' </summary>
    Public Sub ForceForegroundWindow(ByVal hwnd As Integer)
        SetForegroundWindow(hwnd)
    End Sub
    Public Sub DoEvents()
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Forwards to Strings.Left: a Length longer than the string returns the whole string, and a
    ''' negative Length raises an error. Right works the same way from the end.
    ''' </summary>
    Public Function Left(ByVal Str As String, ByVal Length As Integer) As String
        Return Strings.Left(Str, Length)
    End Function
    Public Function Right(ByVal Str As String, ByVal Length As Integer) As String
        Return Strings.Right(Str, Length)
    End Function
End Module
End Namespace

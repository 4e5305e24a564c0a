Namespace AutoCAD
''' <summary>
''' 文档，带有命令事件
''' </summary>
Public Interface AcadDocument
    Inherits IAcadDocument
    ''' <summary>
    ''' Handlers receive the command name, so one handler can branch on which command ran.
    ''' </summary>
    Event BeginCommand(ByVal CommandName As String)
    Event EndCommand(ByVal CommandName As String)
    Event BeginLisp(ByVal FirstLine As String)
End Interface
End Namespace

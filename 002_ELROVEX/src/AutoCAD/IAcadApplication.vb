Namespace AutoCAD
''' <summary>
''' AutoCAD 应用程序
''' </summary>
Public Interface IAcadApplication
    ReadOnly Property ActiveDocument() As AcadDocument
    ''' <summary>
    ''' 主窗口句柄
    ''' </summary>
    ReadOnly Property HWND32() As Integer
    ReadOnly Property Application() As AcadApplication
    ReadOnly Property MenuGroups() As AcadMenuGroups
    ReadOnly Property MenuBar() As AcadMenuBar
    ''' <summary>
    ''' 按 ProgID 取得一个附加接口对象（如 Visual LISP 的 VL.Application.16）
    ''' </summary>
    Function GetInterfaceObject(ByVal ProgID As String) As Object
End Interface
End Namespace

Namespace AutoCAD
''' <summary>
''' 菜单栏上的菜单
''' </summary>
Public Interface AcadMenuBar
    ReadOnly Property Count() As Integer
End Interface
End Namespace

Namespace AutoCAD
''' <summary>
''' 块定义（图块表中的一项）
''' </summary>
Public Interface AcadBlock
    Inherits IAcadBlock
End Interface
End Namespace

Namespace AutoCAD
''' <summary>
''' 模型空间
''' </summary>
Public Interface AcadModelSpace
    Inherits IAcadModelSpace
End Interface
End Namespace

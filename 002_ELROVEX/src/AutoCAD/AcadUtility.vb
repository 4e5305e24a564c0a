Namespace AutoCAD
''' <summary>
''' 实用对象
''' </summary>
Public Interface AcadUtility
    Inherits IAcadUtility
End Interface
End Namespace

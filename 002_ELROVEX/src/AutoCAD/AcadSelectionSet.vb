Namespace AutoCAD
''' <summary>
''' 选择集
''' </summary>
Public Interface AcadSelectionSet
    Inherits IAcadSelectionSet
End Interface
End Namespace

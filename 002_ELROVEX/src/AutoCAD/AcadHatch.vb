Namespace AutoCAD
''' <summary>
''' 图案填充
''' </summary>
Public Interface AcadHatch
    Inherits AcadEntity
End Interface
End Namespace

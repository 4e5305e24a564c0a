Namespace AutoCAD
''' <summary>
''' 属性定义的模式
''' </summary>
Public Enum AcAttributeMode
    acAttributeModeNormal = 0
End Enum
End Namespace

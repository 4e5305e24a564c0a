Namespace AutoCAD
''' <summary>
''' 选择集的选择方式
''' </summary>
Public Enum AcSelect
    acSelectionSetAll = 5
End Enum
End Namespace

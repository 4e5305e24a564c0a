Namespace AutoCAD
''' <summary>
''' 块参照
''' </summary>
Public Interface AcadBlockReference
    Inherits AcadEntity
    ReadOnly Property Name() As String
    Property InsertionPoint() As Object
    ''' <summary>
    ''' 块参照的属性对象数组
    ''' </summary>
    Function GetAttributes() As Object
    ''' <summary>
    ''' 分解：返回块中各对象在插入点处的副本数组
    ''' </summary>
    Function Explode() As Object
End Interface
End Namespace

Namespace AutoCAD
''' <summary>
''' 块表
''' </summary>
Public Interface AcadBlocks
    ''' <summary>
    ''' 以插入基点和名称新建块定义
    ''' </summary>
    Function Add(ByVal InsertionPoint As Object, ByVal Name As String) As AcadBlock
End Interface
End Namespace

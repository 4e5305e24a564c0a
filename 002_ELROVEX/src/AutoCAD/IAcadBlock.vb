Namespace AutoCAD
''' <summary>
''' 块定义；模型空间也是一个块
''' </summary>
Public Interface IAcadBlock
    ''' <summary>
    ''' Points are Object-typed coordinate arrays; the beam commands pass three-element Double
    ''' arrays filled from GetPoint results.
    ''' </summary>
    Function AddLine(ByVal StartPoint As Object, ByVal EndPoint As Object) As AcadLine
    Function AddCircle(ByVal Center As Object, ByVal Radius As Double) As AcadCircle
    ''' <summary>
    ''' 添加属性定义
    ''' </summary>
    Function AddAttribute(ByVal Height As Double, ByVal Mode As AcAttributeMode, ByVal Prompt As String, ByVal InsertionPoint As Object, ByVal Tag As String, ByVal Value As String) As Object
End Interface
End Namespace

Imports System.Reflection

Namespace AutoCAD
''' <summary>
''' 图层表；Item 按序号或名称取图层
''' </summary>
<DefaultMember("Item")> _
Public Interface AcadLayers
    Inherits IEnumerable
    ''' <summary>
    ''' Index is typed Object so one member can take either a numeric position or a layer name.
    ''' </summary>
    Function Item(ByVal Index As Object) As AcadLayer
    ReadOnly Property Count() As Integer
    ''' <summary>
    ''' 添加图层；已有同名图层时返回该图层
    ''' </summary>
    Function Add(ByVal Name As String) As AcadLayer
End Interface
End Namespace

Namespace AutoCAD
''' <summary>
''' 三维多段线
''' </summary>
Public Interface Acad3DPolyline
    Inherits AcadEntity
    ''' <summary>
    ''' 顶点坐标，每个顶点三个值 x, y, z
    ''' </summary>
    Property Coordinates() As Object
    Property Closed() As Boolean
    ReadOnly Property Length() As Double
    Sub AppendVertex(ByVal Point As Object)
End Interface
End Namespace

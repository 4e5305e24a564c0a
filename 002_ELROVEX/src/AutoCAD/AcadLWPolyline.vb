Namespace AutoCAD
''' <summary>
''' 轻量多段线
''' </summary>
Public Interface AcadLWPolyline
    Inherits AcadEntity
    ''' <summary>
    ''' 顶点坐标，每个顶点两个值 x, y
    ''' </summary>
    Property Coordinates() As Object
    Property Closed() As Boolean
    ReadOnly Property Area() As Double
    ReadOnly Property Length() As Double
    Sub AddVertex(ByVal Index As Integer, ByVal Point As Object)
End Interface
End Namespace

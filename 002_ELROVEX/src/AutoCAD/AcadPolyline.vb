Namespace AutoCAD
''' <summary>
''' 二维多段线
''' </summary>
Public Interface AcadPolyline
    Inherits AcadEntity
    ''' <summary>
    ''' 顶点坐标，每个顶点三个值 x, y, z
    ''' </summary>
    Property Coordinates() As Object
End Interface
End Namespace

Namespace AutoCAD
''' <summary>
''' 圆弧；角度为弧度
''' </summary>
Public Interface AcadArc
    Inherits AcadEntity
    Property Center() As Object
    Property Radius() As Double
    Property StartAngle() As Double
    Property EndAngle() As Double
    ReadOnly Property StartPoint() As Object
    ReadOnly Property EndPoint() As Object
    ''' <summary>
    ''' ArcLength is measured along the curve, and the beam commands divide it by 1000 before
    ''' multiplying by section heights.
    ''' </summary>
    ReadOnly Property ArcLength() As Double
End Interface
End Namespace

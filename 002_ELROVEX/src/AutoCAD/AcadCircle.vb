Namespace AutoCAD
''' <summary>
''' 圆
''' </summary>
Public Interface AcadCircle
    Inherits AcadEntity
    Property Center() As Object
    ''' <summary>
    ''' Circumference is read-only, so size comes from the radius given to AddCircle.
    ''' </summary>
    ReadOnly Property Circumference() As Double
End Interface
End Namespace

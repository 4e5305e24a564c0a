Namespace AutoCAD
''' <summary>
''' 直线
''' </summary>
Public Interface AcadLine
    Inherits AcadEntity
    Property StartPoint() As Object
    Property EndPoint() As Object
    ''' <summary>
    ''' Length is in drawing units, which the beam commands treat as millimetres and divide by 1000.
    ''' </summary>
    ReadOnly Property Length() As Double
End Interface
End Namespace

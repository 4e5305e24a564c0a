Namespace AutoCAD
''' <summary>
''' 单行文字
''' </summary>
Public Interface AcadText
    Inherits AcadEntity
    Property TextString() As String
    Property StyleName() As String
    Property Height() As Double
    Property Rotation() As Double
    Property Thickness() As Double
    ''' <summary>
    ''' Moving away from left alignment makes TextAlignmentPoint the anchor, so the beam commands
    ''' set that point straight afterwards to the same coordinates.
    ''' </summary>
    Property Alignment() As AcAlignment
    Property InsertionPoint() As Object
    ''' <summary>
    ''' 对齐点；对齐方式不是左对齐时文字由此点定位
    ''' </summary>
    Property TextAlignmentPoint() As Object
End Interface
End Namespace

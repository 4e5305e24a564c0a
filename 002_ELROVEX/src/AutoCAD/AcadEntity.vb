Namespace AutoCAD
''' <summary>
''' 图形对象（各实体的共同成员）
''' </summary>
Public Interface AcadEntity
    ''' <summary>
    ''' The beam panel compares this with "AcDbPolyline", "AcDbLine" and "AcDbArc" before treating a
    ''' picked entity as that type.
    ''' </summary>
    ReadOnly Property ObjectName() As String
    ReadOnly Property Handle() As String
    Property Layer() As String
    ''' <summary>
    ''' AutoCAD 颜色索引号
    ''' </summary>
    Property color() As ACAD_COLOR
    Property Linetype() As String
    Property Lineweight() As ACAD_LWEIGHT
    ''' <summary>
    ''' 包围盒的两个角点
    ''' </summary>
    Sub GetBoundingBox(ByRef MinPoint As Object, ByRef MaxPoint As Object)
    Sub Update()
    ''' <summary>
    ''' Sloped-beam annotation deletes its temporary flat polyline with this once the text is
    ''' placed.
    ''' </summary>
    Sub Delete()
End Interface
End Namespace

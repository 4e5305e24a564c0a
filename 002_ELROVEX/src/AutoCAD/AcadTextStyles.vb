Namespace AutoCAD
''' <summary>
''' 文字样式表
''' </summary>
Public Interface AcadTextStyles
    ''' <summary>
    ''' Returns the style for Name; its font and width are then set through AcadTextStyle.
    ''' </summary>
    Function Add(ByVal Name As String) As AcadTextStyle
End Interface
End Namespace

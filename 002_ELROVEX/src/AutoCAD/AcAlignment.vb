Namespace AutoCAD
''' <summary>
''' 文字对齐方式
''' </summary>
Public Enum AcAlignment
    ''' <summary>
    ''' Values passed to AcadText.Alignment; gaps between the numbers are intentional.
    ''' </summary>
    acAlignmentLeft = 0
    acAlignmentCenter = 1
    ''' <summary>
    ''' The beam panel uses Middle for opening deductions placed at a picked point.
    ''' </summary>
    acAlignmentMiddle = 4
    acAlignmentBottomLeft = 12
End Enum
End Namespace

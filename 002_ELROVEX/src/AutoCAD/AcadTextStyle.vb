Namespace AutoCAD
''' <summary>
''' 文字样式
''' </summary>
Public Interface AcadTextStyle
    ReadOnly Property Name() As String
    Property Width() As Double
    Property ObliqueAngle() As Double
    ''' <summary>
    ''' SetFont takes by value the same five arguments that GetFont hands back ByRef; Charset and
    ''' PitchAndFamily are Windows font settings.
    ''' </summary>
    Sub SetFont(ByVal Typeface As String, ByVal Bold As Boolean, ByVal Italic As Boolean, ByVal Charset As Integer, ByVal PitchAndFamily As Integer)
    Sub GetFont(ByRef Typeface As String, ByRef Bold As Boolean, ByRef Italic As Boolean, ByRef Charset As Integer, ByRef PitchAndFamily As Integer)
End Interface
End Namespace

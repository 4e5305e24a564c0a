Imports System.Reflection
Imports System.Runtime.InteropServices

Namespace AutoCAD
''' <summary>
''' The Guid must match the library's interface ID for this type to bind. Every point
''' argument travels as a VARIANT (MarshalAs Struct) and should be a Double array. AddLine takes {x,
''' y, z} for each end. AddPolyline and Add3DPoly take three values per vertex and
''' AddLightWeightPolyline takes two, so a triangle is nine or six Doubles. AddArc angles, like the
''' InsertBlock rotation, are in radians.
''' </summary>
<ComImport()> _
<Guid("3816ECCF-7721-442A-A47A-D951C781B0A9")> _
<DefaultMember("Item")> _
Public Interface IAcadModelSpace
    Inherits IAcadBlock

    ''' <summary>
    ''' DispId 0 is the default member named in DefaultMember, so modelSpace(i) calls Item. Index is
    ''' a VARIANT, so an integer position below Count passes through unchanged.
    ''' </summary>
    <DispId(0)> Function Item(<[In](), MarshalAs(UnmanagedType.[Struct])> ByVal Index As [Object]) As AcadEntity
    ''' <summary>
    ''' 集合中的对象数目
    ''' </summary>
    <DispId(1536)> ReadOnly Property Count() As Integer

    ''' <summary>
    ''' 添加一个三维多段线
    ''' </summary>
    ''' <param name="PointsArray">多段线的顶点坐标</param>
    <DispId(1542)> Function Add3DPoly(<[In](), MarshalAs(UnmanagedType.[Struct])> ByVal PointsArray As [Object]) As Acad3DPolyline

    ''' <summary>
    ''' 添加弧（圆的一部分）
    ''' </summary>
    ''' <param name="Center">圆弧的中心点坐标</param>
    ''' <param name="Radius">圆弧的半径</param>
    ''' <param name="StartAngle">圆弧的起始角度</param>
    ''' <param name="EndAngle">圆弧的结束角度</param>
    <DispId(1543)> Function AddArc(<[In](), MarshalAs(UnmanagedType.[Struct])> ByVal Center As [Object], <[In]()> ByVal Radius As Double, <[In]()> ByVal StartAngle As Double, <[In]()> ByVal EndAngle As Double) As AcadArc

    ''' <summary>
    ''' 添加轻量多段线
    ''' </summary>
    ''' <param name="VerticesList">轻量多段线的坐标点</param>
    <DispId(1563)> Function AddLightWeightPolyline(<[In](), MarshalAs(UnmanagedType.[Struct])> ByVal VerticesList As [Object]) As AcadLWPolyline

    ''' <summary>
    ''' 添加多段线 
    ''' </summary>
    ''' <param name="VerticesList">多段线的顶点坐标</param>
    <DispId(1564)> Function AddPolyline(<[In](), MarshalAs(UnmanagedType.[Struct])> ByVal VerticesList As [Object]) As AcadPolyline

    ''' <summary>
    ''' 添加单行文字对象
    ''' </summary>
    ''' <param name="TextString">文字字符串</param>
    ''' <param name="InsertionPoint">文字的插入点坐标</param>
    ''' <param name="Height">文字高度</param>
    <DispId(1572)> Function AddText(<[In](), MarshalAs(UnmanagedType.BStr)> ByVal TextString As String, <[In](), MarshalAs(UnmanagedType.[Struct])> ByVal InsertionPoint As [Object], <[In]()> ByVal Height As Double) As AcadText

    ''' <summary>
    ''' 插入块
    ''' </summary>
    ''' <param name="InsertionPoint">指定块插入点坐标</param>
    ''' <param name="Name">指定块名称或者在库中的文件名</param>
    ''' <param name="Xscale">指定沿Ｘ轴方向的比例因子</param>
    ''' <param name="Yscale">指定沿Ｙ轴方向的比例因子</param>
    ''' <param name="Zscale">指定沿Ｚ轴方向的比例因子</param>
    ''' <param name="Rotation">指定插入时的旋转角度(弧度)</param>
    ''' <param name="Password">指定密码，前提是块已经创建密码，否则为Nothing</param>
    <DispId(1578)> Function InsertBlock(<[In](), MarshalAs(UnmanagedType.[Struct])> ByVal InsertionPoint As [Object], <[In](), MarshalAs(UnmanagedType.BStr)> ByVal Name As String, <[In]()> ByVal Xscale As Double, <[In]()> ByVal Yscale As Double, <[In]()> ByVal Zscale As Double, <[In]()> ByVal Rotation As Double, <[In](), MarshalAs(UnmanagedType.[Struct])> Optional ByVal Password As [Object] = Nothing) As AcadBlockReference

    ''' <summary>
    ''' 添加一个向量填充的实体 
    ''' </summary>
    ''' <param name="PatternType">填充图案类型   
    ''' acHatchPatternTypePredefined预定义填充图案
    ''' acHatchPatternTypeUserDefined 用户定义填充图案
    ''' acHatchPatternTypeCustom自定义填充图案</param>
    ''' <param name="PatternName">指定的PatternType中的预定义图案，或已加载到图形中的自定义图案名称</param>
    ''' <param name="Associativity">填充对象时是否具有关联性</param>
    ''' <param name="HatchObjectType">创建填充对象时的对象类型的可选参数，若为True则创建多段线，False则创建区域</param>
    <DispId(1579)> Function AddHatch(<[In]()> ByVal PatternType As Integer, <[In](), MarshalAs(UnmanagedType.BStr)> ByVal PatternName As String, <[In]()> ByVal Associativity As Boolean, <[In](), MarshalAs(UnmanagedType.[Struct])> Optional ByVal HatchObjectType As [Object] = Nothing) As AcadHatch

    ''' <summary>
    ''' 添加线 
    ''' </summary>
    ''' <param name="StartPoint">线的起点坐标</param>
    ''' <param name="EndPoint">线的终点坐标</param>
    <DispId(1581)> Function AddLine(<[In](), MarshalAs(UnmanagedType.[Struct])> ByVal StartPoint As [Object], <[In](), MarshalAs(UnmanagedType.[Struct])> ByVal EndPoint As [Object]) As AcadLine

End Interface
End Namespace

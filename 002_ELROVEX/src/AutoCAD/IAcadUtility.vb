Imports System.Runtime.InteropServices

Namespace AutoCAD
''' <summary>
''' This interface inherits nothing, and its DispIds come from the library's type information, so
''' renumbering them sends late-bound calls to the wrong members. Bits set by InitializeUserInput
''' govern only the next input request. GetPoint and GetEntity return the point as a VARIANT holding
''' a Double array of X, Y, Z. A cancelled prompt surfaces as a COM exception rather than an empty
''' result.
''' </summary>
<ComImport()> _
<Guid("9F8DEF7D-3BC0-475D-8FEF-CE8765B253A0")> _
Public Interface IAcadUtility
    ''' <summary>
    ''' 设置要在下一个输入请求中处理的数据的类型
    ''' </summary>
    ''' <param name="Bits">一个或多个位码值，可以对其进行相加或 OR 计算</param>
    ''' <param name="KeyWordList">返回关键字（可选）</param>
    <DispId(&H60020005)> _
    Sub InitializeUserInput( _
        <[In]> ByVal Bits As Integer, _
        <[In], MarshalAs(UnmanagedType.Struct)> Optional ByVal KeyWordList As [Object] = Nothing)
    ''' <summary>
    ''' 请求文本输入字符串，例如在命令提示自定义命令时。如输入了以前使用 InitializeUserInput 定义的关键字字符串，则由 GetInput 方法返回。
    ''' </summary>
    <DispId(&H60020008)> _
    Function GetInput() As String
    ''' <summary>
    ''' 接受两个点，计算它们的相对角度，然后返回第一个点到第二个点的角度值。
    ''' </summary>
    ''' <param name="StartPoint">图形第一个点的坐标值</param>
    ''' <param name="EndPoint">图形第二个点的坐标值</param>
    <DispId(&H6002000C)> _
    Function AngleFromXAxis( _
        <[In], MarshalAs(UnmanagedType.Struct)> ByVal StartPoint As [Object], _
        <[In], MarshalAs(UnmanagedType.Struct)> ByVal EndPoint As [Object]) As Double
    ''' <summary>
    ''' 使用与 InitializeUserInput 方法通过 Bits 参数设置的相同位码定义来请求坐标值输入，然后返回所请求输入的结果。
    ''' </summary>
    ''' <param name="Point">基点（可选）作为坐标值的 Double 型数组，如果坐标是二维的，则为一个由两个元素组成的数组，如果坐标是三维的，则为一个由三个元素组成的数组。</param>
    ''' <param name="Prompt">提示用户进行选择的字符串</param>
    <DispId(&H60020010)> _
    Function GetPoint( _
        <[In], MarshalAs(UnmanagedType.Struct)> Optional ByVal Point As [Object] = Nothing, _
        <[In], MarshalAs(UnmanagedType.Struct)> Optional ByVal Prompt As [Object] = Nothing) As [Object]
    ''' <summary>
    ''' 请求用户输入实体
    ''' </summary>
    ''' <param name="Object">输入的实体对象</param>
    ''' <param name="PickedPoint">实体与用于选择实体的点对齐的位置</param>
    ''' <param name="Prompt">提示用户选择的字符串</param>
    <DispId(&H60020013)> _
    Sub GetEntity( _
        <[Out], MarshalAs(UnmanagedType.IDispatch)> ByRef [Object] As [Object], _
        <[Out], MarshalAs(UnmanagedType.Struct)> ByRef PickedPoint As [Object], _
        <[In], MarshalAs(UnmanagedType.Struct)> Optional ByVal Prompt As [Object] = Nothing)
    ''' <summary>
    ''' 在当前光标位置显示消息。
    ''' </summary>
    ''' <param name="Message">抛出的消息</param>
    <DispId(&H60020014)> _
    Sub Prompt( _
        <[In], MarshalAs(UnmanagedType.BStr)> ByVal Message As [String])
End Interface
End Namespace

Imports System.Runtime.InteropServices

Namespace AutoCAD
''' <summary>
''' This copy of the document interface binds only while its Guid equals
''' the automation library's interface ID. It extends IAcadDatabase, so database members apply to a
''' document too.
''' </summary>
<ComImport()> _
<Guid("849850B8-84BA-44A4-ADF5-C7FE74F111FC")> _
Public Interface IAcadDocument
    Inherits IAcadDatabase
    ''' <summary>
    ''' 文档的模型空间中的对象
    ''' </summary>
    <DispId(1)> ReadOnly Property ModelSpace() As AcadModelSpace
    ''' <summary>
    ''' Holds the block definitions; a name passed to InsertBlock refers into this table.
    ''' </summary>
    <DispId(3)> ReadOnly Property Blocks() As AcadBlocks
    ''' <summary>
    ''' 拷贝对象到其他布局（包括块）
    ''' </summary>
    ''' <param name="Objects">对象集合</param>
    ''' <param name="Owner">所有者（布局或块）</param>
    ''' <param name="IdPairs">指向原始对象和新对象信息的数组</param>
    <DispId(4)> Function CopyObjects(<[In](), MarshalAs(UnmanagedType.Struct)> Objects As Object, <[In](), MarshalAs(UnmanagedType.Struct)> Optional ByVal Owner As [Object] = Nothing, <[In](), Out(), MarshalAs(UnmanagedType.Struct)> Optional ByRef IdPairs As [Object] = Nothing) As Object
    ''' <summary>
    ''' 文档中的图层
    ''' </summary>
    <DispId(7)> ReadOnly Property Layers() As AcadLayers
    ''' <summary>
    ''' 文档中的文字样式
    ''' </summary>
    <DispId(11)> ReadOnly Property TextStyles() As AcadTextStyles
    ''' <summary>
    ''' 当前图层
    ''' </summary>
    <DispId(24)> Property ActiveLayer() As AcadLayer
    ''' <summary>
    ''' 当前文字样式
    ''' </summary>
    <DispId(27)> Property ActiveTextStyle() As AcadTextStyle
    ''' <summary>
    ''' 选择集
    ''' </summary>
    <DispId(32)> ReadOnly Property SelectionSets() As AcadSelectionSets
    ''' <summary>
    ''' 实用对象
    ''' </summary>
    <DispId(41)> ReadOnly Property Utility As AcadUtility
    ''' <summary>
    ''' 将命令发送到命令行
    ''' </summary>
    ''' <param name="Command">命令字符串</param>
    <DispId(63)> Sub SendCommand(<[In](), MarshalAs(UnmanagedType.BStr)> Command As String)
    <DispId(64)> ReadOnly Property HWND() As Long
    ''' <summary>
    ''' 父应用程序
    ''' </summary>
    <DispId(66)> ReadOnly Property Application() As IAcadApplication
End Interface
End Namespace

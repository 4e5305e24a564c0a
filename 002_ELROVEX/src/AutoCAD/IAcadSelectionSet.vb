Imports System.Reflection
Imports System.Runtime.InteropServices

Namespace AutoCAD
''' <summary>
''' Inheriting IEnumerable lets For Each walk the entities, and DispId 0 makes Item the default
''' member. FilterType and FilterData in Select and SelectOnScreen are parallel arrays of equal
''' length, one DXF group code per datum; for example, code 0 with "LINE" keeps only lines. Name is
''' this set's key within the document's SelectionSets.
''' </summary>
<ComImport()> _
<DefaultMember("Item")> _
<Guid("489F6D49-0903-4EED-87EB-D1A7284539D5")> _
Public Interface IAcadSelectionSet
    Inherits IEnumerable

    ''' <summary>
    ''' 对象集合中指定编号的实体
    ''' </summary>
    ''' <param name="Index">指定的对象编号</param>
    <DispId(0)> Function Item(<[In](), MarshalAs(UnmanagedType.[Struct])> ByVal Index As [Object]) As AcadEntity
    ''' <summary>
    ''' Count 属性
    ''' </summary>
    <DispId(1)> ReadOnly Property Count() As Integer
    ''' <summary>
    ''' 当前选择集的应用程序定义名称
    ''' </summary>
    <DispId(2)> ReadOnly Property Name() As String
    ''' <summary>
    ''' 擦除指定图形中的当前选择集
    ''' </summary>
    <DispId(4)> Sub [Erase]()

    ''' <summary>
    ''' 添加实体到选择集中。
    ''' </summary>
    <DispId(7)> Sub AddItems(<[In](), MarshalAs(UnmanagedType.[Struct])> ByVal pSelSet As [Object])

    ''' <summary>
    ''' 从当前选择集删除一个或多个对象
    ''' </summary>
    ''' <param name="Objects">选择集中要删除的对象集合</param>
    <DispId(8)> Sub RemoveItems(<[In](), MarshalAs(UnmanagedType.[Struct])> ByVal Objects As [Object])

    ''' <summary>
    ''' 清除选择集
    ''' </summary>
    <DispId(9)> Sub Clear()

    ''' <summary>
    ''' 允许以不同的方式选择CAD中的实体并返回已选择的实体，具体模式则由其参数指定.如果在未提供所有参数的情况下使用 Select 方法，则需要执行交互式选择或窗口选择。
    ''' </summary>
    ''' <param name="Mode">选择模式</param>
    ''' <param name="Point1">窗口的第一个角点或交叉点选择的第一个点</param>
    ''' <param name="Point2">窗口的第二个角或交叉点</param>
    ''' <param name="FilterType">定义用于筛选选择集的组码类型的数组</param>
    ''' <param name="FilterData">定义用于筛选选择集的组码数据的数组，其元素必须与filterType数组中的元素类型匹配</param>
    <DispId(10)> Sub [Select](<[In]()> ByVal Mode As AcSelect, <[In](), MarshalAs(UnmanagedType.[Struct])> Optional ByVal Point1 As [Object] = Nothing, <[In](), MarshalAs(UnmanagedType.[Struct])> Optional ByVal Point2 As [Object] = Nothing, <[In](), MarshalAs(UnmanagedType.[Struct])> Optional ByVal FilterType As [Object] = Nothing, <[In](), MarshalAs(UnmanagedType.[Struct])> Optional ByVal FilterData As [Object] = Nothing)

    ''' <summary>
    ''' 允许使用对话窗口选择二选择集中的对象
    ''' </summary>
    ''' <param name="FilterType">定义用于筛选选择集的组码类型的数组（可选）.如果除了要传递第二个参数外，还要传递第一个参数，则必须要传递第一个参数</param>
    ''' <param name="FilterData">定义用于筛选选择集的组码数据的数组，其元素必须与filterType数组中的元素类型匹配.如果除了要传递第一个数组外，还要传递第二个数组，则必须要传递第二个数组（可选）</param>
    <DispId(13)> Sub SelectOnScreen(<[In](), MarshalAs(UnmanagedType.[Struct])> Optional ByVal FilterType As [Object] = Nothing, <[In](), MarshalAs(UnmanagedType.[Struct])> Optional ByVal FilterData As [Object] = Nothing)
    ''' <summary>
    ''' 删除选择集中的所有对象，并擦除所有已删除的图元
    ''' </summary>
    <DispId(14)> Sub Delete()

End Interface
End Namespace

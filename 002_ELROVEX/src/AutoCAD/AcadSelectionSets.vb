Namespace AutoCAD
''' <summary>
''' 选择集集合
''' </summary>
Public Interface AcadSelectionSets
    Inherits IEnumerable
    ''' <summary>
    ''' The returned set starts empty and is filled by a later selection call.
    ''' </summary>
    Function Add(ByVal Name As String) As AcadSelectionSet
End Interface
End Namespace

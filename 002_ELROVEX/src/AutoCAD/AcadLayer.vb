Namespace AutoCAD
''' <summary>
''' 图层
''' </summary>
Public Interface AcadLayer
    ReadOnly Property Name() As String
    ''' <summary>
    ''' LayerOn hides the layer, and Lock keeps its entities from being edited.
    ''' </summary>
    Property LayerOn() As Boolean
    Property Lock() As Boolean
End Interface
End Namespace

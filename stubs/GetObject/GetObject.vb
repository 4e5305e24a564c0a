' Stand-in for the VB runtime's GetObject(, ProgId), which needs COM to attach to a running
' AutoCAD and raises error 429 without it. It hands back the one running instance of the class,
' created through CreateObject (which finds the AutoCAD stand-in by its ProgId) the first time.
Public Module RunningObjects
    Private ReadOnly Running As New Dictionary(Of String, Object)

    Public Function GetObject(Optional ByVal PathName As String = Nothing, Optional ByVal [Class] As String = Nothing) As Object
        If Not Running.ContainsKey([Class]) Then Running([Class]) = CreateObject([Class])
        Return Running([Class])
    End Function
End Module

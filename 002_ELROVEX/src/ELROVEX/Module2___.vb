Namespace ELROVEX
Module Module2选择集
    Sub Cjxzj()
        ' Removes an existing set named sset0 first so Add is not given a name already in the
        ' collection; Sset then holds the new empty set.
        Thisdrawing = AcadApp.ActiveDocument
        '如果已经存在"sset0",则先删除
        For Each Sset In Thisdrawing.SelectionSets
            If Sset.Name = "sset0" Then
                Sset.Delete()
                Exit For
            End If
        Next
        '创建名为"sset0"的选择集
        Sset = Thisdrawing.SelectionSets.Add("sset0")
    End Sub
    ''' <summary>
    ''' Same steps for sset1, leaving the new set in Sset1.
    ''' </summary>
    Sub Cjxzj1()
        Thisdrawing = AcadApp.ActiveDocument
        '如果已经存在"sset1",则先删除
        For Each Sset1 In Thisdrawing.SelectionSets
            If Sset1.Name = "sset1" Then
                Sset1.Delete()
                Exit For
            End If
        Next
        '创建名为"sset1"的选择集
        Sset1 = Thisdrawing.SelectionSets.Add("sset1")
    End Sub
    Function axEnt2lspEnt(ByVal entObj As AutoCAD.AcadEntity) As String
        Dim hdl As String, lspEnt As String
        hdl = entObj.Handle
        ' For handle 2F this yields (handent "2F"); Chr(34) supplies the quotes.
        axEnt2lspEnt = "(handent " & Chr(34) & hdl & Chr(34) & ")"
    End Function
    Function axSSet2lspEnts(ByVal SSet As AutoCAD.AcadSelectionSet) As String
        Dim hdl As String, lspEnt As String
        Dim i As Integer
        ' An empty set returns Nothing, the function's default value.
        If SSet.Count = 0 Then Exit Function
        hdl = SSet.Item(0).Handle
        lspEnt = "(handent " & Chr(34) & hdl & Chr(34) & ")"
        If SSet.Count > 1 Then
            For i = 1 To SSet.Count - 1
                hdl = SSet.Item(i).Handle
                ' Later handles follow a carriage return, so handles A1 and B2 give two handent
                ' expressions on separate lines.
                lspEnt = lspEnt & Chr(13) & "(handent " & Chr(34) & hdl & Chr(34) & ")"
            Next
        End If
        axSSet2lspEnts = lspEnt
    End Function
End Module
End Namespace

' Works on single-line AutoCAD text notes in the active drawing: it totals the area values they
' carry, totals them by category, numbers them per category, exports them to CSV and restores
' their colours. Each command has the user pick text on screen into the shared selection set Sset.
' It keeps only notes in the dorrezo_宋体 style on layers starting syvarix, and reads the number
' after an = or : sign. Summing turns each counted note magenta and parks its previous colour in
' Thickness, which Button6 later reads back. Button3 and Button7 share Arry1, FenLei and their two
' counters with FenLei_add and GetSumArea, so both reset all four before a pass.
Imports AutoCAD
Imports System.Runtime.InteropServices.Marshal

Namespace ELROVEX
Public Class Form6修改与数据处理
    ''' <summary>
    ''' Entries of the form "prefix,value", one per counted note in Button3. Count1 holds how many
    ''' are in use, because the array starts as ReDim(0) with one empty slot.
    ''' </summary>
    Dim Arry1() As String
    ''' <summary>
    ''' Distinct category prefixes, kept without repeats by FenLei_add. Count2 holds how many are in
    ''' use, and GetSumArea and the output loops rely on it rather than on UBound.
    ''' </summary>
    Dim FenLei() As String
    Dim Count1 As Long = 0
    Dim Count2 As Long = 0
    Dim TextLayerNm As String
    ''' <summary>
    ''' Style filter used by Button3 and Button7. The other buttons compare against the same name
    ''' written out literally.
    ''' </summary>
    Dim TextStyle As String = "dorrezo_宋体"
    Private Sub Form6修改与数据处理_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.SetBounds(0, 0, TooLBoxWidth, TooLBoxHeight)
        Me.LabJd.Text = ""
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim FormXg As New Form9修改公式
        FormXg.Show()
    End Sub
    ''' <summary>
    ''' Repeats select, sum, place total until a pick sums to zero. Each pass adds one "合计:" note on
    ''' layer syvarix-汇总图层.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim InsertPt As Object
        Dim InsertPtArray(2) As Double
        Dim Text1 As String = ""
        Dim i As Long = 0
        Dim n As Long = 0
        Dim MidNum As Double = 0
        Dim Sum As Double = 0
        Dim GroupCd(0) As Short
        Dim ValueCd(0) As Object
        Cjwzys("dorrezo_宋体", "宋体", 1, 0)
        Do
            ' Any error jumps to ErrorFlag and ends the command, including a cancelled point pick
            ' or a value CDbl cannot read.
            On Error GoTo ErrorFlag
            Call ForceForegroundWindow(AcadHwnd)
            Thisdrawing = AcadApp.ActiveDocument
            Call Cjxzj()
            Sset.Clear()
            GroupCd(0) = 0
            ValueCd(0) = "Text"
            ' Group code 0 with "Text" limits the on-screen pick to single-line TEXT entities.
            Sset.SelectOnScreen(GroupCd, ValueCd)
            n = Sset.Count
            Sum = 0
            For i = 0 To Sset.Count - 1
                TextObj = Sset.Item(i)
                Text1 = TextObj.TextString
                ' Only notes in the dorrezo_宋体 style, on a layer starting syvarix and ending 文字 that
                ' contains 面积, are summed. Notes already holding a total (containing 平方米) are
                ' never added again.
                If TextObj.StyleName <> "dorrezo_宋体" Or VBAPI.Left(TextObj.Layer, 7) <> "syvarix" Or VBAPI.Right(TextObj.Layer, 2) <> "文字" Then
                ElseIf InStr(Text1, "平方米") > 0 Then
                    Sset.RemoveItems(i)
                ElseIf InStr(TextObj.Layer, "面积") = 0 Then
                Else
                    ' "=" is tried before ":", so "A:3=12" reads 12. "卧室:12.5" has no "=" and
                    ' reads 12.5.
                    n = InStr(Text1, "=")
                    If n > 0 Then
                        MidNum = 0
                        MidNum = CDbl(Mid(Text1, n + 1))
                        Sum = Sum + MidNum
                        ' The note's current colour is parked in Thickness before it turns
                        ' magenta, so Button6 can restore it later. Magenta also marks the note as
                        ' already summed, and a note summed again keeps the colour parked first.
                        If TextObj.color <> ACAD_COLOR.acMagenta Then TextObj.Thickness = TextObj.color
                        TextObj.color = ACAD_COLOR.acMagenta
                    ElseIf InStr(Text1, ":") > 0 Then
                        n = InStr(Text1, ":")
                        MidNum = 0
                        MidNum = CDbl(Mid(Text1, n + 1))
                        Sum = Sum + MidNum
                        If TextObj.color <> ACAD_COLOR.acMagenta Then TextObj.Thickness = TextObj.color
                        TextObj.color = ACAD_COLOR.acMagenta
                    End If
                End If
                DoEvents()
            Next
            ' An empty pick or one with no qualifying notes also gives zero and ends the loop.
            If Sum = 0 Then
                Exit Do
            End If
            ' For example, 12.5 + 3.25 + 0.1234 = 15.8734 becomes "合计:15.873平方米".
            Text1 = "合计:" & Round(Sum, 3) & "平方米"
            InsertPt = Thisdrawing.Utility.GetPoint(, "指定位置")
            InsertPtArray(0) = InsertPt(0)
            InsertPtArray(1) = InsertPt(1)
            TextObj = Thisdrawing.ModelSpace.AddText(Text1, InsertPtArray, 200)
            TextObj.Alignment = AcAlignment.acAlignmentMiddle
            ' With middle alignment the text is positioned by TextAlignmentPoint, so it is set to
            ' the same picked point.
            TextObj.TextAlignmentPoint = InsertPtArray
            TextObj.Color = ACAD_COLOR.acWhite
            TextObj.StyleName = "dorrezo_宋体"
            Layerobj = Thisdrawing.Layers.Add("syvarix-汇总图层")
            TextObj.Layer = "syvarix-汇总图层"
        Loop
ErrorFlag:
    End Sub

    ''' <summary>
    ''' Groups area notes by the text before the separator and writes one total per group, stacked
    ''' upward from a picked point. It repeats until the user picks nothing or cancels the point.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim InsertPt As Object
        Dim InsertPtArray(2) As Double
        Dim Text1 As String = ""
        Dim i As Long = 0
        Dim n As Long = 0
        Dim m As Long = 0
        Dim MidNum As Double = 0
        Dim GroupCd(0) As Short
        Dim ValueCd(0) As Object
        On Error Resume Next
        Cjwzys("dorrezo_宋体", "宋体", 1, 0)
        Call ForceForegroundWindow(AcadHwnd)
        Thisdrawing = AcadApp.ActiveDocument
        Do
            Call Cjxzj()
            Sset.Clear()
            GroupCd(0) = 0
            ValueCd(0) = "Text"
            Sset.SelectOnScreen(GroupCd, ValueCd)
            m = Sset.Count
            If m = 0 Then
                Exit Sub
            End If
            ' The error state is cleared first so that only a failed or cancelled GetPoint ends
            ' the command here.
            Err.Clear()
            InsertPt = Thisdrawing.Utility.GetPoint(, "指定位置")
            If Err.Number <> 0 Then Exit Sub
            ' The shared arrays and counters are reset so totals from an earlier pass are not
            ' carried over.
            ReDim Arry1(0)
            ReDim FenLei(0)
            Count1 = 0
            Count2 = 0
            For i = 0 To Sset.Count - 1
                TextObj = Sset.Item(i)
                Text1 = TextObj.TextString
                If TextObj.StyleName <> TextStyle Or VBAPI.Left(TextObj.Layer, 7) <> "syvarix" Or VBAPI.Right(TextObj.Layer, 2) <> "文字" Then
                    Sset.RemoveItems(i)
                ElseIf InStr(Text1, "平方米") > 0 Then
                    Sset.RemoveItems(i)
                ElseIf InStr(TextObj.Layer, "面积") = 0 Then
                    Sset.RemoveItems(i)
                ElseIf InStr(Text1, ":") > 1 Or InStr(Text1, "=") > 1 Then
                    ' The prefix is cut at ":" and keeps the colon, so "卧室:12.5" gives "卧室:". A
                    ' note with only "=" gives InStr 0 and therefore an empty prefix.
                    n = InStr(Text1, ":")
                    QianZhui = VBAPI.Left(Text1, n)
                    QianZhui = QianZhui.Trim()
                    MidNum = 0
                    ' A value that is not a number leaves the note out, unmarked.
                    Err.Clear()
                    If InStr(Text1, "=") > 1 Then
                        n = InStr(Text1, "=")
                        MidNum = Trim(Mid(Text1, n + 1))
                        If Err.Number <> 0 Then GoTo MyNext
                        If TextObj.color <> ACAD_COLOR.acMagenta Then TextObj.Thickness = TextObj.color
                        TextObj.color = ACAD_COLOR.acMagenta
                    Else
                        MidNum = Trim(Mid(Text1, n + 1))
                        If Err.Number <> 0 Then GoTo MyNext
                        If TextObj.color <> ACAD_COLOR.acMagenta Then TextObj.Thickness = TextObj.color
                        TextObj.color = ACAD_COLOR.acMagenta
                    End If

                    ' The category is registered and the pair stored as "卧室:,12.5" for GetSumArea
                    ' to split on the comma.
                    Call FenLei_add(QianZhui)
                    ReDim Preserve Arry1(Count1)
                    Arry1(Count1) = QianZhui & "," & MidNum
                    Count1 = Count1 + 1
                End If
MyNext:
                DoEvents()
            Next
            m = UBound(FenLei)
            ' Sized to FenLei, which holds Count2 entries once at least one note was counted.
            Dim Arry2(m) As String
            For i = 0 To Count2 - 1
                QianZhui = FenLei(i)
                MidNum = GetSumArea(QianZhui)
                ' For example, "卧室:" with a sum of 16 becomes "卧室:16.000平方米".
                Arry2(i) = QianZhui & Format(MidNum, "0.000") & "平方米"
                DoEvents()
            Next
            LayerNm1 = "syvarix-分类分类汇总"
            Thisdrawing.Layers.Add(LayerNm1)
            InsertPtArray(0) = InsertPt(0)
            InsertPtArray(1) = InsertPt(1)
            For i = 0 To UBound(Arry2)
                Text1 = Arry2(i)
                TextObj = Thisdrawing.ModelSpace.AddText(Text1, InsertPtArray, 200)
                TextObj.Layer = LayerNm1
                TextObj.StyleName = "dorrezo_宋体"
                TextObj.Color = ACAD_COLOR.acWhite
                ' Each category line sits 3500 drawing units above the previous one.
                InsertPtArray(1) = InsertPtArray(1) + 3500
                DoEvents()
            Next
        Loop
    End Sub
    ''' <summary>
    ''' Linear search over the first Count2 entries, appending only when the prefix is new. When
    ''' Count2 is 0, ReDim Preserve FenLei(0) keeps the size and fills the initial empty slot.
    ''' </summary>
    Sub FenLei_add(ByVal QianZhui As String)
        Dim m As Long = 0
        Dim i As Long = 0
        Dim BlnFlag As Boolean = False
        On Error Resume Next
        m = UBound(FenLei)
        For i = 0 To Count2 - 1
            If FenLei(i) = QianZhui Then
                BlnFlag = True
                Exit For
            Else
                BlnFlag = False
            End If
            DoEvents()
        Next
        If Not BlnFlag Then
            ReDim Preserve FenLei(Count2)
            FenLei(Count2) = QianZhui
            Count2 = Count2 + 1
        End If
    End Sub
    ''' <summary>
    ''' Sums the values of every Arry1 entry whose prefix matches. For example, "卧室:,12.5", "厨房:,6"
    ''' and "卧室:,3.5" with "卧室:" give 16.
    ''' </summary>
    Function GetSumArea(ByVal Leixing As String) As Double
        Dim i As Long = 0
        Dim MidNum As Double = 0
        Dim SumNum As Double = 0
        Dim MidArry As Object
        Dim QianZhui1 As String
        Dim MidNum1 As String
        For i = 0 To Count1 - 1
            MidArry = Split(Arry1(i), ",")
            QianZhui1 = MidArry(0)
            MidNum1 = MidArry(1)
            If QianZhui1 = Leixing Then
                MidNum = 0
                ' The stored string is converted to Double by implicit conversion on assignment.
                MidNum = MidNum1
                SumNum = SumNum + MidNum
            End If
            DoEvents()
        Next
        GetSumArea = SumNum
    End Function

    ''' <summary>
    ''' Writes one CSV row per qualifying note as index, full note text and the value part, then a
    ''' total row. Unlike the summing commands, it does not require the layer to end with 文字.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim Text1 As String = ""
        Dim i As Long = 0
        Dim n As Long = 0
        Dim m As Long = 0
        Dim Sum As Double = 0
        Dim MidNum As Double = 0
        Dim GroupCd(0) As Short
        Dim ValueCd(0) As Object
        Dim Text2 As String = ""
        Dim Text3 As String = ""
        On Error Resume Next
        Text2 = "序号,工程量计算式,小计" & vbCrLf
        Call ForceForegroundWindow(AcadHwnd)
        Thisdrawing = AcadApp.ActiveDocument
        Call Cjxzj()
        Sset.Clear()
        GroupCd(0) = 0
        ValueCd(0) = "Text"
        Sset.SelectOnScreen(GroupCd, ValueCd)
        m = 1
        For i = 0 To Sset.Count - 1
            TextObj = Sset.Item(i)
            Text1 = TextObj.TextString
            If TextObj.StyleName <> "dorrezo_宋体" Or VBAPI.Left(TextObj.Layer, 7) <> "syvarix" Then
                Sset.RemoveItems(i)
            ElseIf InStr(Text1, "平方米") > 0 Or InStr(Text1, "立方米") > 0 Then
                Sset.RemoveItems(i)
            Else
                MidNum = 0
                If InStr(Text1, "=") > 0 Then
                    n = InStr(Text1, "=")
                    Text3 = Mid(Text1, n + 1)
                ElseIf InStr(Text1, ":") > 0 Then
                    n = InStr(Text1, ":")
                    Text3 = Mid(Text1, n + 1)
                Else
                    Text3 = ""
                End If
                ' A note with no separator adds 0 and gets an empty third column. MidNum was
                ' reset, so a value CDbl cannot read also adds nothing under Resume Next.
                If Text3 <> "" Then
                    MidNum = CDbl(Text3)
                End If
                Sum = Sum + MidNum
                Text2 = Text2 & m & "," & Text1 & "," & Text3 & vbCrLf
                m = m + 1
            End If
            DoEvents()
        Next
        ' The two empty fields place the grand total under the 小计 column.
        Text2 = Text2 & "合计:,," & Sum
        Call Ini_SaveFileDialog1()
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Fname = SaveFileDialog1.FileName
            ' False overwrites rather than appends.
            My.Computer.FileSystem.WriteAllText(Fname, Text2, False)
        End If
    End Sub
    ''' <summary>
    ''' Sums existing "…平方米" totals, such as those written by Button2 and Button3, into one grand
    ''' total on layer syvarix-平方米汇总. For example, "卧室:12.500平方米" loses its last three characters
    ''' and reads 12.5 after the colon.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim InsertPt As Object
        Dim InsertPtArray(2) As Double
        Dim Text1 As String = ""
        Dim i As Long = 0
        Dim n As Long = 0
        Dim MidNum As Double = 0
        Dim Sum As Double = 0
        Dim GroupCd(0) As Short
        Dim ValueCd(0) As Object
        On Error Resume Next
        Cjwzys("dorrezo_宋体", "宋体", 1, 0)
        Call ForceForegroundWindow(AcadHwnd)
        Thisdrawing = AcadApp.ActiveDocument
        Do
            On Error GoTo ErrorFlag
            Call Cjxzj()
            Sset.Clear()
            GroupCd(0) = 0
            ValueCd(0) = "Text"
            Sset.SelectOnScreen(GroupCd, ValueCd)
            n = Sset.Count
            Sum = 0
            For i = 0 To Sset.Count - 1
                TextObj = Sset.Item(i)
                Text1 = TextObj.TextString
                ' Only style and layer prefix are checked here, so totals on the syvarix summary
                ' layers qualify.
                If TextObj.StyleName <> "dorrezo_宋体" Or VBAPI.Left(TextObj.Layer, 7) <> "syvarix" Then
                ElseIf VBAPI.Right(Text1, 3) <> "平方米" Then
                Else
                    Text1 = Mid(Text1, 1, Len(Text1) - 3)
                    If InStr(Text1, ":") > 0 Then
                        n = InStr(Text1, ":")
                        MidNum = 0
                        MidNum = CDbl(Mid(Text1, n + 1))
                        Sum = Sum + MidNum
                    End If
                End If
                DoEvents()
            Next
            ' Unlike Button2, a zero sum ends the whole command directly.
            If Sum = 0 Then
                Exit Sub
            End If
            Text1 = "合计:" & Round(Sum, 3) & "平方米"
            InsertPt = Thisdrawing.Utility.GetPoint(, "指定位置")
            InsertPtArray(0) = InsertPt(0)
            InsertPtArray(1) = InsertPt(1)
            TextObj = Thisdrawing.ModelSpace.AddText(Text1, InsertPtArray, 200)
            TextObj.Alignment = AcAlignment.acAlignmentMiddle
            TextObj.TextAlignmentPoint = InsertPtArray
            TextObj.Color = ACAD_COLOR.acWhite
            TextObj.StyleName = "dorrezo_宋体"
            Layerobj = Thisdrawing.Layers.Add("syvarix-平方米汇总")
            TextObj.Layer = "syvarix-平方米汇总"
        Loop
ErrorFlag:
    End Sub

    ''' <summary>
    ''' Returns magenta notes to the colour index parked in Thickness by the summing commands.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim GroupCd(0) As Short
        Dim ValueCd(0) As Object
        On Error Resume Next
        Call ForceForegroundWindow(AcadHwnd)
        Thisdrawing = AcadApp.ActiveDocument
        Call Cjxzj()
        Sset.Clear()
        GroupCd(0) = 0
        ValueCd(0) = "Text"
        Sset.SelectOnScreen(GroupCd, ValueCd)
        n = 1
        For i = 0 To Sset.Count - 1
            TextObj = Sset.Item(i)
            ' A note whose Thickness is 0 is left magenta, since 0 here cannot be told apart from
            ' nothing parked.
            If TextObj.Thickness <> 0 And TextObj.Color = ACAD_COLOR.acMagenta Then
                TextObj.color = TextObj.Thickness
            End If
            DoEvents()
        Next
        Thisdrawing.Utility.Prompt("汇总颜色还原完成……")
    End Sub

    ''' <summary>
    ''' Renumbers notes per category: the trimmed text before ":" gets a running number inserted
    ''' before the colon, in selection order.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim Text1 As String = ""
        Dim i As Long = 0
        Dim n As Long = 0
        Dim m As Long = 0
        Dim Num As Long = 0
        Dim GroupCd(0) As Short
        Dim ValueCd(0) As Object
        Dim MidValue As String = ""
        Dim QianZhui2 As String = ""
        On Error Resume Next
        Call ForceForegroundWindow(AcadHwnd)
        Thisdrawing = AcadApp.ActiveDocument
        Call Cjxzj()
        Sset.Clear()
        GroupCd(0) = 0
        ValueCd(0) = "Text"
        Sset.SelectOnScreen(GroupCd, ValueCd)
        m = Sset.Count
        If m = 0 Then
            Exit Sub
        End If
        ReDim Arry1(0)
        ReDim FenLei(0)
        Count1 = 0
        Count2 = 0
        ' Walks backwards and removes by object, so dropping an item does not shift the indices
        ' still to be visited.
        For i = Sset.Count - 1 To 0 Step -1
            TextObj = Sset.Item(i)
            Text1 = TextObj.TextString
            If TextObj.StyleName <> TextStyle Or VBAPI.Left(TextObj.Layer, 7) <> "syvarix" Or VBAPI.Right(TextObj.Layer, 2) <> "文字" Then
                Sset.RemoveItems(New Object() {TextObj})
            ElseIf InStr(Text1, "平方米") > 0 Or InStr(Text1, "立方米") > 0 Then
                Sset.RemoveItems(New Object() {TextObj})
            ElseIf InStr(Text1, ":") > 1 Then
                ' Here the prefix excludes the colon, unlike Button3, so "卧室 :12" gives the
                ' category "卧室".
                n = InStr(Text1, ":") - 1
                QianZhui = VBAPI.Left(Text1, n)
                QianZhui = QianZhui.Trim()
                Call FenLei_add(QianZhui)
            End If
            DoEvents()
        Next
        For m = 0 To UBound(FenLei)
            QianZhui = FenLei(m)
            Num = 0
            For i = 0 To Sset.Count - 1
                TextObj = Sset.Item(i)
                Text1 = TextObj.TextString
                If InStr(Text1, ":") > 1 Then
                    n = InStr(Text1, ":") - 1
                    QianZhui2 = Trim(VBAPI.Left(Text1, n))
                    If QianZhui = QianZhui2 Then
                        ' MidValue starts at the colon. For example, "卧室:12.5" and "卧室 :8" become
                        ' "卧室1:12.5" and "卧室2:8".
                        MidValue = Mid(Text1, n + 1)
                        Num = Num + 1
                        TextObj.TextString = QianZhui & Num & MidValue
                    End If
                End If
                ' Shows progress as the current category followed by the item index.
                Me.LabJd.Text = QianZhui & i
                DoEvents()
            Next
            DoEvents()
        Next
        LabJd.Text = "已完成自动编号"
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Call SsetToBlock()
    End Sub
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        ' Heji is zeroed before OutCsv runs, and FileText is what gets written once a file is
        ' chosen.
        Heji = 0
        Call OutCsv()
        Call Ini_SaveFileDialog1()
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Fname = SaveFileDialog1.FileName
            My.Computer.FileSystem.WriteAllText(Fname, FileText, False)
        End If
    End Sub
    ''' <summary>
    ''' Dialog settings shared by both CSV exports: the .csv filter is preselected and the default
    ''' name is 平方米统计表. CreatePrompt asks before creating a new file, and RestoreDirectory restores
    ''' the current directory afterward.
    ''' </summary>
    Sub Ini_SaveFileDialog1()
        With SaveFileDialog1
            .DefaultExt = "csv"
            .FileName = "平方米统计表"
            .Filter = "csv表格（*.csv)|*.csv|所有文件(*.*)|*.*"
            .FilterIndex = 1
            .Title = "保存文件"
            .CreatePrompt = True
            .RestoreDirectory = True
        End With
    End Sub

End Class
End Namespace

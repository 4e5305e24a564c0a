' Gives a borderless tool panel whose buttons work on text notes the user picks in the active
' AutoCAD drawing, mostly volume notes written as "label:value" or "expression=value". Each button
' fills the shared selection set Sset from on-screen picks limited to Text, screens each note by
' style, layer name and wording, and reads the number after "=" or ":". The summing buttons turn
' each counted note magenta and park its old colour in Thickness, which Button6 reads back to
' restore it. The totals are written as new text at a picked point. Button3 and Button7 share the
' Arry1/FenLei arrays and their counters through FenLei_add and GetSumCube, and reset them before
' each run, while Button4 and Button9 save CSV text through Ini_SaveFileDialog1.
Namespace ELROVEX
Public Class Form15砼修改与数据处理
    ''' <summary>
    ''' Holds one "prefix,value" string per counted note, filled by Button3 and read by GetSumCube;
    ''' only the first Count1 entries are live.
    ''' </summary>
    Dim Arry1() As String
    ''' <summary>
    ''' Distinct note prefixes in first-seen order; only the first Count2 entries are live, and
    ''' FenLei_add keeps them free of duplicates.
    ''' </summary>
    Dim FenLei() As String
    ''' <summary>
    ''' Count1 and Count2 are the used lengths of Arry1 and FenLei, set back to zero with the arrays
    ''' at the start of Button3 and Button7.
    ''' </summary>
    Dim Count1 As Long = 0
    Dim Count2 As Long = 0
    Dim TextLayerNm As String
    ''' <summary>
    ''' Style name that Button3 and Button7 compare against; the other buttons write the same name
    ''' inline.
    ''' </summary>
    Dim TextStyle As String = "dorrezo_宋体"
    Private Sub Form15砼修改与数据处理_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        ' Places the panel at the top-left corner, using the size held in TooLBoxWidth and
        ' TooLBoxHeight.
        Me.SetBounds(0, 0, TooLBoxWidth, TooLBoxHeight)
        ' Clears the progress label that Button7 writes to.
        Me.LabJd.Text = ""
    End Sub
 
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Opens a new modeless instance on every click.
        Dim TextTr As New Form9修改公式
        TextTr.Show()
    End Sub

    ''' <summary>
    ''' Adds up the value of every qualifying volume note and writes the sum as one new text.
    ''' Example: notes "柱:0.3*0.4*3=0.36" and "梁:0.5" add to 0.86, which is written as "合计:0.86立方米".
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim DimInsert As Double
        Dim TextPoint(2) As Double
        Dim ent As Object
        Dim Per1, XZ1, LayerNm1 As String, SumX As Double
        Dim n As Long, m As Long, Pos As Long
        Dim Leng, Area, MidNum As Double
        Dim FltrType(0) As Short, FltrData(0) As Object
        ' Under Resume Next a note whose value text will not convert to Double is left out, unmarked,
        ' instead of aborting the whole selection.
        On Error Resume Next
        Cjwzys("dorrezo_宋体", "宋体", 1, 0)
        ForceForegroundWindow(AcadHwnd)
        Thisdrawing = AcadApp.ActiveDocument
        Cjxzj()
        Sset.Clear()
        '指示使用者构造组选择集
        FltrType(0) = 0
        FltrData(0) = "Text"
        Sset.SelectOnScreen(FltrType, FltrData)
        m = Sset.Count
        DimInsert = 0
        SumX = 0
        Pos = 0
        For n = 0 To Sset.Count - 1
            TextObj = Sset.Item(n)
            Per1 = TextObj.TextString
            '筛选
            If TextObj.StyleName <> "dorrezo_宋体" Or VBAPI.Left(TextObj.Layer, 7) <> "syvarix" Or VBAPI.Right(TextObj.Layer, 2) <> "文字" Then
                Sset.RemoveItems(n)
            ElseIf InStr(Per1, "平方米") > 0 Or InStr(Per1, "立方米") > 0 Then
                Sset.RemoveItems(n)
            ElseIf InStr(TextObj.Layer, "砼立方") = 0 Then
                Sset.RemoveItems(n)
            Else
                ' The "=" form wins, so a note holding both signs is read from the text after its
                ' first "=".
                Pos = InStr(Per1, "=")
                If Pos > 0 Then
                    MidNum = 0
                    Err.Clear()
                    MidNum = Mid(Per1, Pos + 1)
                    If Err.Number <> 0 Then GoTo MyNext
                    SumX = SumX + MidNum
                    ' The original colour is parked in Thickness so Button6 can put it back. A
                    ' text with thickness 0 keeps its magenta when restored, and a text summed
                    ' again keeps the colour parked first.
                    If TextObj.color <> AutoCAD.ACAD_COLOR.acMagenta Then TextObj.Thickness = TextObj.color
                    TextObj.color = AutoCAD.ACAD_COLOR.acMagenta  '紫红色
                Else
                    ' Without "=", the value follows the first ":". A note with neither sign adds
                    ' nothing but stays in the selection.
                    If InStr(Per1, ":") > 0 Then
                        Pos = InStr(Per1, ":")
                        MidNum = 0
                        Err.Clear()
                        MidNum = Mid(Per1, Pos + 1)
                        If Err.Number <> 0 Then GoTo MyNext
                        SumX = SumX + MidNum
                        If TextObj.color <> AutoCAD.ACAD_COLOR.acMagenta Then TextObj.Thickness = TextObj.color
                        TextObj.color = AutoCAD.ACAD_COLOR.acMagenta  '紫红色
                    End If
                End If
            End If
MyNext:
            DoEvents()
        Next n
        ' A zero sum, including an empty pick, ends here without asking for a point or writing
        ' text.
        If SumX <> 0 Then
            Per1 = "合计:" & CStr(Round(SumX, 3)) & "立方米"
            Err.Clear()
            ent = Thisdrawing.Utility.GetPoint(, "指定位置")
            ' If the point pick is cancelled, the notes stay recoloured and no total is written.
            If Err.Number <> 0 Then Exit Sub
            TextPoint(0) = ent(0)
            TextPoint(1) = ent(1)
            TextObj = Thisdrawing.ModelSpace.AddText(Per1, TextPoint, 200)
            TextObj.Alignment = AutoCAD.AcAlignment.acAlignmentMiddle
            ' With middle alignment the text is placed by TextAlignmentPoint, so the picked point
            ' is set again after AddText.
            TextObj.TextAlignmentPoint = TextPoint
            TextObj.color = AutoCAD.ACAD_COLOR.acWhite  '白
            TextObj.StyleName = "dorrezo_宋体"
            ' The layer is added before it is assigned, so the Layer property names a layer that
            ' exists in the drawing.
            Layerobj = Thisdrawing.Layers.Add("syvarix-立方汇总图层")
            TextObj.Layer = "syvarix-立方汇总图层"
        End If

    End Sub

    ''' <summary>
    ''' Groups the qualifying notes by prefix and writes one total per prefix, stacked upward from a
    ''' picked point.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim DimInsert As Double
        Dim TextPoint(2) As Double
        Dim ent As Object
        Dim Per1, XZ1 As String
        Dim n As Long, m As Long, Pos As Long
        Dim Leng, Area, MidNum As Double
        Dim FltrType(0) As Short, FltrData(0) As Object
        Dim Outxt() As String
        On Error Resume Next
        Cjwzys("dorrezo_宋体", "宋体", 1, 0)
        ForceForegroundWindow(AcadHwnd)
        Thisdrawing = AcadApp.ActiveDocument
        Cjxzj()
        Sset.Clear()
        '指示使用者构造组选择集
        FltrType(0) = 0
        FltrData(0) = "Text"
        Sset.SelectOnScreen(FltrType, FltrData)
        m = Sset.Count
        If m = 0 Then Exit Sub
        Err.Clear()
        ' The point is asked for before any note is touched, so cancelling here changes nothing in
        ' the drawing.
        ent = Thisdrawing.Utility.GetPoint(, "指定位置")
        If Err.Number <> 0 Then Exit Sub
        '统计
        ReDim Arry1(0)
        ReDim FenLei(0)
        Count1 = 0
        Count2 = 0
        For n = 0 To Sset.Count - 1
            TextObj = Sset.Item(n)
            Per1 = TextObj.TextString
            '筛选
            If TextObj.StyleName <> TextStyle Or VBAPI.Left(TextObj.Layer, 7) <> "syvarix" Or VBAPI.Right(TextObj.Layer, 2) <> "文字" Then
                Sset.RemoveItems(n)
            ElseIf InStr(Per1, "平方米") > 0 Or InStr(Per1, "立方米") > 0 Then
                Sset.RemoveItems(n)
            ElseIf InStr(TextObj.Layer, "砼立方") = 0 Then
                Sset.RemoveItems(n)
            ElseIf InStr(Per1, ":") > 1 Or InStr(Per1, "=") > 1 Then
                ' The prefix runs up to and including the first ":". For example, "柱:2*3=6" gives
                ' prefix "柱:" and, through the "=" branch, value 6.
                Pos = InStr(Per1, ":")
                QianZhui = VBAPI.Left(Per1, Pos)
                QianZhui = QianZhui.Trim()
                MidNum = 0
                ' A value that is not a number leaves the note out, unmarked.
                Err.Clear()
                If InStr(Per1, "=") > 1 Then
                    Pos = InStr(Per1, "=")
                    MidNum = Trim(Mid(Per1, Pos + 1))
                    If Err.Number <> 0 Then GoTo MyNext
                    If TextObj.color <> AutoCAD.ACAD_COLOR.acMagenta Then TextObj.Thickness = TextObj.color
                    TextObj.color = AutoCAD.ACAD_COLOR.acMagenta  '紫红色
                Else
                    MidNum = Trim(Mid(Per1, Pos + 1))
                    If Err.Number <> 0 Then GoTo MyNext
                    If TextObj.color <> AutoCAD.ACAD_COLOR.acMagenta Then TextObj.Thickness = TextObj.color
                    TextObj.color = AutoCAD.ACAD_COLOR.acMagenta  '紫红色
                End If

                '分类
                FenLei_add(QianZhui)
                '汇总数据
                ReDim Preserve Arry1(Count1)
                ' The value is stored as text here and split back out on "," by GetSumCube.
                Arry1(Count1) = QianZhui & "," & CStr(MidNum)
                Count1 = Count1 + 1
            End If
MyNext:
            DoEvents()
        Next n
        '写入文字
        m = UBound(FenLei)
        ' Each prefix line is its name plus its total in three decimals. Example: "柱:" with values
        ' 6 and 0.5 becomes "柱:6.500立方米", a form that Button5 can sum again.
        ReDim Outxt(m)
        For n = 0 To Count2 - 1
            QianZhui = FenLei(n)
            MidNum = GetSumCube(QianZhui)
            Outxt(n) = QianZhui & Format(MidNum, "0.000") & "立方米"
            DoEvents()
        Next n
        '创建图层
        LayerNm1 = "syvarix-立方分类分类汇总"
        Thisdrawing.Layers.Add(LayerNm1)

        ' 在当前图形中生成新文字
        TextPoint(0) = ent(0)
        TextPoint(1) = ent(1)
        For n = 0 To UBound(Outxt)
            Per1 = Outxt(n)
            TextObj = Thisdrawing.ModelSpace.AddText(Per1, TextPoint, 200)
            TextObj.Layer = LayerNm1
            TextObj.StyleName = "dorrezo_宋体"
            TextObj.color = AutoCAD.ACAD_COLOR.acWhite
            ' Each line sits 3500 drawing units above the one before, with text height 200.
            TextPoint(1) = TextPoint(1) + 3500
            DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Searches the live entries in order. Answer starts False, so when Count2 is 0 the first
    ''' prefix is stored straight into the slot FenLei(0) that ReDim left empty.
    ''' </summary>
    Sub FenLei_add(ByVal QianZhui As String)
        Dim i1, i2 As Long, Answer As Boolean
        On Error Resume Next
        i2 = UBound(FenLei)
        For i1 = 0 To Count2 - 1
            If FenLei(i1) = QianZhui Then
                Answer = True
                Exit For
            Else
                Answer = False
            End If
            DoEvents()
        Next i1
        If Answer = False Then
            ReDim Preserve FenLei(Count2)
            FenLei(Count2) = QianZhui
            Count2 = Count2 + 1
        End If
    End Sub
    ''' <summary>
    ''' Adds up the values of the Arry1 entries whose prefix equals Leixing exactly. Example:
    ''' entries "柱:,6", "梁:,1" and "柱:,0.5" give 6.5 for "柱:". It returns 0 when nothing matches.
    ''' </summary>
    Function GetSumCube(ByVal Leixing As String) As Double
        Dim i1, i2 As Long, MidNum As Double, SumNum As Double, MidArry As Object, QianZhui1, MidNum1 As String
        For i1 = 0 To Count1 - 1
            MidArry = Split(Arry1(i1), ",")
            QianZhui1 = MidArry(0)
            MidNum1 = MidArry(1)
            If QianZhui1 = Leixing Then
                MidNum = 0
                ' The stored text turns back into a Double through implicit conversion.
                MidNum = MidNum1
                SumNum = SumNum + MidNum
            End If
            DoEvents()
        Next i1
        GetSumCube = SumNum
    End Function

    ''' <summary>
    ''' Sums notes that end in "立方米" and carry a number after ":", such as the lines Button2 and
    ''' Button3 write. The only layer check here is the "syvarix" prefix.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim DimInsert As Double
        Dim TextPoint(2) As Double
        Dim ent As Object
        Dim Per1, XZ1 As String
        Dim n As Long, m As Long, Pos As Long
        Dim Leng, Area, MidNum As Double
        Dim FltrType(0) As Short, FltrData(0) As Object
        On Error Resume Next
        Cjwzys("dorrezo_宋体", "宋体", 1, 0)
        ForceForegroundWindow(AcadHwnd)
        Thisdrawing = AcadApp.ActiveDocument
        Cjxzj()
        Sset.Clear()

        '指示使用者构造组选择集
        FltrType(0) = 0
        FltrData(0) = "Text"
        Sset.SelectOnScreen(FltrType, FltrData)
        m = Sset.Count
        DimInsert = 0
        Dim SumX As Double = 0
        For n = 0 To Sset.Count - 1
            TextObj = Sset.Item(n)
            Per1 = TextObj.TextString
            '筛选
            If TextObj.StyleName <> "dorrezo_宋体" Or VBAPI.Left(TextObj.Layer, 7) <> "syvarix" Then Sset.RemoveItems(n) : GoTo MyNext
            If VBAPI.Right(Per1, 3) <> "立方米" Then
                Sset.RemoveItems(n)
            Else
                ' Dropping the three-character unit turns "合计:12.5立方米" into "合计:12.5", whose part
                ' after ":" is 12.5. A value that will not convert leaves MidNum at 0 under Resume
                ' Next and so adds nothing.
                Per1 = Mid(Per1, 1, Len(Per1) - 3)
                If InStr(Per1, ":") > 0 Then
                    Pos = InStr(Per1, ":")
                    MidNum = 0
                    MidNum = Mid(Per1, Pos + 1)
                    SumX = SumX + MidNum
                End If
            End If
MyNext:
            DoEvents()
        Next n
        If SumX <> 0 Then
            Per1 = "合计:" & CStr(Round(SumX, 3)) & "立方米"
            Err.Clear()
            ent = Thisdrawing.Utility.GetPoint(, "指定位置")
            If Err.Number <> 0 Then Exit Sub
            TextPoint(0) = ent(0)
            TextPoint(1) = ent(1)
            TextObj = Thisdrawing.ModelSpace.AddText(Per1, TextPoint, 200)
            TextObj.Alignment = AutoCAD.AcAlignment.acAlignmentMiddle
            TextObj.TextAlignmentPoint = TextPoint
            TextObj.color = AutoCAD.ACAD_COLOR.acWhite  '白
            TextObj.StyleName = "dorrezo_宋体"
            Layerobj = Thisdrawing.Layers.Add("syvarix-立方米汇总")
            TextObj.Layer = "syvarix-立方米汇总"
        End If
    End Sub
    ''' <summary>
    ''' Puts back the colour parked in Thickness, but only on magenta texts whose Thickness is not
    ''' 0. Unlike the other buttons it applies no style or layer filter.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim FltrType(0) As Short, FltrData(0) As Object
        On Error Resume Next
        ForceForegroundWindow(AcadHwnd)
        Thisdrawing = AcadApp.ActiveDocument
        Cjxzj()
        Sset.Clear()
        '指示使用者构造组选择集
        FltrType(0) = 0
        FltrData(0) = "Text"
        Sset.SelectOnScreen(FltrType, FltrData)
        n = 1
        For i = 0 To Sset.Count - 1
            TextObj = Sset.Item(i)
            If TextObj.Thickness <> 0 And TextObj.color = AutoCAD.ACAD_COLOR.acMagenta Then
                TextObj.color = TextObj.Thickness
            End If
            DoEvents()
        Next
        Thisdrawing.Utility.Prompt("汇总颜色还原完成……")
    End Sub

    ''' <summary>
    ''' Builds a CSV of the qualifying notes: a header row, one row per note with its running
    ''' number, full text and the part after "=" (or else ":"), then a total row.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim Per1 As String
        Dim n As Long, m As Long, Pos As Long, SumX As Double
        Dim Leng, Area, MidNum As Double
        Dim FltrType(0) As Short, FltrData(0) As Object
        Dim Result As String, Answer As String
        Dim CellText As String
        Dim CellCount As Long
        On Error Resume Next
        Result = "序号,工程量计算式,小计" & vbCrLf
        ForceForegroundWindow(AcadHwnd)
        Thisdrawing = AcadApp.ActiveDocument
        Cjxzj()
        Sset.Clear()
        '使用者构造组选择集
        FltrType(0) = 0
        FltrData(0) = "Text"
        Sset.SelectOnScreen(FltrType, FltrData)
        CellCount = 1
        For n = 0 To Sset.Count - 1
            TextObj = Sset.Item(n)
            Per1 = TextObj.TextString
            If TextObj.StyleName <> "dorrezo_宋体" Or VBAPI.Left(TextObj.Layer, 7) <> "syvarix" Then Sset.RemoveItems(n) : GoTo MyNext
            If InStr(Per1, "平方米") > 0 Or InStr(Per1, "立方米") > 0 Then Sset.RemoveItems(n) : GoTo MyNext
            Leng = 0
            If InStr(Per1, "=") > 0 Then
                Pos = InStr(Per1, "=")
                Answer = Mid(Per1, Pos + 1)
            ElseIf InStr(Per1, ":") > 0 Then
                Pos = InStr(Per1, ":")
                Answer = Mid(Per1, Pos + 1)
            Else
                Answer = ""
            End If

            ' A non-numeric Answer fails to convert under Resume Next, which keeps Leng at 0 while
            ' the row still shows the raw text.
            If Answer <> "" Then Leng = Answer '数字
            SumX = SumX + Leng
            ' Numbering counts only the notes that pass both filters and starts at 1.
            Result = Result & CStr(CellCount) & "," & Per1 & "," & Answer & vbCrLf
            CellCount = CellCount + 1
MyNext:
            DoEvents()
        Next n
        Result = Result & "合计:,," & CStr(SumX)
        Ini_SaveFileDialog1()
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Fname = SaveFileDialog1.FileName
            ' Any existing file is overwritten, since append is False.
            My.Computer.FileSystem.WriteAllText(Fname, Result, False)
        End If
    End Sub

    ''' <summary>
    ''' Numbers the notes within each prefix, where the prefix is the trimmed text before the first
    ''' ":". Example: "柱 : 0.5" then "柱:0.8" become "柱1: 0.5" and "柱2:0.8", in selection order. A
    ''' second run yields prefixes like "柱1", and each of those forms a group of its own.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim Per1 As String
        Dim n As Long, m As Long, Pos As Long, SumX As Double
        Dim Leng, Area, MidNum As Double
        Dim FltrType(0) As Short, FltrData(0) As Object
        Dim Result As String, Answer As String
        Dim CellText As String
        Dim CellCount As Long
        On Error Resume Next
        ForceForegroundWindow(AcadHwnd)
        Thisdrawing = AcadApp.ActiveDocument
        Cjxzj()
        Sset.Clear()
        '指示使用者构造组选择集
        FltrType(0) = 0
        FltrData(0) = "Text"
        Sset.SelectOnScreen(FltrType, FltrData)
        m = Sset.Count
        If m = 0 Then Exit Sub
        Dim QianZhui1 As String, CellCount2 As Long
        ReDim Arry1(0)
        ReDim FenLei(0)
        Count1 = 0
        Count2 = 0
        '分类
        For n = Sset.Count - 1 To 0 Step -1
            TextObj = Sset.Item(n)
            Per1 = TextObj.TextString
            '筛选
            If TextObj.StyleName <> TextStyle Or VBAPI.Left(TextObj.Layer, 7) <> "syvarix" Or VBAPI.Right(TextObj.Layer, 2) <> "文字" Then
                ' Removal is by object, and the loop runs from the last index down, so notes not
                ' yet visited keep their indexes.
                Sset.RemoveItems(New Object() {TextObj})
            ElseIf InStr(Per1, "平方米") > 0 Or InStr(Per1, "立方米") > 0 Then
                Sset.RemoveItems(New Object() {TextObj})
            ElseIf InStr(Per1, ":") > 1 Then
                Pos = InStr(Per1, ":") - 1
                QianZhui = VBAPI.Left(Per1, Pos)
                QianZhui = QianZhui.Trim()
                '分类
                FenLei_add(QianZhui)
            End If
            DoEvents()
        Next n

        '赋值
        For i1 As Long = 0 To UBound(FenLei)
            QianZhui = FenLei(i1)
            CellCount2 = 0
            For n = 0 To Sset.Count - 1
                TextObj = Sset.Item(n)
                Per1 = TextObj.TextString
                '筛选
                If InStr(Per1, ":") > 1 Then
                    ' The same prefix rule is applied again, so notes left in the set without a
                    ' ":" after their first character are passed over.
                    Pos = InStr(Per1, ":") - 1
                    QianZhui1 = Trim(VBAPI.Left(Per1, Pos))
                    If QianZhui = QianZhui1 Then
                        '序号从1开始
                        CellText = Mid(Per1, Pos + 1)
                        CellCount2 = CellCount2 + 1
                        '写入字符
                        TextObj.TextString = QianZhui & CStr(CellCount2) & CellText
                    End If
                End If
                ' Shows the current prefix and note index as progress.
                LabJd.Text = QianZhui & CStr(n)
                DoEvents()
            Next n
            DoEvents()
        Next i1
        LabJd.Text = "已完成自动编号"
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        SsetToBlock()
    End Sub

    ''' <summary>
    ''' The text saved is FileText as it stands once OutCsv returns. Cancelling the dialog writes
    ''' nothing.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        OutCsv()

        Ini_SaveFileDialog1()
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Fname = SaveFileDialog1.FileName
            My.Computer.FileSystem.WriteAllText(Fname, FileText, False)
        End If

    End Sub
    ''' <summary>
    ''' Shared setup for Button4 and Button9. It proposes a .csv file name, prompts before creating
    ''' a file that does not exist and restores the working directory when the dialog closes.
    ''' </summary>
    Sub Ini_SaveFileDialog1()

        With SaveFileDialog1
            .DefaultExt = "csv"  '文件扩展名
            .FileName = "立方米统计表"  '文件名
            .Filter = "csv表格（*.csv)|*.csv|所有文件(*.*)|*.*"  '过滤文件格式
            'FilterIndex指定在文件对话框中显示的初始过滤器索引，第一个过滤器索引是1    
            .FilterIndex = 1
            .Title = "保存文件"  '文件标题    
            .CreatePrompt = True '如果需要保存的文件名不存在，应用程序是否建立该文件。参数，默认false
            .RestoreDirectory = True '在关闭前恢复当前目录，默认false
        End With
    End Sub
End Class
End Namespace

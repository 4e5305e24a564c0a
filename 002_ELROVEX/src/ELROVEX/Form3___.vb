' Annotates beam formwork and deduction areas in the active AutoCAD drawing, using a beam size
' label and two adjustment values typed on the form. GetData_LiangBiaoZhu turns the size text
' "widthXheight" and the left and right values into form fields, dividing each by 1000. MySettings
' fills the combo lists, the layers, the text height and the text style. Each command button then
' loops over picks or selections, measures the geometry in drawing units divided by 1000, computes
' an area from the shared fields and writes the formula as text. The loops have no exit test of
' their own: they end when a call raises an error, such as a cancelled pick, and On Error jumps to
' the exit label.
Option Explicit On


Namespace ELROVEX
Public Class Form3梁计算
    Dim Chang As Int32
    Dim Kuan As Int32
    ''' <summary>
    ''' Position of the size separator found in Lbz; zero means none was found.
    ''' </summary>
    Dim Inti As Int32
    Dim aa As String
    Dim Lbz As String = ""
    ''' <summary>
    ''' Width1 and Height1 are the beam size divided by 1000. When no separator is found they keep
    ''' their earlier values, which start at 0.
    ''' </summary>
    Dim Width1 As Double = 0
    Dim Height1 As Double = 0
    Dim Length1 As Double = 0
    Dim Area1 As Double = 0
    ''' <summary>
    ''' LeftVal and RightVal are the adjustments subtracted from Height1. KouBanMianJi also
    ''' overwrites LeftVal with its thickness value.
    ''' </summary>
    Dim LeftVal As Double = 0
    Dim RightVal As Double = 0

    Private Sub Form3梁计算_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.FormBorderStyle = FormBorderStyle.None
        Me.SetBounds(0, 0, TooLBoxWidth, TooLBoxHeight)

    End Sub

    ''' <summary>
    ''' Shared setup for every command: refreshes the combo lists, makes sure the line and text
    ''' layers exist, reads the text height from ComboBox5 and registers the "dorrezo_宋体" text style
    ''' used by all annotations.
    ''' </summary>
    Sub MySettings()
        Call ComboBox_AddItem(ComboBox1)
        Call ComboBox_AddItem(ComboBox2)
        Call ComboBox_AddItem(ComboBox3)
        Call ComboBox_AddItem(ComboBox4)

        QianZhui = ComboBox1.Text
        Thisdrawing = AcadApp.ActiveDocument
        ' Layers.Add returns the existing layer when the name is already present, so repeating
        ' this on every command does not fail.
        Layerobj = Thisdrawing.Layers.Add("syvarix-梁面积-线")
        Layerobj = Thisdrawing.Layers.Add("syvarix-梁面积-文字")
        LayerNm_Line = "syvarix-梁面积-线"
        LayerNm_Text = "syvarix-梁面积-文字"
        TextHeight = Trim(ComboBox5.Text)
        '增加文字样式
        Call Cjwzys("dorrezo_宋体", "宋体", 1, 0)
    End Sub

    ''' <summary>
    ''' Places a beam opening deduction label at each picked point, reading the form again before
    ''' each pick.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim Vpnt(2) As Double

        Err.Clear()
        On Error GoTo L0 'End Sub
        ForceForegroundWindow(AcadHwnd)
        Thisdrawing = AcadApp.ActiveDocument '定位于活动文档

        Call MySettings()

        ' While 1 never ends by itself; a cancelled GetPoint raises an error that jumps to L0.
        While 1
            ' Reading the form on each pass lets the user change the size or the left value
            ' between picks.
            GetData_LiangBiaoZhu()

            TextHeight = ComboBox5.Text

            ' With "250X600" and a left value of 120: Width1 0.25, Height1 - LeftVal 0.48, so
            ' Area1 is -0.12 and the text is "扣梁口:-0.25X0.48=-0.120".
            Area1 = -1 * Width1 * (Height1 - LeftVal)
            Area1 = Round(Area1, 3)
            TextStr = "扣梁口:-" & Format(Width1, "0.00") & "X" & Format(Height1 - LeftVal, "0.00") & "=" & Format(Area1, "0.000")
            Dim basePnt
            basePnt = Thisdrawing.Utility.GetPoint(, "指定注记位置")
            '求基点坐标
            Vpnt(0) = basePnt(0)
            Vpnt(1) = basePnt(1)
            TextObj = Thisdrawing.ModelSpace.AddText(TextStr, Vpnt, TextHeight)
            ' With middle alignment AutoCAD places the text by TextAlignmentPoint, which is why
            ' that point is assigned next.
            TextObj.Alignment = AutoCAD.AcAlignment.acAlignmentMiddle
            TextObj.TextAlignmentPoint = Vpnt
            TextObj.Height = TextHeight
            TextObj.Layer = LayerNm_Text
            TextObj.StyleName = "dorrezo_宋体"

        End While

L0:
        Exit Sub
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Call LBJBZ()
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Call DELGJFH()
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Call CKFDCD()
    End Sub

    ''' <summary>
    ''' Labels two-point segments with the area of both beam sides, leaving out the bottom width.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Dim A, B
        Dim Vpnt(3) As Double

        '梁计算
        On Error GoTo L0 'End Sub
        ForceForegroundWindow(AcadHwnd)
        Thisdrawing = AcadApp.ActiveDocument '定位于活动文档

        ' The form is read once before the loop, so edits made while picking take effect only on
        ' the next click.
        Call GetData_LiangBiaoZhu()
        Call MySettings()
        While 1
            A = Thisdrawing.Utility.GetPoint(, "指定第1点") '指定矩形插入点
            B = Thisdrawing.Utility.GetPoint(A, "指定第2点") '指定矩形插入点

            ' Vpnt holds two X,Y pairs because AddLightWeightPolyline takes 2D vertices.
            Vpnt(0) = A(0)
            Vpnt(1) = A(1)
            Vpnt(2) = B(0)
            Vpnt(3) = B(1)

            PLineObj = Thisdrawing.ModelSpace.AddLightWeightPolyline(Vpnt)

            Length1 = PLineObj.Length
            Length1 = Round(Length1 / 1000, 3)
            ' With Height1 0.6, LeftVal 0.12, RightVal 0.1 and a 5000-unit segment: (0.48 + 0.50)
            ' × 5.000 = 4.900.
            Area1 = ((Height1 - LeftVal) + (Height1 - RightVal)) * Length1
            Area1 = Round(Area1, 3)
            TextStr = ComboBox1.Text & ":" & "(" & Format(Height1 - LeftVal, "0.00") & "+" & Format(Height1 - RightVal, "0.00") & ")" & "X" & Format(Length1, "0.000") & "=" & Format(Area1, "0.000")
            Call PLineText(PLineObj, TextStr)

        End While

L0:
        Exit Sub
    End Sub

    ''' <summary>
    ''' Labels a picked line, polyline or arc with a deduction equal to its length times (Height1 -
    ''' LeftVal), joined to the label by a leader line.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Dim vPnt(2) As Double, PnText(2) As Double
        Dim Len1 As Double = 0
        Dim Data1 As String = ""

        On Error GoTo L0
        Call MySettings()
        ForceForegroundWindow(AcadHwnd)
        Thisdrawing = AcadApp.ActiveDocument

        While 1

            ' GetEntity returns the entity and the pick point on it in basePnt; that point later
            ' starts the leader line.
            Thisdrawing.Utility.GetEntity(ReturnObj, basePnt, "选择多段线")
            If ReturnObj.ObjectName = "AcDbPolyline" Then
                PLineObj = ReturnObj

                Len1 = PLineObj.Length
            ElseIf ReturnObj.ObjectName = "AcDbLine" Then
                Lineobj = ReturnObj
                Len1 = Lineobj.Length
            ElseIf ReturnObj.ObjectName = "AcDbArc" Then
                ArcObj = ReturnObj
                Len1 = ArcObj.ArcLength
            Else
                ' Any other entity type, or a cancelled pick, ends the command.
                GoTo L0 'Exit Do
            End If
            Len1 = Len1 / 1000
            Len1 = Round(Len1, 3)

            Call GetData_LiangBiaoZhu()

            AreaVal = -1 * Len1 * (Height1 - LeftVal)
            AreaVal = Round(AreaVal, 3)
            ' Str puts a leading space before positive numbers and can give a fraction without its
            ' leading zero. For example 0.48 becomes " .48", is trimmed to ".48", and the check
            ' below turns it into "0.48".
            Data1 = Trim(Str(Height1 - LeftVal))
            Thisdrawing.Utility.Prompt("H_L = " & Data1 & vbCrLf)
            If VBAPI.Left(Data1, 1) = "." Then
                Data1 = "0" & Data1
            End If

            Thisdrawing.Utility.Prompt("H_L = " & Data1 & vbCrLf)

            ' The length and area are concatenated unformatted, so their decimals follow the
            ' rounding above rather than a fixed pattern.
            TextStr = "扣梁口:-" & Len1 & "X" & Data1 & "=" & AreaVal
            vPnt(0) = basePnt(0)
            vPnt(1) = basePnt(1)

            ' The prompt rubber-bands from the pick point. basePnt is then replaced by the label
            ' position, while vPnt keeps the start of the leader.
            basePnt = Thisdrawing.Utility.GetPoint(basePnt, "指定注记位置")
            PnText(0) = basePnt(0)
            PnText(1) = basePnt(1)
            Lineobj = Thisdrawing.ModelSpace.AddLine(vPnt, PnText)
            TextObj = Thisdrawing.ModelSpace.AddText(TextStr, PnText, TextHeight)

            TextObj.Alignment = AutoCAD.AcAlignment.acAlignmentCenter
            TextObj.TextAlignmentPoint = PnText
            TextObj.Height = TextHeight
            TextObj.StyleName = "dorrezo_宋体"
            TextObj.Layer = LayerNm_Text
            ' The picked entity is moved to the line layer and given the label's colour, so the
            ' measured object and its text match.
            ReturnObj.Layer = LayerNm_Line
            ReturnObj.color = TextObj.color

        End While

L0:     Exit Sub

    End Sub

    ''' <summary>
    ''' Labels a picked line or polyline with minus its length times the ComboBox3 value, prefixed
    ''' by QianZhui; arcs end the command here.
    ''' </summary>
    Sub KouBanMianJi(ByVal QianZhui As String)
        Dim vPnt(2) As Double, PnText(2) As Double
        Dim Len1 As Double = 0

        On Error GoTo L0
        Call MySettings()
        ForceForegroundWindow(AcadHwnd)
        Thisdrawing = AcadApp.ActiveDocument
        While 1
            Thisdrawing.Utility.GetEntity(ReturnObj, basePnt, "选择多段线")
            If ReturnObj.ObjectName = "AcDbPolyline" Then
                PLineObj = ReturnObj
                Len1 = PLineObj.Length
            ElseIf ReturnObj.ObjectName = "AcDbLine" Then
                Lineobj = ReturnObj
                Len1 = Lineobj.Length
            Else
                GoTo L0 'Exit Do
            End If

            Len1 = Len1 / 1000
            Len1 = Round(Len1, 3)

            ' This overwrites the shared LeftVal field with the thickness divided by 1000.
            LeftVal = Trim(ComboBox3.Text)
            LeftVal = LeftVal / 1000
            ' A 3000-unit line with "120" in ComboBox3 gives -3 × 0.12 = -0.36, shown as
            ' "扣板厚:-3X0.12=-0.36".
            AreaVal = -1 * Len1 * LeftVal
            AreaVal = Round(AreaVal, 3)

            TextStr = QianZhui & Len1 & "X" & LeftVal & "=" & AreaVal
            vPnt(0) = basePnt(0)
            vPnt(1) = basePnt(1)

            basePnt = Thisdrawing.Utility.GetPoint(basePnt, "指定注记位置")
            PnText(0) = basePnt(0)
            PnText(1) = basePnt(1)
            Lineobj = Thisdrawing.ModelSpace.AddLine(vPnt, PnText)
            TextObj = Thisdrawing.ModelSpace.AddText(TextStr, PnText, TextHeight)

            TextObj.Alignment = AutoCAD.AcAlignment.acAlignmentCenter
            TextObj.TextAlignmentPoint = PnText
            TextObj.Height = TextHeight
            TextObj.StyleName = "dorrezo_宋体"
            TextObj.Layer = LayerNm_Text
            ReturnObj.Layer = LayerNm_Line
            ReturnObj.color = TextObj.color

        End While
L0:     Exit Sub

    End Sub

    ''' <summary>
    ''' For each two-point segment, writes the three-face area and then a deduction label at each
    ''' end.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Dim A, B
        Dim Vpnt(3) As Double
        '梁计算梁
        On Error GoTo L0 'End Sub
        ForceForegroundWindow(AcadHwnd)
        Thisdrawing = AcadApp.ActiveDocument '定位于活动文档
        Call GetData_LiangBiaoZhu()

        Call MySettings()
        While 1
            ' TextHeight is reset from ComboBox5 on each pass, so halving it here and again below
            ' does not compound across passes.
            TextHeight = Trim(ComboBox5.Text)
            TextHeight = TextHeight / 2
            A = Thisdrawing.Utility.GetPoint(, "指定第1点") '指定矩形插入点
            B = Thisdrawing.Utility.GetPoint(A, "指定第2点") '指定矩形插入点

            Vpnt(0) = A(0)
            Vpnt(1) = A(1)
            Vpnt(2) = B(0)
            Vpnt(3) = B(1)

            PLineObj = Thisdrawing.ModelSpace.AddLightWeightPolyline(Vpnt)

            Length1 = PLineObj.Length
            Length1 = Round(Length1 / 1000, 3)
            ' With "250X600", left 120, right 100 and length 5: (0.25 + 0.48 + 0.50) × 5.000 =
            ' 6.150.
            Area1 = (Width1 + (Height1 - LeftVal) + (Height1 - RightVal)) * Length1
            Area1 = Round(Area1, 3)
            TextStr = ComboBox1.Text & ":" & "(" & Format(Width1, "0.00") & "+" & Format(Height1 - LeftVal, "0.00") & "+" & Format(Height1 - RightVal, "0.00") & ")" & "X" & Format(Length1, "0.000") & "=" & Format(Area1, "0.000")
            Call PLineText(PLineObj, TextStr)
            ' Reading the form again here means the deductions and the next pass use any values
            ' edited meanwhile.
            Call GetData_LiangBiaoZhu()

            '下面开始扣面积
            TextHeight = TextHeight / 2

            Area1 = -1 * Width1 * (Height1 - LeftVal)
            Area1 = Round(Area1, 3)
            TextStr = "扣梁口:-" & Format(Width1, "0.00") & "X" & Format(Height1 - LeftVal, "0.00") & "=" & Format(Area1, "0.000")
            ' The same deduction text is placed at both picked endpoints, in white.
            TextPoint(0) = A(0)
            TextPoint(1) = A(1)
            TextObj = Thisdrawing.ModelSpace.AddText(TextStr, TextPoint, TextHeight)
            TextObj.Alignment = AutoCAD.AcAlignment.acAlignmentMiddle
            TextObj.TextAlignmentPoint = TextPoint
            TextObj.Height = TextHeight
            TextObj.Layer = LayerNm_Text
            TextObj.StyleName = "dorrezo_宋体"
            TextObj.color = AutoCAD.ACAD_COLOR.acWhite

            TextPoint(0) = B(0)
            TextPoint(1) = B(1)
            TextObj = Thisdrawing.ModelSpace.AddText(TextStr, TextPoint, TextHeight)
            TextObj.Alignment = AutoCAD.AcAlignment.acAlignmentMiddle
            TextObj.TextAlignmentPoint = TextPoint
            TextObj.Height = TextHeight
            TextObj.Layer = LayerNm_Text
            TextObj.StyleName = "dorrezo_宋体"
            TextObj.color = AutoCAD.ACAD_COLOR.acWhite

        End While

L0:
        Exit Sub
    End Sub

    ''' <summary>
    ''' Runs a polyline through selected elevation blocks and labels the three-face area using its
    ''' 3D length.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        Dim Szu1() As Double, Vpnt1() As Double
        Dim Indx1 As Long = 0, Indx2 As Long = 0, Indx3 As Long = 0

        On Error GoTo L0
        Call GetData_LiangBiaoZhu()
        Call MySettings() '设置图层

        ForceForegroundWindow(AcadHwnd)
        Thisdrawing.Utility.Prompt("按顺序选择小锤蓝图-斜屋面高程-块图层上的高程点")

        Call Cjxzj() '创新选择集

        ' DXF group code 0 filters by entity type and 8 by layer, so only block references on that
        ' layer are selected.
        Dim sFilter(1) As Short, oFilterData(1)
        sFilter(0) = 0 : oFilterData(0) = "insert"
        sFilter(1) = 8 : oFilterData(1) = "小锤蓝图-斜屋面高程-块"

        While 1
            Sset.Clear()
            Sset.SelectOnScreen(sFilter, oFilterData)

            ' There are three coordinates per block for the 3D polyline and two for the 2D one.
            ' For example, 4 blocks give Szu1(11) and Vpnt1(7).
            Indx2 = Sset.Count * 3 - 1
            ReDim Szu1(Indx2)
            Indx2 = 0

            Indx3 = Sset.Count * 2 - 1
            ReDim Vpnt1(Indx3)
            Indx3 = 0
            For Indx1 = 0 To Sset.Count - 1
                BlockRefObj = Sset.Item(Indx1)
                Szu1(Indx2) = BlockRefObj.InsertionPoint(0)
                Szu1(Indx2 + 1) = BlockRefObj.InsertionPoint(1)
                Szu1(Indx2 + 2) = BlockRefObj.InsertionPoint(2)
                Indx2 = Indx2 + 3

                Vpnt1(Indx3) = BlockRefObj.InsertionPoint(0)
                Vpnt1(Indx3 + 1) = BlockRefObj.InsertionPoint(1)
                Indx3 = Indx3 + 2
            Next
            ' Points follow selection-set order, and the 3D polyline keeps each insertion Z, so
            ' its length includes the rise between blocks.
            PL3dLine = Thisdrawing.ModelSpace.Add3DPoly(Szu1)
            PL3dLine.Layer = "syvarix-板面积-线"

            ' Indx2 grows by 3 per block, so 6 or more means at least two points.
            If Indx2 >= 6 Then
                Length1 = PL3dLine.Length
                Length1 = Round(Length1 / 1000, 3)
                Area1 = (Width1 + (Height1 - LeftVal) + (Height1 - RightVal)) * Length1
                Area1 = Round(Area1, 3)
                TextStr = ComboBox1.Text & ":" & "(" & Format(Width1, "0.00") & "+" & Format(Height1 - LeftVal, "0.00") & "+" & Format(Height1 - RightVal, "0.00") & ")" & "X" & Format(Length1, "0.000") & "=" & Format(Area1, "0.000")

                ' The 2D polyline exists only to place the label through PLineText and is deleted
                ' afterwards; the 3D polyline stays in the drawing.
                PLineObj = Thisdrawing.ModelSpace.AddLightWeightPolyline(Vpnt1)
                Call PLineText(PLineObj, TextStr)
                PLineObj.Delete()
            End If

        End While

L0:
        Err.Clear()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Call KouBanMianJi("扣板厚:-")
    End Sub
    ''' <summary>
    ''' Splits the ComboBox2 size label on a Latin X or a multiplication sign and reads both
    ''' adjustment combos, dividing every value by 1000.
    ''' </summary>
    Sub GetData_LiangBiaoZhu()
        '从梁标注的编号特征点分离宽高值
        Lbz = ComboBox2.Text
        ' InStr is 1-based. For "250X600" Inti is 4, so Left gives "250" and Mid gives "600",
        ' making Width1 0.25 and Height1 0.6.
        Inti = InStr(Lbz, "X")
        If Inti > 0 Then
            Width1 = Strings.Left(Lbz, Inti - 1) / 1000
            Height1 = Mid(Lbz, Inti + 1) / 1000
        Else
            ' The multiplication sign is accepted as the separator too, so "300×700" gives 0.3 and
            ' 0.7.
            Inti = InStr(Lbz, "×")
            If Inti > 0 Then
                Width1 = Strings.Left(Lbz, Inti - 1) / 1000
                Height1 = Mid(Lbz, Inti + 1) / 1000
            End If

        End If
        ' Blank or non-numeric text fails the conversion and raises an error. In callers that set
        ' On Error before calling, that error jumps to their exit label.
        LeftVal = Trim(ComboBox3.Text)
        RightVal = Trim(ComboBox4.Text)

        LeftVal = LeftVal / 1000
        RightVal = RightVal / 1000

    End Sub

    ''' <summary>
    ''' Labels two-point segments with the bottom width plus both sides times the length, reading
    ''' the form once before the loop.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim A, B
        Dim Vpnt(3) As Double

        '梁计算
        On Error GoTo L0 'End Sub
        ForceForegroundWindow(AcadHwnd)
        Thisdrawing = AcadApp.ActiveDocument '定位于活动文档
        Call GetData_LiangBiaoZhu()
        Call MySettings()
        While 1
            A = Thisdrawing.Utility.GetPoint(, "指定第1点") '指定矩形插入点
            B = Thisdrawing.Utility.GetPoint(A, "指定第2点") '指定矩形插入点

            Vpnt(0) = A(0)
            Vpnt(1) = A(1)
            Vpnt(2) = B(0)
            Vpnt(3) = B(1)

            PLineObj = Thisdrawing.ModelSpace.AddLightWeightPolyline(Vpnt)

            Length1 = PLineObj.Length
            Length1 = Round(Length1 / 1000, 3)
            Area1 = (Width1 + (Height1 - LeftVal) + (Height1 - RightVal)) * Length1
            Area1 = Round(Area1, 3)
            TextStr = ComboBox1.Text & ":" & "(" & Format(Width1, "0.00") & "+" & Format(Height1 - LeftVal, "0.00") & "+" & Format(Height1 - RightVal, "0.00") & ")" & "X" & Format(Length1, "0.000") & "=" & Format(Area1, "0.000")
            Call PLineText(PLineObj, TextStr)
        End While

L0:
        Exit Sub
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim A, B
        Dim Vpnt(3) As Double
        Dim VptR(1) As Double '新加顶点坐标

        Call MySettings() '设置图层 

        ForceForegroundWindow(AcadHwnd)
        Thisdrawing = AcadApp.ActiveDocument '定位于活动文档
        Call GetData_LiangBiaoZhu()

        '指定第一点 
        Err.Clear()                 '出现编辑错误继续执行
        On Error GoTo L0 'End Sub
        ' The entity count before drawing shows afterwards whether a polyline was actually
        ' created.
        EntCount1 = Thisdrawing.ModelSpace.Count '加入实体前数量
        A = Thisdrawing.Utility.GetPoint(, "指定起点") '指定矩形插入点
        B = Thisdrawing.Utility.GetPoint(A, "指定下一点") '指定矩形插入点 

        Vpnt(0) = A(0)
        Vpnt(1) = A(1)
        Vpnt(2) = B(0)
        Vpnt(3) = B(1)

        PLineObj = Thisdrawing.ModelSpace.AddLightWeightPolyline(Vpnt)
        A = B
        ' Vertices 0 and 1 already exist, so picked points are appended from index 2.
        Dim Indx As Long = 2 '顶点号
        While 1
            A = B
            B = Thisdrawing.Utility.GetPoint(A, "指定下一点") '指定矩形插入点
            ' A returned point with fewer than three coordinates ends input, as does a cancelled
            ' pick through the error handler.
            If UBound(B) < 2 Then GoTo L0 '单点不足3坐标退出。
            VptR(0) = B(0)
            VptR(1) = B(1)
            PLineObj.AddVertex(Indx, VptR)
            Indx = Indx + 1
            DoEvents() '18/9/18 屏蔽程序运行
        End While
L0:
        Err.Clear()
        On Error GoTo L1 'End Sub
        ' If the pick was cancelled before the second point, no polyline was added, the count is
        ' unchanged and no label is written.
        If Thisdrawing.ModelSpace.Count <> EntCount1 Then '判断用户是否放弃选择 
            Length1 = PLineObj.Length
            Length1 = Round(Length1 / 1000, 3)
            ' Only one side is counted: Height1 0.6, LeftVal 0.12 and length 12.5 give 0.48 ×
            ' 12.500 = 6.000.
            Area1 = (Height1 - LeftVal) * Length1
            Area1 = Round(Area1, 3)
            TextStr = ComboBox1.Text & ":" & Format(Height1 - LeftVal, "0.00") & "X" & Format(Length1, "0.000") & "=" & Format(Area1, "0.000")
            Call PLineText(PLineObj, TextStr)
            Err.Clear()
        End If

L1:
        Exit Sub

    End Sub

    ''' <summary>
    ''' Applies the three-face formula to every polyline and arc in an on-screen selection and
    ''' ignores other entity types.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        On Error GoTo L0 'End Sub
        Call MySettings()
        ForceForegroundWindow(AcadHwnd)
        Thisdrawing = AcadApp.ActiveDocument '定位于活动文档 
        Call Cjxzj() '创新选择集
        Sset.SelectOnScreen()
        Call GetData_LiangBiaoZhu()

        For n = 0 To Sset.Count - 1
            LayerNm1 = Sset.Item(n).Layer
            Entobj = Sset.Item(n)
            If Entobj.ObjectName = "AcDbPolyline" Then
                PLineObj = Entobj

                Length1 = PLineObj.Length
                Length1 = Round(Length1 / 1000, 3)
                Area1 = (Width1 + (Height1 - LeftVal) + (Height1 - RightVal)) * Length1
                Area1 = Round(Area1, 3)
                TextStr = ComboBox1.Text & ":" & "(" & Format(Width1, "0.00") & "+" & Format(Height1 - LeftVal, "0.00") & "+" & Format(Height1 - RightVal, "0.00") & ")" & "X" & Format(Length1, "0.000") & "=" & Format(Area1, "0.000")
                Call PLineText(PLineObj, TextStr)

            ElseIf Entobj.ObjectName = "AcDbArc" Then
                ArcObj = Entobj
                Length1 = ArcObj.ArcLength
                Length1 = Round(Length1 / 1000, 3)
                Area1 = (Width1 + (Height1 - LeftVal) + (Height1 - RightVal)) * Length1
                Area1 = Round(Area1, 3)
                TextStr = ComboBox1.Text & ":" & "(" & Format(Width1, "0.00") & "+" & Format(Height1 - LeftVal, "0.00") & "+" & Format(Height1 - RightVal, "0.00") & ")" & "X" & Format(Length1, "0.000") & "=" & Format(Area1, "0.000")
                ' The arc label comes from ArcText; its layer, style and height are set here
                ' instead.
                TextObj = ArcText(ArcObj, TextStr)
                ArcObj.Layer = "syvarix-梁面积-线"
                TextObj.Layer = "syvarix-梁面积-文字"
                TextObj.StyleName = "dorrezo_宋体"
                TextObj.Height = TextHeight

            End If

            DoEvents() '18/9/18 屏蔽程序运行
        Next n

L0:
        Exit Sub

    End Sub

    ''' <summary>
    ''' Text on layers whose names contain "syvarix" is skipped, so the add-in's own annotations
    ''' are not picked up as beam sizes.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        '将梁尺寸标注的字符串装入Combo控件
        Dim aY0 As String = "", aX1 As Long = 0, m As String
        Dim SArr(0) As Short
        Dim SArr2(0)
        '创建过滤类型
        SArr(0) = 0     'DXF组码0表示实体类型
        ' Only single-line Text entities pass the filter.
        SArr2(0) = "Text"
        ' With Resume Next, an item that fails is skipped and the loop carries on.
        On Error Resume Next
        ComboBox2.Items.Clear()
        ForceForegroundWindow(AcadHwnd)
        '创新选择集
        Call Cjxzj()
        '设置要过滤的集合并进行过滤
        Sset.SelectOnScreen(SArr, SArr2)
        For aX1 = 0 To Sset.Count - 1
            Entobj = Sset.Item(aX1)
            If InStr(Entobj.Layer, "syvarix") = 0 Then
                TextObj = Entobj
                m = GetXstr(TextObj.TextString)
                '刷新下拉字典内容    
                If Len(m) > 4 And InStr(m, ".") = 0 Then
                    If ComboBox_HasItem(ComboBox2, m) = False Then
                        ComboBox2.Items.Add(m)
                    End If
                    aY0 = m
                End If
            End If
            DoEvents() '18/9/18 屏蔽程序运行
        Next aX1

        ' The last accepted size becomes the current ComboBox2 value.
        If aY0 <> "" Then
            ComboBox2.Text = aY0
        End If
    End Sub

    ''' <summary>
    ''' On Enter, the trimmed left value is added to the list unless an item already matches it
    ''' exactly.
    ''' </summary>
    Private Sub ComboBox3_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox3.KeyDown
        Dim aX1 As Integer
        Dim kflag As Boolean

        If e.KeyCode = Keys.Enter Then
            ComboBox3.Text = Trim(ComboBox3.Text)
            For aX1 = 0 To ComboBox3.Items.Count - 1
                If ComboBox3.Items.Item(aX1) = ComboBox3.Text Then
                    kflag = True
                    Exit For
                End If
            Next
            If kflag = False Then ComboBox3.Items.Add(ComboBox3.Text)
        End If
    End Sub

    ''' <summary>
    ''' Does the same for the right value: on Enter, the trimmed text is added to ComboBox4 unless
    ''' an identical item already exists.
    ''' </summary>
    Private Sub ComboBox4_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboBox4.KeyDown
        Dim aX1 As Integer
        Dim kflag As Boolean

        If e.KeyCode = Keys.Enter Then
            ComboBox4.Text = Trim(ComboBox4.Text)
            For aX1 = 0 To ComboBox4.Items.Count - 1
                If ComboBox4.Items.Item(aX1) = ComboBox4.Text Then
                    kflag = True
                    Exit For
                End If
            Next
            If kflag = False Then ComboBox4.Items.Add(ComboBox4.Text)
        End If

    End Sub
End Class
End Namespace

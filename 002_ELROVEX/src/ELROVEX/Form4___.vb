' Computes and labels wall areas in an AutoCAD drawing from the length of picked curves multiplied
' by a height. Each button handler first calls MySettings to set up layers, the prefix, the text
' height and the text style. It then gets entities from the user, stores the measured length in
' PLineLen and calls QiangJisuan, which builds TextStr for the handler to place as text. Shared
' module-level objects such as ReturnObj, basePnt, TextObj and Thisdrawing carry data between
' steps. The prompting loops repeat through GoTo until a prompt raises an error, such as a cancel,
' which jumps to L0.
Namespace ELROVEX
Public Class Form4墙计算
    ''' <summary>
    ''' PLineLen must be set before each QiangJisuan call, because that method overwrites it in
    ''' place with the scaled and rounded length.
    ''' </summary>
    Dim PLineLen As Double = 0, H As Double = 0
    ''' <summary>
    ''' Removes the border and sizes the form to TooLBoxWidth by TooLBoxHeight at the origin.
    ''' </summary>
    Private Sub Form4墙计算_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None

        Me.SetBounds(0, 0, TooLBoxWidth, TooLBoxHeight)
    End Sub

    ''' <summary>
    ''' Handlers call this before QiangJisuan, because it captures QianZhui, TextHeight and the
    ''' layer names that the calculation and labelling read.
    ''' </summary>
    Sub MySettings()
        ComboBox_AddItem(ComboBox1)
        ComboBox_AddItem(ComboBox2)


        ' Here QianZhui is re-read from the combo on every call, so the colon that QiangJisuan
        ' appends lasts only until the next button press.
        QianZhui = ComboBox1.Text

        Thisdrawing = AcadApp.ActiveDocument
        Layerobj = Thisdrawing.Layers.Add("syvarix-墙面积-线")
        Layerobj = Thisdrawing.Layers.Add("syvarix-墙面积-文字")

        LayerNm_Line = "syvarix-墙面积-线"
        LayerNm_Text = "syvarix-墙面积-文字"

        ' TextHeight is converted implicitly, so non-numeric text raises an error that sends the
        ' calling handler to L0.
        TextHeight = Trim(ComboBox3.Text)


        Cjwzys("dorrezo_宋体", "宋体", 1, 0)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Dim Pnt1(2) As Double, Pnt2(2) As Double

        ' Any error, including a cancelled GetEntity or GetPoint, jumps to L0 and so ends the pick
        ' loop.
        On Error GoTo L0
        MySettings()
        Call ForceForegroundWindow(AcadHwnd)

        Thisdrawing = AcadApp.ActiveDocument

' GetEntity returns both the picked object and the pick point, and that point later becomes the
' start of the leader line.
LA:     Thisdrawing.Utility.GetEntity(ReturnObj, basePnt, "选择多段线")

        ' Each supported curve type reports its length through a different property. Any other
        ' type ends the handler.
        If ReturnObj.ObjectName = "AcDbPolyline" Then
            PLineObj = ReturnObj
            PLineObj.Layer = LayerNm_Line
            PLineLen = PLineObj.Length
        ElseIf ReturnObj.ObjectName = "AcDbLine" Then
            Lineobj = ReturnObj
            Lineobj.Layer = LayerNm_Line
            PLineLen = Lineobj.Length
        ElseIf ReturnObj.ObjectName = "AcDbCircle" Then
            Cirobj = ReturnObj
            Cirobj.Layer = LayerNm_Line
            PLineLen = Cirobj.Circumference
        ElseIf ReturnObj.ObjectName = "AcDbArc" Then
            ArcObj = ReturnObj
            ArcObj.Layer = LayerNm_Line
            PLineLen = ArcObj.ArcLength
        Else
            Exit Sub
        End If

        Call QiangJisuan()

        Pnt1(0) = basePnt(0)
        Pnt1(1) = basePnt(1)

        basePnt = Thisdrawing.Utility.GetPoint(basePnt, "指定注记位置")

        Pnt2(0) = basePnt(0)
        Pnt2(1) = basePnt(1)

        ' Draws a leader from the pick point to the label point. The z values stay 0.
        Lineobj = Thisdrawing.ModelSpace.AddLine(Pnt1, Pnt2)
        Lineobj.Layer = 0

        TextObj = Thisdrawing.ModelSpace.AddText(TextStr, Pnt2, TextHeight)

        ' With a non-left alignment, AutoCAD positions the text by TextAlignmentPoint, so it is
        ' set to the same point.
        TextObj.Alignment = AutoCAD.AcAlignment.acAlignmentCenter
        TextObj.TextAlignmentPoint = Pnt2
        TextObj.Layer = LayerNm_Text
        TextObj.StyleName = "dorrezo_宋体"

        ' Gives the source curve the label's color so the two match.
        ReturnObj.Color = TextObj.Color
        ReturnObj.Layer = LayerNm_Line

        GoTo LA
L0:
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        On Error GoTo L0
        MySettings()
        Call ForceForegroundWindow(AcadHwnd)

        ' Sset is filled on screen after Cjxzj is called. Entities of unsupported types are
        ' skipped without a label.
        Call Cjxzj()
        Sset.SelectOnScreen()

        Dim TextObj1 As AutoCAD.AcadText, Lineobj1 As AutoCAD.AcadLine

        For n = 0 To Sset.Count - 1
            Entobj = Sset.Item(n)
            If Entobj.ObjectName = "AcDbPolyline" Then
                PLineObj = Entobj
                PLineObj.Layer = LayerNm_Line
                PLineLen = PLineObj.Length
                Call QiangJisuan()
                Call PLineCenterText(PLineObj, TextStr)
                ' Unlike the other branches, this one sets no layer or style on a returned text
                ' and takes the color from the shared TextObj.
                PLineObj.Color = TextObj.Color
            ElseIf Entobj.ObjectName = "AcDbLine" Then
                Lineobj1 = Entobj
                Lineobj1.Layer = LayerNm_Line
                PLineLen = Lineobj1.Length
                Call QiangJisuan()
                TextObj1 = LineText(Lineobj1, TextStr)
                TextObj1.Layer = LayerNm_Text
                TextObj1.StyleName = "dorrezo_宋体"
                Lineobj1.Color = TextObj1.Color


            ElseIf Entobj.ObjectName = "AcDbCircle" Then
                Cirobj = Entobj
                Cirobj.Layer = LayerNm_Line
                PLineLen = Cirobj.Circumference
                Call QiangJisuan()

                TextObj1 = CirText(Cirobj, TextStr)

                TextObj1.Layer = LayerNm_Text
                TextObj1.StyleName = "dorrezo_宋体"

                Cirobj.Color = TextObj1.Color
            ElseIf Entobj.ObjectName = "AcDbArc" Then
                ArcObj = Entobj
                ArcObj.Layer = LayerNm_Line
                PLineLen = ArcObj.ArcLength
                Call QiangJisuan()

                TextObj1 = ArcText(ArcObj, TextStr)

                TextObj1.Layer = LayerNm_Text
                TextObj1.StyleName = "dorrezo_宋体"
                ArcObj.Color = TextObj1.Color
            End If
            ' Lets the form process messages between entities during a long selection.
            DoEvents()
        Next
L0:

    End Sub

    ''' <summary>
    ''' Example: a length of 12345.6 becomes 12.346, a height of "3000" becomes 3, and the area is
    ''' 37.038, giving "A:12.346X3=37.038" for prefix "A".
    ''' </summary>
    Sub QiangJisuan()
        PLineLen = PLineLen / 1000
        PLineLen = Round(PLineLen, 3)
        ' H is converted implicitly from the combo text, so an empty or non-numeric value raises
        ' an error that the caller's handler catches.
        H = Me.ComboBox2.Text
        H = H / 1000
        H = Round(H, 3)
        AreaVal = PLineLen * H
        AreaVal = Round(AreaVal, 3)

        ' The check stops repeated calls in a loop from adding a second colon.
        If VBAPI.Right(QianZhui, 1) <> ":" Then QianZhui = QianZhui & ":"

        ' A prefix whose first character is 扣 puts minus signs before both the length and the
        ' area.
        If VBAPI.Left(QianZhui, 1) = "扣" Then
            TextStr = QianZhui & "-" & PLineLen & "X" & H & "=" & "-" & AreaVal
        Else
            TextStr = QianZhui & PLineLen & "X" & H & "=" & AreaVal
        End If

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        ' Because Resume Next is on, Err is cleared before GetPoint and checked right after it to
        ' detect a cancel.
        On Error Resume Next
        Call ForceForegroundWindow(AcadHwnd)

        Thisdrawing = AcadApp.ActiveDocument
        Layerobj = Thisdrawing.Layers.Add("小锤蓝图-墙线")
        Thisdrawing.ActiveLayer = Thisdrawing.Layers.Item("小锤蓝图-墙线")


        Err.Clear()
        ReturnPnt = Thisdrawing.Utility.GetPoint(, "指定位置")
        If Err.Number <> 0 Then Exit Sub

        Dim PntStr As String, CmdStr As String
        ' Coordinates are rounded to 3 decimals and joined as "x,y" for the command line. The
        ' vbCrLf acts as Enter.
        PntStr = Math.Round(ReturnPnt(0), 3) & "," & Math.Round(ReturnPnt(1), 3)

        CmdStr = "-boundary " & PntStr & vbCrLf

        Call Thisdrawing.SendCommand(CmdStr)
    End Sub


    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        Dim Pnt1(2) As Double
        On Error GoTo L0
        Call ForceForegroundWindow(AcadHwnd)

        Thisdrawing = AcadApp.ActiveDocument
        MySettings()
LA:
        ' Places the fixed label at each picked point until a cancel raises an error.
        ReturnPnt = Thisdrawing.Utility.GetPoint(, "指定注记位置")
        Pnt1(0) = ReturnPnt(0)
        Pnt1(1) = ReturnPnt(1)

        TextStr = "楼梯中间梁邦:0.1X0.4=0.04"

        TextObj = Thisdrawing.ModelSpace.AddText(TextStr, Pnt1, TextHeight)

        TextObj.Layer = LayerNm_Text
        TextObj.StyleName = "dorrezo_宋体"
        GoTo LA
L0:
        Err.Clear()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim MyForm As New Form17扣门窗洞面积计算
        MyForm.Show()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        Dim Pnts() As Double
        Dim Ncount As Long = 0, nn As Long = 0

        On Error GoTo L0
        MySettings()
        Call ForceForegroundWindow(AcadHwnd)

        Thisdrawing.Utility.Prompt("按顺序选择小锤蓝图-斜屋面高程-块图层上的高程点")

        Call Cjxzj()

        ' These are DXF group codes: 0 filters by entity type and 8 filters by layer.
        Dim FilterType(1) As Short
        Dim FilterData(1)
        FilterType(0) = 0
        FilterData(0) = "insert"

        FilterType(1) = 8
        FilterData(1) = "小锤蓝图-斜屋面高程-块"

L10:
        Sset.Clear()

        Sset.SelectOnScreen(FilterType, FilterData)

        ' Three coordinates are stored per block. For example, 4 blocks give an upper bound of 11,
        ' which is 12 elements.
        nn = Sset.Count * 3 - 1

        ReDim Pnts(nn)

        nn = 0

        For Ncount = 0 To Sset.Count - 1

            BlockRefObj = Sset.Item(Ncount)

            Pnts(nn) = BlockRefObj.InsertionPoint(0)
            Pnts(nn + 1) = BlockRefObj.InsertionPoint(1)
            Pnts(nn + 2) = BlockRefObj.InsertionPoint(2)

            nn = nn + 3
        Next

        ' Vertices follow the selection order.
        PL3dLine = Thisdrawing.ModelSpace.Add3DPoly(Pnts)
        PL3dLine.Layer = "syvarix-墙面积-线"

        ' After the loop nn is three times the count, so the polyline closes when it has at least
        ' three points.
        If nn >= 9 Then PL3dLine.Closed = True

        GoTo L10

L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Works like Button2 but accepts only 3D polylines, whose length includes changes in z.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click

        Dim Pnt1(2) As Double, Pnt2(2) As Double

        On Error GoTo L0
        MySettings()
        Call ForceForegroundWindow(AcadHwnd)

        Thisdrawing = AcadApp.ActiveDocument

LA:     Thisdrawing.Utility.GetEntity(ReturnObj, basePnt, "三维多段线")

        If ReturnObj.ObjectName = "AcDb3dPolyline" Then
            PL3dLine = ReturnObj
            PL3dLine.Layer = LayerNm_Line
            PLineLen = PL3dLine.Length
        Else
            Exit Sub
        End If

        Call QiangJisuan()

        Pnt1(0) = basePnt(0)
        Pnt1(1) = basePnt(1)

        basePnt = Thisdrawing.Utility.GetPoint(basePnt, "指定注记位置")

        Pnt2(0) = basePnt(0)
        Pnt2(1) = basePnt(1)

        Lineobj = Thisdrawing.ModelSpace.AddLine(Pnt1, Pnt2)
        Lineobj.Layer = 0

        TextObj = Thisdrawing.ModelSpace.AddText(TextStr, Pnt2, TextHeight)

        TextObj.Alignment = AutoCAD.AcAlignment.acAlignmentCenter
        TextObj.TextAlignmentPoint = Pnt2
        TextObj.Layer = LayerNm_Text
        TextObj.StyleName = "dorrezo_宋体"

        ReturnObj.Color = TextObj.Color
        ReturnObj.Layer = LayerNm_Line

        GoTo LA
L0:
    End Sub

End Class
End Namespace

' Turns polylines drawn in AutoCAD into node area labels, from a borderless tool panel. Polylines
' are drawn on a dedicated line layer, can be exploded or joined, and can be numbered with cycling
' colours. Button5 reads the selected polylines on that layer into generated rows of text boxes
' that hold each one's colour and length. The user types a height into each row, and Button6
' writes one area line per row plus a total into the drawing. Button5 must run before Button6,
' because Count_TextBox and Ary_ColorNo carry the rows across, and several handlers call
' MySettings first so the layers, text style and text height are in place.
Namespace ELROVEX
Public Class Form5节点
    ''' <summary>
    ''' Keeps its value between Button4 clicks, so the colour cycle carries on from the last
    ''' polyline numbered.
    ''' </summary>
    Dim ColorNo As Short
    Dim TextBoxCollection As New Collection
    ''' <summary>
    ''' Number of generated row pairs now on the form; Button5 disposes that many before rebuilding,
    ''' and Button6 writes that many lines.
    ''' </summary>
    Dim Count_TextBox As Integer = 0
    Dim Ary_ColorNo() As Integer
    Dim Ary_LineLen() As Double
    '---------------------------------------------------------------   
    Private Sub Form5节点_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '保持窗体的位置不变
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.SetBounds(0, 0, TooLBoxWidth, TooLBoxHeight)
        MySettings()
    End Sub

    ''' <summary>
    ''' Adds both layers on every call and sets TextHeight from the combo text, so a combo value
    ''' that is not a number makes CDbl fail here.
    ''' </summary>
    Sub MySettings()
        ComboBox_AddItem(ComboBox1)
        QianZhui = ComboBox1.Text

        Thisdrawing = AcadApp.ActiveDocument
        Layerobj = Thisdrawing.Layers.Add("syvarix-节点面积-线")
        Layerobj = Thisdrawing.Layers.Add("syvarix-节点面积-文字")
        LayerNm_Line = "syvarix-节点面积-线"
        LayerNm_Text = "syvarix-节点面积-文字"
        TextHeight = CDbl(Trim(ComboBox1.Text))
        Cjwzys("dorrezo_宋体", "宋体", 1, 0)
    End Sub

    '连续线段分解--------------------------------------------------
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim i As Long
        Dim Index(0) As Short
        Dim Value(0) As Object

        ForceForegroundWindow(AcadHwnd)
        Thisdrawing = AcadApp.ActiveDocument
        Cjxzj()
        Sset.Clear()
        ' Group code 0 filters by entity type, so only lightweight polylines can be picked.
        Index(0) = 0 : Value(0) = "LWPolyline"
        Sset.SelectOnScreen(Index, Value)

        For i = 0 To Sset.Count - 1
            PLineObj = Sset.Item(i)
            Pline_Explode()
            DoEvents()
        Next

    End Sub

    '超级合并线段-------------------------------------------------
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ForceForegroundWindow(AcadHwnd)
        Thisdrawing = AcadApp.ActiveDocument
        JoinLine()
    End Sub

    '编号-------------------------------------------------
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim N As Short
        Dim i As Long
        MySettings()
        ForceForegroundWindow(AcadHwnd)
        Cjxzj()
        Sset.SelectOnScreen()
        N = 0
        For i = 0 To Sset.Count - 1
            DoEvents()
            Entobj = Sset.Item(i)
            ' Only polylines on the line layer are counted, so N numbers just those and skips any
            ' other picked entity.
            If Entobj.ObjectName = "AcDbPolyline" And Entobj.Layer = LayerNm_Line Then
                N = N + 1
                PLineObj = Entobj
                ' Cycles the colour through 1, 3, 4, 5, 6 and back to 1, skipping 2; from a start
                ' of 0 the first polyline gets 1.
                ColorNo = ColorNo + 1
                If ColorNo = 2 Then ColorNo = 3
                If ColorNo > 6 Then ColorNo = 1
                PLineObj.color = ColorNo
                PlineAddNo(PLineObj, N)
            End If
            DoEvents()
            ' The loop stops after index 201, so at most 202 entities are looked at.
            If i > 200 Then Exit For
        Next
    End Sub

    '多段线加编号
    Sub PlineAddNo(ByVal PLineObj As AutoCAD.AcadLWPolyline, ByVal N As Integer)
        Dim PointS, PointE As Double()
        Dim array_Coordinates
        Dim ReferenceAngle As Double = 0
        Dim TextLoc
        Dim textH As Double = 60
        ReDim PointS(2), PointE(2)
        array_Coordinates = PLineObj.Coordinates
        ' Uses only the first two vertices, so the number sits beside the first segment.
        PointS(0) = array_Coordinates(0) : PointS(1) = array_Coordinates(1)
        PointE(0) = array_Coordinates(2) : PointE(1) = array_Coordinates(3)
        ReferenceAngle = Thisdrawing.Utility.AngleFromXAxis(PointS, PointE)
        ' A segment pointing leftwards is turned by a half circle, so both drawing directions give
        ' the same perpendicular below. For example, (100,0) to (0,0) gives π, which becomes 2π,
        ' and the offset angle 5π/2 points the same way as π/2 for (0,0) to (100,0).
        If ReferenceAngle > 3.1415926 / 2 And ReferenceAngle < 3.1415926 * 3 / 2 Then
            ReferenceAngle = ReferenceAngle + 3.1415926
        End If
        ' The label point is taken from the first segment's midpoint, at the perpendicular angle
        ' and a distance of textH (60).
        TextLoc = GetPointAR(GetMidPt(PointS, PointE), ReferenceAngle + 3.1415926 / 2, textH)
        TextStr = Str(N)
        TextObj = Thisdrawing.ModelSpace.AddText(TextStr, TextLoc, 100)
        ' With middle alignment the text is placed by TextAlignmentPoint, so that point is set as
        ' well.
        TextObj.Alignment = AutoCAD.AcAlignment.acAlignmentMiddle
        TextObj.TextAlignmentPoint = TextLoc
        TextObj.color = ColorNo
        TextObj.Layer = 0
        ' The style is created before it is assigned on the next line.
        Cjwzys("xclt_编号", "宋体", 1, 0)
        TextObj.StyleName = "xclt_编号"
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim R, G, B As Integer
        Dim Ary_RGBstr
        Dim ColorNo As Integer = 1
        Dim J As Integer
        Dim Ctrl

        Dim Index(1) As Short
        Dim Value(1) As Object
        MySettings()
        ForceForegroundWindow(AcadHwnd)
        Thisdrawing = AcadApp.ActiveDocument
        Cjxzj()
        Sset.Clear()
        Index(0) = 0 : Value(0) = "LWPolyline"
        ' Group code 8 filters by layer, so only polylines on the line layer are read.
        Index(1) = 8 : Value(1) = LayerNm_Line
        Sset.SelectOnScreen(Index, Value)
        n = Sset.Count
        ' Rows are built only for the polylines the loop below fills, at most 202.
        If n > 202 Then n = 202
        If Count_TextBox > 0 Then
            For i = 1 To Count_TextBox
                ' Rows are looked up by the names AutoAddTextBox gave them, so the old rows must
                ' be disposed before the new set is built.
                Me.Controls.Item("TextBoxNo" & i).Dispose()
                Me.Controls.Item("TextBoxH" & i).Dispose()
            Next i
            TextBoxCollection.Clear()
        End If
        AutoAddTextBox(n)
        Count_TextBox = n
        ReDim Ary_ColorNo(n) : ReDim Ary_LineLen(n)
        For i = 0 To Sset.Count - 1
            DoEvents()
            PLineObj = Sset.Item(i)
            ColorNo = PLineObj.color
            ' GetRGBstr's result is split on commas into red, green and blue parts.
            Ary_RGBstr = Split(GetRGBstr(ColorNo), ",")
            R = Ary_RGBstr(0) : G = Ary_RGBstr(1) : B = Ary_RGBstr(2)
            Ary_ColorNo(i) = ColorNo : Ary_LineLen(i) = PLineObj.length
            For J = 0 To Me.Controls.Count - 1
                Ctrl = Me.Controls.Item(J)
                ' The height box of row i + 1 starts at 0, and its Tag keeps the length rounded to
                ' 3 places, which Button6 uses as the width.
                If Ctrl.name = "TextBoxH" & (i + 1) Then
                    Ctrl.Text = 0
                    Ctrl.Tag = Round(PLineObj.length, 3)
                    Exit For
                End If
            Next
            For J = 0 To Me.Controls.Count - 1
                Ctrl = Me.Controls.Item(J)
                ' The number box shows the polyline's colour, and its Tag keeps the colour number.
                If Ctrl.name = "TextBoxNo" & (i + 1) Then
                    Ctrl.BackColor = System.Drawing.Color.FromArgb(R, G, B)
                    Ctrl.tag = ColorNo
                    Exit For
                End If
            Next
            DoEvents()
            If i > 200 Then Exit For
        Next
    End Sub
    '填写多少公式填多少------------------------------------------------
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim I As Integer = 0
        Dim H_Num As Double = 0      '高度数字
        Dim W_Num As Double = 0       '宽度数字
        Dim Area_Num As Double = 0         '面积数字
        Dim SumArea As Double = 0         '合计
        Dim XY, X, Y
        ' Any error, such as a cancelled point pick or a height that won't convert to a number,
        ' jumps to the end silently; both come before any line is written.
        Err.Clear() : On Error GoTo Err_1
        If Count_TextBox = 0 Then Exit Sub
        MySettings()
        ForceForegroundWindow(AcadHwnd)
        Thisdrawing = AcadApp.ActiveDocument
        ' Converts every height once before the point prompt, so a bad entry jumps to Err_1 before
        ' anything is drawn.
        For I = 1 To Count_TextBox : H_Num = Me.Controls("TextBoxH" & I).Text : Next
        XY = Thisdrawing.Utility.GetPoint(, "指定位置")
        X = XY(0) : Y = XY(1)
        TextHeight = ComboBox1.Text
        For I = 1 To Count_TextBox
            Dim BoxH As TextBox = Me.Controls("TextBoxH" & I)
            H_Num = BoxH.Text
            W_Num = BoxH.Tag
            ' Height and width are both divided by 1000 and rounded to 3 places. For example, a
            ' height of 1800 and a length of 2500 give 1.8 × 2.5 = 4.5, written as "节点1: 2.5 X 1.8
            ' = 4.5".
            H_Num = Round(H_Num / 1000, 3)
            W_Num = Round(W_Num / 1000, 3)
            Area_Num = Round(H_Num * W_Num, 3)
            SumArea = SumArea + Area_Num
            TextStr = "节点" & I & ": " & W_Num & " X " & H_Num & " = " & Area_Num
            TextPoint(0) = X : TextPoint(1) = Y
            TextObj = Thisdrawing.ModelSpace.AddText(TextStr, TextPoint, TextHeight)
            TextObj.Alignment = AutoCAD.AcAlignment.acAlignmentBottomLeft
            TextObj.TextAlignmentPoint = TextPoint
            TextObj.Layer = LayerNm_Text
            TextObj.color = Ary_ColorNo(I - 1)
            TextObj.StyleName = "dorrezo_宋体"
            ' Each following line is placed 1.5 text heights lower, so the total ends up below the
            ' last row.
            Y = Y - 1.5 * TextHeight
        Next
        SumArea = Round(SumArea, 3)
        TextStr = "节点合计:" & SumArea
        TextPoint(0) = X : TextPoint(1) = Y
        TextObj = Thisdrawing.ModelSpace.AddText(TextStr, TextPoint, TextHeight)
        TextObj.StyleName = "dorrezo_宋体"
        TextObj.color = AutoCAD.ACAD_COLOR.acWhite
        TextObj.Layer = LayerNm_Text

Err_1:
    End Sub

    ''' <summary>
    ''' Builds N row pairs under the TextBox1 and TextBox2 templates, copying their size, font and
    ''' alignment. The names TextBoxNo and TextBoxH plus the row number are how Button5 and Button6
    ''' find the rows again.
    ''' </summary>
    Sub AutoAddTextBox(ByVal N As Short)
        Dim I As Long = 0
        Dim X1, Y1, X2, Y2 As Long
        '把第一个TextBox的坐标传给变量，在此基础上，X不变，Y增加30，
        X1 = TextBox1.Left : Y1 = TextBox1.Top + 30
        X2 = TextBox2.Left : Y2 = TextBox2.Top + 30
        For I = 1 To N
            Dim MyTextBox As New TextBox
            ' Set MyTextBox's propertys.
            MyTextBox.Name = "TextBoxNo" & I
            MyTextBox.Text = I
            MyTextBox.Location = New System.Drawing.Point(X1, Y1)
            MyTextBox.Size = New System.Drawing.Size(TextBox1.Width, TextBox1.Height)
            MyTextBox.Font = TextBox1.Font
            MyTextBox.TextAlign = TextBox1.TextAlign
            MyTextBox.Tag = I
            MyTextBox.ReadOnly = True
            MyTextBox.Visible = True
            ' Add the TextBox to the Controls collection of the form.
            Me.Controls.Add(MyTextBox)
            ' Add the TextBox to the collection.
            TextBoxCollection.Add(MyTextBox)
            ' Add the new TextBox to this form.
            MyTextBox.Parent = Me
            Dim MyTextBox2 As New TextBox
            ' Set MyTextBox's propertys.
            MyTextBox2.Name = "TextBoxH" & I
            MyTextBox2.Text = 0
            MyTextBox2.Location = New System.Drawing.Point(X2, Y2)
            MyTextBox2.Size = New System.Drawing.Size(TextBox2.Width, TextBox2.Height)
            MyTextBox2.Font = TextBox2.Font
            MyTextBox2.TextAlign = TextBox2.TextAlign
            MyTextBox2.ReadOnly = False
            MyTextBox2.Tag = "H" & I
            MyTextBox2.Visible = True
            AddHandler MyTextBox2.MouseClick, AddressOf TextBoxH_MouseClick

            ' Add the TextBox to the Controls collection of the form.
            Me.Controls.Add(MyTextBox2)
            ' Add the TextBox to the collection.
            TextBoxCollection.Add(MyTextBox2)
            ' Add the new TextBox to this form.
            MyTextBox2.Parent = Me


            ' The height column takes Y1, so both boxes of a row stay level and each row is 30
            ' below the one before.
            Y1 = Y1 + 30 : Y2 = Y1
            DoEvents()
        Next
    End Sub

    '绘制节点线段-----------------------
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Errors are skipped, so if the line layer can't be made active the PLINE command still
        ' starts.
        On Error Resume Next
        ForceForegroundWindow(AcadHwnd)
        MySettings()
        Thisdrawing.ActiveLayer = Thisdrawing.Layers.Item(LayerNm_Line)
        ' Polylines drawn through this command go on the line layer, which Button4 and Button5
        ' filter by.
        Thisdrawing.SendCommand("PLINE ")
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
    End Sub

    Private Sub TextBoxH_MouseClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Selects all of the text when a height box is clicked, so typing replaces the old value.
        sender.SelectAll()

    End Sub


End Class
End Namespace

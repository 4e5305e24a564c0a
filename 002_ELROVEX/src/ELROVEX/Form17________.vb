' Turns a door or window opening size typed in millimetres into a deduction formula in metres and
' places it as text in AutoCAD. Load attaches the form to the AutoCAD window and prepares a layer
' and text styles. ComboBox2 shows or hides the side-size boxes, and the button reads both combo
' boxes to pick one formula. The chosen formula is built into the shared TextStr field, and
' DrwText places it at points the user picks. Results and formatted values live in form-level
' fields, so the button must fill TextStr before DrwText runs.
Namespace ELROVEX
Public Class Form17扣门窗洞面积计算
    ''' <summary>
    ''' Insertion point; only X and Y are copied from the picked point, so Z stays 0.
    ''' </summary>
    Dim TextPoint(2) As Double
    ''' <summary>
    ''' Untyped holder for the point array returned by GetPoint.
    ''' </summary>
    Dim ReturnPnt

    Dim TextStr = ""
    Dim TextObj As AutoCAD.AcadText

    ''' <summary>
    ''' Opening width, height and signed or unsigned area in metres; as fields they keep their last
    ''' values between clicks.
    ''' </summary>
    Dim Md_W As Double = 0
    Dim Md_H As Double = 0
    Dim Md_Area As Double = 0
    Dim Str_Area As String = ""

    ''' <summary>
    ''' Side thickness for the first ring of sides, shared by every side-counting branch.
    ''' </summary>
    Dim Mcdh As Double = 0
    Dim Str_Mcdh As String = ""

    ''' <summary>
    ''' Width, height and thickness of the second ring, used only by the 双套 branches.
    ''' </summary>
    Dim Jcbk As Double = 0
    Dim Str_Jcbk As String = ""
    Dim Jcbg As Double = 0
    Dim Str_Jcbg As String = ""
    Dim Jcbh As Double = 0
    Dim Str_Jcbh As String = ""
    ''' <summary>
    ''' Formula fragment for the second ring, appended to TextStr in the 双套 branches.
    ''' </summary>
    Dim Cbgs As String
    '文字样式文字高度设置
    Dim TxHeigh As Double = 100
    Dim TxStyle As String = "dorrezo_宋体"


    ''' <summary>
    ''' Creates the two text styles and the default text layer so they exist before any text is
    ''' placed.
    ''' </summary>
    Private Sub Form17扣门窗洞面积计算_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        If AcadHwnd = 0 Then GetAcadApp()                                    '获取AutoCAD句柄
        SetParent(Me.Handle.ToInt32, AcadHwnd)                               '悬浮窗口(设置本窗体的父窗口为AutoCAD)
        Cjwzys("dorrezo_宋体", "宋体", 1, 0)                                   '创建宋体样式
        Cjwzys("xclt_GBCBIG", "tssdeng.shx GBCBIG.SHX", 1, 0)               '创建GBCBIG样式

        ''指定初始默认图层
        Layerobj = Thisdrawing.Layers.Add("syvarix-墙面积-文字")
        LayerNm_Text = "syvarix-墙面积-文字"
    End Sub

    ''' <summary>
    ''' 不算 hides all four side inputs and 双套 shows them all; any other choice shows only the first
    ''' thickness box (TextBox4).
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        If ComboBox2.Text = "不算" Then
            Label6.Visible = False
            Label7.Visible = False
            Label8.Visible = False
            Label9.Visible = False

            TextBox4.Visible = False
            TextBox5.Visible = False
            TextBox6.Visible = False
            TextBox7.Visible = False

        ElseIf ComboBox2.Text = "双套" Then
            Label6.Visible = True
            Label7.Visible = True
            Label8.Visible = True
            Label9.Visible = True

            TextBox4.Visible = True
            TextBox5.Visible = True
            TextBox6.Visible = True
            TextBox7.Visible = True

        Else
            Label6.Visible = True
            TextBox4.Visible = True

            Label7.Visible = False
            Label8.Visible = False
            Label9.Visible = False
            TextBox5.Visible = False
            TextBox6.Visible = False
            TextBox7.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' ComboBox1 picks one or two faces and ComboBox2 picks how sides count; an unmatched pair
    ''' leaves TextStr empty and draws nothing.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim Cblx As String                                                     '扣单面还是双面
        Dim Cbjs As String                                                     '侧边计算方式 设置为不需要考虑侧边宽, 则默认侧边宽为0

        Cblx = ComboBox1.Text
        Cbjs = ComboBox2.Text

        ' A failed CDbl skips its assignment, so a bad entry keeps that field's previous value
        ' instead of stopping the click.
        On Error Resume Next
        Md_W = CDbl(TextBox1.Text) / 1000                                      '门洞宽 毫米转米
        Md_H = CDbl(TextBox2.Text) / 1000                                      '门洞高 毫米转米
        ' Cleared so a stale formula is never drawn by a branch that does not rebuild it.
        TextStr = ""    '初始化置空文字
        ''        单面 不算侧边        ''
        If Cblx = "单面" And Cbjs = "不算" Then
            Md_Area = Round(Md_W * Md_H, 3)
            Str_Area = Md_Area
            Str_Area = Trim(Str_Area)
            If VBAPI.Left(Str_Area, 1) = "." Then Str_Area = "0" & Str_Area
            TextStr = "扣:-" & Md_W & "X" & Md_H & "=-" & Str_Area
            DrwText()

            ''        双面 不算侧边        ''
        ElseIf Cblx = "双面" And Cbjs = "不算" Then
            Md_Area = Round(Md_W * Md_H * 2, 3)
            Str_Area = Md_Area
            Str_Area = Trim(Str_Area)
            If VBAPI.Left(Str_Area, 1) = "." Then Str_Area = "0" & Str_Area
            TextStr = "扣:-" & Md_W & "X" & Md_H & "X2=-" & Str_Area
            DrwText()

            ''        单面 考虑侧边 三面        ''
        ElseIf Cblx = "单面" And Cbjs = "三面" Then

            Mcdh = CDbl(TextBox4.Text) / 1000                              '门侧厚度
            Str_Mcdh = Trim(Mcdh)
            If VBAPI.Left(Str_Mcdh, 1) = "." Then Str_Mcdh = "0" & Str_Mcdh

            ' Opening removed once, plus a three-sided strip (width plus two heights) times
            ' thickness. Example: 900, 2100, 200 mm gives -1.89+5.1×0.2=-0.87, shown as
            ' 扣:-0.9X2.1+(0.9+2.1+2.1)X0.2=-0.87.
            Md_Area = -1 * Md_W * Md_H + (Md_W + Md_H + Md_H) * Mcdh
            Md_Area = Round(Md_Area, 3)                                     '保留3位小数

            ' Formats the absolute value first so the leading-dot check sees a digit or dot, not a
            ' minus; the sign is put back afterwards.
            Str_Area = Abs(Md_Area)
            Str_Area = Trim(Str_Area)

            If VBAPI.Left(Str_Area, 1) = "." Then Str_Area = "0" & Str_Area
            If Md_Area < 0 Then Str_Area = "-" & Str_Area

            TextStr = "扣:-" & Md_W & "X" & Md_H & "+(" & Md_W & "+" & Md_H & "+" & Md_H & ")X" & Str_Mcdh & "=" & Str_Area
            DrwText()

            ''        双面 考虑侧边 三面        ''
        ElseIf Cblx = "双面" And Cbjs = "三面" Then

            Mcdh = CDbl(TextBox4.Text) / 1000                              '门侧厚度
            Str_Mcdh = Trim(Mcdh)
            If VBAPI.Left(Str_Mcdh, 1) = "." Then Str_Mcdh = "0" & Str_Mcdh

            ' Opening removed twice, but the side strip is added only once.
            Md_Area = -1 * Md_W * Md_H * 2 + (Md_W + Md_H + Md_H) * Mcdh
            Md_Area = Round(Md_Area, 3)                                     '保留3位小数

            Str_Area = Abs(Md_Area)                                         '数字转化为字符
            Str_Area = Trim(Str_Area)                                      '去空格

            If VBAPI.Left(Str_Area, 1) = "." Then Str_Area = "0" & Str_Area      '判断如为.23改为0.23
            If Md_Area < 0 Then Str_Area = "-" & Str_Area                  '加负号
            TextStr = "扣:-" & Md_W & "X" & Md_H & "X2+(" & Md_W & "+" & Md_H & "+" & Md_H & ")X" & Str_Mcdh & "=" & Str_Area
            DrwText()

            ''        单面 考虑侧边 四面        ''
        ElseIf Cblx = "单面" And Cbjs = "四面" Then

            Mcdh = CDbl(TextBox4.Text) / 1000                              '门侧厚度
            Str_Mcdh = Trim(Mcdh)
            If VBAPI.Left(Str_Mcdh, 1) = "." Then Str_Mcdh = "0" & Str_Mcdh

            ' Four-sided strip: the perimeter 2W+2H times thickness.
            Md_Area = -1 * Md_W * Md_H + (Md_W + Md_W + Md_H + Md_H) * Mcdh
            Md_Area = Round(Md_Area, 3)                                     '保留3位小数

            Str_Area = Abs(Md_Area)
            Str_Area = Trim(Str_Area)
            If VBAPI.Left(Str_Area, 1) = "." Then Str_Area = "0" & Str_Area
            If Md_Area < 0 Then Str_Area = "-" & Str_Area

            TextStr = "扣:-" & Md_W & "X" & Md_H & "+(" & Md_W & "+" & Md_W & "+" & Md_H & "+" & Md_H & ")X" & Str_Mcdh & "=" & Str_Area
            DrwText()

            ''        双面 考虑侧边 四面        ''
        ElseIf Cblx = "双面" And Cbjs = "四面" Then

            Mcdh = CDbl(TextBox4.Text) / 1000                              '门侧厚度
            Str_Mcdh = Trim(Mcdh)
            If VBAPI.Left(Str_Mcdh, 1) = "." Then Str_Mcdh = "0" & Str_Mcdh

            Md_Area = -1 * Md_W * Md_H * 2 + (Md_W + Md_W + Md_H + Md_H) * Mcdh
            Md_Area = Round(Md_Area, 3)                                     '保留3位小数

            Str_Area = Abs(Md_Area)
            Str_Area = Trim(Str_Area)
            If VBAPI.Left(Str_Area, 1) = "." Then Str_Area = "0" & Str_Area
            If Md_Area < 0 Then Str_Area = "-" & Str_Area

            TextStr = "扣:-" & Md_W & "X" & Md_H & "X2+(" & Md_W & "+" & Md_W & "+" & Md_H & "+" & Md_H & ")X" & Str_Mcdh & "=" & Str_Area
            DrwText()

            ''        单面 考虑侧边 双套 做不同窗洞侧边宽        ''
        ElseIf Cblx = "单面" And Cbjs = "双套" Then

            Mcdh = CDbl(TextBox4.Text) / 1000                              '门侧厚度
            Str_Mcdh = Trim(Mcdh)
            If VBAPI.Left(Str_Mcdh, 1) = "." Then Str_Mcdh = "0" & Str_Mcdh

            Jcbk = CDbl(TextBox5.Text) / 1000 '室内加工侧边宽
            Str_Jcbk = Trim(Jcbk)
            If VBAPI.Left(Str_Jcbk, 1) = "." Then Str_Jcbk = "0" & Str_Jcbk

            Jcbg = CDbl(TextBox6.Text) / 1000                               '室内加工侧边高
            Str_Jcbg = Trim(Jcbg)
            If VBAPI.Left(Str_Jcbg, 1) = "." Then Str_Jcbg = "0" & Str_Jcbg

            Jcbh = CDbl(TextBox7.Text) / 1000                               '室内加工侧边厚
            Str_Jcbh = Trim(Jcbh)
            If VBAPI.Left(Str_Jcbh, 1) = "." Then Str_Jcbh = "0" & Str_Jcbh

            ' Adds a second ring's perimeter times its own thickness on top of the four-sided
            ' strip. Example: 900×2100 opening, 200 side, ring 1000×2200×50 mm gives
            ' -1.89+1.2+0.32=-0.37.
            Md_Area = -1 * Md_W * Md_H + (Md_W + Md_W + Md_H + Md_H) * Mcdh + (Jcbk + Jcbk + Jcbg + Jcbg) * Jcbh
            Md_Area = Round(Md_Area, 3)                                     '保留3位小数

            Str_Area = Abs(Md_Area)
            Str_Area = Trim(Str_Area)
            If VBAPI.Left(Str_Area, 1) = "." Then Str_Area = "0" & Str_Area
            If Md_Area < 0 Then Str_Area = "-" & Str_Area

            ' Uses the zero-prefixed strings so the ring's terms read like the rest of the
            ' formula.
            Cbgs = "+(" & Str_Jcbk & "+" & Str_Jcbk & "+" & Str_Jcbg & "+" & Str_Jcbg & ")X" & Str_Jcbh

            TextStr = "扣:-" & Md_W & "X" & Md_H & "+(" & Md_W & "+" & Md_W & "+" & Md_H & "+" & Md_H & ")X" & Str_Mcdh & Cbgs & "=" & Str_Area
            DrwText()

            ''        双面 考虑侧边 双套 做不同窗洞侧边宽        ''
        ElseIf Cblx = "双面" And Cbjs = "双套" Then

            Mcdh = CDbl(TextBox4.Text) / 1000                              '门侧厚度
            Str_Mcdh = Trim(Mcdh)
            If VBAPI.Left(Str_Mcdh, 1) = "." Then Str_Mcdh = "0" & Str_Mcdh

            Jcbk = CDbl(TextBox5.Text) / 1000 '室内加工侧边宽
            Str_Jcbk = Trim(Jcbk)
            If VBAPI.Left(Str_Jcbk, 1) = "." Then Str_Jcbk = "0" & Str_Jcbk

            Jcbg = CDbl(TextBox6.Text) / 1000                               '室内加工侧边高
            Str_Jcbg = Trim(Jcbg)
            If VBAPI.Left(Str_Jcbg, 1) = "." Then Str_Jcbg = "0" & Str_Jcbg

            Jcbh = CDbl(TextBox7.Text) / 1000
            Str_Jcbh = Trim(Jcbh)
            If VBAPI.Left(Str_Jcbh, 1) = "." Then Str_Jcbh = "0" & Str_Jcbh

            ' Same as the single-face 双套 case, except that the opening is subtracted twice.
            Md_Area = -1 * Md_W * Md_H * 2 + (Md_W + Md_W + Md_H + Md_H) * Mcdh + (Jcbk + Jcbk + Jcbg + Jcbg) * Jcbh
            Md_Area = Round(Md_Area, 3) '保留3位小数
            Str_Area = Abs(Md_Area)
            Str_Area = Trim(Str_Area)
            If VBAPI.Left(Str_Area, 1) = "." Then Str_Area = "0" & Str_Area
            If Md_Area < 0 Then Str_Area = "-" & Str_Area

            Cbgs = "+(" & Str_Jcbk & "+" & Str_Jcbk & "+" & Str_Jcbg & "+" & Str_Jcbg & ")X" & Str_Jcbh

            TextStr = "扣:-" & Md_W & "X" & Md_H & "X2+(" & Md_W & "+" & Md_W & "+" & Md_H & "+" & Md_H & ")X" & Str_Mcdh & Cbgs & "=" & Str_Area
            DrwText()
        End If
    End Sub

    '放置文字
    Sub DrwText()
        ' Any error jumps to L0, which is also how the placement loop below ends.
        On Error GoTo L0

        ' Guards against a call made before a formula has been built.
        If TextStr = "" Then Exit Sub
        ForceForegroundWindow(AcadHwnd)
        ' The active document is re-read on every placement, so text goes into whichever drawing
        ' is active now; Load's layer and style are made there too.
        Thisdrawing = AcadApp.ActiveDocument
        Layerobj = Thisdrawing.Layers.Add(LayerNm_Text)
        Cjwzys(TxStyle, "宋体", 1, 0)

        ' There is no exit test; each pick places another copy of the same text until a call in
        ' the loop raises an error.
        Do
            With Thisdrawing
                ReturnPnt = .Utility.GetPoint(, "指定位置")
                TextPoint(0) = ReturnPnt(0)
                TextPoint(1) = ReturnPnt(1)
                ' The height passed here is replaced by TxHeigh a few lines later.
                TextObj = .ModelSpace.AddText(TextStr, TextPoint, 100)
                ' For middle alignment, AutoCAD positions text by TextAlignmentPoint, so it is set
                ' to the picked point to centre the text there.
                TextObj.Alignment = AutoCAD.AcAlignment.acAlignmentMiddle
                TextObj.TextAlignmentPoint = TextPoint
                TextObj.Layer = LayerNm_Text
                TextObj.Height = TxHeigh
                TextObj.StyleName = TxStyle
            End With
        Loop
' Clearing the error ends the placement loop quietly and leaves no error state for the caller.
L0:
        Err.Clear()
    End Sub
End Class
End Namespace

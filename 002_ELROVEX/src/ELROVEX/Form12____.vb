' Computes beam concrete volumes in an AutoCAD drawing. It takes a beam-section label of the form
' width X height in millimetres and a length measured from drawn or picked geometry. Each
' measuring button runs MySettings first, which creates the output layers, parses the label in
' ComboBox2 into Width1 and Height1 in metres, and sets the text height and style. The result is
' then written beside the geometry as "name:width X height X length=volume". Button5 fills
' ComboBox2 by picking label text from the drawing, and Button1 and Button6 reuse the slab form's
' area routines to deduct beam openings.
Imports AutoCAD

Namespace ELROVEX
Public Class Form12梁砼计算
    ''' <summary>
    ''' Slab form instance whose area routines Button1 and Button6 call; it is created together with
    ''' this form.
    ''' </summary>
    Dim Form2 As Form2板计算 = New Form2板计算
    Dim Chang As Integer
    Dim Kuan As Integer
    ''' <summary>
    ''' Position of the size separator within the label, or 0 when the separator is absent.
    ''' </summary>
    Dim Inti As Integer
    Dim aa As String
    Dim Lbz As String = ""
    ''' <summary>
    ''' Width1 and Height1 hold the parsed section in metres, and they keep their previous values
    ''' when a label has no separator.
    ''' </summary>
    Dim Width1 As Double = 0
    Dim Height1 As Double = 0
    Dim Length1 As Double = 0
    Dim Area1 As Double = 0
    Dim cube1 As Double = 0

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        BtJsLx = "扣除板砼"
        Call MySettings()
        ' Set after MySettings because MySettings assigns QianZhui from ComboBox1, so this order
        ' lets the prefix "扣梁口" take effect.
        QianZhui = "扣梁口"
        Call Form2.Rectang_Area()
    End Sub
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        BtJsLx = "扣除板砼"
        Call MySettings()
        QianZhui = "扣梁口"
        Call Form2.drawPline_Area()
    End Sub

    Private Sub Form12梁砼计算_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        ' Makes the panel borderless and sizes it to the shared toolbox dimensions at the origin
        ' of its parent.
        Call Me.SetBounds(0, 0, TooLBoxWidth, TooLBoxHeight)

    End Sub

    Sub MySettings()
        Call ComboBox_AddItem(Me.ComboBox1)
        Call ComboBox_AddItem(Me.ComboBox2)
        '输入编号
        QianZhui = Me.ComboBox1.Text
        Thisdrawing = AcadApp.ActiveDocument
        '设置图层
        Layerobj = Thisdrawing.Layers.Add("syvarix-梁砼立方-线")
        Layerobj = Thisdrawing.Layers.Add("syvarix-梁砼立方-文字")
        LayerNm_Line = "syvarix-梁砼立方-线"
        LayerNm_Text = "syvarix-梁砼立方-文字"       '图层设置
        '获取梁标注数据
        Call GetData_LiangBiaoZhu_Lifang()
        '设置板的厚度
        Plate_Thickness = Height1 * 1000
        TextHeight = Trim(ComboBox5.Text)

        '设置文字样式
        Call Cjwzys("dorrezo_宋体", "宋体", 1, 0)

    End Sub

    Sub GetData_LiangBiaoZhu_Lifang()
        '获取梁标注数据

        Lbz = Me.ComboBox2.Text
        ' Example: "300X600" finds X at position 4, so the left part "300" gives 0.3 and Mid from
        ' position 5 gives "600", which becomes 0.6. The string is converted to Double implicitly
        ' by the division.
        Inti = InStr(Lbz, "X")
        If Inti > 0 Then
            Width1 = Strings.Left(Lbz, Inti - 1) / 1000
            Height1 = Mid(Lbz, Inti + 1) / 1000
        Else

            ' Fallback for labels written with the multiplication sign instead of the letter X.
            Inti = InStr(Lbz, "×")
            If Inti > 0 Then
                Width1 = Strings.Left(Lbz, Inti - 1) / 1000
                Height1 = Mid(Lbz, Inti + 1) / 1000
            End If
        End If
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        '普通交互画梁，长度=梁底两点连线，底层连线为梁长
        Dim Pt1
        Dim Pt2
        Dim Vertices(0 To 3) As Double
        On Error GoTo L000
        Call ForceForegroundWindow(AcadHwnd)
        Thisdrawing = AcadApp.ActiveDocument
        '获取梁标注数据
        Call GetData_LiangBiaoZhu_Lifang()
        '设置公用设置
        Call MySettings()
        ' The loop has no exit test. It ends only when GetPoint raises an error, such as when the
        ' user cancels, and control jumps to L000.
        Do
            '输入第一点
            Pt1 = Thisdrawing.Utility.GetPoint(, "指定第1点")
            Pt2 = Thisdrawing.Utility.GetPoint(Pt1, "指定第2点")
            Vertices(0) = Pt1(0)
            Vertices(1) = Pt1(1)
            Vertices(2) = Pt2(0)
            Vertices(3) = Pt2(1)
            PLineObj = Thisdrawing.ModelSpace.AddLightWeightPolyline(Vertices)
            Length1 = PLineObj.Length
            ' Drawing units are taken as millimetres. A 4500-unit line gives 4.5 m, and with a
            ' 300X600 label the volume is 0.3*0.6*4.5 = 0.81.
            Length1 = Round(Length1 / 1000, 3)
            cube1 = Width1 * Height1 * Length1
            cube1 = Round(cube1, 3)
            '写入面积
            TextStr = ComboBox1.Text & ":" & Format(Width1, "0.00") & "X" & Format(Height1, "0.00") & "X" & Format(Length1, "0.000") & "=" & Format(cube1, "0.000")
            Call PLineText(PLineObj, TextStr)
        Loop

L000:
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click


        'polyline交互画梁，可以画两点，增加点，长度请大家看简图
        Dim Pt1
        Dim Pt2
        Dim Vertices(0 To 3) As Double
        Dim Coor2D(0 To 1) As Double
        Call MySettings()
        Call GetData_LiangBiaoZhu_Lifang()
        Call ForceForegroundWindow(AcadHwnd)
        Thisdrawing = AcadApp.ActiveDocument
        Err.Clear()
        On Error GoTo L000
        '获取当前实物数
        EntCount1 = Thisdrawing.ModelSpace.Count
        Pt1 = Thisdrawing.Utility.GetPoint(, "指定起点")
        Pt2 = Thisdrawing.Utility.GetPoint(Pt1, "指定下一点")
        Vertices(0) = Pt1(0)
        Vertices(1) = Pt1(1)
        Vertices(2) = Pt2(0)
        Vertices(3) = Pt2(1)
        '交互画Pline
        PLineObj = Thisdrawing.ModelSpace.AddLightWeightPolyline(Vertices)
        Pt1 = Pt2

        ' The first two points fill vertices 0 and 1, so each added point starts at index 2.
        Dim i As Long = 2
        Do
            Pt1 = Pt2
            Pt2 = Thisdrawing.Utility.GetPoint(Pt1, "指定下一点")
            ' A returned point with fewer than three coordinates ends the picking.
            If UBound(Pt2) < 2 Then
                Exit Do
            End If
            Coor2D(0) = Pt2(0)
            Coor2D(1) = Pt2(1)
            PLineObj.AddVertex(i, Coor2D)
            i = i + 1
            DoEvents()
        Loop
L000:
        Err.Clear()

        ' An error during labelling jumps to the end, and nothing further is written.
        On Error GoTo 111

        ' If the user cancelled before picking the second point, no polyline exists and no text is
        ' written.
        If Thisdrawing.ModelSpace.Count <> EntCount1 Then

            Length1 = PLineObj.Length
            Length1 = Round(Length1 / 1000, 3)
            cube1 = Width1 * Height1 * Length1
            cube1 = Round(cube1, 3)
            '写入面积
            TextStr = ComboBox1.Text & ":" & Format(Width1, "0.00") & "X" & Format(Height1, "0.00") & "X" & Format(Length1, "0.000") & "=" & Format(cube1, "0.000")
            Call PLineText(PLineObj, TextStr)
            Err.Clear()
        End If

111:

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        '点选画梁，支持圆弧提取长度

        On Error GoTo 000
        '设置图层
        Call MySettings()

        Call ForceForegroundWindow(AcadHwnd)
        Thisdrawing = AcadApp.ActiveDocument
        Call Cjxzj()
        Sset.SelectOnScreen()
        Call GetData_LiangBiaoZhu_Lifang()
        ' Only polylines and arcs are measured; any other selected entity is passed over.
        For n = 0 To Sset.Count - 1
            LayerNm1 = Sset(n).Layer
            Entobj = Sset(n)
            If Entobj.ObjectName = "AcDbPolyline" Then
                PLineObj = Entobj
                Length1 = PLineObj.Length
                Length1 = Round(Length1 / 1000, 3)
                cube1 = Width1 * Height1 * Length1
                cube1 = Round(cube1, 3)
                TextStr = ComboBox1.Text & ":" & Format(Width1, "0.00") & "X" & Format(Height1, "0.00") & "X" & Format(Length1, "0.000") & "=" & Format(cube1, "0.000")
                Call PLineText(PLineObj, TextStr)
            ElseIf Entobj.ObjectName = "AcDbArc" Then
                '圆弧提取长度

                ArcObj = Entobj
                ' Arcs are measured by their arc length. Their layer, text style and height are
                ' set here, while for polylines this is left to PLineText.
                Length1 = ArcObj.ArcLength
                Length1 = Round(Length1 / 1000, 3)
                cube1 = Width1 * Height1 * Length1
                cube1 = Round(cube1, 3)
                TextStr = ComboBox1.Text & ":" & Format(Width1, "0.00") & "X" & Format(Height1, "0.00") & "X" & Format(Length1, "0.000") & "=" & Format(cube1, "0.000")
                TextObj = ArcText(ArcObj, TextStr)
                ArcObj.Layer = "syvarix-梁砼立方-线"
                TextObj.Layer = "syvarix-梁砼立方-文字"
                TextObj.StyleName = "dorrezo_宋体"
                TextObj.Height = TextHeight
            End If
            DoEvents()
        Next
        Exit Sub
000:
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        '拾取标注
        Dim strLbz = ""
        Dim n1 As Long = 0
        Dim str1 As String
        Dim GroupCode(0 To 0) As Short
        Dim DataValue(0 To 0) As Object
        ' Group code 0 filters the selection by entity type, so only single-line text entities can
        ' be picked.
        GroupCode(0) = 0
        DataValue(0) = "Text"
        ' Any error on an entity is ignored and the loop moves on to the next one.
        On Error Resume Next
        Me.ComboBox2.Items.Clear()
        Call ForceForegroundWindow(AcadHwnd)
        Call Cjxzj()
        Sset.SelectOnScreen(GroupCode, DataValue)
        For n1 = 0 To Sset.Count - 1
            Entobj = Sset(n1)
            ' Text on the panel's own "syvarix" layers is skipped, so results written by this
            ' panel are not read back as labels.
            If InStr(Entobj.Layer, "syvarix") = 0 Then
                TextObj = Entobj
                str1 = GetXstr(TextObj.TextString)
                ' Keeps only strings longer than four characters that contain no decimal point.
                If Len(str1) > 4 And InStr(str1, ".") = 0 Then
                    If Not ComboBox_HasItem(Me.ComboBox2, str1) Then
                        Me.ComboBox2.Items.Add(str1)
                    End If
                    strLbz = str1
                End If
            End If
            DoEvents()
        Next
        ' The last accepted label becomes the current one. If none was found, the combo text is
        ' left as it was after the list was cleared.
        If strLbz <> "" Then
            Me.ComboBox2.Text = strLbz
        End If
    End Sub
End Class
End Namespace

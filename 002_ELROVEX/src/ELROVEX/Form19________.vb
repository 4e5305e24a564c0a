' Places elevation markers on a sloped roof drawing in AutoCAD. The button handler sets up a text
' style and layer, then repeatedly asks for a point and inserts an attributed marker block there,
' using the number in TextBox1 as both Z coordinate and attribute text. The block definition is
' built on demand when insertion first fails. The shared flag IsOk1, set by the insert routine,
' drives the repeat loop.
Namespace ELROVEX
Public Class Form19斜屋面布置高程点
    Dim newTextStyle As AutoCAD.AcadTextStyle
    Dim Gc As Double
    Dim IsOk1 As Boolean = False

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call ForceForegroundWindow(AcadHwnd)
        Thisdrawing = AcadApp.ActiveDocument
        newTextStyle = Thisdrawing.TextStyles.Add("xclt_宋体")    ‘设置文字样式
        Thisdrawing.ActiveTextStyle = newTextStyle
        Thisdrawing.Layers.Add("小锤蓝图-斜屋面高程-块")    ‘添加图层

        ' Each pass places one marker; the loop ends when the point prompt fails, such as on Esc,
        ' because IsOk1 then stays False.
        Do
            IsOk1 = False
            If Not IsNumeric(TextBox1.Text) Then Exit Sub
            Gc = TextBox1.Text   '插入高程的高度值
            InsertAttBlock_GaoCheng(Gc)
        Loop While IsOk1 = True
    End Sub


    ‘生成带属性的高程点小块
    Sub CreatAttBlock_GaoCheng()
        Dim BasePoint(2) As Double  '基点
        Dim P1(2) As Double
        Dim P2(2) As Double
        Dim NewBlock As AutoCAD.AcadBlock
        Thisdrawing = AcadApp.ActiveDocument

        NewBlock = Thisdrawing.Blocks.Add(BasePoint, "GaoCheng")

        P1(0) = -10 : P1(1) = 0
        P2(0) = 10 : P2(1) = 0
        NewBlock.AddLine(P1, P2)

        P1(0) = 0 : P1(1) = -10
        P2(0) = 0 : P2(1) = 10
        NewBlock.AddLine(P1, P2)

        NewBlock.AddCircle(BasePoint, 6)

        BasePoint(0) = 3 : BasePoint(1) = 3
        ' BasePoint is reused as the attribute position only after the circle is drawn at the
        ' origin, so this order matters.
        NewBlock.AddAttribute(5.0#, AutoCAD.AcAttributeMode.acAttributeModeNormal, "输入高程值：", BasePoint, "高程", "0")

    End Sub


    ' 插入定位的带属性的标注
    Sub InsertAttBlock_GaoCheng(ByVal Gc As Double)

        Dim P1 As AutoCAD.AcadBlockReference
        Dim InsertionPoint_jieting As Object
        Dim InsertionPnt(2) As Double
        On Error Resume Next
        Err.Clear()
        InsertionPoint_jieting = Thisdrawing.Utility.GetPoint(, "指定插入位置")
        InsertionPnt(0) = InsertionPoint_jieting(0)
        InsertionPnt(1) = InsertionPoint_jieting(1)
        InsertionPnt(2) = Gc

        ' A failed GetPoint leaves Err set, and leaving here skips setting IsOk1, which stops the
        ' caller's loop.
        If Err.Number <> 0 Then
            Exit Sub
        Else
            Err.Clear()
            P1 = Thisdrawing.ModelSpace.InsertBlock(InsertionPnt, "GaoCheng", 1, 1, 1, 0)
            ' An insert failure is treated as the GaoCheng block not being defined yet, so it is
            ' built and insertion retried.
            If Err.Number <> 0 Then
                CreatAttBlock_GaoCheng()
                P1 = Thisdrawing.ModelSpace.InsertBlock(InsertionPnt, "GaoCheng", 1, 1, 1, 0)
            End If

            P1.Layer = "小锤蓝图-斜屋面高程-块"

            Dim attReferences As Object
            attReferences = P1.GetAttributes()
            ' Str adds a leading space before non-negative numbers, so 12.5 gives " 12.5" and Trim
            ' turns it into "12.5".
            attReferences(0).TextString = Trim(Str(Gc))
            P1.Update()
        End If
        IsOk1 = True
    End Sub

    Private Sub Form19斜屋面布置高程点_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If AcadHwnd = 0 Then GetAcadApp()
        Call SetParent(Me.Handle.ToInt32, AcadHwnd)
        Call Cjwzys("xclt_宋体", "宋体", 1, 0)
    End Sub

    Private Sub Form19斜屋面布置高程点_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Hiding instead of closing keeps this form instance alive for reuse.
        e.Cancel = True
        Me.Hide()
    End Sub
End Class
End Namespace

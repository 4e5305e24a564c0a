' Runs a borderless tool form that drives AutoCAD to draw outlines and label them with their area
' or volume. Each button first calls MySettings, then either sends an AutoCAD command (-BOUNDARY,
' RECTANG, PLINE) or labels outlines the user selects. Before a command is sent, the model-space
' entity count is saved in EntCount1 and the command name in MyCadCommand and LastCadCommand. The
' BeginCommand/EndCommand handlers use these to label the new polyline. Timer1 then watches for
' the count to grow and re-issues the same command, so outlines can be labelled one after another.
#Region " Imports "
Imports System.Math
Imports AutoCAD
#End Region
Namespace ELROVEX
''' <summary>
''' Form2板计算类
''' </summary>
''' <remarks></remarks>
Public Class Form2板计算
  Dim Ti As Long = 0 'DTimer计时器调试用
  Private MyStop1 As Boolean
  ''' <summary>
  ''' Declared WithEvents so the handlers below fire; each command launcher assigns the active
  ''' document here before sending its command.
  ''' </summary>
  Private WithEvents acadDoc As AutoCAD.AcadDocument
  ''' <summary>
  ''' 2011年7月13日注
  ''' 这是Cad的开始命令时捕获到的事件，我这个工具箱可以捕获到Cad中运行的命令，
  ''' 在开始命令的时候，可以用MyCadCommand是否被清空来判断是否是工具箱按钮命令，
  ''' 是的话继续运行，不是的话结束这个过程
  ''' </summary>
  ''' <param name="CommandName"></param>
  ''' <remarks></remarks>
  Private Sub acadDoc_beginCommand(ByVal CommandName As String) Handles acadDoc.BeginCommand
    '有些命令是不受工具箱命令影响的，所以我这里不进行判断了
    TextBox1.Text = CommandName & "开始执行"
    ' Only the first command to begin after a launcher set MyCadCommand clears MyStop1. Any
    ' command starting later finds MyCadCommand empty and sets MyStop1, so the matching EndCommand
    ' is ignored.
    MyStop1 = False
    If MyCadCommand = "" Then MyStop1 = True
    '工具箱命令执行时，一般会把MyCadCommand设定为一个具体的值，但在工具箱命令的过程中，会遇到一些系统命令，
    '系统命令执行时就清空MyCadCommand，在beginCommand事件中就可以判断是否被系统命令打断了
    MyCadCommand = ""
  End Sub

  Private Sub acadDoc_endCommand(ByVal CommandName As String) Handles acadDoc.EndCommand
    Dim EndTheDrawing As Boolean = False
    ' Skips commands the toolbox did not start, and commands that were interrupted by another
    ' command beginning.
    If MyStop1 = True Then
      Exit Sub
    End If
    TextBox3.Text = CommandName & "结束"
    EntCount2 = Thisdrawing.ModelSpace.count
    TextBox2.Text = "Count1/Count2 =" & EntCount1 & "/" & EntCount2
    If CommandName = "-BOUNDARY" Then EndTheDrawing = True
    If CommandName = "RECTANG" Then EndTheDrawing = True
    If CommandName = "PLINE" Then EndTheDrawing = True
    ' The new outline is taken to be the last model-space item, and only if the entity count grew
    ' while the command ran.
    If EndTheDrawing = True And EntCount2 > EntCount1 Then
      Entobj = Thisdrawing.ModelSpace.Item(EntCount2 - 1)
      If Entobj.ObjectName = "AcDbPolyline" Then
        PLineObj = Entobj
        ' PfLf chooses between the area label and the volume label, which also uses
        ' Plate_Thickness. MySettings resets PfLf to the area mode.
        If PfLf = "平方" Then
          PLine_Area(QianZhui)
        End If
        If PfLf = "立方" Then
          PLine_Cube(QianZhui, Plate_Thickness)
        End If
        PLineObj.Update()
        TextObj.Update()
        ' Arms the repeat loop in Timer1_Tick.
        Timer1.Enabled = True
      End If
    End If
  End Sub

  Private Sub acaddoc_BeginLisp(ByVal FirstLine As String) Handles acadDoc.BeginLisp
    TextBox1.Text = "LISP命令：" & FirstLine
  End Sub

  Private Sub Form2板计算_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Me.FormBorderStyle = FormBorderStyle.None
    ' With the border removed, the form fills exactly TooLBoxWidth by TooLBoxHeight from the
    ' top-left corner.
    Me.SetBounds(0, 0, TooLBoxWidth, TooLBoxHeight)  '缺省的Bounds为窗体中的边框加标题栏所占用的高度宽度
  End Sub

  ''' <summary>
  ''' Shared setup every button calls first: resets to area mode and stops the timer. It also binds
  ''' Thisdrawing, makes sure the line and text layers and the text style exist, and reads the
  ''' prefix and text height from the combo boxes.
  ''' </summary>
  Public Sub MySettings()
    PfLf = "平方"
    Timer1.Enabled = False
    ComboBox_AddItem(ComboBox1)
    QianZhui = ComboBox1.Text
    Thisdrawing = AcadApp.ActiveDocument
    Layerobj = Thisdrawing.Layers.Add("syvarix-板面积-线")
    Layerobj = Thisdrawing.Layers.Add("syvarix-板面积-文字")
    LayerNm_Line = "syvarix-板面积-线"
    LayerNm_Text = "syvarix-板面积-文字"
    TextHeight = Trim(ComboBox2.Text)
    Cjwzys("dorrezo_宋体", "宋体", 1, 0)
  End Sub
  Private Sub Form2板计算_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    QianZhui = ComboBox1.Text
    LayerNm_Line = "syvarix-板面积-线"
    LayerNm_Text = "syvarix-板面积-文字"
  End Sub
  Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
    QianZhui = ComboBox1.Text
  End Sub
  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    MySettings()
    Boundary_Area()
  End Sub
  '---------------------------------boundary 生成面积：
  Public Sub Boundary_Area()
    '就是内部算出路径点，然后SendCommand
    On Error GoTo EndTheForm
    ' If any step fails, including the user cancelling the point prompt, control jumps to
    ' EndTheForm.
    ForceForegroundWindow(AcadHwnd)
    Thisdrawing = AcadApp.ActiveDocument
    acadDoc = Thisdrawing
    EntCount1 = Thisdrawing.ModelSpace.count
    MyCadCommand = "-BOUNDARY"
    LastCadCommand = "-BOUNDARY"
    Dim PromptStr, TextPointStr As String

    Dim PointArray = Thisdrawing.Utility.GetPoint(, "指定位置")
    ' The pick is rounded to 3 decimals for the typed command. For example, (1234.56789, 50.1)
    ' becomes "-boundary 1234.568,50.1" followed by Enter.
    TextPointStr = Math.Round(PointArray(0), 3) & "," & Math.Round(PointArray(1), 3)
    ' The unrounded point is kept in TextPoint.
    TextPoint(0) = PointArray(0)
    TextPoint(1) = PointArray(1)
    PromptStr = "-boundary " & TextPointStr & vbCrLf
    Thisdrawing.SendCommand(PromptStr)
    VBAPI.DoEvents()

EndTheForm:
  End Sub
  '----------------------------------------------end Boundary Command

  Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
    '---------------------
    MySettings()
    ForceForegroundWindow(AcadHwnd)
    Cjxzj()
    Dim GroupCodes(0) As Short
    Dim DataValues(0) As Object
    GroupCodes(0) = 0
    DataValues(0) = "LWPolyline"
    ' Group code 0 filters by entity type, so only lightweight polylines are selected.
    Sset.SelectOnScreen(GroupCodes, DataValues)
    For n = 0 To Sset.Count - 1
      LayerNm1 = Sset.Item(n).Layer
      Entobj = Sset.Item(n)
      PLineObj = Entobj
      ' Each selected polyline is labelled in turn through the shared PLineObj.
      PLine_Area(QianZhui)
      VBAPI.DoEvents()
    Next
  End Sub



  Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
    MySettings()
    Rectang_Area()
  End Sub
  '---------------------------------
  Public Sub Rectang_Area()
    On Error Resume Next
    ForceForegroundWindow(AcadHwnd)
    ' Relies on Thisdrawing having been set by an earlier MySettings call, because this method
    ' does not read the active document itself.
    acadDoc = Thisdrawing
    EntCount1 = Thisdrawing.ModelSpace.count
    MyCadCommand = "RECTANG"
    LastCadCommand = "RECTANG"
    ' The trailing space acts as Enter in SendCommand.
    Thisdrawing.SendCommand("RECTANG ")
    VBAPI.DoEvents()
  End Sub

  Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
    On Error Resume Next
    MySettings()
    drawPline_Area()
  End Sub
#Region "Sub drawPline_Area_CommandDoc_endCommand"
  ''' <summary>
  ''' Like the other launchers, this only starts the command; labelling happens in
  ''' acadDoc_endCommand.
  ''' </summary>
  Public Sub drawPline_Area()
    '------------------------

    ForceForegroundWindow(AcadHwnd)
    Thisdrawing = AcadApp.ActiveDocument
    acadDoc = Thisdrawing
    TextHeight = Trim(ComboBox2.Text)
    EntCount1 = Thisdrawing.ModelSpace.count
    MyCadCommand = "PLINE"
    LastCadCommand = "PLINE"
    Thisdrawing.SendCommand("PLINE ")
  End Sub
#End Region
  Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
    Dim Pl3dArray() As Double
    Dim n As Long = 0
    Dim m As Long = 0
    On Error GoTo EndTheSub
    MySettings()
    ForceForegroundWindow(AcadHwnd)
    ' Points are joined in selection order, so the outline follows the order the user picks them.
    Thisdrawing.Utility.Prompt("按顺序选择小锤蓝图-斜屋面高程-块图层上的高程点")
    Cjxzj()
    ' Two filters: inserts (code 0) on the named block layer (code 8).
    Dim GroupCodes(1) As Short
    Dim DataValues(1) As Object
    GroupCodes(0) = 0
    DataValues(0) = "insert"
    GroupCodes(1) = 8
    DataValues(1) = "小锤蓝图-斜屋面高程-块"
    Sset.SelectOnScreen(GroupCodes, DataValues)

    ' Each insertion point takes three slots (x, y, z). For example, 4 blocks give indices 0..11.
    m = Sset.Count * 3 - 1
    ReDim Pl3dArray(m)
    m = 0
    For n = 0 To Sset.Count - 1
      BlockRefObj = Sset.Item(n)
      Pl3dArray(m) = BlockRefObj.InsertionPoint(0)
      Pl3dArray(m + 1) = BlockRefObj.InsertionPoint(1)
      Pl3dArray(m + 2) = BlockRefObj.InsertionPoint(2)
      m = m + 3
    Next
    PL3dLine = Thisdrawing.ModelSpace.Add3DPoly(Pl3dArray)
    PL3dLine.Layer = "syvarix-板面积-线"
    ' After the loop m equals three times the number of points, so m >= 9 means at least three
    ' points. Only then is the polyline closed and labelled.
    If m >= 9 Then
      PL3dLine.Closed = True
      PL3dLine_Area(QianZhui)
    End If
EndTheSub:
    Err.Clear()
  End Sub
  '----------------------
  Public Sub PL3dLine_Area(ByVal QianZhui As String)
    On Error Resume Next
    Thisdrawing = AcadApp.ActiveDocument
    Dim VarArray = PL3dLine.Coordinates()

    ' The 3D area is divided by 1,000,000 and rounded to 3 decimals. For example, 12,345,678
    ' becomes 12.346.
    AreaVal = GetPLine3dArea(PL3dLine)
    AreaVal = AreaVal / 1000000
    AreaVal = Round(AreaVal, 3)
    ' These prefixes mark deductions, so their value is negated before the colon is added.
    If QianZhui = "节点截面" Or QianZhui = "扣洞口" Or QianZhui = "扣板洞" Then AreaVal = -AreaVal
    If VBAPI.Right(QianZhui, 1) <> ":" Then QianZhui = QianZhui & ":"
    TextStr = QianZhui & AreaVal

    PL3dLine.GetBoundingBox(MinPoint, MaxPoint)
    ' The label is centred on the middle of the bounding box. For example, min (0,0) and max
    ' (400,200) give (200,100).
    CenterPoint1(0) = MinPoint(0) + (MaxPoint(0) - MinPoint(0)) / 2
    CenterPoint1(1) = MinPoint(1) + (MaxPoint(1) - MinPoint(1)) / 2
    TextObj = Thisdrawing.ModelSpace.AddText(TextStr, CenterPoint1, 200)
    TextObj.Alignment = AcAlignment.acAlignmentMiddle
    ' With middle alignment, the text is placed by TextAlignmentPoint rather than by the insertion
    ' point passed to AddText.
    TextObj.TextAlignmentPoint = CenterPoint1
    TextObj.Height = TextHeight
    TextObj.Layer = LayerNm_Text
    PL3dLine.Layer = LayerNm_Line
    Cjwzys("dorrezo_宋体", "宋体", 1, 0)
    TextObj.StyleName = "dorrezo_宋体"


    If QianZhui = "节点截面:" Then TextObj.color = ACAD_COLOR.acWhite
  End Sub

  ''' <summary>
  ''' Draws a 3D polyline from repeated picks, appending one vertex per pick until input ends.
  ''' </summary>
  Public Sub Drw3dPline()
    Dim Break = "随便输入点内容"
    Dim Pl3dArray(0 To 5) As Double
    Dim Pt1, Pt2, Pt3
    On Error Resume Next
    ForceForegroundWindow(AcadHwnd)
    Thisdrawing = AcadApp.ActiveDocument
    '画斜线，点两下
    Pt1 = Thisdrawing.Utility.GetPoint(, "指定第一点")
    Pt2 = Thisdrawing.Utility.GetPoint(Pt1, "指定下一点")
    ' Under Resume Next, an error from a cancelled pick stops drawing before any vertex data is
    ' read.
    If Err.Number <> 0 Then Exit Sub
    Pl3dArray(0) = Pt1(0)
    Pl3dArray(1) = Pt1(1)
    Pl3dArray(2) = Pt1(2)
    Pl3dArray(3) = Pt2(0)
    Pl3dArray(4) = Pt2(1)
    Pl3dArray(5) = Pt2(2)
    Dim PL3dLine = Thisdrawing.ModelSpace.Add3DPoly(Pl3dArray)
    '---画同时不时点入斜线形状：
    Pt3 = Thisdrawing.Utility.GetPoint(Pt2, "指定下一点")
    If Err.Number <> 0 Then Exit Sub
    '就是这样每次多加一个点：
    PL3dLine.AppendVertex(Pt3)
Contine1:
    ' Flag 128 lets GetPoint accept arbitrary text. Typed text then raises an error instead of
    ' being rejected, which ends the loop.
    Thisdrawing.Utility.InitializeUserInput(128, Break)
    Pt3 = Thisdrawing.Utility.GetPoint(Pt3, "指定下一点,C闭合,Esc或右键退出")
    If Err.Number <> 0 Then GoTo theEND
    PL3dLine.AppendVertex(Pt3)
    GoTo Contine1
theEND:
    Dim str As String
    ' Reads the text typed in place of a point. "C", in any case, closes the polyline.
    str = Thisdrawing.Utility.GetInput()
    If UCase(str) = "C" Then
      PL3dLine.Closed = True
      str = ""
    End If
    '---画斜线完！
  End Sub
  '---------------------------------
  ''' <summary>
  ''' 这个Timer有一个问题，无法代替Cad Command事件，因为CAD是一段一段执
  ''' 行命令，如画矩形的话，有的时候命令还没画完，但是时间到了，于是就
  ''' 去执行相关过程了，需要再想好办法。
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
    ' The count check fires once model space holds two more entities than when the command was
    ' sent, that is, the new outline plus one more. The matching launcher is then re-run for the
    ' next outline.
    If LastCadCommand = "RECTANG" And Thisdrawing.ModelSpace.count = EntCount1 + 2 Then
      Timer1.Enabled = False
      LastCadCommand = ""
      Rectang_Area()
    ElseIf LastCadCommand = "PLINE" And Thisdrawing.ModelSpace.count = EntCount1 + 2 Then
      '这里不用BeginCommand判断是因为用户在画直线的过程中，可以执行CAD的其他命令 
      '，并不是要求一直用命令画直线才不会出错，因为用户可能会重新建一个直线命令，
      '这样直线命令并不是执行中，还是要用Timer判断
      Timer1.Enabled = False
      LastCadCommand = ""
      drawPline_Area()
    ElseIf LastCadCommand = "-BOUNDARY" And Thisdrawing.ModelSpace.count = EntCount1 + 2 Then
      Timer1.Enabled = False
      LastCadCommand = ""
      Boundary_Area()
    End If
    Ti = Ti + 1
    ' Wraps the debug tick counter back to 0 after 32767.
    If Ti > Short.MaxValue Then Ti = 0
    TextBox4.Text = "循环次数 " & Ti
  End Sub

  Private Sub ToolTip1_Popup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PopupEventArgs) Handles ToolTip1.Popup

  End Sub
End Class
End Namespace

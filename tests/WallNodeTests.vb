''' <summary>
''' Wall panel Form4 (with its door and window deductions, Form17) and node panel Form5, as the area
''' toolbox shows them.
''' </summary>
Public Class WallNodeTests
    ''' <summary>
    ''' Layers the wall and node panels draw on; picked entities are moved to the line layers and
    ''' labels go on the text layers.
    ''' </summary>
    Const WallLine As String = "syvarix-墙面积-线", WallText As String = "syvarix-墙面积-文字"
    Const NodeLine As String = "syvarix-节点面积-线", NodeText As String = "syvarix-节点面积-文字"

    ''' <summary>
    ''' With prefix 墙 and storey height 2900, a 4500 line is labelled 墙:4.5X2.9=13.05.
    ''' </summary>
    Private Function Wall() As Form4墙计算
        Form1.Show()
        Click(Form1.Button3)
        Form1.Form4.ComboBox1.Text = "墙"
        Form1.Form4.ComboBox2.Text = "2900"
        Return Form1.Form4
    End Function

    ''' <summary>
    ''' Opens the node panel through the area toolbox's Button4.
    ''' </summary>
    Private Function Node() As Form5节点
        Form1.Show()
        Click(Form1.Button4)
        Return Form1.Form5
    End Function

    ''' <summary>Model-space entities of one kind, in drawing order.</summary>
    Private Function Ents(objectName As String) As List(Of Object)
        ' Entities are cast to Object so tests can read Layer, Coordinates or Closed late-bound,
        ' whatever the entity kind.
        Return Entities().Where(Function(ent) ent.ObjectName = objectName).Cast(Of Object)().ToList()
    End Function

    ''' <summary>What the stand-in printed, line by line.</summary>
    Private Function Output(w As StringWriter) As String()
        ' Splitting on both CRLF and LF gives the same lines under either line ending; empty
        ' entries are kept.
        Return w.ToString().Split({vbCrLf, vbLf}, StringSplitOptions.None)
    End Function

    Private Function Label(text As String) As AutoCAD.AcadText
        ' Single throws when no text, or more than one, holds the string, so each label a test
        ' looks up must be unique.
        Return Texts().Single(Function(t) t.TextString = text)
    End Function

    ''' <summary>A point's coordinates rounded to 0.1.</summary>
    Private Function Pt(p As Object) As Double()
        ' The point must be a Double array; rounding absorbs floating error, e.g. 1499.96 becomes
        ' 1500.
        Return CType(p, Double()).Select(Function(v) Math.Round(v, 1)).ToArray()
    End Function

    ''' <summary>Checks a label's layer, style and the point it is placed by.</summary>
    Private Sub Placed(t As AutoCAD.AcadText, layer As String, ParamArray at() As Double)
        Assert.Equal(layer, t.Layer)
        Assert.Equal("dorrezo_宋体", t.StyleName)
        ' Left-aligned text is placed by its InsertionPoint, other alignments by
        ' TextAlignmentPoint; only as many coordinates as are given are compared, so two values
        ' check X and Y alone.
        Assert.Equal(at, Pt(If(t.Alignment = AutoCAD.AcAlignment.acAlignmentLeft, t.InsertionPoint, t.TextAlignmentPoint)).Take(at.Length))
    End Sub

    <Fact>
    Public Sub PickedLineAndSlopedLineGetTheirWallAreaWithALeader()
        ' The 3D polyline rises 4000 over 3000, so its length is 5000, which gives 5X2.9=14.5.
        OpenDrawing("LINE|from=0,0|to=4500,0", "3DPOLY|pts=0,5000,0;3000,5000,4000")
        Dim f = Wall()
        ' The first answer picks the line, the second places the label and ends its leader there,
        ' and the empty answer ends the loop.
        Answer("2250,0", "2250,1000", "")
        Click(f.Button2)
        Answer("1500,5000", "1500,6000", "")
        Click(f.Button7)
        Placed(Label("墙:4.5X2.9=13.05"), WallText, 2250, 1000)
        Placed(Label("墙:5X2.9=14.5"), WallText, 1500, 6000)
        Dim lines = Ents("AcDbLine")
        ' The picked line is moved to WallLine, while both leaders stay on layer 0.
        Assert.Equal(WallLine, lines(0).Layer)
        Assert.Equal({"0", "0"}, lines.Skip(1).Select(Function(l) CStr(l.Layer)))
        ' Each leader runs from the picked point to where its label is placed.
        Assert.Equal({2250.0, 0, 0, 2250, 1000, 0}, Pt(lines(1).StartPoint).Concat(Pt(lines(1).EndPoint)))
        Assert.Equal({1500.0, 5000, 0, 1500, 6000, 0}, Pt(lines(2).StartPoint).Concat(Pt(lines(2).EndPoint)))
        Assert.Equal(WallLine, Ents("AcDb3dPolyline")(0).Layer)
    End Sub

    <Fact>
    Public Sub WallFormulaRules()
        OpenDrawing("LINE|from=0,0|to=4500,0")
        Dim f = Wall()
        ' A 扣 prefix writes both minus signs; a prefix typed with its colon gets no second one.
        f.ComboBox1.Text = "扣板厚"
        Answer("0,0", "0,1000", "")
        Click(f.Button2)
        f.ComboBox1.Text = "柱:"
        Answer("0,0", "0,2000", "")
        Click(f.Button2)
        ' The colon typed with 柱: is kept as is, and a prefix without 扣 stays positive.
        Assert.Equal({"扣板厚:-4.5X2.9=-13.05", "柱:4.5X2.9=13.05"}, Texts().Select(Function(t) t.TextString))
        ' A storey height that is no number ends the pick loop with nothing written.
        f.ComboBox2.Text = "层高"
        Answer("0,0", "0,3000", "")
        Click(f.Button2)
        Assert.Equal(2, Texts().Count)
        ' Only the original line and the two leaders remain; the third pick drew nothing.
        Assert.Equal(3, Ents("AcDbLine").Count)
    End Sub

    <Fact>
    Public Sub WindowPickLabelsPolylinesLinesCirclesAndArcs()
        OpenDrawing("LWPOLYLINE|closed=1|pts=0,0;3000,0;3000,4000;0,4000", "LINE|from=9500,0|to=5000,0",
                    "CIRCLE|center=10000,0|r=500", "ARC|center=20000,0|r=1000|start=0|end=1.5707963267949", "TEXT|at=0,9000|text=x")
        Dim f = Wall()
        Answer("ALL")
        Click(f.Button1)
        ' A closed polyline is labelled at its centre, 1500,2000 for the 3000 by 4000 rectangle.
        Placed(Label("墙:14X2.9=40.6"), WallText, 1500, 2000)
        ' A line running leftwards is turned half a circle; the label sits 60 off its midpoint.
        Dim onLine = Label("墙:4.5X2.9=13.05")
        Placed(onLine, WallText, 7250, 60)
        ' The rotation comes out near 2π rather than 0, so it is compared unnormalised.
        Assert.Equal(6.283, Math.Round(onLine.Rotation, 3))
        ' A circle's label sits at its centre.
        Placed(Label("墙:3.142X2.9=9.112"), WallText, 10000, 0)
        Placed(Label("墙:1.571X2.9=4.556"), WallText, 20542.4, 542.4)
        For Each kind In {"AcDbPolyline", "AcDbLine", "AcDbCircle", "AcDbArc"}
            Assert.Equal(WallLine, Ents(kind)(0).Layer)
        Next
        ' Four labels plus the text x that was already in the drawing.
        Assert.Equal(5, Texts().Count)
    End Sub

    <Fact>
    Public Sub BoundaryClickSendsTheRoundedPointOnTheWallLineLayer()
        Dim printed = OpenDrawing("LWPOLYLINE|closed=1|pts=0,0;3000,0;3000,4000;0,4000")
        ' The X 1500.12345 is sent as 1500.123: the point is rounded to three decimals before it
        ' goes to -boundary.
        Answer("1500.12345,2000")
        Click(Wall().Button3)
        Assert.Contains("> -boundary 1500.123,2000", Output(printed))
        ' The boundary made is the second polyline, on the 小锤蓝图-墙线 layer rather than WallLine.
        Assert.Equal("小锤蓝图-墙线", Ents("AcDbPolyline")(1).Layer)
        Assert.True(Ents("AcDbPolyline")(1).Closed)
        ' A cancelled pick sends no boundary at the earlier point.
        Answer("")
        Click(Wall().Button3)
        ' Only one -boundary line appears in all the output, so the cancelled pick sent none.
        Assert.Single(Output(printed), Function(l) l.StartsWith("> -boundary"))
    End Sub

    <Fact>
    Public Sub StairMiddleBeamLabelAtEachPoint()
        OpenDrawing()
        ' Button5 needs no pick of geometry: it places the fixed 0.1X0.4 stair-beam label at each
        ' answered point until the empty answer.
        Answer("0,0", "1000,500", "")
        Click(Wall().Button5)
        Dim labels = Texts()
        Assert.Equal({"楼梯中间梁邦:0.1X0.4=0.04", "楼梯中间梁邦:0.1X0.4=0.04"}, labels.Select(Function(t) t.TextString))
        Placed(labels(0), WallText, 0, 0)
        Placed(labels(1), WallText, 1000, 500)
        Assert.Equal(100, labels(1).Height)
    End Sub

    <Fact>
    Public Sub ElevationPointsMakeSlopedRoofLines()
        ' The block on layer 0 at 0,0,9999 shares the XY of a roof corner; the picks must pass
        ' over it and take Z 3000 from the block on the elevation layer.
        Dim printed = OpenDrawing("INSERT|name=高程|layer=0|at=0,0,9999", "INSERT|name=高程|layer=小锤蓝图-斜屋面高程-块|at=0,0,3000",
                                  "INSERT|name=高程|layer=小锤蓝图-斜屋面高程-块|at=4000,0,3000", "INSERT|name=高程|layer=小锤蓝图-斜屋面高程-块|at=4000,3000,4500")
        ' The three-point pick gives a closed 3D polyline and the two-point pick an open one, each
        ' keeping the order the points were picked in.
        Answer("0,0;4000,0;4000,3000", "4000,3000;0,0", "")
        Click(Wall().Button6)
        ' This prompt is printed before the picks.
        Assert.Contains("? 按顺序选择小锤蓝图-斜屋面高程-块图层上的高程点", Output(printed))
        Dim roofs = Ents("AcDb3dPolyline")
        Assert.Equal({WallLine, WallLine}, roofs.Select(Function(r) CStr(r.Layer)))
        Assert.Equal({0.0, 0, 3000, 4000, 0, 3000, 4000, 3000, 4500}, Pt(roofs(0).Coordinates))
        Assert.True(roofs(0).Closed)
        Assert.Equal({4000.0, 3000, 4500, 0, 0, 3000}, Pt(roofs(1).Coordinates))
        Assert.False(roofs(1).Closed)
    End Sub

    <Fact>
    Public Sub DoorAndWindowDeductionsForEveryFaceAndSide()
        OpenDrawing()
        Click(Wall().Button4)
        ' Button4 opens a new Form17, so the most recently opened one is taken.
        Dim f = Application.OpenForms.OfType(Of Form17扣门窗洞面积计算)().Last()
        Dim y As Integer = 0
        ' For a 1.2 by 2.1 opening: one face -2.52, two faces -5.04; three sides add
        ' (1.2+2.1+2.1)×0.25 = 1.35, giving -1.17; four sides add 1.65, giving -0.87; the second
        ' lining adds (1.5+1.5+3+3)×0.2 = 1.8 more, giving 0.93.
        For Each c In {({"单面", "不算"}, "扣:-1.2X2.1=-2.52"), ({"双面", "不算"}, "扣:-1.2X2.1X2=-5.04"),
                       ({"单面", "三面"}, "扣:-1.2X2.1+(1.2+2.1+2.1)X0.25=-1.17"), ({"双面", "三面"}, "扣:-1.2X2.1X2+(1.2+2.1+2.1)X0.25=-3.69"),
                       ({"单面", "四面"}, "扣:-1.2X2.1+(1.2+1.2+2.1+2.1)X0.25=-0.87"), ({"双面", "四面"}, "扣:-1.2X2.1X2+(1.2+1.2+2.1+2.1)X0.25=-3.39"),
                       ({"单面", "双套"}, "扣:-1.2X2.1+(1.2+1.2+2.1+2.1)X0.25+(1.5+1.5+3+3)X0.2=0.93"),
                       ({"双面", "双套"}, "扣:-1.2X2.1X2+(1.2+1.2+2.1+2.1)X0.25+(1.5+1.5+3+3)X0.2=-1.59")}
            f.ComboBox1.Text = c.Item1(0)
            f.ComboBox2.Text = c.Item1(1)
            ' The thickness box shows for three and four sides, the second lining's boxes only for 双套.
            Assert.Equal({c.Item1(1) <> "不算", c.Item1(1) = "双套"}, {f.TextBox4.Visible, f.TextBox7.Visible})
            ' Each case is placed 1000 higher, so each label's position can be checked on its own.
            y += 1000
            Answer("0," & y, "")
            Click(f.Button1)
            Dim t = Texts().Last()
            Assert.Equal(c.Item2, t.TextString)
            Placed(t, WallText, 0, y)
            Assert.Equal(100, t.Height)
        Next
        ' Each pick places another copy of the formula; boxes left empty keep their earlier sizes.
        f.TextBox1.Text = ""
        f.TextBox4.Text = ""
        Answer("5000,0", "6000,0", "")
        Click(f.Button1)
        ' The eight labels from the loop plus one for each of the two new picks.
        Assert.Equal(10, Texts().Count)
        Assert.Equal("扣:-1.2X2.1X2+(1.2+1.2+2.1+2.1)X0.25+(1.5+1.5+3+3)X0.2=-1.59", Texts().Last().TextString)
        f.Close()
    End Sub

    <Fact>
    Public Sub ExplodePolylinesIntoSegmentsOnTheirLayer()
        ' A closed three-vertex polyline on NodeLine, an open one on layer 0, and a line that is
        ' not a polyline.
        OpenDrawing("LWPOLYLINE|layer=" & NodeLine & "|closed=1|pts=0,0;3000,0;3000,4000", "LWPOLYLINE|pts=5000,0;6000,0;6000,1000", "LINE|from=0,9000|to=100,9000")
        Answer("ALL")
        Click(Node().Button1)
        Dim segments = Ents("AcDbPolyline")
        ' The closed polyline gives three segments, its closing side 3000,4000 to 0,0 included;
        ' the open one gives two.
        Assert.Equal({"0,0,3000,0", "3000,0,3000,4000", "3000,4000,0,0", "5000,0,6000,0", "6000,0,6000,1000"},
                     segments.Select(Function(p) String.Join(",", Pt(p.Coordinates))))
        ' Each segment keeps its source polyline's layer, and the line is left whole.
        Assert.Equal({NodeLine, NodeLine, NodeLine, "0", "0"}, segments.Select(Function(p) CStr(p.Layer)))
        Assert.Single(Ents("AcDbLine"))
    End Sub

    <Fact>
    Public Sub JoinFlattensTheLinesAndSendsPedit()
        ' Both lines have non-zero Z at some end; after Button2 every Z is 0.
        Dim printed = OpenDrawing("LINE|from=0,0,100|to=1000,0,0", "LINE|from=1000,0,0|to=1000,1000,50")
        Answer("ALL")
        Click(Node().Button2)
        Assert.Equal({0.0, 0, 0, 1000, 0, 0, 1000, 0, 0, 1000, 1000, 0},
                     Ents("AcDbLine").SelectMany(Function(l) Pt(l.StartPoint).Concat(Pt(l.EndPoint))))
        ' The y answers PEDIT's question about turning lines into polylines; that question comes
        ' only when lines are in the selection, which is why it is missing below.
        Assert.Contains("> _pedit m p y j 1", Output(printed))
        ' With no line picked, PEDIT is not asked to convert.
        printed = OpenDrawing("LWPOLYLINE|pts=0,0;1000,0", "LWPOLYLINE|pts=1000,0;1000,1000")
        Answer("ALL")
        Click(Node().Button2)
        Assert.Contains("> _pedit m p j 1", Output(printed))
    End Sub

    <Fact>
    Public Sub NodeLineStartsPlineOnTheNodeLineLayer()
        Dim printed = OpenDrawing()
        Answer("0,0", "3000,0", "")
        Click(Node().Button3)
        Assert.Contains("> PLINE", Output(printed))
        Assert.Equal(NodeLine, Ents("AcDbPolyline").Single().Layer)
        ' After the user turns to another open drawing, the layer is made in that one.
        Dim old = Thisdrawing
        OpenDrawing()
        ' Thisdrawing is switched back to the earlier drawing, so the node layer must be made in
        ' that drawing and not in the one opened last.
        Thisdrawing = old
        Answer("0,0", "3000,0", "")
        Click(Node().Button3)
        Assert.Equal(NodeLine, Ents("AcDbPolyline").Single().Layer)
    End Sub

    <Fact>
    Public Sub NumbersAndColoursNodeLinesEvenAfterTheWallPanel()
        ' Only the two polylines on NodeLine are numbered; the layer-0 polyline and the NodeLine
        ' line are not.
        OpenDrawing("LWPOLYLINE|layer=" & NodeLine & "|pts=0,0;3000,0;3000,500", "LWPOLYLINE|layer=0|pts=0,1000;3000,1000",
                    "LWPOLYLINE|layer=" & NodeLine & "|pts=3000,2000;0,2000", "LINE|layer=" & NodeLine & "|from=0,3000|to=3000,3000")
        ' With the node panel open, the user turns to the wall panel, then numbers the node lines.
        Node()
        ' The empty answer ends the stair-beam command at once, leaving the wall panel shown when
        ' Node() is called again.
        Answer("")
        Click(Wall().Button5)
        Answer("ALL")
        Click(Node().Button4)
        Dim numbers = Texts(), lines = Ents("AcDbPolyline")
        Assert.Equal({" 1", " 2"}, numbers.Select(Function(t) t.TextString))
        ' A leftward first segment turns the number upright; it sits 60 off the segment's midpoint.
        Assert.Equal({1500.0, 60}, Pt(numbers(0).TextAlignmentPoint).Take(2))
        Assert.Equal({1500.0, 2060}, Pt(numbers(1).TextAlignmentPoint).Take(2))
        ' Colours cycle through 1, 3, 4, 5 and 6, and the next numbered line takes the one after
        ' the previous line's, wrapping round: after 6 comes 1.
        Dim cycle = {1, 3, 4, 5, 6}
        Assert.Equal(cycle((Array.IndexOf(cycle, CInt(lines(0).Color)) + 1) Mod 5), CInt(lines(2).Color))
        ' Each number takes the colour given to its line.
        Assert.Equal({CInt(lines(0).Color), CInt(lines(2).Color)}, numbers.Select(Function(t) CInt(t.Color)))
        ' The unnumbered layer-0 polyline keeps ByLayer (256).
        Assert.Equal(256, CInt(lines(1).Color))
        Assert.All(numbers, Sub(t)
                                Assert.Equal("0", t.Layer)
                                Assert.Equal("xclt_编号", t.StyleName)
                                Assert.Equal(100, t.Height)
                            End Sub)
    End Sub

    <Fact>
    Public Sub NodeHeightsGiveOneFormulaPerRowAndTheirTotal()
        ' A red NodeLine polyline 3000 long and a green one 1500 long, with a layer-0 polyline
        ' between them that is not listed.
        OpenDrawing("LWPOLYLINE|layer=" & NodeLine & "|color=1|pts=0,0;3000,0", "LWPOLYLINE|layer=0|pts=0,500;3000,500",
                    "LWPOLYLINE|layer=" & NodeLine & "|color=3|pts=0,1000;1500,1000")
        Dim f = Node()
        Answer("ALL")
        Click(f.Button5)
        ' Each row's number box is coloured like its line: colour 1 as red, colour 3 as green.
        Assert.Equal({Drawing.Color.FromArgb(255, 0, 0), Drawing.Color.FromArgb(0, 255, 0)}, {f.Controls("TextBoxNo1").BackColor, f.Controls("TextBoxNo2").BackColor})
        f.Controls("TextBoxH1").Text = "2400"
        f.Controls("TextBoxH2").Text = "600"
        Answer("10000,5000")
        Click(f.Button6)
        Dim rows = Texts()
        ' Each row is length × height in metres: 3 × 2.4 = 7.2 and 1.5 × 0.6 = 0.9, and the total
        ' is 8.1.
        Assert.Equal({"节点1: 3 X 2.4 = 7.2", "节点2: 1.5 X 0.6 = 0.9", "节点合计:8.1"}, rows.Select(Function(t) t.TextString))
        Placed(rows(0), NodeText, 10000, 5000)
        ' Rows step down by 150 from the picked point: 5000, 4850, 4700.
        Placed(rows(1), NodeText, 10000, 4850)
        Placed(rows(2), NodeText, 10000, 4700)
        ' Each row takes its line's colour, and the total row is white (7).
        Assert.Equal({1, 3, 7}, rows.Select(Function(t) CInt(t.Color)))
        ' Picking again rebuilds the rows; a height that is no number ends the placing silently.
        Answer("0,1000")
        ' Picking only the green line rebuilds the rows, so the second row's boxes are gone.
        Click(f.Button5)
        Assert.Null(f.Controls("TextBoxH2"))
        f.Controls("TextBoxH1").Text = "高"
        Answer("10000,0")
        Click(f.Button6)
        ' No row is written, so only the three earlier texts remain.
        Assert.Equal(3, Texts().Count)
    End Sub
End Class

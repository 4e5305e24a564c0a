''' <summary>
''' Slab (Form2), beam (Form3) and beam-concrete (Form12) panels: each button clicked as its toolbox
''' shows it, against a drawing in the AutoCAD stand-in.
''' </summary>
Public Class SlabBeamTests
    Const Slab = "|syvarix-板面积-文字|dorrezo_宋体|"
    Const Beam = "|syvarix-梁面积-文字|dorrezo_宋体|"
    Const Cube = "|syvarix-梁砼立方-文字|dorrezo_宋体|"
    Const Rect = "LWPOLYLINE|closed=1|pts=0,0;3000,0;3000,4000;0,4000"

    ''' <summary>
    ''' text|layer|style|alignment point|height of each text in model space.
    ''' </summary>
    Private Shared Function Labels() As String()
        Return Texts().Select(Function(t) $"{t.TextString}|{t.Layer}|{t.StyleName}|{CDbl(t.TextAlignmentPoint(0)):0},{CDbl(t.TextAlignmentPoint(1)):0}|{t.Height}").ToArray()
    End Function

    Private Shared Function Strings() As String()
        Return Texts().Select(Function(t) t.TextString).ToArray()
    End Function

    ''' <summary>
    ''' Lets Form2's timer re-issue its command until the answers run out.
    ''' </summary>
    Private Shared Sub Pump()
        For t = 1 To 250
            Application.DoEvents()
            If Console.In.Peek() < 0 Then Exit For
            Threading.Thread.Sleep(20)
        Next
    End Sub

    Private Shared Function SlabPanel() As Form2板计算
        Form1.Show()
        Click(Form1.Button1)
        Return Form1.Form2
    End Function

    Private Shared Function BeamPanel() As Form3梁计算
        Form1.Show()
        Click(Form1.Button2)
        Form1.Form3.ComboBox2.Text = "200X490"
        Form1.Form3.ComboBox3.Text = "120"
        Form1.Form3.ComboBox4.Text = "0"
        Return Form1.Form3
    End Function

    ''' <summary>
    ''' The volume toolbox, switched to from the area toolbox (which sets PfLf to 立方).
    ''' </summary>
    Private Shared Function ConcretePanel() As Form12梁砼计算
        Form10.Hide()
        Form1.Show()
        Click(Form1.Button12)
        Click(Form10.Button1)
        Form10.Form12.ComboBox2.Text = "200X490"
        Return Form10.Form12
    End Function

    <Fact>
    Public Sub SlabByClickInsideRegion()
        OpenDrawing(Rect)
        Answer("1000,1000", "")
        Click(SlabPanel().Button1)
        Pump()
        Assert.Equal({"板:12" & Slab & "1500,2000|100"}, Labels())
    End Sub

    <Fact>
    Public Sub SlabByPickingClosedPolylines()
        OpenDrawing(Rect, "LINE|from=0,-10|to=3000,-10")
        Answer("1500,-10")
        Click(SlabPanel().Button2)
        Assert.Equal({"板:12" & Slab & "1500,2000|100"}, Labels())
        Assert.Equal("syvarix-板面积-线", Thisdrawing.ModelSpace.Item(0).Layer)
    End Sub

    <Fact>
    Public Sub SlabByRectanglesUntilTheAnswerIsEmpty()
        OpenDrawing()
        Answer("0,0", "3000,4000", "5000,0", "6000,2000", "")
        Click(SlabPanel().Button3)
        Pump()
        Assert.Equal({"板:12" & Slab & "1500,2000|100", "板:2" & Slab & "5500,1000|100"}, Labels())
    End Sub

    <Fact>
    Public Sub SlabByPolyline()
        OpenDrawing()
        Answer("0,0", "3000,0", "3000,4000", "0,4000", "", "")
        Click(SlabPanel().Button4)
        Pump()
        Assert.Equal({"板:12" & Slab & "1500,2000|100"}, Labels())
    End Sub

    ''' <summary>
    ''' The roof rises 3000 over 4000, so the sloped area is 3 × 5 m². Two points make an open line
    ''' and no label.
    ''' </summary>
    <Fact>
    Public Sub SlopedSlabFromElevationPoints()
        Const Z = "INSERT|layer=小锤蓝图-斜屋面高程-块|name=高程点|at="
        OpenDrawing(Z & "0,0,0", Z & "3000,0,0", Z & "3000,4000,3000", Z & "0,4000,3000")
        Answer("0,0;3000,0;3000,4000;0,4000")
        Click(SlabPanel().Button5)
        Answer("0,0;3000,0")
        Click(SlabPanel().Button5)
        Assert.Equal({"板:15" & Slab & "1500,2000|100"}, Labels())
        Dim roof As AutoCAD.Acad3DPolyline = Thisdrawing.ModelSpace.Item(4)
        Assert.True(roof.Closed)
        Assert.Equal("syvarix-板面积-线", roof.Layer)
        Assert.Equal(7, Thisdrawing.ModelSpace.Count)
    End Sub

    ''' <summary>
    ''' Ordinary (Button2), without bottom (Button10), with end deductions at half and quarter height
    ''' (Button12); each asks for the next beam until the answer is empty.
    ''' </summary>
    <Fact>
    Public Sub BeamByTwoPoints()
        OpenDrawing()
        Dim panel = BeamPanel()
        Answer("0,0", "6000,0", "")
        Click(panel.Button2)
        Answer("0,1000", "6000,1000", "")
        panel.ComboBox2.Text = "" ' no size: the last one stays
        Click(panel.Button10)
        Answer("0,2000", "6000,2000", "")
        Click(panel.Button12)
        Assert.Equal({"梁:(0.20+0.37+0.49)X6.000=6.360" & Beam & "3000,60|100",
                      "梁:(0.37+0.49)X6.000=5.160" & Beam & "3000,1060|100",
                      "梁:(0.20+0.37+0.49)X6.000=6.360" & Beam & "3000,2060|50",
                      "扣梁口:-0.20X0.37=-0.074" & Beam & "0,2000|25",
                      "扣梁口:-0.20X0.37=-0.074" & Beam & "6000,2000|25"}, Labels())
        Assert.Equal(7, CInt(Texts()(4).color))
    End Sub

    ''' <summary>
    ''' Cancelling before the second point labels nothing.
    ''' </summary>
    <Fact>
    Public Sub OddShapedBeamAlongPolyline()
        OpenDrawing()
        Dim panel = BeamPanel()
        Answer("0,0", "")
        Click(panel.Button3)
        Answer("0,0", "3000,0", "3000,4000", "")
        Click(panel.Button3)
        Assert.Equal({"梁:0.37X7.000=2.590" & Beam & "1500,60|100"}, Labels())
    End Sub

    <Fact>
    Public Sub BeamByPickingPolylinesAndArcs()
        OpenDrawing("LWPOLYLINE|pts=0,0;6000,0", "ARC|center=0,0|r=1000|start=0|end=1.5707963267949", "LINE|from=0,-500|to=6000,-500")
        Answer("ALL")
        Click(BeamPanel().Button4)
        Assert.Equal({"梁:(0.20+0.37+0.49)X6.000=6.360" & Beam & "3000,60|100",
                      "梁:(0.20+0.37+0.49)X1.571=1.665" & Beam & "542,542|100"}, Labels())
        Assert.Equal("syvarix-梁面积-线", Thisdrawing.ModelSpace.Item(1).Layer)
        Assert.Equal("0", Thisdrawing.ModelSpace.Item(2).Layer)
    End Sub

    ''' <summary>
    ''' Labels on the program's own layers, short ones and ones with a decimal point are passed over.
    ''' </summary>
    <Fact>
    Public Sub BeamSizeLabelsIntoTheList()
        OpenDrawing("TEXT|at=0,0|text=KL1(2) 300X600", "TEXT|layer=syvarix-梁面积-文字|at=0,500|text=350X900",
                    "TEXT|at=0,1000|text=1X2", "TEXT|at=0,1500|text=0.2X0.5", "TEXT|at=0,2000|text=L2 250x500 N4")
        Answer("ALL")
        Dim panel = BeamPanel()
        Click(panel.Button5)
        Assert.Equal({"300X600", "250X500"}, panel.ComboBox2.Items.Cast(Of String)())
        Assert.Equal("250X500", panel.ComboBox2.Text)
    End Sub

    ''' <summary>
    ''' At a point (Button1), and along a picked line with a leader (Button11).
    ''' </summary>
    <Fact>
    Public Sub BeamOpeningDeducted()
        OpenDrawing("LINE|from=0,0|to=6000,0")
        Dim panel = BeamPanel()
        Answer("1000,1000", "")
        Click(panel.Button1)
        Answer("3000,0", "3000,500", "")
        Click(panel.Button11)
        Assert.Equal({"扣梁口:-0.20X0.37=-0.074" & Beam & "1000,1000|100", "扣梁口:-6X0.37=-2.22" & Beam & "3000,500|100"}, Labels())
        Assert.Equal("syvarix-梁面积-线", Thisdrawing.ModelSpace.Item(0).Layer)
        Dim leader As AutoCAD.AcadLine = Thisdrawing.ModelSpace.Item(2)
        Assert.Equal({3000.0, 500.0}, {leader.EndPoint(0), leader.EndPoint(1)})
    End Sub

    ''' <summary>
    ''' In the drawing the user has switched to since the last command.
    ''' </summary>
    <Fact>
    Public Sub SlabThicknessDeducted()
        OpenDrawing()
        Dim before = Thisdrawing
        OpenDrawing("LINE|from=0,0|to=6000,0")
        Dim panel = BeamPanel()
        Thisdrawing = before
        Answer("3000,0", "3000,-500", "")
        Click(panel.Button6)
        Assert.Equal({"扣板厚:-6X0.12=-0.72" & Beam & "3000,-500|100"}, Labels())
    End Sub

    ''' <summary>
    ''' The beam rises 4000 over 3000, so it is 5000 long; the picks pass over blocks on other layers.
    ''' </summary>
    <Fact>
    Public Sub SlopedBeamThroughElevationPoints()
        Const Z = "INSERT|layer=小锤蓝图-斜屋面高程-块|name=高程点|at="
        OpenDrawing("INSERT|name=高程点|at=0,0,0", Z & "0,0,0", Z & "3000,0,4000")
        AddDorrezoLayer() ' as the toolbox's Load does for its drawing
        Answer("0,0;3000,0", "")
        Click(BeamPanel().Button13)
        Assert.Equal({"梁:(0.20+0.37+0.49)X5.000=5.300" & Beam & "1500,60|100"}, Labels())
        Assert.Equal("AcDb3dPolyline|syvarix-板面积-线", Thisdrawing.ModelSpace.Item(3).ObjectName & "|" & Thisdrawing.ModelSpace.Item(3).Layer)
    End Sub

    <Fact>
    Public Sub BeamLabelsCompleted()
        OpenDrawing("TEXT|at=0,0|text=KL1 300X600", "TEXT|at=0,500|text=KL1", "TEXT|at=0,1000|text=KL2",
                    "TEXT|at=0,1500|text=KL3 250X500 N4", "TEXT|at=0,2000|text=KL3")
        Answer("ALL")
        Click(BeamPanel().Button7)
        Assert.Equal({"KL1 300X600", "KL1 300X600", "KL2", "KL3 250X500 N4", "KL3 250X500"}, Strings())
    End Sub

    <Fact>
    Public Sub RebarSymbolsDeleted()
        OpenDrawing("TEXT|at=0,0|text=KL1 300X600", "TEXT|at=0,500|text=Φ8@200", "TEXT|at=0,1000|text=2C25",
                    "TEXT|at=0,1500|text=L3", "TEXT|layer=syvarix-板面积-文字|at=0,2000|text=12")
        Answer("ALL")
        Click(BeamPanel().Button8)
        Assert.Equal({"KL1 300X600", "L3", "12"}, Strings())
    End Sub

    ''' <summary>
    ''' Each side of a closed polyline, the closing one too; the temporary segments are removed.
    ''' </summary>
    <Fact>
    Public Sub SegmentLengthsLabelled()
        OpenDrawing("LWPOLYLINE|closed=1|pts=0,0;3000,0;3000,4000")
        Answer("1500,0")
        Click(BeamPanel().Button9)
        Const L = "|分段长度|dorrezo_分段长度|"
        Assert.Equal({" 3000" & L & "1500,60|100", " 4000" & L & "3060,2000|100", " 5000" & L & "1452,2036|100"}, Labels())
        Assert.Equal(4, Thisdrawing.ModelSpace.Count)
    End Sub

    <Fact>
    Public Sub BeamVolumeByTwoPoints()
        OpenDrawing()
        Dim panel = ConcretePanel()
        Answer("0,0", "5000,0", "")
        Click(panel.Button2)
        panel.ComboBox2.Text = "" ' no size: the last one stays
        Answer("0,1000", "5000,1000", "")
        Click(panel.Button2)
        Assert.Equal({"梁立方:0.20X0.49X5.000=0.490" & Cube & "2500,60|50", "梁立方:0.20X0.49X5.000=0.490" & Cube & "2500,1060|50"}, Labels())
    End Sub

    <Fact>
    Public Sub BeamVolumeAlongPolyline()
        OpenDrawing()
        Answer("0,0", "3000,0", "3000,4000", "")
        Click(ConcretePanel().Button3)
        Assert.Equal({"梁立方:0.20X0.49X7.000=0.686" & Cube & "1500,60|50"}, Labels())
    End Sub

    <Fact>
    Public Sub BeamVolumeByPickingPolylinesAndArcs()
        OpenDrawing("LWPOLYLINE|pts=0,0;6000,0", "ARC|center=0,0|r=1000|start=0|end=1.5707963267949")
        Answer("ALL")
        Click(ConcretePanel().Button4)
        Assert.Equal({"梁立方:0.20X0.49X6.000=0.588" & Cube & "3000,60|50",
                      "梁立方:0.20X0.49X1.571=0.154" & Cube & "542,542|50"}, Labels())
        Assert.Equal("syvarix-梁砼立方-线", Thisdrawing.ModelSpace.Item(1).Layer)
    End Sub

    <Fact>
    Public Sub BeamVolumeSizeLabelsIntoTheList()
        OpenDrawing("TEXT|at=0,0|text=KL1 300X600", "TEXT|layer=syvarix-梁砼立方-文字|at=0,500|text=350X900", "TEXT|at=0,1000|text=0.2X0.5")
        Answer("ALL")
        Dim panel = ConcretePanel()
        Click(panel.Button5)
        Assert.Equal({"300X600"}, panel.ComboBox2.Items.Cast(Of String)())
        Assert.Equal("300X600", panel.ComboBox2.Text)
    End Sub

    ''' <summary>
    ''' Through Form2's rectangle (Button1) and polyline (Button6) commands, at the beam's height.
    ''' </summary>
    <Fact>
    Public Sub BeamOpeningsDeductedAsVolumes()
        OpenDrawing()
        Dim panel = ConcretePanel()
        Answer("0,0", "1000,200", "")
        Click(panel.Button1)
        Pump()
        Answer("0,0", "2000,0", "2000,200", "0,200", "", "")
        Click(panel.Button6)
        Pump()
        Assert.Equal({"扣梁口:-0.2X0.49=-0.098" & Cube & "500,100|50", "扣梁口:-0.4X0.49=-0.196" & Cube & "1000,100|100"}, Labels())
    End Sub

    <Fact>
    Public Sub SizeTakenFromLabel()
        Assert.Equal({"300X600", "300X600", "300X600", "250X500", "200X400", "300X600", ""},
                     {"KL1 300X600", "L1 300x600 N4", "KLX1(2) 300X600", "250×500", "200*400", "300X600", "板:12"}.Select(Function(label) GetXstr(label)))
    End Sub

    ''' <summary>
    ''' Areas: only 节点截面, 扣洞口 and 扣板洞 are negative (节点截面 in white); volumes: every prefix
    ''' starting with 扣. The colon is added once.
    ''' </summary>
    <Fact>
    Public Sub DeductionPrefixesWriteNegativeQuantities()
        OpenDrawing(Rect)
        PLineObj = Thisdrawing.ModelSpace.Item(0)
        Dim written As New List(Of String)
        For Each prefix In {"板", "板:", "扣洞口", "扣板洞", "节点截面", "扣梁口"}
            PLine_Area(prefix)
            written.Add(TextObj.TextString & "/" & CInt(TextObj.color))
        Next
        For Each prefix In {"板", "扣板洞", "扣梁口"}
            PLine_Cube(prefix, 120)
            written.Add(TextObj.TextString)
        Next
        Assert.Equal({"板:12/256", "板:12/256", "扣洞口:-12/256", "扣板洞:-12/256", "节点截面:-12/7", "扣梁口:12/256",
                      "板:12X0.12=1.44", "扣板洞:-12X0.12=-1.44", "扣梁口:-12X0.12=-1.44"}, written)
    End Sub

    ''' <summary>
    ''' A segment pointing left is labelled as if drawn rightward; the gap grows with the height.
    ''' </summary>
    <Fact>
    Public Sub SegmentLabelTurnsForLeftwardSegments()
        OpenDrawing()
        LayerNm_Text = "0"
        LayerNm_Line = "0"
        Dim placed As New List(Of String)
        For Each seg In New Double()() {New Double() {0, 0, 1000, 0}, New Double() {1000, 0, 0, 0}, New Double() {0, 0, 0, 1000}, New Double() {0, 1000, 0, 0}, New Double() {0, 0, 1000, 0}}
            If placed.Count = 4 Then TextHeight = 300
            PLineText(Thisdrawing.ModelSpace.AddLightWeightPolyline(seg), "a")
            placed.Add($"{CDbl(TextObj.TextAlignmentPoint(0)):0},{CDbl(TextObj.TextAlignmentPoint(1)):0}@{Math.Round(TextObj.Rotation * 180 / Math.PI) Mod 360}")
        Next
        TextHeight = 100
        Assert.Equal({"500,60@0", "500,60@0", "60,500@270", "60,500@270", "500,180@0"}, placed)
    End Sub
End Class

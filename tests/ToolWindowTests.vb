''' <summary>
''' The area toolbox's tool windows (layer tool, find text, elevation points) and its routines
''' (3D to 2D, one text style, recolour), each started from its toolbox button.
''' </summary>
Public Class ToolWindowTests
    <Fact>
    Public Sub LayerToolSwitchesAndLocksLayersByPickAndAll()
        ' One short line per layer at y 0, 1000 and 2000, so each answer at x 50 hits exactly one
        ' layer's line.
        OpenDrawing("LINE|layer=A|from=0,0|to=100,0", "LINE|layer=B|from=0,1000|to=100,1000", "LINE|layer=C|from=0,2000|to=100,2000")
        Form1.Show()
        Click(Form1.Button6)
        Assert.True(Form7.Visible)
        ' Button6 takes the first answer (A's line), Button1 the second (B) and Button2 the third
        ' (C); the other buttons take none.
        Answer("50,0", "50,1000", "50,2000")
        ' Run first, before any other layer routine has set Thisdrawing1.
        Click(Form7.Button6)
        ' Every layer but the picked A is locked, layer 0 included.
        Assert.Equal("0-BC", Layers(Function(layer) layer.Lock))
        Click(Form7.Button5)
        ' Button5 locks every layer, and Button4 below unlocks them all.
        Assert.Equal("0ABC", Layers(Function(layer) layer.Lock))
        Click(Form7.Button4)
        Assert.Equal("----", Layers(Function(layer) layer.Lock))

        Click(Form7.Button1)
        ' Button1 keeps only the picked layer B on and turns the rest off.
        Assert.Equal("--B-", Layers(Function(layer) layer.LayerOn))
        Click(Form7.Button3)
        ' Button3 turns every layer back on.
        Assert.Equal("0ABC", Layers(Function(layer) layer.LayerOn))
        Click(Form7.Button2)
        ' Button2 turns off only the picked layer C.
        Assert.Equal("0AB-", Layers(Function(layer) layer.LayerOn))
        Click(Form7.Button7)
        ' Button7 turns every layer off, layer 0 included.
        Assert.Equal("----", Layers(Function(layer) layer.LayerOn))
        Form7.Close()
        Assert.False(Form7.Visible)
    End Sub

    <Fact>
    Public Sub FindTextListsAndCountsTheTextsHoldingTheSearchText()
        ' The line between the texts shows that only texts are searched.
        OpenDrawing("TEXT|at=0,0|text=KL1 梁", "LINE|from=0,0|to=100,0", "TEXT|at=0,500|text=板", "TEXT|at=0,1000|text=梁2")
        Form1.Show()
        Click(Form1.Button7)
        Assert.True(Form8.Visible)
        ' The surrounding spaces are trimmed, so ' 梁 ' matches the two texts that hold 梁 anywhere
        ' in them.
        Form8.TextBox1.Text = " 梁 "
        Click(Form8.Button1)
        Assert.Equal({"KL1 梁", "梁2"}, Form8.ListBox1.Items.Cast(Of String)())
        Assert.Equal("找到2个", Form8.LabJd.Text)
        ' Selecting a list entry copies its text into TextBox2.
        Form8.ListBox1.SelectedIndex = 1
        Assert.Equal("梁2", Form8.TextBox2.Text)
        ' An empty search text finds every text, and a new search replaces the list.
        Form8.TextBox1.Text = ""
        Click(Form8.Button1)
        Assert.Equal(3, Form8.ListBox1.Items.Count)
        Assert.Equal("找到3个", Form8.LabJd.Text)
        Form8.Hide()
    End Sub

    <Fact>
    Public Sub ElevationPointsPlaceTheMarkerAtEachTypedPointWithTheTypedHeightUntilCancelled()
        OpenDrawing()
        Form1.Show()
        Click(Form1.Button8)
        Assert.True(Form19.Visible)
        ' The typed height becomes both the Z of each insertion point and the text of the block's
        ' first attribute.
        Form19.TextBox1.Text = "1500"
        Answer("1000,2000", "3000,4000", "")
        Click(Form19.Button1)
        ' Only block references are kept, so the markers are counted apart from any other entity.
        Dim placed = Entities().Where(Function(ent) ent.ObjectName = "AcDbBlockReference").Cast(Of AutoCAD.AcadBlockReference)().ToList()
        Assert.Equal({"GaoCheng 小锤蓝图-斜屋面高程-块 1000,2000,1500 1500", "GaoCheng 小锤蓝图-斜屋面高程-块 3000,4000,1500 1500"},
                     placed.Select(Function(marker) marker.Name & " " & marker.Layer & " " & Joined(marker.InsertionPoint) & " " & marker.GetAttributes()(0).TextString))
        ' An empty height places nothing.
        Form19.TextBox1.Text = ""
        ' With the height box empty, no marker is added for the typed point.
        Answer("5000,6000", "")
        Click(Form19.Button1)
        Assert.Equal(2, Entities().Where(Function(ent) ent.ObjectName = "AcDbBlockReference").Count())
        Form19.Hide()
    End Sub

    <Fact>
    Public Sub ThreeDToTwoDFlattensPolylinesAndRaisedArcsKeepingLayerAndColour()
        ' The entities are a 2D polyline, a 3D polyline, an arc raised to Z 50, a flat arc and a
        ' line at Z 300.
        OpenDrawing("POLYLINE|layer=P|color=3|pts=0,0,0;1000,0,0;1000,1000,0",
                    "3DPOLY|layer=Q|color=5|pts=0,0,100;2000,0,200",
                    "ARC|layer=R|color=2|center=0,0,50|r=100|start=0|end=1.5",
                    "ARC|layer=S|center=0,0,0|r=200|start=0|end=1",
                    "LINE|layer=T|from=0,0,300|to=100,0,300")
        Form1.Show()
        Answer("ALL")
        Click(Form1.Button9)
        ' The flat arc and the line stay as they were, ahead of the new entities.
        Assert.Equal({"AcDbArc S 256 0,0,0 200 0 1", "AcDbLine T 256", "AcDbPolyline P 3 0,0,1000,0,1000,1000", "AcDbPolyline Q 5 0,0,2000,0", "AcDbArc R 2 0,0,0 100 0 1.5"},
                     Entities().Select(AddressOf Described))
    End Sub

    <Fact>
    Public Sub OneTextStyleRestylesPickedTextsButTheProgramsOwnUntilAnEmptyPick()
        OpenDrawing("TEXT|style=Standard|height=300|at=0,0|text=a",
                    "LINE|from=-100,100|to=100,100",
                    "TEXT|style=dorrezo_宋体|height=300|at=1000,0|text=b",
                    "TEXT|style=Standard|height=300|at=2000,0|text=c",
                    "TEXT|style=Standard|height=300|at=3000,0|text=d")
        Form1.Show()
        ' The first pick lies on the line: only texts are picked.
        Answer("0,90;1000,0", "2000,0", "", "3000,0")
        Click(Form1.Button10)
        ' Restyled texts go to style 宋体 and their height drops from 300 to 249.
        Assert.Equal({"a 宋体 249", "b dorrezo_宋体 300", "c 宋体 249", "d Standard 300"},
                     Texts().Select(Function(text) text.TextString & " " & text.StyleName & " " & text.Height))
    End Sub

    <Fact>
    Public Sub RecolourSetsTheChosenColourOnEachPickUntilAnEmptyPick()
        OpenDrawing("LINE|color=1|from=0,0|to=100,0", "CIRCLE|center=0,1000|r=50", "TEXT|at=0,2000|text=a", "LINE|color=1|from=0,3000|to=100,3000")
        Form1.Show()
        Form1.NumericUpDown1.Value = 3
        ' The second answer picks the circle's top and the text together; the empty answer ends
        ' the loop, so the last line keeps colour 1.
        Answer("50,0", "0,1050;0,2000", "", "50,3000")
        Click(Form1.Button11)
        Assert.Equal({3, 3, 3, 1}, Entities().Select(Function(ent) CInt(ent.color)))
    End Sub

    ''' <summary>
    ''' Layers 0, A, B and C in turn: the name where the test holds, else "-".
    ''' </summary>
    Private Function Layers(test As Func(Of AutoCAD.AcadLayer, Boolean)) As String
        ' Builds one character per layer, e.g. "0-BC" when every layer but A passes the test.
        Return String.Concat({"0", "A", "B", "C"}.Select(Function(name) If(test(Thisdrawing.Layers.Item(name)), name, "-")))
    End Function

    ''' <summary>
    ''' Appends coordinates only for lightweight polylines, and centre, radius and angles only for
    ''' arcs; any other entity shows just name, layer and colour.
    ''' </summary>
    Private Function Described(ent As AutoCAD.AcadEntity) As String
        Dim text As String = ent.ObjectName & " " & ent.Layer & " " & CInt(ent.color)
        If TypeOf ent Is AutoCAD.AcadLWPolyline Then text &= " " & Joined(CType(ent, AutoCAD.AcadLWPolyline).Coordinates)
        If TypeOf ent Is AutoCAD.AcadArc Then
            Dim arc As AutoCAD.AcadArc = ent
            text &= " " & Joined(arc.Center) & " " & arc.Radius & " " & arc.StartAngle & " " & arc.EndAngle
        End If
        Return text
    End Function

    Private Function Joined(values As Object) As String
        ' Joins any enumerable with commas, e.g. a point {0, 0, 0} becomes "0,0,0".
        Return String.Join(",", CType(values, System.Collections.IEnumerable).Cast(Of Object)())
    End Function
End Class

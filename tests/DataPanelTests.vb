''' <summary>
''' Area data panel Form6 and volume data panel Form15, as their toolboxes show them, on labels in
''' the form the other panels write them.
''' </summary>
Public Class DataPanelTests
    ''' <summary>
    ''' Tails for area, wall and concrete-volume labels; each ends with "at=", so a label appends
    ''' its own point.
    ''' </summary>
    Const Area = "|style=dorrezo_宋体|height=300|layer=syvarix-板面积-文字|at="
    Const Wall = "|style=dorrezo_宋体|height=300|layer=syvarix-墙面积-文字|at="
    Const Cube = "|style=dorrezo_宋体|height=300|layer=syvarix-梁砼立方-文字|at="
    ''' <summary>
    ''' The area labels sum to 12+13.05+8 = 33.05 and the volume labels to 0.3+1.6 = 1.9. Only the
    ''' first label has a colour of its own (3).
    ''' </summary>
    ReadOnly Labels As String() = {
        "TEXT|color=3|text=板:12" & Area & "0,0",
        "TEXT|text=墙:4.5X2.9=13.05" & Wall & "1000,0",
        "TEXT|text=板:8" & Area & "2000,0",
        "TEXT|text=梁:0.2X0.5X3=0.3" & Cube & "0,5000",
        "TEXT|text=梁:1.6" & Cube & "1000,5000"}

    ''' <summary>
    ''' Opens the area panel through Form1's Button5, with Form10 hidden so that only one toolbox is
    ''' shown.
    ''' </summary>
    Private Shared Function AreaPanel() As Form6修改与数据处理
        Form10.Hide()
        Form1.Show()
        Click(Form1.Button5)
        Return Form1.Form6
    End Function

    Private Shared Function VolumePanel() As Form15砼修改与数据处理
        Form1.Hide()
        Form10.Show()
        Click(Form10.Button2)
        Return Form10.Form15
    End Function

    ''' <summary>Checks the text's layer, style and the point it is placed by.</summary>
    Private Shared Sub Placed(text As String, layer As String, x As Double, y As Double)
        Dim t = Texts().Single(Function(e) e.TextString = text)
        Assert.Equal(layer, t.Layer)
        Assert.Equal("dorrezo_宋体", t.StyleName)
        ' Left-aligned text is placed by InsertionPoint, and any other alignment by
        ' TextAlignmentPoint; only x and y are compared.
        Dim at As Double() = If(t.Alignment = AutoCAD.AcAlignment.acAlignmentLeft, t.InsertionPoint, t.TextAlignmentPoint)
        Assert.Equal({x, y}, at.Take(2))
    End Sub

    ''' <summary>
    ''' Clicks an export button and answers its save dialog: the file name, then OK to the prompt to
    ''' create the file.
    ''' </summary>
    Private Shared Sub ClickSaving(button As Button, file As String)
        Dim answered As Form = Nothing
        Dim answer As New Timer With {.Interval = 100}
        AddHandler answer.Tick, Sub()
                                    Dim dialog = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal)
                                    ' Acts only on a modal form that has an AcceptButton and was
                                    ' not already answered on an earlier tick.
                                    If dialog Is Nothing OrElse dialog Is answered OrElse dialog.AcceptButton Is Nothing Then Return
                                    answered = dialog
                                    ' A form with no editable combo box is accepted unchanged,
                                    ' which answers the prompt to create the file.
                                    For Each name In dialog.Controls.OfType(Of ComboBox).Where(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                                        name.Text = file
                                    Next
                                    ' Queued with BeginInvoke, so the tick handler returns before
                                    ' OK is pressed and any next prompt opens.
                                    dialog.BeginInvoke(New Action(AddressOf dialog.AcceptButton.PerformClick))
                                End Sub
        answer.Start()
        ' Runs the button's Click handlers directly; the dialog's modal loop keeps pumping
        ' messages, and that lets the timer answer it.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(button, {EventArgs.Empty})
        answer.Dispose()
    End Sub

    <Fact>
    Public Sub TotalsSumTheirPanelsLabelsAndMarkThemForColourRestore()
        OpenDrawing(Labels)
        ' The answers are: select all, then the insertion point; the area panel also takes a
        ' third, empty answer.
        Answer("ALL", "9000,0", "")
        Click(AreaPanel().Button2)
        Answer("ALL", "9000,5000")
        Click(VolumePanel().Button2)
        ' Only the beam label at 0,5000 is picked, and its own total goes to 9000,6000 with other
        ' text, so the 1.9 total checked below is the first one.
        Answer("0,5000", "9000,6000") ' summed again: the colour parked first stays
        Click(VolumePanel().Button2)
        Placed("合计:33.05平方米", "syvarix-汇总图层", 9000, 0)
        Placed("合计:1.9立方米", "syvarix-立方汇总图层", 9000, 5000)
        ' After summing, every one of the five labels carries colour 6, area and volume labels
        ' alike.
        Assert.Equal({6, 6, 6, 6, 6}, Texts().Take(5).Select(Function(t) CInt(t.color)))
        ' Thickness holds each label's colour from before marking: 3 for the first label and 256
        ' for the others.
        Assert.Equal({3.0, 256, 256, 256, 256}, Texts().Take(5).Select(Function(t) t.Thickness))
    End Sub
    <Fact>
    Public Sub ColourRestoreGivesMarkedLabelsBackTheColourParkedInThickness()
        Dim printed = OpenDrawing(
            "TEXT|color=6|thickness=3|text=板:12" & Area & "0,0",
            "TEXT|color=6|thickness=256|text=墙:4.5X2.9=13.05" & Wall & "1000,0",
            "TEXT|color=6|text=板:8" & Area & "2000,0")
        Answer("ALL")
        Click(AreaPanel().Button6)
        ' The marked labels get 3 and 256 back from their thickness; the third label has no
        ' thickness set and stays at 6.
        Assert.Equal({3, 256, 6}, Texts().Select(Function(t) CInt(t.color)))
        Assert.Contains("? 汇总颜色还原完成……", printed.ToString())
    End Sub

    ''' <summary>
    ''' A cancelled point places nothing; a label whose value is no number is left out, unmarked.
    ''' </summary>
    <Fact>
    Public Sub TotalsByPrefixWriteOneLinePerPrefix()
        ' The added 柱 label, 0.4X0.4, has no number after its prefix, so it adds no 柱 line and
        ' stays unmarked.
        OpenDrawing(Labels.Concat({"TEXT|text=柱:0.4X0.4" & Area & "3000,0"}).ToArray())
        Answer("ALL", "")
        Click(AreaPanel().Button3)
        Answer("ALL", "9000,0", "")
        Click(AreaPanel().Button3)
        Answer("ALL", "9000,5000")
        Click(VolumePanel().Button3)
        Placed("板:20.000平方米", "syvarix-分类分类汇总", 9000, 0)
        ' Prefix lines are 3500 apart, with 板 at y=0 and 墙 at y=3500; 板 sums 12+8 = 20.
        Placed("墙:13.050平方米", "syvarix-分类分类汇总", 9000, 3500)
        Placed("梁:1.900立方米", "syvarix-立方分类分类汇总", 9000, 5000)
        Assert.Equal(9, Texts().Count)
        ' Six labels plus three prefix lines; Texts()(5) is the 柱 label, still at the default
        ' colour 256.
        Assert.Equal(256, CInt(Texts()(5).color))
    End Sub

    <Fact>
    Public Sub TotalOfTotalsAddsTheTotalsOfItsUnit()
        OpenDrawing(
            "TEXT|text=合计:33.05平方米|style=dorrezo_宋体|layer=syvarix-汇总图层|at=0,0",
            "TEXT|text=墙:13.050平方米|style=dorrezo_宋体|layer=syvarix-分类分类汇总|at=0,3500",
            "TEXT|text=合计:1.9立方米|style=dorrezo_宋体|layer=syvarix-立方汇总图层|at=0,5000",
            "TEXT|text=梁:1.900立方米|style=dorrezo_宋体|layer=syvarix-立方分类分类汇总|at=0,8500")
        Answer("ALL", "9000,0", "")
        Click(AreaPanel().Button5)
        Answer("ALL", "9000,5000")
        Click(VolumePanel().Button5)
        Placed("合计:46.1平方米", "syvarix-平方米汇总", 9000, 0)
        Placed("合计:3.8立方米", "syvarix-立方米汇总", 9000, 5000)
    End Sub
    <Fact>
    Public Sub NumberingNumbersLabelsOfEachPrefixInSelectionOrderButNotTotalsOrNotes()
        ' A prefix total and a note in another style and layer, between labels.
        Dim drawing = Labels.Take(1).Concat({
            "TEXT|text=板:15.000平方米|style=dorrezo_宋体|layer=syvarix-分类分类汇总|at=9000,0",
            "TEXT|text=板:99|layer=0|at=3000,0"}).Concat(Labels.Skip(1)).ToArray()
        ' Each prefix is counted on its own, in selection order: 板1, 墙1, 板2, 梁1, 梁2. The prefix
        ' total and the note keep their text.
        Dim numbered = {"板1:12", "板:15.000平方米", "板:99", "墙1:4.5X2.9=13.05", "板2:8", "梁1:0.2X0.5X3=0.3", "梁2:1.6"}
        OpenDrawing(drawing)
        Answer("ALL")
        Dim f = AreaPanel()
        Click(f.Button7)
        Assert.Equal(numbered, Texts().Select(Function(t) t.TextString))
        Assert.Equal("已完成自动编号", f.LabJd.Text)
        ' Reloads the unnumbered drawing; the volume panel must number it the same way, area
        ' labels included.
        OpenDrawing(drawing)
        Answer("ALL")
        Click(VolumePanel().Button7)
        Assert.Equal(numbered, Texts().Select(Function(t) t.TextString))
    End Sub

    <Fact>
    Public Sub GroupingPutsThePickedLabelsIntoANewBlockInsertedInTheirPlace()
        Dim printed = OpenDrawing(Labels)
        ' Picks the two beam labels by point, then ends the selection with an empty answer.
        Answer("0,5000;1000,5000", "")
        Click(VolumePanel().Button8)
        Assert.Equal({"板:12", "墙:4.5X2.9=13.05", "板:8"}, Texts().Select(Function(t) t.TextString))
        ' The three unpicked texts come first, so index 3 is the block reference that took the
        ' picked labels' place.
        Dim insert As AutoCAD.AcadBlockReference = Thisdrawing.ModelSpace.Item(3)
        Assert.Matches("^DORREZO\d{15}$", insert.Name)
        Assert.Equal({0.0, 0, 0}, insert.InsertionPoint)
        ' The picked labels are added again inside the new block, keeping their point, text and
        ' layer, now with colour 2.
        Assert.Contains("+ TEXT|at=0,5000|text=梁:0.2X0.5X3=0.3|style=dorrezo_宋体|height=300|layer=syvarix-梁砼立方-文字|color=2|handle=6|block=" & insert.Name, printed.ToString())
        Assert.Contains("+ TEXT|at=1000,5000|text=梁:1.6|style=dorrezo_宋体|height=300|layer=syvarix-梁砼立方-文字|color=2|handle=7|block=" & insert.Name, printed.ToString())
    End Sub
    <Fact>
    Public Sub SummaryExportWritesARowPerGroupedBlockAndLabelAndTheirTotal()
        ' The tenth block of a second, and another tool's block whose name is as long as most of ours.
        Const Group = "|block=DORREZO2026121522262010|color=2"
        OpenDrawing(
            "TEXT|text=梁:0.2X0.5X3=0.3" & Group & Cube & "0,5000",
            "TEXT|text=梁:1.6" & Group & Cube & "1000,5000",
            "INSERT|name=DORREZO2026121522262010|at=0,0",
            "TEXT|text=板:12" & Area & "0,0",
            "TEXT|text=墙:4.5X2.9=13.05" & Wall & "1000,0",
            "TEXT|text=板:5|block=ANOTHERTOOLBLOCK000001" & Area & "0,0",
            "INSERT|name=ANOTHERTOOLBLOCK000001|at=5000,0")
        Answer("ALL")
        Click(AreaPanel().Button9)
        ' The block's labels make one row joined with "+", with subtotal 1.6+0.3 = 1.9. The total
        ' 1.9+12+13.05 = 26.95 leaves out 板:5 in the other tool's block.
        Assert.Equal("序号,工程量计算式,小计" & vbCrLf & "1,梁:1.6+梁:0.2X0.5X3=0.3,1.9" & vbCrLf & "2,板:12,12" & vbCrLf &
                     "3,墙:4.5X2.9=13.05,13.05" & vbCrLf & ",合计,26.95" & vbCrLf, FileText)
        ' Two inserts and two model-space texts: the export adds nothing to the drawing.
        Assert.Equal(4, Thisdrawing.ModelSpace.Count)
    End Sub
    <Fact>
    Public Sub ExportWritesTheLabelsToTheFileNamedInTheSaveDialog()
        OpenDrawing(Labels)
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".csv")
        Answer("ALL")
        ClickSaving(VolumePanel().Button4, file)
        ' All five labels, area and volume alike, in drawing order; 12+13.05+8+0.3+1.6 = 34.95,
        ' and the total line has no trailing line break.
        Assert.Equal("序号,工程量计算式,小计" & vbCrLf & "1,板:12,12" & vbCrLf & "2,墙:4.5X2.9=13.05,13.05" & vbCrLf & "3,板:8,8" & vbCrLf &
                     "4,梁:0.2X0.5X3=0.3,0.3" & vbCrLf & "5,梁:1.6,1.6" & vbCrLf & "合计:,,34.95", System.IO.File.ReadAllText(file))
        System.IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub FormulaButtonOpensTheFormulaTool()
        OpenDrawing()
        ' Counted before the click, so a tool left open by another test does not affect the check.
        Dim before = Application.OpenForms.OfType(Of Form9修改公式).Count()
        Click(AreaPanel().Button1)
        Dim tool = Application.OpenForms.OfType(Of Form9修改公式).Last()
        Assert.Equal(before + 1, Application.OpenForms.OfType(Of Form9修改公式).Count())
        Assert.True(tool.Visible)
        tool.Dispose()
    End Sub
    <Fact>
    Public Sub LabelsOutsideTheProgramsLayersOrStyleAndTotalsAreLeftOut()
        ' Left out are 板:100 on layer 0, 梁:100 in style Standard, and the totals; 合计:7 on the
        ' totals layer still counts toward the total of totals.
        OpenDrawing(Labels.Concat({
            "TEXT|text=板:100|style=dorrezo_宋体|layer=0|at=3000,0",
            "TEXT|text=梁:100|style=Standard|layer=syvarix-梁砼立方-文字|at=3000,5000",
            "TEXT|text=合计:9平方米|style=dorrezo_宋体|layer=0|at=5000,0",
            "TEXT|text=合计:7平方米|style=dorrezo_宋体|layer=syvarix-汇总图层|at=4000,0",
            "TEXT|text=合计:5立方米|style=dorrezo_宋体|layer=syvarix-立方汇总图层|at=4000,5000"}).ToArray())
        Answer("ALL", "9000,0", "")
        Click(AreaPanel().Button2)
        Answer("ALL", "9000,5000")
        Click(VolumePanel().Button2)
        Answer("ALL", "9000,-5000", "")
        Click(AreaPanel().Button5)
        Placed("合计:33.05平方米", "syvarix-汇总图层", 9000, 0)
        Placed("合计:1.9立方米", "syvarix-立方汇总图层", 9000, 5000)
        ' 33.05 from the new total plus 7 from the existing one on syvarix-汇总图层; 合计:9 on layer 0
        ' and the volume total are left out.
        Placed("合计:40.05平方米", "syvarix-平方米汇总", 9000, -5000)
        Answer("ALL")
        Click(VolumePanel().Button9)
        ' A header, five label rows and the total make seven lines, each ending with vbCrLf, so
        ' Split leaves one empty piece at the end.
        Assert.Equal(7, Split(FileText, vbCrLf).Length - 1)
        Assert.EndsWith("5,梁:1.6,1.6" & vbCrLf & ",合计,34.95" & vbCrLf, FileText)
    End Sub
End Class

''' <summary>
''' The area and volume toolboxes and the formula tool, shown directly as the login window shows
''' Form1 once the licence answers status 0.
''' </summary>
Public Class ToolBoxTests
    <Fact>
    Public Sub EachToolBoxShowsEachOfItsPanelsInsideItselfAtThePanelSize()
        ' A fresh drawing is opened first so that the layer check after Show can only pass if
        ' showing the area toolbox added its text layer to that drawing.
        OpenDrawing()
        Dim area As New Form1ToolBox
        area.Show()
        Assert.Contains("syvarix-板面积-文字", Enumerable.Range(0, Thisdrawing.Layers.Count).Select(Function(index) CStr(Thisdrawing.Layers.Item(index).Name)))
        ' The buttons and panels are passed in matching order: each Button at index i must bring
        ' up the panel at index i.
        AssertShowsPanels(area.Panel1, {area.Button1, area.Button2, area.Button3, area.Button4, area.Button5}, {area.Form2, area.Form3, area.Form4, area.Form5, area.Form6})
        area.Dispose()

        Dim volume As New Form10立方ToolBox
        volume.Show()
        ' The volume toolbox has two buttons, so only Form12 and Form15 are checked against its
        ' Panel1.
        AssertShowsPanels(volume.Panel1, {volume.Button1, volume.Button2}, {volume.Form12, volume.Form15})
        volume.Dispose()
    End Sub

    ''' <summary>
    ''' For each button in turn, clicks it and checks three things: every panel is parented to the
    ''' given Panel, only the panel paired with that button by index is visible, and the shown panel
    ''' has taken the Panel's size.
    ''' </summary>
    Private Sub AssertShowsPanels(area As Panel, buttons As Button(), panels As Form())
        For index As Integer = 0 To buttons.Length - 1
            Click(buttons(index))
            For Each other As Form In panels
                Assert.Same(area, other.Parent)
                Assert.Equal(other Is panels(index), other.Visible)
            Next
            Assert.Equal(area.Size, panels(index).Size)
        Next
    End Sub

    <Fact>
    Public Sub SwitchingToolBoxesSetsPfLfAndShowsTheOther()
        OpenDrawing()
        ' Hiding both toolboxes and showing Form1 again puts the test on the area toolbox with
        ' PfLf at 平方, whatever earlier tests left.
        Form10.Hide()
        Form1.Hide()
        Form1.Show()
        Assert.Equal("平方", PfLf)
        ' Two rounds show that switching still works after coming back, not only the first time.
        For round As Integer = 1 To 2
            Click(Form1.Button12)
            Assert.True(Form10.Visible)
            Assert.False(Form1.Visible)
            Assert.Equal("立方", PfLf)
            Click(Form10.Button3)
            Assert.True(Form1.Visible)
            Assert.False(Form10.Visible)
            Assert.Equal("平方", PfLf)
        Next
        ' The login window closes the toolbox when the membership lapses and shows it again later.
        Form1.Close()
        Assert.False(Form1.Visible)
        ' Showing Form1 again after Close must succeed, as the login window does when the
        ' membership is renewed.
        Form1.Show()
        Assert.True(Form1.Visible)
        Form1.Hide()
    End Sub

    <Fact>
    Public Sub FormulaToolRewritesTheValueFromTheEditedFormulaAndLeavesANonTextPickAlone()
        ' The returned writer gathers what was printed to the command line; the last check reads
        ' it.
        Dim printed As StringWriter = OpenDrawing(
            "TEXT|layer=syvarix-板面积-文字|style=dorrezo_宋体|height=300|at=0,0|text=板:3X5=12",
            "LINE|from=5000,5000|to=6000,5000")
        Dim tool As New Form9修改公式
        tool.Show()
        Answer("0,0")
        Click(tool.Button1)
        Assert.Equal("板:3X5=12", tool.TextBox1.Text)
        ' Button2 works the value after '=' out of the formula again: 3X5 gives 15, replacing the
        ' stale 12.
        Click(tool.Button2)
        Assert.Equal("板:3X5=15", Texts()(0).TextString)

        ' The edited formula mixes parentheses, × and /: (3+1)×5/3 is 20/3, written with three
        ' decimals as 6.667.
        tool.TextBox1.Text = "板:(3+1)×5/3=15"
        Click(tool.Button2)
        Assert.Equal("板:(3+1)×5/3=6.667", Texts()(0).TextString)

        ' Only what is printed after this point is checked, so messages from the earlier picks
        ' don't count.
        Dim before As String = printed.ToString()
        ' This pick lands on the line, so Button1 takes no text, and Button2 leaves the earlier
        ' label as it was.
        Answer("5500,5000")
        Click(tool.Button1)
        Click(tool.Button2)
        Assert.Equal("板:(3+1)×5/3=6.667", Texts()(0).TextString)
        Assert.DoesNotContain("~", printed.ToString().Substring(before.Length))
        tool.Dispose()
    End Sub
End Class

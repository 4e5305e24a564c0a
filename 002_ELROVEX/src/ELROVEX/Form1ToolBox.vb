Namespace ELROVEX
''' <summary>
''' 平方工具箱：左边一列按钮，右边 Panel1 里放板、梁、墙、节点、修改与数据处理五个无边框面板，
''' 每次只显示一个。
''' </summary>
Public Class Form1ToolBox
    ''' <summary>
    ''' Panels are created once with the toolbox and reused, so their combo lists and settings
    ''' persist between switches.
    ''' </summary>
    Friend Form2 As New Form2板计算
    Friend Form3 As New Form3梁计算
    Friend Form4 As New Form4墙计算
    Friend Form5 As New Form5节点
    Friend Form6 As New Form6修改与数据处理

    Private Sub Form1ToolBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The AutoCAD window handle is fetched only while still zero, so whichever toolbox loads
        ' first does the lookup.
        If AcadHwnd = 0 Then GetAcadApp()
        ' Re-parenting to the AutoCAD window makes this form its child rather than a free-standing
        ' window.
        VBAPI.SetParent(Me.Handle.ToInt32, AcadHwnd)
        AddDorrezoLayer()
        AddDorrezoTextStyle()
        ' The panels' Load sizes them from these two values.
        TooLBoxWidth = Panel1.Width
        TooLBoxHeight = Panel1.Height
        ' TopLevel must be off before each form can be added to Panel1.Controls as a child.
        For Each f As Form In New Form() {Form2, Form3, Form4, Form5, Form6}
            f.TopLevel = False
            Panel1.Controls.Add(f)
        Next
        ShowPanel(Form2)
    End Sub

    ''' <summary>
    ''' 每次显示都回到平方计算（Form2 的 EndCommand 据此写面积）。
    ''' </summary>
    Private Sub Form1ToolBox_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then PfLf = "平方"
    End Sub

    Private Sub Form1ToolBox_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The close becomes a hide, so the form and its five panels keep their state for the next
        ' Show.
        e.Cancel = True
        Me.Hide()
    End Sub

    Private Sub ShowPanel(ByVal f As Form)
        ' Each control in Panel1 is visible only when it is f, so switching needs no record of the
        ' previous panel.
        For Each c As Control In Panel1.Controls
            c.Visible = c Is f
        Next
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ShowPanel(Form2)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ShowPanel(Form3)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ShowPanel(Form4)
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ShowPanel(Form5)
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ShowPanel(Form6)
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Form7.Show()
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Form8.Show()
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Form19.Show()
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        ' AutoCAD gets focus before PLine3dTo2d runs, as the panel commands also do before
        ' prompting.
        ForceForegroundWindow(AcadHwnd)
        PLine3dTo2d()
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Select_TextStyle()
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Select_Color1to7(NumericUpDown1.Value)
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        ' This toolbox is hidden, not closed, so its panels keep their settings while Form10 is in
        ' use.
        Form10.Show()
        Me.Hide()
    End Sub
End Class
End Namespace

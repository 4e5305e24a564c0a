Namespace ELROVEX
''' <summary>
''' 立方工具箱：与平方工具箱同一框架，Panel1 里放梁砼计算和砼修改与数据处理两个面板。
''' </summary>
Public Class Form10立方ToolBox
    Friend Form12 As New Form12梁砼计算
    Friend Form15 As New Form15砼修改与数据处理

    Private Sub Form10立方ToolBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The AutoCAD window is looked up only while AcadHwnd is zero, then reused.
        If AcadHwnd = 0 Then GetAcadApp()
        ' Re-parenting under the AutoCAD main window keeps the toolbox attached to AutoCAD rather
        ' than free-standing.
        VBAPI.SetParent(Me.Handle.ToInt32, AcadHwnd)
        AddDorrezoLayer()
        AddDorrezoTextStyle()
        TooLBoxWidth = Panel1.Width
        TooLBoxHeight = Panel1.Height
        ' A form must have TopLevel off before it can join Panel1.Controls as a child panel.
        For Each f As Form In New Form() {Form12, Form15}
            f.TopLevel = False
            Panel1.Controls.Add(f)
        Next
        ShowPanel(Form12)
    End Sub

    ''' <summary>
    ''' 每次显示都切到立方计算：Form12 的扣板砼借用 Form2 的矩形、多段线命令，此时写体积。
    ''' </summary>
    Private Sub Form10立方ToolBox_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then PfLf = "立方"
    End Sub

    Private Sub Form10立方ToolBox_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The close becomes a hide, so this instance and its panels can be shown again.
        e.Cancel = True
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Every child of Panel1 is made visible only if it is f, so no record of the previous panel is
    ''' needed.
    ''' </summary>
    Private Sub ShowPanel(ByVal f As Form)
        For Each c As Control In Panel1.Controls
            c.Visible = c Is f
        Next
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ShowPanel(Form12)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ShowPanel(Form15)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Form1.Show()
        Me.Hide()
    End Sub
End Class
End Namespace

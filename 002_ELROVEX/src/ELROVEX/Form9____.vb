Namespace ELROVEX
''' <summary>
''' 修改公式：标注写作 前缀:公式=值（乘号为 X、× 或 *）。选一个标注，改了公式后按值重算并写回。
''' </summary>
Public Class Form9修改公式
    ''' <summary>
    ''' Set only when a pick of single-line text succeeds; while it is Nothing, Button2 writes
    ''' nothing.
    ''' </summary>
    Dim TextEnt As AutoCAD.AcadText

    Private Sub Form9修改公式_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If AcadHwnd = 0 Then GetAcadApp()
        ' Makes AutoCAD's main window this form's parent window; GetAcadApp runs first while that
        ' handle is still 0.
        VBAPI.SetParent(Me.Handle.ToInt32, AcadHwnd)
    End Sub

    ''' <summary>
    ''' 选择标注文字；选到的不是单行文字则不作修改。
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        On Error GoTo NoPick
        ' Cleared first, so a cancelled pick (which jumps to NoPick) or a non-text pick leaves
        ' nothing for Button2 to rewrite.
        TextEnt = Nothing
        ForceForegroundWindow(AcadHwnd)
        Thisdrawing = AcadApp.ActiveDocument
        Thisdrawing.Utility.GetEntity(ReturnObj, basePnt, "选择标注文字")
        If ReturnObj.ObjectName <> "AcDbText" Then Exit Sub
        TextEnt = ReturnObj
        TextBox1.Text = TextEnt.TextString
NoPick:
    End Sub

    ''' <summary>
    ''' 取 ":" 与 "=" 之间的公式，X、× 换成 * 后计算，值保留三位小数写回标注。公式算不出则不写。
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        On Error GoTo BadFormula
        If TextEnt Is Nothing Then Exit Sub
        Dim Str1 As String = TextBox1.Text.Trim
        Dim n As Integer = InStr(Str1, ":")
        Dim m As Integer = InStr(Str1, "=")
        If m = 0 Then m = Len(Str1) + 1
        ' For "墙:4.5X2.9=13.05", n=2 and m=10, so Mid takes the 7 characters "4.5X2.9", which
        ' become "4.5*2.9". With no "=", m points past the end. With no ":", n=0 and the formula
        ' starts at the first character.
        Dim GongShi As String = UCase(Mid(Str1, n + 1, m - n - 1)).Replace("X", "*").Replace("×", "*")
        ' DataTable.Compute evaluates the arithmetic; an expression it rejects raises an error
        ' that jumps to BadFormula, so the text is left unchanged.
        Dim Zhi As Double = New DataTable().Compute(GongShi, "")
        TextEnt.TextString = VBAPI.Left(Str1, m - 1) & "=" & Round(Zhi, 3)
        TextEnt.Update()
        TextBox1.Text = TextEnt.TextString
BadFormula:
    End Sub
End Class
End Namespace

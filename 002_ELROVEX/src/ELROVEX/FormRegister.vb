Namespace ELROVEX
Public Class FormRegister
    Private Sub FormRegister_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Shifting Panel1 to (-1, -40) places its top 40 pixels above the client area, and the
        ' form then gets a fixed size of 823 by 628.
        Me.Panel1.Left = -1
        Me.Panel1.Top = -40
        Me.Width = 823
        Me.Height = 628

        Me.Text = "小锤蓝图2022-计量软件"
        Me.Lab_Login.BackColor = System.Drawing.Color.Transparent '标签背景色透明
        ' The three labels act as clickable buttons. Their text is cleared and their backgrounds
        ' made transparent so the panel shows through them.
        Me.Lab_Login.Text = ""
        Me.Lab_hqyzm.BackColor = System.Drawing.Color.Transparent '标签背景色透明
        Me.Lab_hqyzm.Text = ""
        Me.Lab_Reg.BackColor = System.Drawing.Color.Transparent '标签背景色透明
        Me.Lab_Reg.Text = ""
        Me.LabMsg1.Text = ""

        ' For example, on a 1920 by 1080 screen Top = (1080 - 628) / 2 = 226 and Left = (1920 -
        ' 823) / 2 = 548.5, which VB rounds to the even value 548 on assignment.
        Me.Top = (My.Computer.Screen.Bounds.Height - Me.Height) / 2 '窗体上下居中显示
        Me.Left = (My.Computer.Screen.Bounds.Width - Me.Width) / 2 '窗体左右居中显示

        If AcadHwnd = 0 Then GetAcadApp() '获取CAD主窗体句柄的函数GetAcadApp见模块1
        ' AcadHwnd is shared state. It is looked up only while it is still zero, so later loads
        ' reuse the handle found the first time.
        VBAPI.SetParent(Me.Handle.ToInt32, AcadHwnd) '将本窗体的父窗体设置为CAD主窗体
    End Sub

    Private Sub FormRegister_Closing(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        e.Cancel = True '该语句的作用是再次单击窗体右上角的关闭按钮后，窗体隐藏，再次调用Me.Show时窗体又会显示
        ' Because the form is hidden and not disposed, the typed field values remain on the next
        ' Show. Only the status message is reset.
        Me.Hide()
        Me.LabMsg1.Text = ""
    End Sub
    '前往登录
    Private Sub Lab_Login_Click(sender As System.Object, e As System.EventArgs) Handles Lab_Login.Click
        ' The login form is shown and this one is only hidden, so the user can switch back without
        ' losing input.
        FormLog.Show()
        Me.Hide()
    End Sub
    '获取验证码
    Private Sub Lab_hqyzm_Click(sender As System.Object, e As System.EventArgs) Handles Lab_hqyzm.Click
        ' smobile is a shared variable outside this class. Both this handler and the register
        ' handler overwrite it.
        smobile = Me.TextBox_mobile.Text.Trim
        Dim JsonPara As String
        Dim Dic As New Dictionary(Of String, String)
        Dic.Add("mobile", smobile)
        Dic.Add("event", "register")
        ' The request body is a JSON object with the keys mobile and event.
        JsonPara = LitJson.JsonMapper.ToJson(Dic)
        Dim shtml = httpPost(ServerUrl("https://www.regservice.example/") & "api/sms/sendSms", JsonPara)
        ' The raw server reply is copied to TextBox1 as it arrives.
        Me.TextBox1.Text = shtml
        ' InStr returns 0 when the text is absent, and VB treats that as False. The checks run in
        ' order, so a later match overwrites an earlier message. If nothing matches, LabMsg1 keeps
        ' its old text.
        If InStr(shtml, "手机号不正确") Then Me.LabMsg1.Text = "手机号不正确"
        If InStr(shtml, "发送成功") Then Me.LabMsg1.Text = "验证码发送成功,请查看手机短信"
        If InStr(shtml, "已被注册") Then Me.LabMsg1.Text = "该手机号码已被注册了！"
    End Sub
    '注册
    Private Sub Lab_Reg_Click(sender As System.Object, e As System.EventArgs) Handles Lab_Reg.Click
        ' The five trimmed inputs go into shared variables, which keep their values after this
        ' handler returns.
        susername = Me.TextBox_username.Text.Trim
        smobile = Me.TextBox_mobile.Text.Trim
        spassword = Me.TextBox_password.Text.Trim
        scfpassword = Me.TextBox_cfpassword.Text.Trim
        scaptcha = Me.TextBox_captcha.Text.Trim
        ' An untouched box, or one left empty, holds its hint: that counts as empty.
        If susername = "" Or susername = "请输入姓名" Or smobile = "" Or smobile = "手机号码" Or spassword = "" Or spassword = "请输入密码" _
            Or scfpassword = "" Or scfpassword = "请输入密码" Or scaptcha = "" Or scaptcha = "8888" Then
            Me.LabMsg1.Text = "输入信息不完整，请重新输入！"
            Exit Sub
        End If
        Dim JsonPara As String
        ' All five fields are posted, including both password entries exactly as typed.
        Dim Dic As New Dictionary(Of String, String)
        Dic.Add("username", susername)
        Dic.Add("mobile", smobile)
        Dic.Add("password", spassword)
        Dic.Add("cfpassword", scfpassword)
        Dic.Add("captcha", scaptcha)
        JsonPara = LitJson.JsonMapper.ToJson(Dic)
        Dim shtml = httpPost(ServerUrl("https://www.regservice.example/") & "index/user/registerByUser", JsonPara)
        Me.TextBox1.Text = shtml
        ' With "> 1", a phrase counts only when it starts after the reply's first character. A
        ' match at position 1 is ignored.
        If InStr(shtml, "验证码有误") > 1 Then
            Me.LabMsg1.Text = "短信验证码不正确，请重新输入！"
        End If
        If InStr(shtml, "已被注册") > 1 Then
            Me.LabMsg1.Text = "该手机号码已被注册了！"
        End If
        ' On success, the name and mobile number are stored in the registry with SaveSetting. The
        ' password is not saved.
        If InStr(shtml, "成功") > 1 Then
            Me.LabMsg1.Text = "尊敬用户您已注册成功!"
            SaveSetting("XiaoChuiCAD", "会员", "Name", susername)
            SaveSetting("XiaoChuiCAD", "会员", "TelNo", smobile)
        End If
    End Sub

    Private Sub TextBox_mobile_GotFocus(sender As Object, e As System.EventArgs) Handles TextBox_mobile.GotFocus
        ' Each box uses its own text as a hint: focus clears the hint, and leaving the box empty
        ' puts it back. The register check relies on these exact hint strings.
        If Me.TextBox_mobile.Text = "手机号码" Then Me.TextBox_mobile.Text = ""
    End Sub

    Private Sub TextBox_mobile_LostFocus(sender As Object, e As System.EventArgs) Handles TextBox_mobile.LostFocus
        If Me.TextBox_mobile.Text = "" Then Me.TextBox_mobile.Text = "手机号码"
    End Sub

    Private Sub TextBox_username_GotFocus(sender As Object, e As System.EventArgs) Handles TextBox_username.GotFocus
        If Me.TextBox_username.Text = "请输入姓名" Then Me.TextBox_username.Text = ""
    End Sub

    Private Sub TextBox_username_LostFocus(sender As Object, e As System.EventArgs) Handles TextBox_username.LostFocus
        If Me.TextBox_username.Text = "" Then Me.TextBox_username.Text = "请输入姓名"
    End Sub

    Private Sub TextBox_password_GotFocus(sender As Object, e As System.EventArgs) Handles TextBox_password.GotFocus
        If Me.TextBox_password.Text = "请输入密码" Then Me.TextBox_password.Text = ""
    End Sub

    Private Sub TextBox_password_LostFocus(sender As Object, e As System.EventArgs) Handles TextBox_password.LostFocus
        If Me.TextBox_password.Text = "" Then Me.TextBox_password.Text = "请输入密码"
    End Sub

    Private Sub TextBox_cfpassword_GotFocus(sender As Object, e As System.EventArgs) Handles TextBox_cfpassword.GotFocus
        If Me.TextBox_cfpassword.Text = "请输入密码" Then Me.TextBox_cfpassword.Text = ""
    End Sub

    Private Sub TextBox_cfpassword_LostFocus(sender As Object, e As System.EventArgs) Handles TextBox_cfpassword.LostFocus
        If Me.TextBox_cfpassword.Text = "" Then Me.TextBox_cfpassword.Text = "请输入密码"
    End Sub

    Private Sub TextBox_captcha_GotFocus(sender As Object, e As System.EventArgs) Handles TextBox_captcha.GotFocus
        ' Because the captcha hint is "8888", a real code of 8888 is rejected as incomplete when
        ' registering.
        If Me.TextBox_captcha.Text = "8888" Then Me.TextBox_captcha.Text = ""
    End Sub

    Private Sub TextBox_captcha_LostFocus(sender As Object, e As System.EventArgs) Handles TextBox_captcha.LostFocus
        If Me.TextBox_captcha.Text = "" Then Me.TextBox_captcha.Text = "8888"
    End Sub

    ''' <summary>
    ''' These handlers have empty bodies, so the events they handle cause no action.
    ''' </summary>
    Private Sub Panel1_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub TextBox_mobile_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_mobile.TextChanged

    End Sub

    Private Sub TextBox_username_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_username.TextChanged

    End Sub
End Class
End Namespace

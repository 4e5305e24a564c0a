' Handles sign-in for the program. The user picks password or SMS-code login, the form posts JSON
' to the account server and picks fields out of the reply text, and CheckVip then asks for
' membership status and updates the labels. The shared statusVal links the steps: Load sets it to
' 100, CheckVip replaces it with the server status, and LabLogIn opens Form1 only when it is 0.
' Timer1 then rechecks status from time to time, and when the status becomes 1, 2 or 3 it brings
' this form back and closes Form1. Closing only hides the form, so its fields keep their values
' between shows.
Imports LitJson
Namespace ELROVEX
Public Class FormLogIn
    ''' <summary>
    ''' Tracks whether this form is on screen, so Timer1 calls Show only when the form was hidden;
    ''' every path that hides it sets this to False.
    ''' </summary>
    Private MyDisplay As Boolean  '显示状态
    ''' <summary>
    ''' LabLogIn_Click compares this against the exact literals set by the two mode handlers, so a
    ''' literal changed in one place but not the other means neither sign-in handler runs.
    ''' </summary>
    Private DLfs As String = "密码登录" ' 登录方式记录
    Private i_Login As Long
    ''' <summary>
    ''' Counters that Timer1 advances by ticks, not by wall-clock time.
    ''' </summary>
    Private Tim1_Miao As Long, Tim1_Fen As Long


    Private Sub FormLogIn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.AutoScaleMode = Windows.Forms.AutoScaleMode.Dpi
        ' 100 means membership has not been checked yet: Timer1 skips CheckVip while it holds, and
        ' because it is not 0, LabLogIn tries a sign-in first.
        statusVal = 100
        Timer1.Interval = 5000
        Timer1.Enabled = False
        Me.Text = "小锤蓝图2022-计量软件" & "  " & Now
        Me.Width = 825
        Me.Height = 522

        ' Runs before the lines below, which display smobile, spassword and susername.
        ReadData()
        TextBox_mobile1.Text = smobile
        TextBox_password1.Text = spassword

        If susername = "" Then
            '未登录
            LabUserTel.Text = "游客身份"
            LabVip.Text = "未付费用户"
            LabVip.ForeColor = Label1.ForeColor
            LabMsg1.Text = "尊敬用户，当前您无法使用本软件，请开通付费后使用。"
            LabMsg1.ForeColor = Label1.ForeColor
        Else
            LabUserTel.Text = susername & "  " & smobile
            LabVip.Text = VipLevel
            LabVip.ForeColor = Label3.ForeColor
            TextBox_mobile1.Text = smobile
            TextBox_password1.Text = spassword
            LabMsg1.Text = ""
        End If
        LabLogIn.BackColor = Color.Transparent
        LabLogIn.Text = "登录"
        La_Wjmm.Text = "忘记密码"

        LabVip.BackColor = Color.Transparent
        LabVip.Text = "VIP黄金会员"
        TextBox_Captcha.Visible = False
        '获取机器码
        MyCpuId = GetCpuid()
        Me.Top = (My.Computer.Screen.Bounds.Height - Me.Height) / 2
        Me.Left = (My.Computer.Screen.Bounds.Width - Me.Width) / 2

        ' GetAcadApp runs only when the handle is still 0, and the form is then parented to that
        ' window.
        If AcadHwnd = 0 Then Call GetAcadApp()
        SetParent(Me.Handle.ToInt32, AcadHwnd)

        MyDisplay = True
        La_Wjmm.Visible = False
        Label4.Text = "    "

    End Sub

    '切换 验证码登录 事件
    Private Sub Lab_Yzmdl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lab_Yzmdl.Click
        Lab_hqyzm.Visible = True
        TextBox_Captcha.Visible = True
        TextBox_password1.Visible = False
        Lab_Yzmdl.ForeColor = Label1.ForeColor
        Lab_Mmdl.ForeColor = Label2.ForeColor
        DLfs = "验证码登录"

    End Sub
    '切换 密码登录 事件
    Private Sub Lab_Mmdl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lab_Mmdl.Click
        Lab_hqyzm.Visible = False
        TextBox_Captcha.Visible = False
        TextBox_password1.Visible = True
        Lab_Mmdl.ForeColor = Label1.ForeColor
        Lab_Yzmdl.ForeColor = Label2.ForeColor
        DLfs = "密码登录"

    End Sub
    '点注册 事件
    Private Sub Lab_Zhuce1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lab_Zhuce1.Click
        FormReg.Show()
        Me.Hide()
        MyDisplay = False

    End Sub
    '获取验证码
    Private Sub Lab_hqyzm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lab_hqyzm.Click
        Dim yh_nm_zc As String
        Dim n_Post As String

        smobile = TextBox_mobile1.Text

        yh_nm_zc = ""
        yh_nm_zc = JsonMapper.ToJson(New Dictionary(Of String, String) From {
         {"mobile", smobile}, {"event", "login"}})

        ' The reply is checked by substring only; if neither phrase is found, the labels stay as
        ' they were.
        n_Post = httpPost(ServerUrl("https://www.vendor.example/") & "api/sms/sendSms", yh_nm_zc)
        If InStr(n_Post, "手机号不正确") <> 0 Then
            LabUserTel.Text = "手机号不正确"
        End If
        If InStr(n_Post, "发送成功") <> 0 Then
            LabMsg1.Text = "验证码发送成功,请查看手机短信"
        End If

    End Sub
    '密码登录
    Private Sub Lab_SingIn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lab_SingIn1.Click
        ' An error in any step does not stop the handler; execution goes on with the next
        ' statement.
        On Error Resume Next
        Dim yh_nm_zc As String '手机号
        Dim strUrl1 As String
        Dim n_Post As String

        ' Nothing is sent until the agreement box is ticked.
        If Me.CheckBox1.Checked = False Then
            LabMsg1.Text = "请勾选：我同意并接受《登录协议》"

            Exit Sub
        End If
        LabMsg1.Text = ""

        smobile = TextBox_mobile1.Text.Trim()
        spassword = TextBox_password1.Text.Trim()

        Dim rf As New Dictionary(Of String, String)

        rf.Add("mobile", smobile)
        ' The 1 becomes the string "1" in this string dictionary; the type field separates
        ' password login (1) from code login (2).
        rf.Add("type", 1)   '密码
        rf.Add("password", spassword)
        rf.Add("processorid", MyCpuId)
        yh_nm_zc = JsonMapper.ToJson(rf)

        strUrl1 = ServerUrl("https://www.vendor.example/") & "index/user/loginForGer"

        n_Post = httpPost(strUrl1, yh_nm_zc)
        TextBox1.Text = n_Post

        ' InStr returns a 1-based position, so > 1 needs the phrase to start after the first
        ' character of the reply.
        If InStr(n_Post, "密码错误") > 1 Then LabMsg1.Text = "密码错误，请重新输入！"
        If InStr(n_Post, "还未注册") > 1 Then LabMsg1.Text = "还未注册，请您先注册！"

        ' The id and username must be assigned before CheckVip, because CheckVip posts Js_UserId.
        If InStr(n_Post, "登录成功") > 1 Then
            Js_UserId = FindJsonFieldValue(n_Post, "id")
            Js_UserNm = FindJsonFieldValue(n_Post, "username")
            LabMsg1.Text = Js_UserNm & " 登录成功！"
            LabUserTel.Text = Js_UserNm & "  " & smobile
            IsSignin = True
            CheckVip()
        ElseIf InStr(n_Post, "登录超出最大终端数量") > 1 Then
            LabMsg1.Text = "登录超出最大终端数量！"

        ElseIf n_Post.Trim = "" Then
            LabMsg1.Text = "连不上服务器，请检检查网络连接是否正常！"
        Else
            MsgBox(n_Post)
        End If

    End Sub
    '验证码登录
    Private Sub Lab_SingIn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lab_SingIn2.Click
        On Error Resume Next
        Dim yh_nm_zc As String '手机号
        Dim strUrl1 As String
        Dim n_Post As String

        If Me.CheckBox1.Checked = False Then
            ' This handler reports through LabUserTel, not LabMsg1; later checks overwrite earlier
            ' ones.
            LabUserTel.Text = "请勾选：我同意并接受《登录协议》"
            Exit Sub
        End If
        LabUserTel.Text = ""

        smobile = TextBox_mobile1.Text.Trim

        scaptcha = TextBox_Captcha.Text.Trim

        Dim rf As New Dictionary(Of String, String)


        rf.Add("mobile", smobile)
        rf.Add("type", 2)   '验证码
        rf.Add("captcha", scaptcha)
        rf.Add("processorid", MyCpuId)

        yh_nm_zc = JsonMapper.ToJson(rf)


        strUrl1 = ServerUrl("https://www.vendor.example/") & "index/user/loginForGer"

        n_Post = httpPost(strUrl1, yh_nm_zc)

        If InStr(n_Post, "密码错误") > 1 Then LabUserTel.Text = "密码错误，请重新输入！"
        If InStr(n_Post, "手机验证码不正确") > 1 Then LabUserTel.Text = "手机验证码不正确,请重新输入！"
        If InStr(n_Post, "还未注册") > 1 Then LabUserTel.Text = "还未注册，请您先注册！"
        If InStr(n_Post, "登录超出最大终端数量") > 1 Then LabUserTel.Text = "登录超出最大终端数量！"
        If n_Post.Trim() = "" Then LabUserTel.Text = "连不上服务器，请检检查网络连接是否正常！"

        If InStr(n_Post, "登录成功") > 1 Then
            Js_UserId = FindJsonFieldValue(n_Post, "id")
            Js_UserNm = FindJsonFieldValue(n_Post, "username")
            LabUserTel.Text = Js_UserNm & " 登录成功！"
            LabUserTel.Text = Js_UserNm & "  " & smobile
            IsSignin = True
            CheckVip()
        End If

    End Sub

    Private Sub FormLogIn_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Cancelling the close keeps this instance alive, so Timer1 and other code can call Show
        ' again.
        e.Cancel = True '不关闭
        Me.Hide() '隐藏

        LabMsg1.Text = ""
        LabUserTel.Text = ""
        MyDisplay = False

    End Sub
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        '隐藏和显示
        Tim1_Miao = Tim1_Miao + 10
        If Tim1_Miao >= 60 Then
            Tim1_Miao = 0
            Tim1_Fen = Tim1_Fen + 1
        End If

        If Tim1_Fen >= 10 Then
            Tim1_Fen = 0
            Tim1_Miao = 0
            If statusVal <> 100 Then CheckVip()
        End If


        ' While the status stays 1, 2 or 3, every tick closes Form1 and keeps this form shown.
        If statusVal = 1 Or statusVal = 2 Or statusVal = 3 Then
            If Not MyDisplay Then
                Me.Show()
                MyDisplay = True
            End If
            Form1.Close()
        End If

        Me.Text = "小锤蓝图2022-计量软件" & "  " & Now

    End Sub
    ''' <summary>
    ''' Posts the user id and machine id, stores the returned status and payment URL, and sets the
    ''' labels for status 0 to 3. Called after a successful sign-in and from Timer1.
    ''' </summary>
    Public Sub CheckVip()
        Dim n_Post As String
        Dim Fh_Post As String

        Fh_Post = JsonMapper.ToJson(New Dictionary(Of String, String) From {
         {"user_id", Js_UserId}, {"onlinemah", MyCpuId}})

        n_Post = httpPost(ServerUrl("https://www.vendor.example/") & "index/user/getUserInfo", Fh_Post)

        TextBox1.Text = n_Post

        ' Both values are pulled by field name from the raw reply text.
        statusVal = FindJsonFieldValue(n_Post, "status")
        Url_Pay = FindJsonFieldValue(n_Post, "url")
        TextBox2.Text = Url_Pay
        ' The renewal link appears whenever the reply carries a URL, whatever the status.
        If Url_Pay <> "" Then LinkLabel3.Visible = True


        ' Status 0 is a valid membership: LabLogIn now reads "use now", so its next click opens
        ' Form1, and La_Wjmm switches to change-password.
        If statusVal = 0 Then
            VIP_expiretime = FindJsonFieldValue(n_Post, "exprietime")
            LabMsg1.Text = "您的会员截止日期到" & VIP_expiretime
            LabLogIn.Text = "立即使用"
            La_Wjmm.Text = "修改密码"
            LabVip.Text = "黄金VIP会员"
            VipLevel = "黄金VIP会员"
            LabVip.ForeColor = Label3.ForeColor
            LabUserTel.Text = Js_UserNm & "  " & smobile
            ' Credentials are saved only when CheckBox2 is ticked, and only in the 0, 2 and 3
            ' branches; branch 1 never saves.
            If Me.CheckBox2.Checked = True Then SaveData()
        ElseIf statusVal = 1 Then '及时VIP用户未登录
            LabMsg1.Text = "您的会员账号在其他电脑登录了！"
            LabVip.Text = "黄金VIP会员"
            VipLevel = "黄金VIP会员"
            LabVip.ForeColor = Label2.ForeColor
            LabLogIn.Text = "登录"
            La_Wjmm.Text = "忘记密码"
            LabUserTel.Text = Js_UserNm & "  " & smobile

        ElseIf statusVal = 2 Then
            LabVip.Text = "未付费用户"
            VipLevel = "未付费用户"
            LabVip.ForeColor = Label2.ForeColor
            LinkLabel3.Visible = True
            LabUserTel.Text = Js_UserNm & "  " & smobile
            LabMsg1.Text = "尊敬的用户,当前您无法使用本软件，请开通付费后使用。"
            LabLogIn.Text = "登录"
            La_Wjmm.Text = "忘记密码"

            If Me.CheckBox2.Checked = True Then SaveData()
        ElseIf statusVal = 3 Then
            LabVip.Text = "黄金VIP会员"
            VipLevel = "黄金VIP会员"
            LabVip.ForeColor = Label2.ForeColor
            LinkLabel3.Visible = True
            LabUserTel.Text = Js_UserNm & "  " & smobile
            LabMsg1.Text = "尊敬的用户您的会员已到期，请续费使用。"
            LabLogIn.Text = "登录"
            La_Wjmm.Text = "忘记密码"
            If Me.CheckBox2.Checked = True Then SaveData()
        End If
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        If Url_Pay <> "" Then
            Dim payUri As Uri = Nothing
            ' Only absolute http or https addresses are opened; other schemes and malformed text
            ' are silently ignored.
            If Uri.TryCreate(Url_Pay.Trim(), UriKind.Absolute, payUri) AndAlso
                (payUri.Scheme = Uri.UriSchemeHttps OrElse payUri.Scheme = Uri.UriSchemeHttp) Then
                OpenUrl(payUri.AbsoluteUri)
            End If
        Else
            LabMsg1.Text = "先点登录再点 续费/开通"
        End If

    End Sub
    '立即使用
    Private Sub LabLogIn_Click(sender As System.Object, e As System.EventArgs) Handles LabLogIn.Click
        i_Login = i_Login + 1
        LabMsg1.Text = "点击登录时间 " & Now()


        ' The only place Timer1 is switched on, so periodic rechecks start only after Form1 is
        ' first opened.
        If statusVal = 0 Then
            Form1.Show()
            Me.Hide()
            MyDisplay = False
            Timer1.Enabled = True

        Else
            ' Any status other than 0 runs the sign-in handler for the current mode and passes the
            ' same sender and args through.
            If DLfs = "密码登录" Then Lab_SingIn1_Click(sender, e) Else If DLfs = "验证码登录" Then Lab_SingIn2_Click(sender, e)
        End If

    End Sub


    Private Sub TextBox_mobile1_LostFocus(sender As Object, e As System.EventArgs) Handles TextBox_mobile1.LostFocus
        ' These focus handlers make placeholder text: the hint goes in when the box is left blank
        ' and comes out when the box gets focus.
        If TextBox_mobile1.Text.Trim() = "" Then TextBox_mobile1.Text = "手机号"
    End Sub
    Private Sub TextBox_password1_LostFocus(sender As Object, e As System.EventArgs) Handles TextBox_password1.LostFocus
        ' The password placeholder is three spaces, which Trim turns into empty, so GotFocus
        ' clears it and the sign-in Trim drops it.
        If TextBox_password1.Text.Trim() = "" Then TextBox_password1.Text = "   "
    End Sub
    Private Sub TextBox_password1_GotFocus(sender As Object, e As System.EventArgs) Handles TextBox_password1.GotFocus
        If TextBox_password1.Text.Trim() = "" Then TextBox_password1.Text = ""
    End Sub

    Private Sub TextBox_mobile1_GotFocus(sender As Object, e As System.EventArgs) Handles TextBox_mobile1.GotFocus
        If TextBox_mobile1.Text.Trim() = "手机号" Then TextBox_mobile1.Text = ""
    End Sub

    Private Sub TextBox_Captcha_GotFocus(sender As Object, e As System.EventArgs) Handles TextBox_Captcha.GotFocus
        If TextBox_Captcha.Text.Trim() = "验证码" Then TextBox_Captcha.Text = ""
    End Sub
    Private Sub TextBox_Captcha_LostFocus(sender As Object, e As System.EventArgs) Handles TextBox_Captcha.LostFocus
        If TextBox_Captcha.Text.Trim() = "" Then TextBox_Captcha.Text = "验证码"
    End Sub

    Private Sub La_Wjmm_Click(sender As System.Object, e As System.EventArgs) Handles La_Wjmm.Click
        Dim Url_Pay_wjmm As String = ServerUrl("https://www.vendor.example/") & "index/user/login.html"
        Dim Url_Pay_xgmm As String = ServerUrl("https://www.vendor.example/") & "index/user/changepwd.html"
        ' The label's own text holds the state; CheckVip switches it to change-password when
        ' status is 0.
        If La_Wjmm.Text = "忘记密码" Then
            OpenUrl(Url_Pay_wjmm)
        ElseIf La_Wjmm.Text = "修改密码" Then
            OpenUrl(Url_Pay_xgmm)
        End If

    End Sub

    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs)

    End Sub

End Class
End Namespace

' Stand-in for the vendor's sign-in and licence server, which cannot be had here: a small HTTP
' server on 127.0.0.1 (port from the command line) that answers the calls of the login and
' registration windows. Users are kept in memory. A text message's code is printed on this console
' instead of being sent. The licence check (getUserInfo) always answers unpaid (status 2).
Module Server
    Private ReadOnly Users As New Dictionary(Of String, String()) '手机号 -> {id, 姓名, 密码}
    Private ReadOnly Codes As New Dictionary(Of String, String) '手机号 -> 验证码
    Private ReadOnly Rnd As New Random

    Sub Main(args() As String)
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("替身服务器 http://127.0.0.1:" & args(0) & "/")
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim body As String = New StreamReader(context.Request.InputStream, Encoding.UTF8).ReadToEnd()
            Dim json As String
            Try
                json = Answer(context.Request.Url, If(body = "", New Dictionary(Of String, String), JsonMapper.ToObject(Of Dictionary(Of String, String))(body)))
            Catch ex As Exception
                json = Reply(0, "请求有误")
            End Try
            context.Response.ContentType = If(json.StartsWith("{"), "application/json", "text/plain") & ";charset=UTF-8"
            context.Response.Close(Encoding.UTF8.GetBytes(json), False)
        Loop
    End Sub

    Function Answer(url As Uri, q As Dictionary(Of String, String)) As String
        Dim mobile As String = If(q.ContainsKey("mobile"), q("mobile"), "")
        Select Case url.AbsolutePath
            Case "/api/sms/sendSms"
                If Not mobile Like "###########" Then Return Reply(0, "手机号不正确")
                If q("event") = "register" And Users.ContainsKey(mobile) Then Return Reply(0, "该手机号已被注册")
                Codes(mobile) = CStr(Rnd.Next(1000, 10000))
                Console.WriteLine("短信 " & mobile & " 验证码 " & Codes(mobile))
                Return Reply(1, "发送成功")
            Case "/index/user/registerByUser"
                If Not Codes.ContainsKey(mobile) OrElse Codes(mobile) <> q("captcha") Then Return Reply(0, "验证码有误")
                If Users.ContainsKey(mobile) Then Return Reply(0, "该手机号已被注册")
                Users(mobile) = {CStr(Users.Count + 1), q("username"), q("password")}
                Return Reply(1, "注册成功")
            Case "/index/user/loginForGer"
                If Not Users.ContainsKey(mobile) Then Return Reply(0, "该手机号还未注册")
                If q("type") = "2" Then
                    If Not Codes.ContainsKey(mobile) OrElse Codes(mobile) <> q("captcha") Then Return Reply(0, "手机验证码不正确")
                ElseIf q("password") <> Users(mobile)(2) Then
                    Return Reply(0, "密码错误")
                End If
                Return Reply(1, "登录成功", New Dictionary(Of String, String) From {{"id", Users(mobile)(0)}, {"username", Users(mobile)(1)}})
            Case "/index/user/getUserInfo"
                '许可检查：永远是未付费
                Return Reply(1, "未付费", New Dictionary(Of String, Object) From {{"status", 2}, {"url", url.GetLeftPart(UriPartial.Authority) & "/index/user/pay.html"}})
        End Select
        Return "替身服务器：这里不能付费，也不能找回或修改密码。"
    End Function

    Function Reply(code As Integer, msg As String, Optional data As Object = Nothing) As String
        Return JsonMapper.ToJson(New Dictionary(Of String, Object) From {{"code", code}, {"msg", msg}, {"data", data}})
    End Function
End Module

''' <summary>
''' Sign-in, the licence check and registration, against the stand-in server (stubs/Server).
''' </summary>
Public Class LoginTests
    Implements IClassFixture(Of LoginServer)
    Private ReadOnly Server As LoginServer

    ''' <summary>
    ''' xUnit builds a new instance for each test and shares one LoginServer across the class; each
    ''' test starts on an empty drawing.
    ''' </summary>
    Public Sub New(server As LoginServer)
        Me.Server = server
        OpenDrawing()
    End Sub

    Private Function ShowLogin(mobile As String, password As String) As FormLogIn
        Dim login As New FormLogIn
        login.Show()
        login.TextBox_mobile1.Text = mobile
        login.TextBox_password1.Text = password
        Return login
    End Function

    <Fact>
    Public Sub PasswordSignInThenTheLicenceCheckRefuses()
        Dim login = ShowLogin("13900000000", "mima")
        ' Click returns how many message boxes the click showed; an unregistered phone shows one.
        Assert.Equal(1, Click(login.LabLogIn))
        Assert.Equal("还未注册，请您先注册！", login.LabMsg1.Text)
        login.TextBox_mobile1.Text = "13800000000"
        login.TextBox_password1.Text = "cuowu"
        Assert.Equal(1, Click(login.LabLogIn))
        Assert.Equal("密码错误，请重新输入！", login.LabMsg1.Text)
        login.TextBox_password1.Text = "mima"
        ' A successful sign-in shows no message box; the licence check that follows gets status 2,
        ' which means unpaid.
        Assert.Equal(0, Click(login.LabLogIn))
        Assert.Equal("张三  13800000000", login.LabUserTel.Text)
        Assert.Equal(2, statusVal)
        Assert.Equal("尊敬的用户,当前您无法使用本软件，请开通付费后使用。", login.LabMsg1.Text)
        Assert.True(login.LinkLabel3.Visible)
        ' The pay address comes from the server's reply, which builds it from the address the
        ' request was sent to.
        Assert.Equal(Server.Url & "index/user/pay.html", Url_Pay)
        ' Hidden first, so only the click below could show Form1; with status 2 it must stay
        ' hidden.
        Form1.Hide()
        Click(login.LabLogIn) '立即使用
        Assert.False(Form1.Visible)
        login.Dispose()
    End Sub

    <Fact>
    Public Sub CodeSignIn()
        Dim login = ShowLogin("13800000000", "")
        ' Switches to code sign-in; "0" never matches, because codes are drawn from 1000 to 9999.
        Click(login.Lab_Yzmdl)
        login.TextBox_Captcha.Text = "0"
        Click(login.LabLogIn)
        Assert.Equal("手机验证码不正确,请重新输入！", login.LabUserTel.Text)
        Click(login.Lab_hqyzm)
        Assert.Equal("验证码发送成功,请查看手机短信", login.LabMsg1.Text)
        ' Reads the code that the server printed for the send above.
        login.TextBox_Captcha.Text = Server.Code()
        Click(login.LabLogIn)
        Assert.Equal("张三  13800000000", login.LabUserTel.Text)
        Assert.Equal("尊敬的用户,当前您无法使用本软件，请开通付费后使用。", login.LabMsg1.Text)
        login.Dispose()
    End Sub

    <Fact>
    Public Sub PayAndForgotPasswordLinksHandTheAddressToTheDesktop()
        ' A private folder holding an xdg-open script that appends each address it is given to the
        ' file named opened.
        Dim desktop = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Dim opened = Path.Combine(desktop, "opened")
        File.WriteAllText(Path.Combine(desktop, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & opened & """" & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & desktop & "/xdg-open").WaitForExit()
        ' Placed first on PATH, so this script, and not the system's, receives the links the
        ' program opens.
        Environment.SetEnvironmentVariable("PATH", desktop & ":" & Environment.GetEnvironmentVariable("PATH"))
        Dim login = ShowLogin("13800000000", "mima")
        Click(login.LabLogIn)
        ' Each xdg-open runs on its own: the next link is clicked once the last address is recorded.
        Dim waitFor = Sub(lines As Integer)
                          ' Polls up to 50 times at 100 ms, 5 seconds in all, then moves on; the
                          ' assert below reports any shortfall.
                          For wait = 1 To 50
                              If File.Exists(opened) AndAlso File.ReadAllLines(opened).Length = lines Then Exit For
                              Threading.Thread.Sleep(100)
                          Next
                      End Sub
        Click(login.LinkLabel3)
        waitFor(1)
        Click(login.La_Wjmm)
        waitFor(2)
        ' The pay link hands over Url_Pay, and the forgot-password link the server's login page.
        Assert.Equal({Url_Pay, Server.Url & "index/user/login.html"}, File.ReadAllLines(opened))
        login.Dispose()
    End Sub

    <Fact>
    Public Sub RegisterThenTheLoginWindowShowsThePhone()
        ' Cleared so that the phone the login window shows later can only come from this
        ' registration.
        SaveSetting("XiaoChuiCAD", "会员", "TelNo", "")
        Dim reg As New FormRegister
        reg.Show()
        reg.TextBox_mobile.Text = "13800000002"
        reg.TextBox_username.Text = ""
        Click(reg.Lab_Reg)
        Assert.Equal("输入信息不完整，请重新输入！", reg.LabMsg1.Text)
        reg.TextBox_username.Text = "李四"
        reg.TextBox_password.Text = "mima"
        reg.TextBox_cfpassword.Text = "mima"
        ' No code has been sent to 13800000002 yet, so any captcha is refused.
        reg.TextBox_captcha.Text = "0"
        Click(reg.Lab_Reg)
        Assert.Equal("短信验证码不正确，请重新输入！", reg.LabMsg1.Text)
        ' A box left empty gets its hint back when it loses focus: that is empty too.
        reg.TextBox_username.Text = "请输入姓名"
        Click(reg.Lab_Reg)
        Assert.Equal("输入信息不完整，请重新输入！", reg.LabMsg1.Text)
        reg.TextBox_username.Text = "李四"
        Click(reg.Lab_hqyzm)
        reg.TextBox_captcha.Text = Server.Code()
        Click(reg.Lab_Reg)
        Assert.Equal("尊敬用户您已注册成功!", reg.LabMsg1.Text)
        reg.Dispose()
        Dim login As New FormLogIn
        login.Show()
        ' The new login window reads back the phone and name that the registration saved.
        Assert.Equal("13800000002", login.TextBox_mobile1.Text)
        Assert.Equal("李四  13800000002", login.LabUserTel.Text)
        login.Dispose()
    End Sub
End Class

''' <summary>
''' The stand-in server, run as its own process on a free loopback port, with the program's server
''' setting pointed at it and one user registered: 张三, 13800000000, password mima.
''' </summary>
Public Class LoginServer
    Implements IDisposable
    Public ReadOnly Url As String
    Private ReadOnly Server As Diagnostics.Process

    Public Sub New()
        ' Binding port 0 lets the system pick a free loopback port, which is read and then
        ' released for the server.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        ' The server's build output, found by going four folders up from the test binaries.
        Dim exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/Server/bin/Debug/net48/Server.exe")
        ' Runs under mono with output redirected, because the text-message codes are read from
        ' what the server prints.
        Server = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("mono", """" & exe & """ " & port) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' The server prints one line once it is listening; reading that line waits for it and
        ' leaves text-message lines next in the stream.
        Server.StandardOutput.ReadLine()
        Url = "http://127.0.0.1:" & port & "/"
        SaveSetting("XiaoChuiCAD", "服务器", "Url", Url)
        httpPost(Url & "api/sms/sendSms", "{""mobile"":""13800000000"",""event"":""register""}")
        ' Registers 张三, the user every test signs in as, with the code printed for the send just
        ' made.
        httpPost(Url & "index/user/registerByUser", "{""username"":""张三"",""mobile"":""13800000000"",""password"":""mima"",""captcha"":""" & Code() & """}")
    End Sub

    ''' <summary>
    ''' The code of the last text message, which the server prints instead of sending it.
    ''' </summary>
    Public Function Code() As String
        Dim line = Server.StandardOutput.ReadLineAsync()
        ' Fails the test if no line arrives within 5 seconds.
        Assert.True(line.Wait(5000), "no text message")
        ' The code is the word after the last space of the printed text-message line.
        Return line.Result.Split(" "c).Last()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stops the server and removes the server setting that pointed the program at it.
        Server.Kill()
        DeleteSetting("XiaoChuiCAD", "服务器")
    End Sub
End Class

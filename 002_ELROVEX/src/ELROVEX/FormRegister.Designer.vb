Namespace ELROVEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRegister
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormRegister))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.LabMsg1 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.TextBox_captcha = New System.Windows.Forms.TextBox
        Me.TextBox_cfpassword = New System.Windows.Forms.TextBox
        Me.TextBox_password = New System.Windows.Forms.TextBox
        Me.TextBox_username = New System.Windows.Forms.TextBox
        Me.TextBox_mobile = New System.Windows.Forms.TextBox
        Me.Lab_Login = New System.Windows.Forms.Label
        Me.Lab_hqyzm = New System.Windows.Forms.Label
        Me.Lab_Reg = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.LabMsg1)
        Me.Panel1.Controls.Add(Me.LinkLabel1)
        Me.Panel1.Controls.Add(Me.CheckBox1)
        Me.Panel1.Controls.Add(Me.TextBox_captcha)
        Me.Panel1.Controls.Add(Me.TextBox_cfpassword)
        Me.Panel1.Controls.Add(Me.TextBox_password)
        Me.Panel1.Controls.Add(Me.TextBox_username)
        Me.Panel1.Controls.Add(Me.TextBox_mobile)
        Me.Panel1.Controls.Add(Me.Lab_Login)
        Me.Panel1.Controls.Add(Me.Lab_hqyzm)
        Me.Panel1.Controls.Add(Me.Lab_Reg)
        Me.Panel1.Location = New System.Drawing.Point(-1, -40)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(811, 630)
        Me.Panel1.TabIndex = 4
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(431, 108)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(358, 21)
        Me.TextBox1.TabIndex = 15
        Me.TextBox1.Visible = False
        '
        'LabMsg1
        '
        Me.LabMsg1.BackColor = System.Drawing.Color.White
        Me.LabMsg1.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabMsg1.ForeColor = System.Drawing.Color.Red
        Me.LabMsg1.Location = New System.Drawing.Point(414, 472)
        Me.LabMsg1.Name = "LabMsg1"
        Me.LabMsg1.Size = New System.Drawing.Size(388, 26)
        Me.LabMsg1.TabIndex = 14
        Me.LabMsg1.Text = "验证码发送成功,请查看手机短信"
        Me.LabMsg1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.White
        Me.LinkLabel1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(543, 565)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(91, 14)
        Me.LinkLabel1.TabIndex = 13
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "《登录协议》"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.White
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(431, 564)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(110, 18)
        Me.CheckBox1.TabIndex = 12
        Me.CheckBox1.Text = "我同意并接受"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'TextBox_captcha
        '
        Me.TextBox_captcha.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_captcha.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_captcha.Location = New System.Drawing.Point(483, 421)
        Me.TextBox_captcha.Name = "TextBox_captcha"
        Me.TextBox_captcha.Size = New System.Drawing.Size(157, 23)
        Me.TextBox_captcha.TabIndex = 11
        Me.TextBox_captcha.Text = "8888"
        Me.TextBox_captcha.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_captcha.WordWrap = False
        '
        'TextBox_cfpassword
        '
        Me.TextBox_cfpassword.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_cfpassword.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_cfpassword.Location = New System.Drawing.Point(489, 352)
        Me.TextBox_cfpassword.Name = "TextBox_cfpassword"
        Me.TextBox_cfpassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.TextBox_cfpassword.Size = New System.Drawing.Size(284, 23)
        Me.TextBox_cfpassword.TabIndex = 10
        Me.TextBox_cfpassword.Text = "请输入密码"
        Me.TextBox_cfpassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_cfpassword.WordWrap = False
        '
        'TextBox_password
        '
        Me.TextBox_password.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_password.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_password.Location = New System.Drawing.Point(489, 286)
        Me.TextBox_password.Name = "TextBox_password"
        Me.TextBox_password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.TextBox_password.Size = New System.Drawing.Size(284, 23)
        Me.TextBox_password.TabIndex = 9
        Me.TextBox_password.Text = "请输入密码"
        Me.TextBox_password.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_password.WordWrap = False
        '
        'TextBox_username
        '
        Me.TextBox_username.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_username.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_username.Location = New System.Drawing.Point(489, 218)
        Me.TextBox_username.Name = "TextBox_username"
        Me.TextBox_username.Size = New System.Drawing.Size(284, 23)
        Me.TextBox_username.TabIndex = 8
        Me.TextBox_username.Text = "请输入姓名"
        Me.TextBox_username.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_username.WordWrap = False
        '
        'TextBox_mobile
        '
        Me.TextBox_mobile.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_mobile.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_mobile.Location = New System.Drawing.Point(489, 148)
        Me.TextBox_mobile.Name = "TextBox_mobile"
        Me.TextBox_mobile.Size = New System.Drawing.Size(284, 23)
        Me.TextBox_mobile.TabIndex = 7
        Me.TextBox_mobile.Text = "手机号码"
        Me.TextBox_mobile.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_mobile.WordWrap = False
        '
        'Lab_Login
        '
        Me.Lab_Login.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab_Login.Location = New System.Drawing.Point(743, 74)
        Me.Lab_Login.Name = "Lab_Login"
        Me.Lab_Login.Size = New System.Drawing.Size(59, 18)
        Me.Lab_Login.TabIndex = 6
        Me.Lab_Login.Text = "前往登录"
        '
        'Lab_hqyzm
        '
        Me.Lab_hqyzm.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab_hqyzm.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lab_hqyzm.Location = New System.Drawing.Point(671, 409)
        Me.Lab_hqyzm.Name = "Lab_hqyzm"
        Me.Lab_hqyzm.Size = New System.Drawing.Size(119, 47)
        Me.Lab_hqyzm.TabIndex = 2
        Me.Lab_hqyzm.Text = "获取验证码"
        '
        'Lab_Reg
        '
        Me.Lab_Reg.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lab_Reg.Location = New System.Drawing.Point(432, 507)
        Me.Lab_Reg.Name = "Lab_Reg"
        Me.Lab_Reg.Size = New System.Drawing.Size(358, 47)
        Me.Lab_Reg.TabIndex = 1
        Me.Lab_Reg.Text = " 注册"
        '
        'FormRegister
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(807, 589)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormRegister"
        Me.Text = "用户注册"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TextBox_captcha As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_cfpassword As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_password As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_username As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_mobile As System.Windows.Forms.TextBox
    Friend WithEvents Lab_Login As System.Windows.Forms.Label
    Friend WithEvents Lab_hqyzm As System.Windows.Forms.Label
    Friend WithEvents Lab_Reg As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents LabMsg1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
End Namespace

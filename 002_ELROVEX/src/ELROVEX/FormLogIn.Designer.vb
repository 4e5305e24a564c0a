Namespace ELROVEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormLogIn
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormLogIn))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_password1 = New System.Windows.Forms.TextBox()
        Me.LabVip = New System.Windows.Forms.Label()
        Me.Lab_hqyzm = New System.Windows.Forms.Label()
        Me.Lab_Zhuce1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabMsg1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Lab_Mmdl = New System.Windows.Forms.Label()
        Me.LabLogIn = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Lab_Yzmdl = New System.Windows.Forms.Label()
        Me.TextBox_mobile1 = New System.Windows.Forms.TextBox()
        Me.Lab_SingIn2 = New System.Windows.Forms.Label()
        Me.TextBox_Captcha = New System.Windows.Forms.TextBox()
        Me.Lab_SingIn1 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.LabUserTel = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.La_Wjmm = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 10000
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label3.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(26, 436)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(186, 22)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "黄金VIP会员前景色"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label3.Visible = False
        '
        'TextBox_password1
        '
        Me.TextBox_password1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_password1.Font = New System.Drawing.Font("宋体", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_password1.Location = New System.Drawing.Point(479, 302)
        Me.TextBox_password1.Name = "TextBox_password1"
        Me.TextBox_password1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.TextBox_password1.Size = New System.Drawing.Size(187, 17)
        Me.TextBox_password1.TabIndex = 8
        Me.TextBox_password1.Text = "   "
        Me.TextBox_password1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_password1.WordWrap = False
        '
        'LabVip
        '
        Me.LabVip.BackColor = System.Drawing.Color.White
        Me.LabVip.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabVip.ForeColor = System.Drawing.Color.Peru
        Me.LabVip.Location = New System.Drawing.Point(457, 50)
        Me.LabVip.Name = "LabVip"
        Me.LabVip.Size = New System.Drawing.Size(182, 26)
        Me.LabVip.TabIndex = 18
        Me.LabVip.Text = "VIP会员未付费"
        Me.LabVip.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lab_hqyzm
        '
        Me.Lab_hqyzm.BackColor = System.Drawing.Color.White
        Me.Lab_hqyzm.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab_hqyzm.Font = New System.Drawing.Font("宋体", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lab_hqyzm.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.Lab_hqyzm.Location = New System.Drawing.Point(570, 302)
        Me.Lab_hqyzm.Name = "Lab_hqyzm"
        Me.Lab_hqyzm.Size = New System.Drawing.Size(104, 22)
        Me.Lab_hqyzm.TabIndex = 1
        Me.Lab_hqyzm.Text = "获取验证码"
        Me.Lab_hqyzm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lab_hqyzm.Visible = False
        '
        'Lab_Zhuce1
        '
        Me.Lab_Zhuce1.AutoSize = True
        Me.Lab_Zhuce1.BackColor = System.Drawing.Color.White
        Me.Lab_Zhuce1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab_Zhuce1.Font = New System.Drawing.Font("宋体", 12.0!)
        Me.Lab_Zhuce1.ForeColor = System.Drawing.Color.LightSeaGreen
        Me.Lab_Zhuce1.Location = New System.Drawing.Point(677, 412)
        Me.Lab_Zhuce1.Name = "Lab_Zhuce1"
        Me.Lab_Zhuce1.Size = New System.Drawing.Size(72, 16)
        Me.Lab_Zhuce1.TabIndex = 5
        Me.Lab_Zhuce1.Text = "点击注册"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(2, 328)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(405, 21)
        Me.TextBox1.TabIndex = 10
        Me.TextBox1.Text = "返回信息"
        Me.TextBox1.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.Label1.Location = New System.Drawing.Point(26, 367)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(186, 22)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "按钮前景色1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Visible = False
        '
        'LabMsg1
        '
        Me.LabMsg1.BackColor = System.Drawing.Color.White
        Me.LabMsg1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabMsg1.ForeColor = System.Drawing.Color.Red
        Me.LabMsg1.Location = New System.Drawing.Point(447, 94)
        Me.LabMsg1.Name = "LabMsg1"
        Me.LabMsg1.Size = New System.Drawing.Size(329, 52)
        Me.LabMsg1.TabIndex = 13
        Me.LabMsg1.Text = "尊敬用户，当前您无法使用本软件，请开通付费后使用。"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label2.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Silver
        Me.Label2.Location = New System.Drawing.Point(26, 404)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(186, 22)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "按钮前景色2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.Visible = False
        '
        'Lab_Mmdl
        '
        Me.Lab_Mmdl.AutoSize = True
        Me.Lab_Mmdl.BackColor = System.Drawing.Color.White
        Me.Lab_Mmdl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab_Mmdl.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lab_Mmdl.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.Lab_Mmdl.Location = New System.Drawing.Point(690, 245)
        Me.Lab_Mmdl.Name = "Lab_Mmdl"
        Me.Lab_Mmdl.Size = New System.Drawing.Size(76, 16)
        Me.Lab_Mmdl.TabIndex = 6
        Me.Lab_Mmdl.Text = "密码登录"
        Me.Lab_Mmdl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabLogIn
        '
        Me.LabLogIn.BackColor = System.Drawing.Color.LightSeaGreen
        Me.LabLogIn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabLogIn.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabLogIn.ForeColor = System.Drawing.Color.White
        Me.LabLogIn.Location = New System.Drawing.Point(435, 364)
        Me.LabLogIn.Name = "LabLogIn"
        Me.LabLogIn.Size = New System.Drawing.Size(352, 34)
        Me.LabLogIn.TabIndex = 15
        Me.LabLogIn.Text = "登录/立即使用"
        Me.LabLogIn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.BackColor = System.Drawing.Color.White
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBox2.Location = New System.Drawing.Point(427, 337)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(82, 18)
        Me.CheckBox2.TabIndex = 3
        Me.CheckBox2.Text = "记住密码"
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'Lab_Yzmdl
        '
        Me.Lab_Yzmdl.AutoSize = True
        Me.Lab_Yzmdl.BackColor = System.Drawing.Color.White
        Me.Lab_Yzmdl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab_Yzmdl.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lab_Yzmdl.ForeColor = System.Drawing.Color.Silver
        Me.Lab_Yzmdl.Location = New System.Drawing.Point(688, 303)
        Me.Lab_Yzmdl.Name = "Lab_Yzmdl"
        Me.Lab_Yzmdl.Size = New System.Drawing.Size(93, 16)
        Me.Lab_Yzmdl.TabIndex = 1
        Me.Lab_Yzmdl.Text = "验证码登录"
        Me.Lab_Yzmdl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox_mobile1
        '
        Me.TextBox_mobile1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_mobile1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_mobile1.Location = New System.Drawing.Point(479, 244)
        Me.TextBox_mobile1.Name = "TextBox_mobile1"
        Me.TextBox_mobile1.Size = New System.Drawing.Size(187, 19)
        Me.TextBox_mobile1.TabIndex = 7
        Me.TextBox_mobile1.Text = "手机号"
        Me.TextBox_mobile1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_mobile1.WordWrap = False
        '
        'Lab_SingIn2
        '
        Me.Lab_SingIn2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab_SingIn2.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lab_SingIn2.Location = New System.Drawing.Point(241, 367)
        Me.Lab_SingIn2.Name = "Lab_SingIn2"
        Me.Lab_SingIn2.Size = New System.Drawing.Size(148, 36)
        Me.Lab_SingIn2.TabIndex = 2
        Me.Lab_SingIn2.Text = "验证码登录"
        Me.Lab_SingIn2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lab_SingIn2.Visible = False
        '
        'TextBox_Captcha
        '
        Me.TextBox_Captcha.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Captcha.Font = New System.Drawing.Font("宋体", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_Captcha.Location = New System.Drawing.Point(479, 303)
        Me.TextBox_Captcha.Name = "TextBox_Captcha"
        Me.TextBox_Captcha.Size = New System.Drawing.Size(85, 17)
        Me.TextBox_Captcha.TabIndex = 7
        Me.TextBox_Captcha.Text = "验证码"
        Me.TextBox_Captcha.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_Captcha.Visible = False
        Me.TextBox_Captcha.WordWrap = False
        '
        'Lab_SingIn1
        '
        Me.Lab_SingIn1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab_SingIn1.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lab_SingIn1.Location = New System.Drawing.Point(241, 411)
        Me.Lab_SingIn1.Name = "Lab_SingIn1"
        Me.Lab_SingIn1.Size = New System.Drawing.Size(148, 36)
        Me.Lab_SingIn1.TabIndex = 2
        Me.Lab_SingIn1.Text = "密码登录"
        Me.Lab_SingIn1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lab_SingIn1.Visible = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.White
        Me.LinkLabel1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(547, 441)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(77, 12)
        Me.LinkLabel1.TabIndex = 4
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "《用户协议》"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.BackColor = System.Drawing.Color.White
        Me.LinkLabel3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LinkLabel3.LinkColor = System.Drawing.Color.Red
        Me.LinkLabel3.Location = New System.Drawing.Point(677, 52)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(80, 16)
        Me.LinkLabel3.TabIndex = 14
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "续费/开通"
        Me.LinkLabel3.Visible = False
        '
        'LabUserTel
        '
        Me.LabUserTel.BackColor = System.Drawing.Color.White
        Me.LabUserTel.Font = New System.Drawing.Font("宋体", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabUserTel.ForeColor = System.Drawing.Color.Black
        Me.LabUserTel.Location = New System.Drawing.Point(414, 11)
        Me.LabUserTel.Name = "LabUserTel"
        Me.LabUserTel.Size = New System.Drawing.Size(362, 26)
        Me.LabUserTel.TabIndex = 12
        Me.LabUserTel.Text = "游客身份/奥巴马   15988888888"
        Me.LabUserTel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.White
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(426, 439)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(96, 16)
        Me.CheckBox1.TabIndex = 3
        Me.CheckBox1.Text = "我同意并接受"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(2, 246)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(405, 21)
        Me.TextBox2.TabIndex = 21
        Me.TextBox2.Text = "付费网址"
        Me.TextBox2.Visible = False
        '
        'La_Wjmm
        '
        Me.La_Wjmm.AutoSize = True
        Me.La_Wjmm.BackColor = System.Drawing.Color.White
        Me.La_Wjmm.Cursor = System.Windows.Forms.Cursors.Hand
        Me.La_Wjmm.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.La_Wjmm.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.La_Wjmm.Location = New System.Drawing.Point(688, 337)
        Me.La_Wjmm.Name = "La_Wjmm"
        Me.La_Wjmm.Size = New System.Drawing.Size(153, 16)
        Me.La_Wjmm.TabIndex = 22
        Me.La_Wjmm.Text = "忘记密码/修改密码"
        Me.La_Wjmm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(425, 409)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 19)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "忘记密码"
        '
        'FormLogIn
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(801, 472)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.La_Wjmm)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.LabVip)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Lab_hqyzm)
        Me.Controls.Add(Me.LabUserTel)
        Me.Controls.Add(Me.Lab_Zhuce1)
        Me.Controls.Add(Me.LinkLabel3)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Lab_SingIn1)
        Me.Controls.Add(Me.LabMsg1)
        Me.Controls.Add(Me.TextBox_Captcha)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Lab_SingIn2)
        Me.Controls.Add(Me.Lab_Mmdl)
        Me.Controls.Add(Me.TextBox_mobile1)
        Me.Controls.Add(Me.LabLogIn)
        Me.Controls.Add(Me.Lab_Yzmdl)
        Me.Controls.Add(Me.TextBox_password1)
        Me.Controls.Add(Me.CheckBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormLogIn"
        Me.Text = "登录"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Lab_SingIn1 As System.Windows.Forms.Label
    Friend WithEvents Lab_Yzmdl As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Lab_Mmdl As System.Windows.Forms.Label
    Friend WithEvents Lab_Zhuce1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_mobile1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_password1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Captcha As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Lab_SingIn2 As System.Windows.Forms.Label
    Friend WithEvents Lab_hqyzm As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents LabMsg1 As System.Windows.Forms.Label
    Friend WithEvents LabUserTel As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LabLogIn As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabVip As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents La_Wjmm As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
End Namespace

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLogin
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLogin))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.CheckAutoRun = New System.Windows.Forms.CheckBox
        Me.CheckAuto = New System.Windows.Forms.CheckBox
        Me.CheckSavePwd = New System.Windows.Forms.CheckBox
        Me.Image1 = New System.Windows.Forms.PictureBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.CheckSave = New System.Windows.Forms.CheckBox
        Me.cmd = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtpasswd = New System.Windows.Forms.TextBox
        Me.txtuser_id = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.CheckAutoRun)
        Me.GroupBox1.Controls.Add(Me.CheckAuto)
        Me.GroupBox1.Controls.Add(Me.CheckSavePwd)
        Me.GroupBox1.Controls.Add(Me.Image1)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.CheckSave)
        Me.GroupBox1.Controls.Add(Me.cmd)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtpasswd)
        Me.GroupBox1.Controls.Add(Me.txtuser_id)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(333, 464)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "                                                                                " & _
            "                                                                               " & _
            " "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(68, 421)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "注册"
        '
        'CheckAutoRun
        '
        Me.CheckAutoRun.AutoSize = True
        Me.CheckAutoRun.Location = New System.Drawing.Point(58, 327)
        Me.CheckAutoRun.Name = "CheckAutoRun"
        Me.CheckAutoRun.Size = New System.Drawing.Size(96, 16)
        Me.CheckAutoRun.TabIndex = 21
        Me.CheckAutoRun.Text = "开机自动启动"
        Me.CheckAutoRun.UseVisualStyleBackColor = True
        '
        'CheckAuto
        '
        Me.CheckAuto.AutoSize = True
        Me.CheckAuto.Location = New System.Drawing.Point(58, 305)
        Me.CheckAuto.Name = "CheckAuto"
        Me.CheckAuto.Size = New System.Drawing.Size(72, 16)
        Me.CheckAuto.TabIndex = 17
        Me.CheckAuto.Text = "自动登录"
        Me.CheckAuto.UseVisualStyleBackColor = True
        '
        'CheckSavePwd
        '
        Me.CheckSavePwd.AutoSize = True
        Me.CheckSavePwd.Location = New System.Drawing.Point(58, 283)
        Me.CheckSavePwd.Name = "CheckSavePwd"
        Me.CheckSavePwd.Size = New System.Drawing.Size(96, 16)
        Me.CheckSavePwd.TabIndex = 16
        Me.CheckSavePwd.Text = "记住我的密码"
        Me.CheckSavePwd.UseVisualStyleBackColor = True
        '
        'Image1
        '
        Me.Image1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(99, 20)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(133, 133)
        Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image1.TabIndex = 15
        Me.Image1.TabStop = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(172, 378)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(60, 23)
        Me.Button2.TabIndex = 14
        Me.Button2.Text = "退  出"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'CheckSave
        '
        Me.CheckSave.AutoSize = True
        Me.CheckSave.Location = New System.Drawing.Point(58, 261)
        Me.CheckSave.Name = "CheckSave"
        Me.CheckSave.Size = New System.Drawing.Size(96, 16)
        Me.CheckSave.TabIndex = 12
        Me.CheckSave.Text = "保存我的信息"
        Me.CheckSave.UseVisualStyleBackColor = True
        '
        'cmd
        '
        Me.cmd.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmd.Location = New System.Drawing.Point(70, 378)
        Me.cmd.Name = "cmd"
        Me.cmd.Size = New System.Drawing.Size(60, 23)
        Me.cmd.TabIndex = 10
        Me.cmd.Text = "登  录  "
        Me.cmd.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 219)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "密码："
        '
        'txtpasswd
        '
        Me.txtpasswd.Location = New System.Drawing.Point(93, 219)
        Me.txtpasswd.Name = "txtpasswd"
        Me.txtpasswd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtpasswd.Size = New System.Drawing.Size(198, 21)
        Me.txtpasswd.TabIndex = 8
        '
        'txtuser_id
        '
        Me.txtuser_id.Location = New System.Drawing.Point(93, 184)
        Me.txtuser_id.Name = "txtuser_id"
        Me.txtuser_id.Size = New System.Drawing.Size(198, 21)
        Me.txtuser_id.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 187)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "用户名："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(170, 421)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "忘记密码"
        '
        'FrmLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(357, 488)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmLogin"
        Me.Text = "FAX99用户登录"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmd As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtpasswd As System.Windows.Forms.TextBox
    Friend WithEvents txtuser_id As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents CheckSave As System.Windows.Forms.CheckBox
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckAuto As System.Windows.Forms.CheckBox
    Friend WithEvents CheckSavePwd As System.Windows.Forms.CheckBox
    Friend WithEvents CheckAutoRun As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSystemSet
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtConnServer = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtProxyServer = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtProxyPort = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtProxyUser = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtProxyPwd = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtProxyDomain = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtFilePath = New System.Windows.Forms.TextBox
        Me.chkAutoLogin = New System.Windows.Forms.CheckBox
        Me.chkAutoRun = New System.Windows.Forms.CheckBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Size = New System.Drawing.Size(396, 240)
        Me.TabControl1.Name = "TabControl1"
        Me.Controls.Add(Me.TabControl1)
        '
        'TabPage1
        '
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "转发设置"
        Me.TabControl1.Controls.Add(Me.TabPage1)
        '
        'TabPage2
        '
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "定时接收"
        Me.TabControl1.Controls.Add(Me.TabPage2)
        '
        'TabPage5
        '
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Text = "代理服务器"
        Me.TabControl1.Controls.Add(Me.TabPage5)
        '
        'TabPage6
        '
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Text = "系统设置"
        Me.TabControl1.Controls.Add(Me.TabPage6)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 20)
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "接收间隔(秒):"
        Me.TabPage2.Controls.Add(Me.Label1)
        '
        'txtConnServer
        '
        Me.txtConnServer.Location = New System.Drawing.Point(140, 16)
        Me.txtConnServer.Size = New System.Drawing.Size(100, 21)
        Me.txtConnServer.Name = "txtConnServer"
        Me.TabPage2.Controls.Add(Me.txtConnServer)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 20)
        Me.Label2.Size = New System.Drawing.Size(80, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "服务器:"
        Me.TabPage5.Controls.Add(Me.Label2)
        '
        'txtProxyServer
        '
        Me.txtProxyServer.Location = New System.Drawing.Point(100, 16)
        Me.txtProxyServer.Size = New System.Drawing.Size(200, 21)
        Me.txtProxyServer.Name = "txtProxyServer"
        Me.TabPage5.Controls.Add(Me.txtProxyServer)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 48)
        Me.Label3.Size = New System.Drawing.Size(80, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "端口:"
        Me.TabPage5.Controls.Add(Me.Label3)
        '
        'txtProxyPort
        '
        Me.txtProxyPort.Location = New System.Drawing.Point(100, 44)
        Me.txtProxyPort.Size = New System.Drawing.Size(80, 21)
        Me.txtProxyPort.Name = "txtProxyPort"
        Me.TabPage5.Controls.Add(Me.txtProxyPort)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 76)
        Me.Label4.Size = New System.Drawing.Size(80, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "用户名:"
        Me.TabPage5.Controls.Add(Me.Label4)
        '
        'txtProxyUser
        '
        Me.txtProxyUser.Location = New System.Drawing.Point(100, 72)
        Me.txtProxyUser.Size = New System.Drawing.Size(200, 21)
        Me.txtProxyUser.Name = "txtProxyUser"
        Me.TabPage5.Controls.Add(Me.txtProxyUser)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 104)
        Me.Label5.Size = New System.Drawing.Size(80, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "密码:"
        Me.TabPage5.Controls.Add(Me.Label5)
        '
        'txtProxyPwd
        '
        Me.txtProxyPwd.Location = New System.Drawing.Point(100, 100)
        Me.txtProxyPwd.Size = New System.Drawing.Size(200, 21)
        Me.txtProxyPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtProxyPwd.Name = "txtProxyPwd"
        Me.TabPage5.Controls.Add(Me.txtProxyPwd)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 132)
        Me.Label6.Size = New System.Drawing.Size(80, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "域:"
        Me.TabPage5.Controls.Add(Me.Label6)
        '
        'txtProxyDomain
        '
        Me.txtProxyDomain.Location = New System.Drawing.Point(100, 128)
        Me.txtProxyDomain.Size = New System.Drawing.Size(200, 21)
        Me.txtProxyDomain.Name = "txtProxyDomain"
        Me.TabPage5.Controls.Add(Me.txtProxyDomain)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 20)
        Me.Label7.Size = New System.Drawing.Size(80, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "数据目录:"
        Me.TabPage6.Controls.Add(Me.Label7)
        '
        'txtFilePath
        '
        Me.txtFilePath.Location = New System.Drawing.Point(100, 16)
        Me.txtFilePath.Size = New System.Drawing.Size(270, 21)
        Me.txtFilePath.Name = "txtFilePath"
        Me.TabPage6.Controls.Add(Me.txtFilePath)
        '
        'chkAutoLogin
        '
        Me.chkAutoLogin.Location = New System.Drawing.Point(100, 48)
        Me.chkAutoLogin.Size = New System.Drawing.Size(200, 20)
        Me.chkAutoLogin.Name = "chkAutoLogin"
        Me.chkAutoLogin.Text = "自动登录"
        Me.TabPage6.Controls.Add(Me.chkAutoLogin)
        '
        'chkAutoRun
        '
        Me.chkAutoRun.Location = New System.Drawing.Point(100, 72)
        Me.chkAutoRun.Size = New System.Drawing.Size(200, 20)
        Me.chkAutoRun.Name = "chkAutoRun"
        Me.chkAutoRun.Text = "开机时启动"
        Me.TabPage6.Controls.Add(Me.chkAutoRun)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(252, 264)
        Me.btnOK.Size = New System.Drawing.Size(75, 25)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Text = "保存"
        Me.Controls.Add(Me.btnOK)
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(333, 264)
        Me.btnClose.Size = New System.Drawing.Size(75, 25)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Text = "关闭"
        Me.Controls.Add(Me.btnClose)
        '
        'frmSystemSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 300)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.CancelButton = Me.btnClose
        Me.Name = "frmSystemSet"
        Me.Text = "系统设置"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtConnServer As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtProxyServer As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtProxyPort As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtProxyUser As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtProxyPwd As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtProxyDomain As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtFilePath As System.Windows.Forms.TextBox
    Friend WithEvents chkAutoLogin As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoRun As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserInfo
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
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.lvInfo = New System.Windows.Forms.ListView
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtTrueName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSender = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSenderCompany = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtTel = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtMobile = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtCity = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtPostCord = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtAddress = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtCompany = New System.Windows.Forms.TextBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtOldPwd = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtNewPwd = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtNewPwd2 = New System.Windows.Forms.TextBox
        Me.btnPwd = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Size = New System.Drawing.Size(416, 340)
        Me.TabControl1.Name = "TabControl1"
        Me.Controls.Add(Me.TabControl1)
        '
        'TabPage1
        '
        Me.TabPage1.Text = "账户信息"
        Me.TabPage1.Name = "TabPage1"
        Me.TabControl1.Controls.Add(Me.TabPage1)
        '
        'TabPage2
        '
        Me.TabPage2.Text = "个人资料"
        Me.TabPage2.Name = "TabPage2"
        Me.TabControl1.Controls.Add(Me.TabPage2)
        '
        'TabPage3
        '
        Me.TabPage3.Text = "修改密码"
        Me.TabPage3.Name = "TabPage3"
        Me.TabControl1.Controls.Add(Me.TabPage3)
        '
        'lvInfo
        '
        Me.lvInfo.Location = New System.Drawing.Point(6, 6)
        Me.lvInfo.Size = New System.Drawing.Size(396, 300)
        Me.lvInfo.View = System.Windows.Forms.View.Details
        Me.lvInfo.FullRowSelect = True
        Me.lvInfo.GridLines = True
        Me.lvInfo.Name = "lvInfo"
        Me.TabPage1.Controls.Add(Me.lvInfo)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Size = New System.Drawing.Size(80, 20)
        Me.Label1.Text = "姓名:"
        Me.Label1.Name = "Label1"
        Me.TabPage2.Controls.Add(Me.Label1)
        '
        'txtTrueName
        '
        Me.txtTrueName.Location = New System.Drawing.Point(100, 10)
        Me.txtTrueName.Size = New System.Drawing.Size(290, 21)
        Me.txtTrueName.Name = "txtTrueName"
        Me.TabPage2.Controls.Add(Me.txtTrueName)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Size = New System.Drawing.Size(80, 20)
        Me.Label2.Text = "发件人:"
        Me.Label2.Name = "Label2"
        Me.TabPage2.Controls.Add(Me.Label2)
        '
        'txtSender
        '
        Me.txtSender.Location = New System.Drawing.Point(100, 37)
        Me.txtSender.Size = New System.Drawing.Size(290, 21)
        Me.txtSender.Name = "txtSender"
        Me.TabPage2.Controls.Add(Me.txtSender)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 68)
        Me.Label3.Size = New System.Drawing.Size(80, 20)
        Me.Label3.Text = "发件公司:"
        Me.Label3.Name = "Label3"
        Me.TabPage2.Controls.Add(Me.Label3)
        '
        'txtSenderCompany
        '
        Me.txtSenderCompany.Location = New System.Drawing.Point(100, 64)
        Me.txtSenderCompany.Size = New System.Drawing.Size(290, 21)
        Me.txtSenderCompany.Name = "txtSenderCompany"
        Me.TabPage2.Controls.Add(Me.txtSenderCompany)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 95)
        Me.Label4.Size = New System.Drawing.Size(80, 20)
        Me.Label4.Text = "电话:"
        Me.Label4.Name = "Label4"
        Me.TabPage2.Controls.Add(Me.Label4)
        '
        'txtTel
        '
        Me.txtTel.Location = New System.Drawing.Point(100, 91)
        Me.txtTel.Size = New System.Drawing.Size(290, 21)
        Me.txtTel.Name = "txtTel"
        Me.TabPage2.Controls.Add(Me.txtTel)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 122)
        Me.Label5.Size = New System.Drawing.Size(80, 20)
        Me.Label5.Text = "手机号码:"
        Me.Label5.Name = "Label5"
        Me.TabPage2.Controls.Add(Me.Label5)
        '
        'txtMobile
        '
        Me.txtMobile.Location = New System.Drawing.Point(100, 118)
        Me.txtMobile.Size = New System.Drawing.Size(290, 21)
        Me.txtMobile.Name = "txtMobile"
        Me.TabPage2.Controls.Add(Me.txtMobile)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 149)
        Me.Label6.Size = New System.Drawing.Size(80, 20)
        Me.Label6.Text = "电子邮件:"
        Me.Label6.Name = "Label6"
        Me.TabPage2.Controls.Add(Me.Label6)
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(100, 145)
        Me.txtEmail.Size = New System.Drawing.Size(290, 21)
        Me.txtEmail.Name = "txtEmail"
        Me.TabPage2.Controls.Add(Me.txtEmail)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 176)
        Me.Label7.Size = New System.Drawing.Size(80, 20)
        Me.Label7.Text = "城市:"
        Me.Label7.Name = "Label7"
        Me.TabPage2.Controls.Add(Me.Label7)
        '
        'txtCity
        '
        Me.txtCity.Location = New System.Drawing.Point(100, 172)
        Me.txtCity.Size = New System.Drawing.Size(290, 21)
        Me.txtCity.Name = "txtCity"
        Me.TabPage2.Controls.Add(Me.txtCity)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 203)
        Me.Label8.Size = New System.Drawing.Size(80, 20)
        Me.Label8.Text = "邮编:"
        Me.Label8.Name = "Label8"
        Me.TabPage2.Controls.Add(Me.Label8)
        '
        'txtPostCord
        '
        Me.txtPostCord.Location = New System.Drawing.Point(100, 199)
        Me.txtPostCord.Size = New System.Drawing.Size(290, 21)
        Me.txtPostCord.Name = "txtPostCord"
        Me.TabPage2.Controls.Add(Me.txtPostCord)
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 230)
        Me.Label9.Size = New System.Drawing.Size(80, 20)
        Me.Label9.Text = "地址:"
        Me.Label9.Name = "Label9"
        Me.TabPage2.Controls.Add(Me.Label9)
        '
        'txtAddress
        '
        Me.txtAddress.Location = New System.Drawing.Point(100, 226)
        Me.txtAddress.Size = New System.Drawing.Size(290, 21)
        Me.txtAddress.Name = "txtAddress"
        Me.TabPage2.Controls.Add(Me.txtAddress)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(12, 257)
        Me.Label10.Size = New System.Drawing.Size(80, 20)
        Me.Label10.Text = "公司:"
        Me.Label10.Name = "Label10"
        Me.TabPage2.Controls.Add(Me.Label10)
        '
        'txtCompany
        '
        Me.txtCompany.Location = New System.Drawing.Point(100, 253)
        Me.txtCompany.Size = New System.Drawing.Size(290, 21)
        Me.txtCompany.Name = "txtCompany"
        Me.TabPage2.Controls.Add(Me.txtCompany)
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(315, 284)
        Me.btnSave.Size = New System.Drawing.Size(75, 25)
        Me.btnSave.Text = "保存"
        Me.btnSave.Name = "btnSave"
        Me.TabPage2.Controls.Add(Me.btnSave)
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(12, 20)
        Me.Label11.Size = New System.Drawing.Size(80, 20)
        Me.Label11.Text = "原密码:"
        Me.Label11.Name = "Label11"
        Me.TabPage3.Controls.Add(Me.Label11)
        '
        'txtOldPwd
        '
        Me.txtOldPwd.Location = New System.Drawing.Point(100, 16)
        Me.txtOldPwd.Size = New System.Drawing.Size(200, 21)
        Me.txtOldPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtOldPwd.Name = "txtOldPwd"
        Me.TabPage3.Controls.Add(Me.txtOldPwd)
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(12, 50)
        Me.Label12.Size = New System.Drawing.Size(80, 20)
        Me.Label12.Text = "新密码:"
        Me.Label12.Name = "Label12"
        Me.TabPage3.Controls.Add(Me.Label12)
        '
        'txtNewPwd
        '
        Me.txtNewPwd.Location = New System.Drawing.Point(100, 46)
        Me.txtNewPwd.Size = New System.Drawing.Size(200, 21)
        Me.txtNewPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNewPwd.Name = "txtNewPwd"
        Me.TabPage3.Controls.Add(Me.txtNewPwd)
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(12, 80)
        Me.Label13.Size = New System.Drawing.Size(80, 20)
        Me.Label13.Text = "确认新密码:"
        Me.Label13.Name = "Label13"
        Me.TabPage3.Controls.Add(Me.Label13)
        '
        'txtNewPwd2
        '
        Me.txtNewPwd2.Location = New System.Drawing.Point(100, 76)
        Me.txtNewPwd2.Size = New System.Drawing.Size(200, 21)
        Me.txtNewPwd2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNewPwd2.Name = "txtNewPwd2"
        Me.TabPage3.Controls.Add(Me.txtNewPwd2)
        '
        'btnPwd
        '
        Me.btnPwd.Location = New System.Drawing.Point(225, 110)
        Me.btnPwd.Size = New System.Drawing.Size(75, 25)
        Me.btnPwd.Text = "修改密码"
        Me.btnPwd.Name = "btnPwd"
        Me.TabPage3.Controls.Add(Me.btnPwd)
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(353, 364)
        Me.btnClose.Size = New System.Drawing.Size(75, 25)
        Me.btnClose.Text = "关闭"
        Me.btnClose.Name = "btnClose"
        Me.Controls.Add(Me.btnClose)
        '
        'frmUserInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 400)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.CancelButton = Me.btnClose
        Me.Name = "frmUserInfo"
        Me.Text = "个人信息"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents lvInfo As System.Windows.Forms.ListView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTrueName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSender As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSenderCompany As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTel As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtMobile As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtPostCord As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCompany As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtOldPwd As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtNewPwd As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtNewPwd2 As System.Windows.Forms.TextBox
    Friend WithEvents btnPwd As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button

End Class

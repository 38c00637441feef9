Public Class frmUserInfo
    ''' <summary>
    ''' Shows the account that the login filled (UserInfo), the personal details read from the
    ''' service, and changes the password there.
    ''' </summary>
    Private Sub frmUserInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FaxCls.InitBackColor(Me)
        lvInfo.Clear()
        lvInfo.Columns.Add("项目", 120)
        lvInfo.Columns.Add("内容", 250)
        AddInfo("用户名", Gv.UserId)
        AddInfo("传真号码", UserInfo.FaxNum)
        AddInfo("分机号", UserInfo.FaxNum_EX)
        AddInfo("区号", UserInfo.AreaID)
        AddInfo("余额(分)", UserInfo.Balance.ToString)
        AddInfo("累计充值(分)", UserInfo.Total_Recharge_Value.ToString)
        AddInfo("累计消费(分)", UserInfo.TOTAL_USED_VALUE.ToString)
        AddInfo("开通日期", UserInfo.OpenDate)
        AddInfo("到期日期", UserInfo.EndDate)
        AddInfo("手机号码", UserInfo.MobileNum)
        AddInfo("电话", UserInfo.Tel_Num)
        AddInfo("电子邮件", UserInfo.Email)
        AddInfo("地址", UserInfo.Address)
        ' Offline the fields show what the login left in UserInfo.
        If Gv.CanServer Then FaxXml.GetPersonInfo()
        txtTrueName.Text = UserInfo.True_Name
        txtSender.Text = UserInfo.Sender
        txtSenderCompany.Text = UserInfo.SenderCompany
        txtTel.Text = UserInfo.Tel_Num
        txtMobile.Text = UserInfo.MobileNum
        txtEmail.Text = UserInfo.Email
        txtCity.Text = UserInfo.City
        txtPostCord.Text = UserInfo.PostCord
        txtAddress.Text = UserInfo.Address
        txtCompany.Text = UserInfo.Company
        txtOldPwd.Text = ""
        txtNewPwd.Text = ""
        txtNewPwd2.Text = ""
    End Sub

    Private Sub AddInfo(ByVal aName As String, ByVal aValue As String)
        Dim item As New ListViewItem(aName)
        item.SubItems.Add(aValue)
        lvInfo.Items.Add(item)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        UserInfo.True_Name = txtTrueName.Text
        UserInfo.Sender = txtSender.Text
        UserInfo.SenderCompany = txtSenderCompany.Text
        UserInfo.Tel_Num = txtTel.Text
        UserInfo.MobileNum = txtMobile.Text
        UserInfo.Email = txtEmail.Text
        UserInfo.City = txtCity.Text
        UserInfo.PostCord = txtPostCord.Text
        UserInfo.Address = txtAddress.Text
        UserInfo.Company = txtCompany.Text
        If FaxXml.SavePersonInfo() Then
            MessageBox.Show("个人资料已保存！", MSGBOXTITLE, MessageBoxButtons.OK)
        Else
            MessageBox.Show("个人资料保存失败！", MSGBOXTITLE, MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' A new password accepted by the service becomes Gv.Passwd, and the saved one when the login
    ''' saved it.
    ''' </summary>
    Private Sub btnPwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPwd.Click
        If txtNewPwd.Text <> txtNewPwd2.Text Then
            MessageBox.Show("两次输入的新密码不一致！", MSGBOXTITLE, MessageBoxButtons.OK)
        ElseIf FaxXml.SavePassWord(txtOldPwd.Text, txtNewPwd.Text) Then
            Gv.Passwd = txtNewPwd.Text
            If FaxCls.GetPara("passwd") <> "" Then FaxCls.SavePara("passwd", txtNewPwd.Text)
            txtOldPwd.Text = ""
            txtNewPwd.Text = ""
            txtNewPwd2.Text = ""
            MessageBox.Show("密码已修改！", MSGBOXTITLE, MessageBoxButtons.OK)
        Else
            MessageBox.Show("密码修改失败，原密码不正确或服务器无法连接！", MSGBOXTITLE, MessageBoxButtons.OK)
        End If
    End Sub
End Class

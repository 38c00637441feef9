Public Class frmUserSet
    ''' <summary>
    ''' 1 SMS settings (mobile and Flag1 to Flag5), 2 mail settings (e-mail and what it is for,
    ''' ClsID), read from and saved to the service.
    ''' </summary>
    Public OperateType As Integer

    Private Sub frmUserSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FaxCls.InitBackColor(Me)
        If OperateType = 2 Then
            Me.Text = "邮件设置"
            lblAddr.Text = "电子邮件:"
            If Gv.CanServer Then FaxXml.GetUserEmail()
            txtAddr.Text = UserInfo.Email
            cboClsID.Items.Clear()
            cboClsID.Items.Add("1 短信通知Email")
            cboClsID.Items.Add("2 传真推送Email")
            cboClsID.Items.Add("3 Email推送传真")
            If UserInfo.Email_Need >= 1 And UserInfo.Email_Need <= 3 Then cboClsID.SelectedIndex = UserInfo.Email_Need - 1 Else cboClsID.SelectedIndex = -1
            chkFlag1.Visible = False
            chkFlag2.Visible = False
            chkFlag3.Visible = False
            chkFlag4.Visible = False
            chkFlag5.Visible = False
        Else
            Me.Text = "短信设置"
            If Gv.CanServer Then FaxXml.GetUserSms()
            txtAddr.Text = UserInfo.MobileNum
            chkFlag1.Checked = UserInfo.Flag1 = 1
            chkFlag2.Checked = UserInfo.Flag2 = 1
            chkFlag3.Checked = UserInfo.Flag3 = 1
            chkFlag4.Checked = UserInfo.Flag4 = 1
            chkFlag5.Checked = UserInfo.Flag5 = 1
            lblClsID.Visible = False
            cboClsID.Visible = False
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim bOk As Boolean
        If OperateType = 2 Then
            UserInfo.Email = txtAddr.Text
            UserInfo.Email_Need = cboClsID.SelectedIndex + 1
            bOk = FaxXml.SaveUserEmail()
        Else
            UserInfo.MobileNum = txtAddr.Text
            UserInfo.Flag1 = IIf(chkFlag1.Checked, 1, 0)
            UserInfo.Flag2 = IIf(chkFlag2.Checked, 1, 0)
            UserInfo.Flag3 = IIf(chkFlag3.Checked, 1, 0)
            UserInfo.Flag4 = IIf(chkFlag4.Checked, 1, 0)
            UserInfo.Flag5 = IIf(chkFlag5.Checked, 1, 0)
            bOk = FaxXml.SaveUserSms()
        End If
        If bOk Then
            MessageBox.Show("设置已保存！", MSGBOXTITLE, MessageBoxButtons.OK)
            Me.Close()
        Else
            MessageBox.Show("设置保存失败！", MSGBOXTITLE, MessageBoxButtons.OK)
        End If
    End Sub
End Class

Public Class frmUserSet
    ''' <summary>
    ''' 1 SMS settings (mobile and Flag1 to Flag5), 2 mail settings (e-mail).
    ''' </summary>
    Public OperateType As Integer

    Private Sub frmUserSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FaxCls.InitBackColor(Me)
        If OperateType = 2 Then
            Me.Text = "邮件设置"
            lblAddr.Text = "电子邮件:"
            txtAddr.Text = UserInfo.Email
            chkFlag1.Text = "收到传真时发送邮件"
            chkFlag1.Checked = UserInfo.Email_Need = 1
            chkFlag2.Visible = False
            chkFlag3.Visible = False
            chkFlag4.Visible = False
            chkFlag5.Visible = False
        Else
            Me.Text = "短信设置"
            txtAddr.Text = UserInfo.MobileNum
            chkFlag1.Checked = UserInfo.Flag1 = 1
            chkFlag2.Checked = UserInfo.Flag2 = 1
            chkFlag3.Checked = UserInfo.Flag3 = 1
            chkFlag4.Checked = UserInfo.Flag4 = 1
            chkFlag5.Checked = UserInfo.Flag5 = 1
        End If
    End Sub
End Class

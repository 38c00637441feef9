Public Class frmUserInfo
    ''' <summary>
    ''' Shows the account that the login filled (UserInfo).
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
    End Sub

    Private Sub AddInfo(ByVal aName As String, ByVal aValue As String)
        Dim item As New ListViewItem(aName)
        item.SubItems.Add(aValue)
        lvInfo.Items.Add(item)
    End Sub
End Class

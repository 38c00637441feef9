Public Class frmSystemSet
    ''' <summary>
    ''' Opens on the tab Gv.TabPages names: 1 forwarding, 2 timed receive, 5 proxy server, 6 system.
    ''' Saves the faxpara keys the program reads.
    ''' </summary>
    Private Sub frmSystemSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FaxCls.InitBackColor(Me)
        Select Case Gv.TabPages
            Case 2
                TabControl1.SelectedTab = TabPage2
            Case 5
                TabControl1.SelectedTab = TabPage5
            Case 6
                TabControl1.SelectedTab = TabPage6
            Case Else
                TabControl1.SelectedTab = TabPage1
        End Select
        txtConnServer.Text = FaxCls.GetPara("connserver")
        txtProxyServer.Text = FaxCls.GetPara("proxyserver")
        txtProxyPort.Text = FaxCls.GetPara("proxyport")
        txtProxyUser.Text = FaxCls.GetPara("proxyusername")
        txtProxyPwd.Text = FaxCls.GetPara("proxypwd")
        txtProxyDomain.Text = FaxCls.GetPara("proxydomain")
        txtFilePath.Text = FaxCls.GetPara("filepath")
        chkAutoLogin.Checked = FaxCls.GetPara("autologin") = "1"
        chkAutoRun.Checked = FaxCls.GetPara("autorun") = "1"
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        FaxCls.SavePara("connserver", txtConnServer.Text)
        FaxCls.SavePara("proxyserver", txtProxyServer.Text)
        FaxCls.SavePara("proxyport", txtProxyPort.Text)
        FaxCls.SavePara("proxyusername", txtProxyUser.Text)
        FaxCls.SavePara("proxypwd", txtProxyPwd.Text)
        FaxCls.SavePara("proxydomain", txtProxyDomain.Text)
        FaxCls.SavePara("filepath", txtFilePath.Text)
        FaxCls.SavePara("autologin", IIf(chkAutoLogin.Checked, "1", "0"))
        FaxCls.SavePara("autorun", IIf(chkAutoRun.Checked, "1", "0"))
        ' What the program reads live takes effect now: the proxy of the next request, the
        ' interval, the autostart entry. The data folder is taken at the next start.
        FaxCls.GetProxySetting()
        Gv.ConnServer = Val(txtConnServer.Text)
        If Gv.ConnServer = 0 Then Gv.ConnServer = 300
        If chkAutoRun.Checked Then FaxXml.OpenAutoRun() Else FaxXml.DelAutoRun()
        Me.Close()
    End Sub
End Class

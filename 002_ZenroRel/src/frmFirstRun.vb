''' <summary>
''' Offers the user either a program update or a printer installation when the form loads. Gv.NewVer
''' = 1 shows the new-version notice and update button; otherwise Gv.SmPrint = 0 shows the printer
''' prompt and button. Installers are started from Gv.SysApppath through Shell. The confirm handlers
''' store flags both in the faxpara table and in Gv. The form can then close and open the login
''' dialog if Gv.UserId is empty.
''' </summary>
Public Class FrmFirstRun

    Private Sub FrmFirstRun_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            ' When NewVer is not 1 and SmPrint is not 0, none of these four controls is changed,
            ' so they keep their designer visibility.
            If Gv.NewVer = 1 Then
                LabelNewVersion.Visible = True
                Label1.Visible = False
                ButNewPrg.Visible = True
                ButSMPRINT.Visible = False
            Else
                If Gv.SmPrint = 0 Then
                    LabelNewVersion.Visible = False
                    Label1.Visible = True
                    ButNewPrg.Visible = False
                    ButSMPRINT.Visible = True

                End If
            End If
            FaxCls.InitBackColor(Me)
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub ButSmTSetUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Shell returns as soon as the installer starts, without waiting for it to finish.
        Shell(Gv.SysApppath & "\setupsmartprint.exe", AppWinStyle.MinimizedFocus)
    End Sub

    Private Sub ButSmtDump_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub ButSmtOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sqlstr As String
        sqlstr = "update faxpara set pvalue='1' where pname='smprint'"
        ' The flag is stored in the database for later runs, and Gv.SmPrint is set so the current
        ' session matches.
        DbCls.OperateBySQL(Gv.dbConn, sqlstr)
        Gv.SmPrint = 1
        ' While PtFlag is 0 the form stays open so the second setup step can still be confirmed.
        If Gv.PtFlag = 0 Then
            Exit Sub
        Else
            Me.Close()
            ' An empty UserId means no one is logged in yet, so login is shown only then.
            If Gv.UserId = "" Then
                FrmLogin.ShowDialog()
            End If
        End If
    End Sub

    Private Sub ButPtSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Shell(Gv.SysApppath & "\aip_setup.exe", AppWinStyle.MinimizedFocus)
    End Sub

    Private Sub ButPtDump_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
        If Gv.UserId = "" Then
            FrmLogin.ShowDialog()
        End If
    End Sub

    Private Sub ButPtOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sqlstr As String
        sqlstr = "update faxpara set pvalue='1' where pname='ptflag'"
        DbCls.OperateBySQL(Gv.dbConn, sqlstr)
        ' In memory, both flags become 1, but only the ptflag row is written to the database.
        Gv.SmPrint = 1
        Gv.PtFlag = 1
        ' The form closes only when no user is logged in; otherwise it stays open.
        If Gv.UserId = "" Then
            Me.Close()
            FrmLogin.ShowDialog()
        End If
    End Sub


    Private Sub ButSmartPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The flag is set before the installer is launched and is not written to the database.
        Gv.SmPrint = 1
        Shell(Gv.SysApppath & "\setupsmartprint.exe", AppWinStyle.MinimizedFocus)

    End Sub

    Private Sub Buthwpost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Shell(Gv.SysApppath & "\aip_setup.exe", AppWinStyle.MinimizedFocus)
    End Sub

    Private Sub ButExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButExit.Click
        Me.Close()
    End Sub

    Private Sub ButNewPrg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButNewPrg.Click
        ' Shell does not wait, so the updater keeps running after End stops this process at once
        ' without closing the forms.
        ' The updater gets the proxy settings as its arguments: server, port, user name, password, domain.
        Shell(Gv.SysApppath & "\update.exe """ & Proxy.ProxyServer & """ """ & Proxy.ProxyPort & """ """ & Proxy.ProxyUsername & """ """ & Proxy.ProxyPwd & """ """ & Proxy.ProxyDomain & """", AppWinStyle.MinimizedFocus)
        End
    End Sub

    Private Sub ButSMPRINT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButSMPRINT.Click
        ' As Tools' 安装/卸载: the printer's settings are written once its installer has ended.
        Shell(Gv.SysApppath & "\setupsmartprint.exe", AppWinStyle.MinimizedFocus, True, -1)
        FaxCls.WritePrintIni()
    End Sub
End Class

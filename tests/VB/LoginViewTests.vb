Imports System.Drawing
Imports ZenroRel
Imports ZenroRel.basZenroRel

''' <summary>
''' The login form (C2) and the tray (C21), on SendRecvTests'
''' data folder, database, service host and message-box answerer.
''' </summary>
Partial Public Class SendRecvTests
    <Fact>
    Public Sub LoginFormChecksThePasswordAtTheService()
        StartHost()
        Gv.UserId = ""
        Gv.Caller_num = ""
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Dir)
        Dim login As New FrmLogin
        login.Show()
        Ctl(login, "txtuser_id").Text = "zrfax"
        Ctl(login, "txtpasswd").Text = "wrong"
        Send(login, "cmd")
        Assert.Equal("", Gv.UserId)
        Ctl(login, "txtpasswd").Text = "pw"
        CType(Ctl(login, "CheckAutoRun"), CheckBox).Checked = True
        Send(login, "cmd")
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Nothing)
        Assert.Equal(New String() {"用户名或密码不正确！"}, Boxes.Texts.ToArray)
        Assert.Contains("Exec=env MONO_IOMAP=all mono ", File.ReadAllText(Dir & "/autostart/ZenroRel.desktop"))
        Using main As New frmMDIMain
            main.Show()
            Assert.Equal("用户名:zrfax", Ctl(main, "tssUserName").Text)
            Assert.Equal("传真号:55500000", Ctl(main, "tssFaxNum").Text)
        End Using
    End Sub

    <Fact>
    Public Sub OfflineLoginTakesTheSavedUser()
        Gv.CanServer = False
        Gv.UserId = ""
        FaxCls.SavePara("user_id", "zroff")
        FaxCls.SavePara("passwd", "pw1")
        Dim login As New FrmLogin
        login.Show()
        Send(login, "cmd")
        Assert.Equal("zroff", Gv.UserId)
    End Sub

    <Fact>
    Public Sub TrayHidesTheMinimisedWindowAndRestoresIt()
        Using f As New frmMDIMain
            ' Xvfb has no window manager to minimise a shown window: it opens minimised.
            f.WindowState = FormWindowState.Minimized
            f.Show()
            Application.DoEvents()
            Assert.False(f.Visible)
            Gv.NewRecvFlag = True
            CType(Ctl(f, "MuntIconReturn"), ToolStripItem).PerformClick()
            Assert.True(f.Visible And Ctl(f, "MenuStrip").Visible And Ctl(f, "StatusStrip").Visible)
            Assert.False(Gv.NewRecvFlag)
            Gv.NewRecvFlag = True
            Dim tree As TreeView = Ctl(f, "tvwMain")
            tree.SelectedNode = tree.Nodes.Find("recvfax", True)(1)
            Assert.False(Gv.NewRecvFlag)
            f.Close()
        End Using
    End Sub
End Class

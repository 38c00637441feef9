Imports System.Drawing
Imports ZenroRel
Imports ZenroRel.basZenroRel

''' <summary>
''' The login form, the details window and its grid and the tray, on SendRecvTests'
''' data folder, database, service host and message-box answerer.
''' </summary>
Partial Public Class SendRecvTests
    <Fact>
    Public Sub LoginFormChecksThePasswordAtTheService()
        StartHost()
        Gv.UserId = ""
        Gv.Caller_num = ""
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Dir)
        FaxCls.SavePara("passwd", "old")
        Dim login As New FrmLogin
        login.Show()
        Ctl(login, "txtuser_id").Text = "zrfax"
        Ctl(login, "txtpasswd").Text = "wrong"
        Send(login, "cmd")
        Assert.Equal("", Gv.UserId)
        Ctl(login, "txtpasswd").Text = "pw"
        CType(Ctl(login, "CheckAutoRun"), CheckBox).Checked = True
        CType(Ctl(login, "CheckSavePwd"), CheckBox).Checked = False
        Send(login, "cmd")
        Assert.Equal("", FaxCls.GetPara("passwd"))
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
        FaxCls.SavePara("passwd", "")
        Dim login As New FrmLogin
        login.Show()
        Send(login, "cmd")
        Assert.Equal("", Gv.UserId)
        FaxCls.SavePara("passwd", "pw1")
        Ctl(login, "txtpasswd").Text = "pw1"
        Send(login, "cmd")
        Assert.Equal("zroff", Gv.UserId)
    End Sub

    <Fact>
    Public Sub DetailsWindowShowsTheFaxPagesAndTheGroupGrid()
        ' Page one is black, page two blank.
        Process.Start("gs", "-q -dNOPAUSE -dBATCH -dSAFER -sDEVICE=tiffg4 -r204x196 -sOutputFile=" & Gv.SysFilePath & "/recv/v1.tif -c ""clippath fill showpage showpage""").WaitForExit()
        DbCls.OperateBySQL(Gv.dbConn, "insert into recvfax (fax_file, delete_mark) values (?, 0)", "v1.tif")
        DbCls.OperateBySQL(Gv.dbConn, "insert into sendfax (fax_file, fax_num, used_value) values (?, ?, 0), (?, ?, 0)", "g1.tif", "55507011", "g1.tif", "55507012")
        Dim seen As New List(Of String)
        Dim page = Function(v As Form) Ctl(v, "cboFrameNo").Text & " " & CType(Ctl(v, "picImage").Image, Bitmap).GetPixel(100, 100).R
        Using f As New frmMDIMain
            f.Show()
            Dim lv As ListView = Ctl(f, "listView1")
            lv.Items(0).Selected = True
            Boxes.Answer(Of FrmMDIView)(Sub(v)
                                            seen.Add(page(v))
                                            CType(Ctl(v, "btnNext"), Button).PerformClick()
                                            seen.Add(page(v))
                                        End Sub)
            CType(Ctl(f, "ToolStripMenuItem"), ToolStripItem).PerformClick()
            Dim tree As TreeView = Ctl(f, "tvwMain")
            tree.SelectedNode = tree.Nodes.Find("sendfax", True)(0)
            lv.Items(0).Selected = True
            Boxes.Answer(Of FrmMDIView)(Sub(v)
                                            Boxes.Answer(Of FrmMSendFaxInfo)(Sub(g) seen.Add(CType(Ctl(g, "DataGridView1").DataSource, DataTable).Rows.Count & " rows"))
                                            CType(Ctl(v, "tsbDetail"), ToolStripItem).PerformClick()
                                        End Sub)
            CType(Ctl(f, "ToolStripMenuItem"), ToolStripItem).PerformClick()
            DbCls.OperateBySQL(Gv.dbConn, "insert into sendfax (fax_file, addflag, used_value) values (?, 1, 0)", "w1.wav")
            tree.SelectedNode = tree.Nodes.Find("sendvoice", True)(0)
            lv.Items(0).Selected = True
            Boxes.Answer(Of FrmMDIView)(Sub(v) CType(Ctl(v, "tsbDelete"), ToolStripItem).PerformClick())
            CType(Ctl(f, "ToolStripMenuItem"), ToolStripItem).PerformClick()
            seen.Add(Rows("select delete_mark from sendfax where fax_file=?", "w1.wav")(0)(0).ToString)
            f.Close()
        End Using
        Assert.Equal(New String() {"2 - 1 0", "2 - 2 255", "2 rows", "1"}, seen.ToArray)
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

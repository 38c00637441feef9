Imports Mono.Data.Sqlite
Imports ZenroRel
Imports ZenroRel.basZenroRel

''' <summary>
''' Sending and receiving through the forms' own code, against the service host
''' and a fresh local database. The message boxes the code shows are answered and their texts kept.
''' </summary>
<Collection("ZenroRel")>
Public Class SendRecvTests
    Implements IDisposable

    Private ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "zrsend" & Guid.NewGuid.ToString("N"))
    Private ReadOnly Boxes As New MessageBoxes
    Private Host As ServiceHost

    Public Sub New()
        For Each d As String In New String() {"sendb", "send", "recv", "temp", "excel"}
            Directory.CreateDirectory(Dir & "/faxdir/" & d)
        Next
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "zenrorel.mdb"), Dir & "/zenrorel.mdb")
        UseTestData()
        Gv.UserId = "zrfax"
        Gv.Passwd = "pw"
        Gv.CanServer = True
        Gv.NewRecvFlag = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Boxes.Dispose()
        If Host IsNot Nothing Then Host.Dispose()
        Gv.dbConn.Close()
        Directory.Delete(Dir, True)
    End Sub

    Private Sub UseTestData()
        Gv.SysFilePath = Dir & "/faxdir"
        Gv.DataBaseFile = Dir & "/zenrorel.mdb"
        Assert.True(DbCls.Open_AccessDb(Gv.DataBaseFile, Gv.dbConn))
    End Sub

    Private Function StartHost() As ServiceHost
        Host = New ServiceHost(Gv.UserId, Gv.Passwd, "55500000")
        Return Host
    End Function

    ''' <summary>The local database's rows for sql, its ? placeholders taking values in order.</summary>
    Private Shared Function Rows(ByVal sql As String, ByVal ParamArray values() As Object) As DataRowCollection
        Dim adapter = DbCls.GetDataAdapterbysql(Gv.dbConn, sql)
        For Each v As Object In values
            adapter.SelectCommand.Parameters.AddWithValue("?", v)
        Next
        Dim t As New DataTable
        adapter.Fill(t)
        Return t.Rows
    End Function

    ''' <summary>The service database's rows for sql, its ? placeholders taking values in order.</summary>
    Private Function Service(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Using c As New SqliteConnection("Data Source=" & Path.Combine(Host.Dir, "faxstore/faxservice.db"))
            c.Open()
            Dim cmd As New SqliteCommand(sql, c)
            For Each v As Object In values
                cmd.Parameters.AddWithValue(Nothing, v)
            Next
            Dim t As New DataTable
            t.Load(cmd.ExecuteReader())
            Return t
        End Using
    End Function

    ''' <summary>A two-page PDF made by Ghostscript.</summary>
    Private Function MakePdf(ByVal name As String) As String
        Dim pdf As String = Path.Combine(Dir, name)
        Process.Start("gs", "-q -dNOPAUSE -dBATCH -dSAFER -sDEVICE=pdfwrite -sOutputFile=" & pdf & " -c ""/Helvetica findfont 20 scalefont setfont 72 700 moveto (one) show showpage 72 700 moveto (two) show showpage""").WaitForExit()
        Return pdf
    End Function

    Private Function AddFiles(ByVal frm As frmNewSendFax, ByVal ParamArray files() As String) As frmNewSendFax
        For Each f As String In files
            File.Copy(f, Gv.SysFilePath & "/sendb/" & Path.GetFileName(f), True)
            CType(Ctl(frm, "ListViewFaxFile"), ListView).Items.Add(Path.GetFileName(f))
        Next
        Return frm
    End Function

    Private Function NewFax(ByVal ParamArray files() As String) As frmNewSendFax
        Dim frm As New frmNewSendFax
        frm.Show()
        Return AddFiles(frm, files)
    End Function

    Private Sub Send(ByVal frm As Form, Optional ByVal button As String = "CmdSend")
        CType(Ctl(frm, button), Button).PerformClick()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub NewFaxToTwoNumbersAndToAGroupIsUploaded()
        StartHost()
        File.WriteAllText(Dir & "/note.txt", "hello")
        Dim frm As frmNewSendFax = NewFax(MakePdf("a.pdf"), Dir & "/note.txt")
        Ctl(frm, "txtNum1").Text = "55507001"
        Ctl(frm, "txtNum2").Visible = True
        Ctl(frm, "txtNum2").Text = "55507002"
        Send(frm)
        Assert.Contains("提交成功! 请到发件箱中查看!", Boxes.Texts)
        Dim sent As DataRowCollection = Rows("select * from sendfax order by fax_num")
        Assert.Equal(2, sent.Count)
        Assert.Equal("55507001", sent(0).Item("fax_num"))
        Assert.NotEqual(sent(0).Item("fax_file"), sent(1).Item("fax_file"))
        For Each row As DataRow In sent
            Assert.Equal("11", row.Item("send_status").ToString)
            Assert.Equal("3", row.Item("fax_pages").ToString)
            Assert.True(File.Exists(Gv.SysFilePath & "/send/" & row.Item("fax_file").ToString))
        Next
        Assert.Equal(2, Service("select ID from sendfax").Rows.Count)
        Dim svc As DataTable = Service("select * from sendfax where ID=?", sent(0).Item("send_id"))
        Assert.Equal("55507001", svc.Rows(0).Item("FAX_NUM"))
        Dim stored As String = Path.Combine(Host.Dir, "faxstore/D:/faxdir/" & Now.ToString("yyyyMM") & "/" & Now.ToString("dd") & "/Send/" & svc.Rows(0).Item("FAX_FILE").ToString)
        Assert.Equal(File.ReadAllBytes(Gv.SysFilePath & "/sendb/" & sent(0).Item("fax_file").ToString), File.ReadAllBytes(stored))

        DbCls.OperateBySQL(Gv.dbConn, "insert into addrs_GRouP (user_id, TROOP_ID) values (?, ?)", "zrfax", "g1")
        DbCls.OperateBySQL(Gv.dbConn, "insert into addrs (user_id, CONTACTOR_ID, COMPANY_ID, FAX_NUM) values (?, ?, ?, ?), (?, ?, ?, ?), (?, ?, ?, ?)", "zrfax", "a", "g1", "55508001", "zrfax", "b", "g1", "55508002", "other", "c", "g1", "55508003")
        frm = NewFax(Dir & "/note.txt")
        CType(Ctl(frm, "ToolStripButtonRecvGroup"), ToolStripButton).PerformClick()
        Ctl(frm, "CombGroup").Text = "g1"
        Send(frm)
        Dim group As DataRowCollection = Rows("select * from sendfax where multi_send>=? and send_status=? order by multi_send", 20, 11)
        Assert.Equal(2, group.Count)
        Assert.Equal("55508002", group(1).Item("fax_num"))
        Assert.Equal(group(0).Item("fax_file"), group(1).Item("fax_file"))
        Assert.Equal(4, Service("select ID from sendfax").Rows.Count)
    End Sub

    <Fact>
    Public Sub PdfAndTextConvertToTiffWithTheirPages()
        Assert.Equal(2, FaxTranCls.TranFileToTif(MakePdf("b.pdf"), Dir & "/b.tif", "", ""))
        File.WriteAllText(Dir & "/long.txt", String.Join(vbLf, Enumerable.Range(1, 150)))
        Assert.Equal(3, FaxTranCls.TranFileToTif(Dir & "/long.txt", Dir & "/long.tif", "Header", "Footer"))
        Assert.Equal(3, FaxTranCls.GetFaxPages(Dir & "/long.tif"))

        ' A lone Word process with no window is found and killed.
        File.Copy("/bin/sleep", Dir & "/winword")
        Dim word As Process = Process.Start(Dir & "/winword", "60")
        Threading.Thread.Sleep(500)
        Assert.True(FaxTranCls.FindProcess("winword"))
        FaxTranCls.KillWord()
        Assert.True(word.WaitForExit(5000))
    End Sub

    <Fact>
    Public Sub StatusOnTheServiceReachesTheRow()
        StartHost()
        Dim frm As frmNewSendFax = NewFax(MakePdf("c.pdf"))
        Ctl(frm, "txtNum1").Text = "55507003"
        Send(frm)
        Dim id As String = Rows("select send_id from sendfax")(0).Item("send_id").ToString
        Service("update sendfax set SEND_STATUS=?, SENT_PAGES=?, SECONDS=? where ID=?", 2, 2, 40, id)
        FaxCls.UpdSendFaxStatus()
        Dim row As DataRow = Rows("select * from sendfax")(0)
        Assert.Equal("发送成功", FaxCls.GetSendStatusStr(row.Item("send_status").ToString))
        Assert.Equal("40", row.Item("seconds").ToString)
    End Sub

    <Fact>
    Public Sub ReceivedFaxIsDownloaded()
        StartHost()
        Dim day As String = Path.Combine(Host.Dir, "faxstore/D:/faxdir/" & Now.ToString("yyyyMM") & "/" & Now.ToString("dd") & "/Recv")
        Directory.CreateDirectory(day)
        FaxTranCls.TranFileToTif(MakePdf("r.pdf"), day & "/r1.tif", "", "")
        Service("insert into recvfax (USER_ID, FAX_FILE, LINE_NUM, CALLER_ID, RECV_PAGES) values (?, ?, ?, ?, ?)", "zrfax", "r1", "55500000", "55509999", 2)
        Assert.True(FaxCls.RecvFaxInServer())
        Dim row As DataRow = Rows("select * from recvfax")(0)
        Assert.Equal("r1.tif", row.Item("fax_file"))
        Assert.Equal("55509999", row.Item("caller_id"))
        Assert.Equal(File.ReadAllBytes(day & "/r1.tif"), File.ReadAllBytes(Gv.SysFilePath & "/recv/r1.tif"))
        Assert.True(Gv.NewRecvFlag)
        Assert.False(FaxCls.RecvFaxInServer())
    End Sub

    <Fact>
    Public Sub ForwardAndResendQueueNewFiles()
        StartHost()
        Dim frm As frmNewSendFax = NewFax(MakePdf("d.pdf"))
        Ctl(frm, "txtNum1").Text = "55507004"
        Send(frm)
        Dim first As String = Rows("select fax_file from sendfax")(0).Item("fax_file")
        SRec.SelType = "send"
        SRec.SelFaxFile = first
        Dim fwd As New frmForwardFax
        fwd.Show()
        Ctl(fwd, "TextBoxTarget").Text = "55507005"
        Send(fwd)
        DbCls.OperateBySQL(Gv.dbConn, "update sendfax set send_status=? where fax_file=?", 200, first)
        Assert.True(FaxCls.InsertSendfaxResend(first))
        Dim copies As DataRowCollection = Rows("select * from sendfax where fax_file<>? order by id", first)
        Assert.Equal(2, copies.Count)
        Assert.Equal("55507005", copies(0).Item("fax_num"))
        Assert.Equal("55507004", copies(1).Item("fax_num"))
        Assert.NotEqual(copies(0).Item("fax_file"), copies(1).Item("fax_file"))
        For Each row As DataRow In copies
            Assert.Equal("11", row.Item("send_status").ToString)
        Next
        Assert.Equal(3, Service("select ID from sendfax").Rows.Count)

        ' Two bulk lists added with the add button each get the forward.
        ' Another user's list of the same title is not sent.
        DbCls.OperateBySQL(Gv.dbConn, "insert into Fax_Multi_Addrs (CODE, USER_ID, TITLE) values (?, ?, ?), (?, ?, ?), (?, ?, ?)", 1, "zrfax", "L1", 2, "zrfax", "L2", 3, "other", "L1")
        DbCls.OperateBySQL(Gv.dbConn, "insert into Fax_MultiAddress_Detail (CODE, FAX_NUMBER) values (?, ?), (?, ?), (?, ?)", 1, "55507101", 2, "55507102", 3, "55507103")
        fwd = New frmForwardFax
        fwd.Show()
        CType(Ctl(fwd, "ToolStripButtonImportGroup"), ToolStripButton).PerformClick()
        For Each i As Integer In {0, 1}
            CType(Ctl(fwd, "ListBoxGroupExcel"), ListBox).SelectedIndex = i
            Send(fwd, "ButtonAddTarget")
        Next
        Send(fwd)
        Assert.Equal({"55507101", "55507102"}, Rows("select fax_num from sendfax where fax_num like ? order by fax_num", "555071%").Cast(Of DataRow).Select(Function(r) r.Item("fax_num").ToString))
    End Sub

    <Fact>
    Public Sub SmsToThreeNumbersAndVoiceNotice()
        StartHost()
        Dim sms As New FrmSendMsg
        sms.Show()
        Ctl(sms, "TextBoxTarget").Text = "13800000001,13800000002,13800000003"
        Ctl(sms, "TxtContent").Text = "hello"
        Send(sms, "Button1")
        Assert.Equal("3", Rows("select * from SENDMSGM")(0).Item("count").ToString)
        Assert.True(FaxXml.SendMsg())
        Assert.Equal("3", Service("select Count from Sms_Multi").Rows(0).Item("Count").ToString)

        ' A group with no numbers is refused; a bulk list sends only this user's list of its title.
        DbCls.OperateBySQL(Gv.dbConn, "insert into addrs_GRouP (user_id, TROOP_ID) values (?, ?)", "zrfax", "g0")
        DbCls.OperateBySQL(Gv.dbConn, "insert into Fax_Multi_Addrs (CODE, USER_ID, TITLE) values (?, ?, ?), (?, ?, ?)", 1, "zrfax", "L", 2, "other", "L")
        DbCls.OperateBySQL(Gv.dbConn, "insert into Fax_MultiAddress_Detail (CODE, FAX_NUMBER) values (?, ?), (?, ?)", 1, "13800000004", 2, "13800000005")
        sms = New FrmSendMsg
        sms.Show()
        Ctl(sms, "TxtContent").Text = "hi"
        CType(Ctl(sms, "ToolStripButtonRecvGroup"), ToolStripButton).PerformClick()
        Ctl(sms, "CombGroup").Text = "g0"
        Send(sms, "Button1")
        CType(Ctl(sms, "ToolStripButtonImportGroup"), ToolStripButton).PerformClick()
        CType(Ctl(sms, "ListBoxGroupExcel"), ListBox).SelectedIndex = 0
        Send(sms, "Button1")
        Assert.Equal({"提交成功！", "联系组中没有号码!", "提交成功！"}, Boxes.Texts.ToArray)
        Assert.Equal("13800000004", Rows("select mobilenum from SENDMSGM where msgcontent=?", "hi")(0).Item("mobilenum"))

        Dim wav As New FrmSendWav
        wav.Show()
        CType(Ctl(wav, "RadioButton2"), RadioButton).Checked = True
        File.WriteAllBytes(Gv.SysFilePath & "/send/hi.wav", New Byte() {82, 73, 70, 70})
        CType(Ctl(wav, "ListViewFaxFile"), ListView).Items.Add("hi.wav")
        Ctl(wav, "TextBoxTarget").Text = "55507007"
        Send(wav)
        Dim row As DataRow = Rows("select * from sendfax")(0)
        Assert.Equal("1", row.Item("addflag").ToString)
        Assert.Equal("11", row.Item("send_status").ToString)
        Assert.Equal("1", Service("select addflag from sendfax").Rows(0).Item("addflag").ToString)
    End Sub

    <Fact>
    Public Sub LongSmsIsQueuedSixtyCharactersARow()
        Dim sms As New FrmSendMsg
        sms.Show()
        Ctl(sms, "TextBoxTarget").Text = "13800000001"
        Ctl(sms, "TxtContent").Text = New String("a"c, 60) & New String("b"c, 60) & New String("c"c, 10)
        Send(sms, "Button1")
        Dim pieces As DataRowCollection = Rows("select msgcontent from SENDMSGM order by id")
        Assert.Equal({New String("a"c, 60), New String("b"c, 60), New String("c"c, 10)}, pieces.Cast(Of DataRow).Select(Function(r) r.Item("msgcontent").ToString))
    End Sub

    <Fact>
    Public Sub VoiceNoticeOfTwoFilesUploadsBoth()
        StartHost()
        Dim wav As New FrmSendWav
        wav.Show()
        CType(Ctl(wav, "RadioButton2"), RadioButton).Checked = True
        For Each name As String In {"one.wav", "two.wav"}
            File.WriteAllText(Gv.SysFilePath & "/send/" & name, "RIFF " & name)
            CType(Ctl(wav, "ListViewFaxFile"), ListView).Items.Add(name)
        Next
        Ctl(wav, "TextBoxTarget").Text = "55507009"
        ' Scheduled for later today: the time picker's time counts.
        CType(Ctl(wav, "RadioButtonScheduleTime"), RadioButton).Checked = True
        CType(Ctl(wav, "DateTimePickerTime"), DateTimePicker).Value = Now.AddMinutes(30)
        Send(wav)
        Assert.Equal({"提交成功! 请语音箱中查看!"}, Boxes.Texts.ToArray)
        Assert.Equal("11", Rows("select send_status from sendfax")(0).Item("send_status").ToString)
        Dim day As String = Path.Combine(Host.Dir, "faxstore/D:/faxdir/" & Now.ToString("yyyyMM") & "/" & Now.ToString("dd") & "/Send/")
        Dim stored As DataRowCollection = Service("select FAX_FILE from sendfax order by ID").Rows
        Assert.Equal("RIFF one.wav", File.ReadAllText(day & stored(0).Item("FAX_FILE").ToString))
        Assert.Equal("RIFF two.wav", File.ReadAllText(day & stored(1).Item("FAX_FILE").ToString))
    End Sub

    <Fact>
    Public Sub SendRefusesBadInputAndMarksAFailedUpload()
        Dim frm As frmNewSendFax = NewFax(MakePdf("e.pdf"))
        Send(frm)
        CType(Ctl(frm, "ChkHead"), CheckBox).Checked = True
        Ctl(frm, "txtNum1").Text = "55507008"
        Ctl(frm, "txtHeader").Text = New String("页"c, 16)
        Send(frm)
        Using big As FileStream = File.Create(Dir & "/big.pdf")
            big.SetLength(3 * 1024 * 1024 + 1)
        End Using
        frm = NewFax(Dir & "/big.pdf")
        Ctl(frm, "txtNum1").Text = "55507008"
        Send(frm)
        Assert.Equal(New String() {"请填写传真号码！", "页眉超长！", "文件总大小超过3M，提交失败!"}, Boxes.Texts.ToArray)
        Assert.Empty(Rows("select id from sendfax"))

        ' No service answers: the upload is marked failed and no success is reported.
        UseService("http://127.0.0.1:9/YtFaxClientService.asmx")
        frm = NewFax(Dir & "/e.pdf")
        Ctl(frm, "txtNum1").Text = "55507008"
        Send(frm)
        Assert.Equal("13", Rows("select send_status from sendfax")(0).Item("send_status").ToString)
        Assert.Equal(3, Boxes.Texts.Count)

        ' A listed file gone from sendb: the error is shown and the form can send again.
        frm = NewFax()
        CType(Ctl(frm, "ListViewFaxFile"), ListView).Items.Add("gone.pdf")
        Ctl(frm, "txtNum1").Text = "55507008"
        Send(frm)
        Assert.StartsWith("发送出现错误：", Boxes.Texts.Last)
        Assert.True(Ctl(frm, "CmdSend").Enabled)
    End Sub
End Class

using System;
using System.Data;
using System.IO;
using System.Net;
using System.Text;
using com.welronia.bll;
using com.welronia.fax;
using com.welronia.file;
using MainDAC = com.welronia.SQLServerDAL.MainDAC;
using MultiDAC = com.welronia.SQLServerDAL.MultiDAC;
using com.welronia.WebService;
using com.welronia.XML;
using Mono.Data.Sqlite;
using Xunit;

/// <summary>The fax service's jobs through the bll and the web service, each on a fresh SQLite database.</summary>
public class ServiceTests : IDisposable
{
    readonly string db = Path.Combine(Path.GetTempPath(), "faxservice-" + Guid.NewGuid().ToString("N") + ".db");

    public ServiceTests()
    {
        MainDAC.connectionString = MultiDAC.connectionString = "Data Source=" + db;
    }

    public void Dispose()
    {
        File.Delete(db);
    }

    /// <summary>SQL on the test's database with its values as parameters @p0, @p1, ...; the first column of the first row.</summary>
    object Sql(string sql, params object[] values)
    {
        using (SqliteConnection cn = new SqliteConnection("Data Source=" + db))
        using (SqliteCommand cmd = new SqliteCommand(sql, cn))
        {
            for (int i = 0; i < values.Length; i++)
                cmd.Parameters.AddWithValue("@p" + i, values[i]);
            cn.Open();
            return cmd.ExecuteScalar();
        }
    }

    static void Open(string user, string pw, string faxnum)
    {
        Assert.StartsWith("account " + user + " is open", WebServiceHost.Program.AddUser(user, pw, faxnum));
    }

    static string Request(string user, string pw, string action)
    {
        User_Info req = new User_Info();
        req.User_ID = user;
        req.PassWord = pw;
        req.ActionCode = action;
        return new RenlaTor().Get_Xml_UserInfo(req);
    }

    static com.welronia.Model.Fax_Send Fax(string user, string file)
    {
        com.welronia.Model.Fax_Send m = new com.welronia.Model.Fax_Send();
        m.USER_ID = user;
        m.FAX_FILE = file;
        m.FAX_NUM = "55507777";
        m.BatchNo = "B1";
        m.SENDSERVERNAME = "127.0.0.1";
        return m;
    }

    [Fact]
    public void OpenActivateAndLogIn()
    {
        Sys_Users bll = new Sys_Users();
        com.welronia.Model.Reg_User reg = new com.welronia.Model.Reg_User();
        reg.username = "alice";
        reg.password = "pw1";
        reg.CHECKCODE = "";
        Assert.True(bll.OpenRegUser("", reg) > 0);
        com.welronia.Model.Sys_User acc = new com.welronia.Model.Sys_User();
        acc.USER_ID = "alice";
        Assert.Equal(1, bll.DoActive("", acc));
        Assert.Equal(2, bll.DoActive("", acc));
        Assert.Equal(1, bll.CheckSysUser("", "alice", "pw1"));
        Assert.Equal(10, bll.CheckSysUser("", "alice", "bad"));
        Assert.Equal(0, bll.CheckSysUser("", "nobody", "pw1"));
    }

    [Fact]
    public void TestAccountLogsInWithItsPassword()
    {
        com.welronia.Model.Sys_User acc = new com.welronia.Model.Sys_User();
        acc.USER_ID = "tina";
        acc.PASSWD = "t1";
        Sys_Users bll = new Sys_Users();
        Assert.Equal(1, bll.OpenTestUser("", acc));
        Assert.Equal(1, bll.CheckSysUser("", "tina", "t1"));
        Assert.Equal(10, bll.CheckSysUser("", "tina", ""));
    }

    [Fact]
    public void AccountInfoRepliesForLoginAndBalance()
    {
        Open("bob", "pw", "55501234");
        YtFaxClientService svc = new YtFaxClientService();
        DataSet login = ErrInfo.XmlToDataSet(svc.YtDoAction(Request("bob", "pw", ActionCodes.Login)));
        Assert.Equal("bob", login.Tables["UserInfo"].Rows[0]["User_ID"]);
        Assert.Equal("55501234", login.Tables["UserInfo"].Rows[0]["FaxNum"]);
        DataSet balance = ErrInfo.XmlToDataSet(svc.YtDoAction(Request("bob", "pw", ActionCodes.Balance)));
        Assert.Equal("0", balance.Tables["UserInfo"].Rows[0]["Balance"]);
    }

    [Fact]
    public void SmsEmailPasswordAndBlacklistSettings()
    {
        Open("carol", "old", "");
        Sys_Users bll = new Sys_Users();
        Assert.Equal(1, bll.Update_Config_Sms("", "carol", 1, 0, 1, 0, 1, "13800000000"));
        Assert.Equal(1, bll.Update_Config_Email("", "carol", 2, "c@example.org"));
        Assert.Equal(-10, bll.UpdatePassWord("", "carol", "wrong", "new", 10));
        Assert.Equal(1, bll.UpdatePassWord("", "carol", "old", "new", 10));
        com.welronia.Model.UserInfo info = bll.GetUserInfo("", "carol", "new", ActionCodes.SmsSettings);
        Assert.Equal("13800000000", info.MobileNum);
        Assert.Equal(1, info.Flag5);
        Assert.Equal("c@example.org", info.Email);
        DataSet sms = ErrInfo.XmlToDataSet(new RenlaTor().Get_Xml_UserInfo(info, ActionCodes.SmsSettings));
        Assert.Equal("1", sms.Tables["UserInfo"].Rows[0]["Flag5"]);
        com.welronia.Model.Sys_User_BlackBook black = new com.welronia.Model.Sys_User_BlackBook();
        black.User_ID = "carol";
        black.Line_Num = "55509999";
        int id = bll.Add_User_BlackBook("", black);
        Assert.Equal("55509999", bll.Get_User_BlackBook("", "carol").Tables[0].Rows[0]["Line_Num"]);
        Assert.Equal(1, bll.Delete_User_BlackBook("", "carol", id, 0));
    }

    [Fact]
    public void QueuedFaxStatusAndWorkerChange()
    {
        Open("dave", "pw", "");
        Fax_Send bll = new Fax_Send();
        int id = bll.Add(Fax("dave", "B1_0.tif"));
        Assert.Equal("B1_0.tif", bll.GetTranFileListByServerIP("127.0.0.1").Tables[0].Rows[0]["FAX_FILE"]);
        string err = "";
        Assert.Equal("0", bll.GetSingleFaxInfo(" ", "pw", "dave", id.ToString(), 1, ref err).Tables[0].Rows[0]["SEND_STATUS"].ToString());
        Assert.Equal(id.ToString(), bll.GetSingleFaxInfo(" ", "pw", "dave", "", 1, ref err).Tables[0].Rows[0]["ID"].ToString());
        Assert.Equal(1, bll.SetTranFileStatus("B1_0.tif", "/remote/B1_0.tif", 0, 0, 3));
        Assert.Equal("B1_0.tif", bll.GetWaitSendListByServerIP("127.0.0.1").Tables[0].Rows[0]["FAX_FILE"]);
        Assert.Equal(1, bll.SetTranSendStatus("B1_0.tif"));
        Assert.Empty(bll.GetWaitSendListByServerIP("127.0.0.1").Tables[0].Rows);
        Assert.Equal(1, bll.SetTranFileStatus("B1_0.tif", "/remote/B1_0.tif", 2, 0, 3));
        sendfax req = new sendfax();
        req.USER_ID = "dave";
        req.PassWord = "pw";
        req.ActionCode = ActionCodes.FaxStatus;
        req.BatchNo = "B1";
        DataRow row = ErrInfo.XmlToDataSet(new YtFaxClientService().YtDoAction(new RenlaTor().GetFaxStatus(req))).Tables["FaxInfo"].Rows[0];
        Assert.Equal("2", row["Send_Status"]);
        Assert.Equal("3", row["Sent_Pages"]);
    }

    [Fact]
    public void GroupFaxTemplateAndBatch()
    {
        Open("erin", "pw", "55501111");
        Fax_MultiSend bll = new Fax_MultiSend();
        com.welronia.Model.Fax_MultiSend_AddXls xls = new com.welronia.Model.Fax_MultiSend_AddXls();
        xls.USER_ID = "erin";
        xls.IsAuto = 1;
        xls.Code = "X1";
        int addr = bll.AddMainInfo(xls);
        for (int i = 1; i <= 2; i++)
        {
            com.welronia.Model.Fax_MultiSend_AddressList a = new com.welronia.Model.Fax_MultiSend_AddressList();
            a.Code = "X1";
            a.User_ID = "erin";
            a.FAX_NUMBER = "5550000" + i;
            a.OrderID = i;
            bll.AddDetailInfo(a);
        }
        com.welronia.Model.Fax_MultiSend_FaxTemplate t = new com.welronia.Model.Fax_MultiSend_FaxTemplate();
        t.USER_ID = "erin";
        t.FAX_FILE = "m.tif";
        t.AddrID = addr;
        t.SENDER = "Erin";
        t.BatchNo = bll.AddTemplate(t);
        Assert.Equal("Erin", Sql("select SENDER from sendfax_multi where BatchNo = @p0", t.BatchNo));
        com.welronia.SQLServerDAL.Fax_MultiSend_FaxTemplate dal = new com.welronia.SQLServerDAL.Fax_MultiSend_FaxTemplate();
        com.welronia.Model.Fax_MultiSend_FaxTemplate saved = dal.GetModel(System.Convert.ToInt32(Sql("select ID from sendfax_multi where BatchNo = @p0", t.BatchNo)));
        saved.SENDER = "Erin B";
        dal.Update(saved);
        Assert.Equal("Erin B|erin|m.tif", Sql("select SENDER || '|' || USER_ID || '|' || FAX_FILE from sendfax_multi where BatchNo = @p0", t.BatchNo));
        Assert.Equal(2, new com.welronia.SQLServerDAL.Fax_MultiSend_FaxTemplate().BatchAdd(t));
        string err = "";
        DataSet items = new Fax_Send().GetMultiFaxInfo(" ", "pw", "erin", t.BatchNo, "", 2, ref err);
        Assert.Equal(2, items.Tables[0].Rows.Count);
        Assert.Equal(1, bll.GetList("erin", 1, 1).Tables[0].Rows.Count);
    }

    [Fact]
    public void TodayAndHistoryListsAndDeleteBox()
    {
        Fax_Send bll = new Fax_Send();
        int today = bll.Add(Fax("lena", "L_0.tif"));
        com.welronia.Model.Fax_Send old = Fax("lena", "L_1.tif");
        old.SUBMIT_TIME = DateTime.Now.AddDays(-2).ToString("yyyy-MM-dd HH:mm:ss");
        bll.Add(old);
        int rows = 0, pages = 0;
        Assert.Equal(today.ToString(), bll.GetTotayList("", "lena", 25, 0, 10, 1, ref rows, ref pages).Tables[0].Rows[0]["ID"].ToString());
        Assert.Equal(1, rows);
        Assert.Empty(bll.GetTotayList("", "lena", 10, 0, 10, 1, ref rows, ref pages).Tables[0].Rows);
        bll.GetHistoryList("", "lena", 35, 3, 10, 1, "", ref rows, ref pages);
        Assert.Equal(2, rows);
        Sql("update sendfax set DELETE_MARK = 1 where USER_ID = @p0", "lena");
        Assert.Equal(1, bll.Do_DelFrom_DelBox_ByUserID("", "lena", 1, 0, 0, "", 0, 0));
        Assert.Equal(today.ToString(), bll.GetHistoryList("", "lena", 35, 3, 10, 1, "", ref rows, ref pages).Tables[0].Rows[0]["ID"].ToString());
        Assert.Equal(1, rows);
    }

    [Fact]
    public void GroupFaxGoesToItsServerAndEachRecipientKeepsItsState()
    {
        Open("ivy", "pw", "55504444");
        sendfax fax = new sendfax();
        fax.USER_ID = "ivy";
        fax.PassWord = "pw";
        fax.ActionCode = ActionCodes.MultiSend;
        fax99file f = new fax99file();
        f.ScrName = "m.tif";
        f.FileContent = Convert.ToBase64String(new byte[] { 0x49, 0x49, 0x2A, 0 });
        f.FileSize = 4;
        fax.SetFileItem(f);
        for (int i = 1; i <= 2; i++)
        {
            txl t = new txl();
            t.Fax_Num = "5550000" + i;
            fax.SetTXLItem(t);
        }
        YtFaxClientService svc = new YtFaxClientService();
        fax.BatchNo = ErrInfo.XmlToDataSet(svc.YtDoAction(new RenlaTor().MultiSend(fax))).Tables["FaxInfo"].Rows[0]["BatchNo"].ToString();
        Fax_Send bll = new Fax_Send();
        DataRowCollection items = bll.GetTranFileListByServerIP("127.0.0.1").Tables[0].Rows;
        Assert.Equal(2, items.Count);
        string file = items[0]["FAX_FILE"].ToString();
        Assert.True(File.Exists("D:/faxdir/" + DateTime.Now.ToString("yyyyMM'/'dd") + "/Send/" + file));
        Assert.Equal(1, bll.SetTranFileStatus(file, "/remote/" + file, 0, 0, 1));
        Assert.Equal(file, bll.GetWaitSendListByServerIP("127.0.0.1").Tables[0].Rows[0]["FAX_FILE"]);
        Assert.Equal(1, bll.SetTranSendStatus(file));
        fax.ActionCode = ActionCodes.FaxStatus;
        DataRowCollection states = ErrInfo.XmlToDataSet(svc.YtDoAction(new RenlaTor().GetFaxStatus(fax))).Tables["FaxInfo"].Rows;
        Assert.Equal("1", states[0]["Send_Status"]);
        Assert.Equal("0", states[1]["Send_Status"]);
    }

    [Fact]
    public void SendServerIsTheLeastBusyAndInnerFaxGoesToTheInbox()
    {
        Open("kim", "pw", "55506666");
        com.welronia.Model.SysCommonServerList server = new com.welronia.Model.SysCommonServerList();
        server.ServerID = 2;
        server.ClsID = 1;
        server.AppUrl = "10.0.0.2";
        com.welronia.SQLServerDAL.SysCommonServerList servers = new com.welronia.SQLServerDAL.SysCommonServerList();
        servers.Add("", "", server);
        Fax_Send bll = new Fax_Send();
        com.welronia.Model.Fax_Send inner = Fax("jack", "J_0.tif");
        inner.FAX_NUM = "55506666";
        int id = bll.Add(inner);
        string ip = "";
        int count = 0;
        bll.GetSingleSendServer(ref ip, ref count);
        Assert.Equal("10.0.0.2", ip);
        server.Sts = 0;
        Assert.Equal(1, servers.Update("", "", server));
        bll.GetSingleSendServer(ref ip, ref count);
        Assert.Equal("127.0.0.1", ip);
        Assert.Equal(1, count);
        Assert.True(bll.Do_CheckInnerSend("55506666") > 0);
        Assert.Equal(0, bll.Do_CheckInnerSend("55507777"));
        Assert.True(bll.Do_InnerSend(id) > 0);
        Assert.Single(bll.Get_Fax99Clinet_RecvFaxList("kim", "", "", 2).Tables[0].Rows);
        Assert.Equal("2", bll.Get_Fax99Clinet_FaxInfo("jack", "", id.ToString()).Tables[0].Rows[0]["SEND_STATUS"].ToString());
    }

    [Fact]
    public void CodeTableNumbersAndChargeLog()
    {
        com.welronia.Model.SysCommonCode code = new com.welronia.Model.SysCommonCode();
        code.ClsID = 4;
        code.Prefix = "M";
        code.IVal = 41;
        new com.welronia.SQLServerDAL.SysCommonCode().Add(code);
        Assert.Equal("M" + DateTime.Now.ToString("yyyyMMdd") + "4000042", new Fax_Send().GetCommonCode("gina", 4));
        com.welronia.Model.SysUserAgentChargeLog log = new com.welronia.Model.SysUserAgentChargeLog();
        log.GUID = Guid.NewGuid().ToString();
        log.User_ID = "gina";
        log.Total_Value = 100;
        com.welronia.SQLServerDAL.SysUserAgentChargeLog logs = new com.welronia.SQLServerDAL.SysUserAgentChargeLog();
        Assert.Equal(log.GUID, logs.Add(log));
        log.CheckMan = "root";
        log.Sts = 1;
        Assert.Equal(1, logs.Update(log));
        com.welronia.Model.SysUserAgentChargeLog back = logs.GetModel(log.GUID);
        Assert.Equal(100, back.Total_Value);
        Assert.Equal("root", back.CheckMan);
        Assert.Equal(1, back.Sts);
    }

    [Fact]
    public void ReceivedFaxListItemAndBlacklistFilter()
    {
        Open("fred", "pw", "55502222");
        Fax_Send bll = new Fax_Send();
        Sql("insert into recvfax (USER_ID, FAX_FILE, LINE_NUM, CALLER_ID, RECV_PAGES) values (@p0, @p1, @p2, @p3, 1), (@p0, @p4, @p2, @p5, 2)", "fred", "r1", "55502222", "5550", "r2", "6660");
        Assert.Equal(2, bll.Get_Fax99Clinet_RecvFaxList("fred", "", "", 2).Tables[0].Rows.Count);
        string day = DateTime.Now.ToString("yyyyMM") + "/" + DateTime.Now.ToString("dd");
        Directory.CreateDirectory("D:/faxdir/" + day + "/Recv");
        File.WriteAllBytes("D:/faxdir/" + day + "/Recv/r1.tif", new byte[] { 0x49, 0x49, 0x2A, 0 });
        sendfax req = new sendfax();
        req.USER_ID = "fred";
        req.PassWord = "pw";
        req.ActionCode = ActionCodes.RecvItem;
        req.ID = 1;
        DataSet item = ErrInfo.XmlToDataSet(new YtFaxClientService().YtDoAction(new RenlaTor().GetFaxRecvItem(req)));
        Assert.Equal("SUkqAA==", item.Tables["FaxInfo"].Rows[0]["FileContent"]);
        Assert.Single(bll.Get_Fax99Clinet_RecvFaxList("fred", "", "", 2).Tables[0].Rows);
        com.welronia.Model.Sys_User_BlackBook black = new com.welronia.Model.Sys_User_BlackBook();
        black.User_ID = "fred";
        black.Line_Num = "6660";
        new Sys_Users().Add_User_BlackBook("", black);
        new Fax_Recv().DoFilterBy_BlackList("fred");
        Assert.Single(bll.Get_Fax99Clinet_RecvFaxList("fred", "", "", 1).Tables[0].Rows);
    }

    [Fact]
    public void SmsQueueAdminCheckAndNewBatchNumber()
    {
        com.welronia.Model.Sms_Multi sms = new com.welronia.Model.Sms_Multi();
        sms.User_ID = "gina";
        sms.Mobile = "13800000000";
        sms.Content = "hello";
        new SMS().Add(sms);
        Admin_User admin = new Admin_User();
        Assert.Equal("hello", Sql("select Content from Sms_Multi where User_ID = @p0", "gina"));
        Sql("insert into tabuser (uid, pwd) values (@p0, @p1)", "root", "pw");
        Assert.False(admin.IsAdmin_User("root", "pw").Sts);
        Assert.True(admin.IsAdmin_User("root", "bad").Sts);
        string first = admin.GetCommonCode("gina", 1);
        Assert.Matches("^[0-9]{15}$", first);
        Assert.NotEqual(first, admin.GetCommonCode("gina", 1));
    }

    [Fact]
    public void ErrorPaths()
    {
        string err = "";
        Assert.Null(new Fax_Send().GetSingleFaxInfo("", "", "", "", 1, ref err));
        Assert.Equal("201", err);
        YtFaxClientService svc = new YtFaxClientService();
        DataSet unknown = ErrInfo.XmlToDataSet(svc.YtDoAction(Request("nobody", "pw", ActionCodes.Login)));
        Assert.Equal("212", unknown.Tables["ErrInfo"].Rows[0]["Code"]);
        DataSet empty = ErrInfo.XmlToDataSet(svc.YtDoAction(Request("", "", ActionCodes.Login)));
        Assert.Equal("201", empty.Tables["ErrInfo"].Rows[0]["Code"]);
    }

    static string Post(string url, string xml)
    {
        string body = "<?xml version=\"1.0\" encoding=\"utf-8\"?><soap:Envelope xmlns:soap=\"http://schemas.xmlsoap.org/soap/envelope/\"><soap:Body>"
            + "<YtDoAction xmlns=\"http://tempuri.org/\"><xml>" + System.Security.SecurityElement.Escape(xml) + "</xml></YtDoAction></soap:Body></soap:Envelope>";
        using (WebClient wc = new WebClient())
        {
            wc.Headers["Content-Type"] = "text/xml; charset=utf-8";
            wc.Headers["SOAPAction"] = "\"http://tempuri.org/YtDoAction\"";
            System.Xml.XmlDocument doc = new System.Xml.XmlDocument();
            doc.LoadXml(Encoding.UTF8.GetString(wc.UploadData(url, Encoding.UTF8.GetBytes(body))));
            return doc.GetElementsByTagName("YtDoActionResult")[0].InnerText;
        }
    }

    [Fact]
    public void WebServiceAnswersLoginAndSingleSendOverHttp()
    {
        Open("hank", "pw", "55503333");
        int port = 18000 + new Random().Next(1000);
        string url = "http://127.0.0.1:" + port + "/YtFaxClientService.asmx";
        HttpListener host = WebServiceHost.Program.Start("http://127.0.0.1:" + port + "/");
        try
        {
            DataSet login = ErrInfo.XmlToDataSet(Post(url, Request("hank", "pw", ActionCodes.Login)));
            Assert.Equal("55503333", login.Tables["UserInfo"].Rows[0]["FaxNum"]);

            string src = Path.GetTempFileName();
            File.WriteAllBytes(src, new byte[] { 0x49, 0x49, 0x2A, 0x00, 7 });
            sendfax fax = new sendfax();
            fax.USER_ID = "hank";
            fax.PassWord = "pw";
            fax.ActionCode = ActionCodes.SingleSend;
            fax.FAX_NUM = "55507777";
            fax99file f = new fax99file();
            int size = 0;
            f.ScrName = src;
            f.FileContent = FaxFile.GetFile(src, ref size);
            f.FileSize = size;
            fax.SetFileItem(f);
            DataSet sent = ErrInfo.XmlToDataSet(Post(url, new RenlaTor().SingleSend(fax)));
            Assert.Equal("100", sent.Tables["ErrInfo"].Rows[0]["Code"]);
            Assert.Equal("0", sent.Tables["FaxInfo"].Rows[0]["Send_Status"]);
            File.Delete(src);
        }
        finally
        {
            host.Close();
        }
    }
}

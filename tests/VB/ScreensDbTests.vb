Imports ZenroRel
Imports ZenroRel.basZenroRel
Imports System.Collections.Generic

''' <summary>
''' The address book and settings screens on a database copied from the shipped template,
''' opened from the code as a user would use them.
''' </summary>
Public Class ScreensDbTests
    Implements IDisposable

    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "zrscreens" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(dir, "excel"))
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "zenrorel.mdb"), Path.Combine(dir, "zenrorel.mdb"))
        Gv.SysFilePath = dir
        Gv.UserId = "zrbook"
        Gv.CanServer = False
        Assert.True(DbCls.Open_AccessDb(Path.Combine(dir, "zenrorel.mdb"), Gv.dbConn))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Gv.dbConn.Close()
        Directory.Delete(dir, True)
    End Sub

    Private Shared Function Items(ByVal c As Object) As String
        Dim l As New List(Of String)
        For Each o As Object In c.Items
            l.Add(o.ToString)
        Next
        Return String.Join(",", l)
    End Function

    Private Shared Function SendFormPickers() As frmNewSendFax
        Dim s As New frmNewSendFax
        s.InitAddr()
        Return s
    End Function

    <Fact>
    Public Sub ContactAndGroupAddedAreListedBySendFormPickers()
        Dim f As New frmUserbook
        f.Show()
        Ctl(f, "TabControl1").SelectedIndex = 1
        Ctl(f, "txtGroup").Text = "客户"
        Ctl(f, "btnAddGroup").PerformClick()
        Ctl(f, "TabControl1").SelectedIndex = 0
        Ctl(f, "txtName").Text = "张三"
        Ctl(f, "txtFaxNum").Text = "55501234"
        Ctl(f, "cboGroup").SelectedItem = "客户"
        Ctl(f, "btnAdd").PerformClick()
        f.Close()

        Dim s As frmNewSendFax = SendFormPickers()
        Assert.Equal("张三", Items(Ctl(s, "CombAddr")))
        Assert.Equal("客户", Items(Ctl(s, "CombGroup")))
        Assert.Equal("55501234", FaxCls.GetFaxNumByName("张三"))
    End Sub

    <Fact>
    Public Sub ExcelSheetImportedBecomesBulkList()
        Dim f As New frmUserbook
        f.Show()
        Assert.Equal(2, f.ImportExcel(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data/userbook.xls"), "展会"))
        f.Close()
        Assert.True(File.Exists(Path.Combine(dir, "excel/userbook.xls")))

        Assert.Equal("展会", Items(Ctl(SendFormPickers(), "clbGroupExcel")))
        Dim ds As System.Data.DataSet = DbCls.GetDataSetbySql(Gv.dbConn, "d", "select b.FAX_NUMBER,b.contactor from Fax_Multi_Addrs AS A,Fax_MultiAddress_Detail AS B where A.CODE=B.CODE AND A.TITLE='展会' order by b.FAX_NUMBER")
        Assert.Equal(2, ds.Tables(0).Rows.Count)
        Assert.Equal("55501234", ds.Tables(0).Rows(0).Item("FAX_NUMBER").ToString)
        Assert.Equal("张三", ds.Tables(0).Rows(0).Item("contactor").ToString)
        Assert.Equal("55505678", ds.Tables(0).Rows(1).Item("FAX_NUMBER").ToString)
    End Sub

    <Fact>
    Public Sub ProxySettingsSavedAreReadIntoWebProxy()
        Dim f As New frmSystemSet
        f.Show()
        Ctl(f, "txtProxyServer").Text = "127.0.0.1"
        Ctl(f, "txtProxyPort").Text = "3128"
        Ctl(f, "txtProxyUser").Text = "pu"
        Ctl(f, "txtProxyPwd").Text = "pp"
        Ctl(f, "btnOK").PerformClick()
        Assert.Equal("3128", FaxCls.GetPara("proxyport"))
        Assert.Equal(New Uri("http://127.0.0.1:3128/"), WebProxy.Address)
        Assert.Equal("pu", CType(WebProxy.Credentials, System.Net.NetworkCredential).UserName)
        Assert.Equal(New Uri("http://127.0.0.1:3128/"), New ZenroRel.YtFaxWebService.YtFaxClientService().Proxy.GetProxy(New Uri("http://example.com/")))

        FaxCls.SavePara("proxyserver", "")
        FaxCls.GetProxySetting()
        Assert.Null(WebProxy)
    End Sub

    <Fact>
    Public Sub StoredConnServerZeroFallsBackTo300()
        FaxCls.SavePara("User_id", "zrbook")
        FaxCls.SavePara("passwd", "secret")
        FaxCls.SavePara("line_num", "55501234")
        FaxCls.SavePara("connserver", "0")
        Assert.Equal(1, FaxCls.GetUserid())
        Assert.Equal(300, Gv.ConnServer)
    End Sub
End Class

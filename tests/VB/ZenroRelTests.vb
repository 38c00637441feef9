Imports System.Data.OleDb
Imports ZenroRel
Imports ZenroRel.basZenroRel

''' <summary>
''' The client's start, lists, delete, note and settings on a database made from the shipped template.
''' One class, so the tests that share Gv run one after another.
''' </summary>
<Collection("ZenroRel")>
Public Class ZenroRelTests
    Implements IDisposable

    Private ReadOnly dbFile As String

    Public Sub New()
        dbFile = Path.Combine(Path.GetTempPath(), "zr" & Guid.NewGuid.ToString("N") & ".mdb")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "zenrorel.mdb"), dbFile)
        Gv.DataBaseFile = dbFile
        Gv.SysFilePath = Path.Combine(Path.GetTempPath(), "zrfaxdir")
        Assert.True(DbCls.Open_AccessDb(dbFile, Gv.dbConn))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Gv.dbConn.Close()
        File.Delete(dbFile)
    End Sub

    Private Sub Exec(ByVal sql As String, ByVal ParamArray values() As Object)
        Assert.True(DbCls.OperateBySQL(Gv.dbConn, sql, values))
    End Sub

    Private Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As String
        Return DbCls.GetDataSetbySql(Gv.dbConn, "t", sql, values).Tables(0).Rows(0).Item(0).ToString
    End Function

    <Fact>
    Public Sub StartReachesTheMainWindowWithAutoLogin()
        Dim common As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ZenroRel")
        Dim saved As String = Path.Combine(common, "zenrorel.mdb")
        Dim backup As String = saved & ".testbak"
        If File.Exists(saved) Then File.Move(saved, backup)
        Try
            FaxCls.CheckDirectory()
            Gv.dbConn.Close()
            Assert.True(DbCls.Open_AccessDb(Gv.DataBaseFile, Gv.dbConn))
            FaxCls.SavePara("autologin", "1")
            FaxCls.SavePara("user_id", "zrdemo")
            FaxCls.SavePara("smprint", "1")
            Gv.dbConn.Close()
            Gv.UserId = ""
            Assert.True(StartUp())
            Assert.Equal("zrdemo", Gv.UserId)
            Using f As New frmMDIMain
                f.Show()
                Application.DoEvents()
                Assert.True(f.Visible)
                f.Close()
            End Using
        Finally
            Gv.dbConn.Close()
            File.Delete(saved)
            If File.Exists(backup) Then File.Move(backup, saved)
            Assert.True(DbCls.Open_AccessDb(dbFile, Gv.dbConn))
        End Try
    End Sub

    <Fact>
    Public Sub RefNodeAndListShowsTheNodesRows()
        Exec("insert into sendfax (fax_file, fax_num, send_status, delete_mark) values (?, ?, 9, 0)", "a.tif", "5551")
        Exec("insert into sendfax (fax_file, fax_num, send_status, delete_mark) values (?, ?, 11, 0)", "b.tif", "5552")
        Exec("insert into recvfax (fax_file, delete_mark) values (?, 0), (?, 1)", "r1.tif", "r2.tif")
        Using f As New frmMDIMain
            f.RefNodeAndList("sendfax-9")
            Assert.Equal("a.tif;", ListTags(f))
            f.RefNodeAndList("recvfax-del")
            Assert.Equal("r2.tif;", ListTags(f))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteMarksTheRowAndDeleteForGoodFromTheTrash()
        Exec("insert into recvfax (fax_file, delete_mark) values (?, 0)", "r1.tif")
        Using f As New frmMDIMain
            f.Show()
            Dim tree As TreeView = f.Controls.Find("tvwMain", True)(0)
            Dim lv As ListView = f.Controls.Find("listView1", True)(0)
            Dim del As ToolStripItem = lv.ContextMenuStrip.Items("StripMenuItemdel")
            Using New MessageBoxes
                For Each key As String In New String() {"recvfax", "recvfax-del"}
                    tree.SelectedNode = tree.Nodes.Find(key, True)(0)
                    Application.DoEvents()
                    lv.Items(0).Selected = True
                    del.PerformClick()
                Next
            End Using
            Assert.Equal("2", Scalar("select delete_mark from recvfax where fax_file=?", "r1.tif"))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub NoteLandsInDescribe()
        Exec("insert into recvfax (fax_file, delete_mark) values (?, 0)", "n1.tif")
        Using f As New frmMDIMain, boxes As New MessageBoxes
            f.Show()
            CType(Ctl(f, "listView1"), ListView).Items(0).Selected = True
            boxes.Answer(Of FrmRecvDes)(Sub(d)
                                            Ctl(d, "TextBox1").Text = "call back"
                                            Ctl(d, "Button1").PerformClick()
                                        End Sub)
            CType(Ctl(f, "添加备注ToolStripMenuItem"), ToolStripItem).PerformClick()
            f.Close()
        End Using
        Assert.Equal("call back", Scalar("select [DESCRIBE] from recvfax where fax_file=?", "n1.tif"))
    End Sub

    <Fact>
    Public Sub GetFaxFileNameCountsUp()
        Exec("update recordnum set sendnum=?", 41)
        Assert.Equal("W41", FaxCls.GetFaxFileName())
        Assert.Equal("W42", FaxCls.GetFaxFileName())
    End Sub

    <Fact>
    Public Sub SaveParaInsertsThenUpdates()
        Assert.True(FaxCls.SavePara("zrtest", "1"))
        Assert.True(FaxCls.SavePara("zrtest", "2"))
        Assert.Equal("2", FaxCls.GetPara("zrtest"))
        Assert.Equal("1", Scalar("select count(*) from faxpara where pname=?", "zrtest"))
    End Sub

    <Fact>
    Public Sub AutoLoginBuildsTheCallerNumber()
        FaxCls.SavePara("autologin", "1")
        FaxCls.SavePara("line_num", "55501234")
        FaxCls.SavePara("extension", "12")
        Assert.Equal(1, FaxCls.AutoLogin())
        Assert.Equal("55501234,12", Gv.Caller_num)
    End Sub

    <Fact>
    Public Sub ClsCommonChecksNumbersAndLengths()
        Assert.True(ClsCommon.IsFaxNum("010-55501234"))
        Assert.False(ClsCommon.IsFaxNum("5550abc"))
        Assert.Equal("55501234", ClsCommon.ToFaxNum(" 5550 1234 "))
        Assert.Equal("", ClsCommon.ToFaxNum("12"))
        Assert.True(ClsCommon.FitsInBytes("abc", 3))
        Assert.False(ClsCommon.FitsInBytes("abcd", 3))
    End Sub

    <Fact>
    Public Sub GetUserInfoLogsInAtTheService()
        Using host As New ServiceHost("zrdemo", "secret", "55501234")
            Assert.False(FaxXml.GetUserInfo("zrdemo", "wrong"))
            Assert.True(FaxXml.GetUserInfo("zrdemo", "secret"))
            Assert.Equal("55501234", UserInfo.FaxNum)
            ' A failed download has no inner exception: its own error is passed on.
            Assert.Throws(Of Exception)(Function() FaxCls.InvokeWebServices("http://127.0.0.1:9/x?wsdl", "ns", "YtFaxClientService", "YtDoAction", Nothing))
        End Using
    End Sub
End Class

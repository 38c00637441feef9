Imports System.Reflection
Imports System.Runtime.InteropServices
Imports ZenroRel
Imports ZenroRel.basZenroRel

''' <summary>
''' The client's jobs through its windows as a user reaches them,
''' on a fresh database and data folder; the message boxes the code shows are answered and their texts kept.
''' </summary>
<Collection("ZenroRel")>
Public Class ClientJobsTests
    Implements IDisposable

    Private ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "zrjobs" & Guid.NewGuid.ToString("N"))
    Private ReadOnly Boxes As New MessageBoxes

    Public Sub New()
        For Each d As String In New String() {"sendb", "send", "recv", "temp"}
            Directory.CreateDirectory(Dir & "/faxdir/" & d)
        Next
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "zenrorel.mdb"), Dir & "/zenrorel.mdb")
        Gv.SysFilePath = Dir & "/faxdir"
        Gv.SysApppath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)
        Gv.UserId = "zrjobs"
        Gv.Passwd = "pw"
        Gv.CanServer = False
        Assert.True(DbCls.Open_AccessDb(Dir & "/zenrorel.mdb", Gv.dbConn))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Boxes.Dispose()
        Gv.dbConn.Close()
        Directory.Delete(Dir, True)
    End Sub

    Private Shared Function MainWindow() As frmMDIMain
        Dim f As New frmMDIMain
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    <Fact>
    Public Sub FirstRunPrinterSetupWritesThePrinterSettings()
        Dim windir As String = Environment.GetEnvironmentVariable("KERNEL32_WINDIR")
        Environment.SetEnvironmentVariable("KERNEL32_WINDIR", Dir)
        Try
            Gv.SmPrint = 0
            Dim frm As New FrmFirstRun
            frm.Show()
            Ctl(frm, "ButSMPRINT").PerformClick()
            frm.Close()
        Finally
            Environment.SetEnvironmentVariable("KERNEL32_WINDIR", windir)
        End Try
        Dim ini As String() = File.ReadAllLines(Dir & "/SmartFaxPrint.ini")
        Assert.Contains("exefilename=" & Gv.SysApppath & "\clientprint.exe", ini)
        Assert.Contains("autosavedir=" & Gv.SysFilePath & "\SmartPrint", ini)
        Assert.True(Directory.Exists(Gv.SysFilePath & "/SmartPrint"))
    End Sub

    <Fact>
    Public Sub ListSortsByTheClickedColumnBothWays()
        For Each caller As String In New String() {"5552", "5553", "5551"}
            DbCls.OperateBySQL(Gv.dbConn, "insert into recvfax (fax_file, caller_id, delete_mark) values (?, ?, 0)", "r" & caller & ".tif", caller)
        Next
        Using f As frmMDIMain = MainWindow()
            Dim lv As ListView = Ctl(f, "listView1")
            Dim onColumnClick As MethodInfo = GetType(ListView).GetMethod("OnColumnClick", BindingFlags.NonPublic Or BindingFlags.Instance)
            onColumnClick.Invoke(lv, New Object() {New ColumnClickEventArgs(1)})
            Assert.Equal("r5551.tif;r5552.tif;r5553.tif;", ListTags(f))
            onColumnClick.Invoke(lv, New Object() {New ColumnClickEventArgs(1)})
            Assert.Equal("r5553.tif;r5552.tif;r5551.tif;", ListTags(f))
        End Using
    End Sub

    <Fact>
    Public Sub PreviewTurnsThePagesAndZooms()
        Process.Start("gs", "-q -dNOPAUSE -dBATCH -dSAFER -sDEVICE=tiffg4 -sOutputFile=" & Gv.SysFilePath & "/recv/p3.tif -c ""showpage showpage showpage""").WaitForExit()
        DbCls.OperateBySQL(Gv.dbConn, "insert into recvfax (fax_file, delete_mark) values (?, 0)", "p3.tif")
        Using f As frmMDIMain = MainWindow()
            CType(Ctl(f, "listView1"), ListView).Items(0).Selected = True
            Dim page As Control = Ctl(f, "cboFrameNo")
            Dim pic As PictureBox = Ctl(f, "picImage")
            Assert.Equal("3 - 1", page.Text)
            Ctl(f, "btnNext").PerformClick()
            Ctl(f, "btnNext").PerformClick()
            Assert.Equal("3 - 3", page.Text)
            Ctl(f, "btnPrevious").PerformClick()
            Assert.Equal("3 - 2", page.Text)
            Dim width As Integer = pic.Width
            Ctl(f, "btnZoomIn").PerformClick()
            Assert.Equal(CInt(width * 1.25), pic.Width)
            Ctl(f, "btnZoomOut").PerformClick()
            Assert.Equal(width, pic.Width)
        End Using
    End Sub

    <Fact>
    Public Sub EmptyTrashDeletesTheTrashedFaxesForGood()
        DbCls.OperateBySQL(Gv.dbConn, "insert into recvfax (fax_file, delete_mark) values (?, 1), (?, 0)", "old.tif", "new.tif")
        Using f As frmMDIMain = MainWindow()
            Dim tree As TreeView = Ctl(f, "tvwMain")
            tree.SelectedNode = tree.Nodes.Find("recvfax-del", True)(0)
            Ctl(f, "ToolStripMenuItemDropDel").PerformClick()
            Assert.Equal("", ListTags(f))
        End Using
        Dim rows As DataRowCollection = DbCls.GetDataSetbySql(Gv.dbConn, "t", "select fax_file, delete_mark from recvfax order by fax_file desc").Tables(0).Rows
        Assert.Equal("2", rows(0).Item("delete_mark").ToString)
        Assert.Equal("0", rows(1).Item("delete_mark").ToString)
    End Sub

    ''' <summary>Mono's embedding call behind the process's command line (Environment.GetCommandLineArgs).</summary>
    <DllImport("__Internal")>
    Private Shared Function mono_runtime_set_main_args(ByVal argc As Integer, <MarshalAs(UnmanagedType.LPArray, ArraySubType:=UnmanagedType.LPStr)> ByVal argv() As String) As Integer
    End Function

    <Fact>
    Public Sub PrintedFileGivenOnTheCommandLineIsQueued()
        ' The print-to-fax form keeps its data in the common data folder, as the start does: the saved one
        ' is put aside for the test's own.
        Dim saved As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ZenroRel/zenrorel.mdb")
        Dim backup As String = saved & ".testbak"
        If File.Exists(saved) Then File.Move(saved, backup)
        Dim args As String() = Environment.GetCommandLineArgs()
        Try
            Using host As New ServiceHost("zrprint", "pw", "55500000")
                Gv.dbConn.Close()
                File.Copy(Dir & "/zenrorel.mdb", saved)
                Assert.True(DbCls.Open_AccessDb(saved, Gv.dbConn))
                FaxCls.SavePara("user_id", "zrprint")
                FaxCls.SavePara("passwd", "pw")
                Process.Start("gs", "-q -dNOPAUSE -dBATCH -dSAFER -sDEVICE=tiffg4 -sOutputFile=" & Dir & "/printed.tif -c showpage").WaitForExit()
                ' clientprint.exe's start: the program with the printed file's path on its command line.
                mono_runtime_set_main_args(2, New String() {Gv.SysApppath & "/clientprint.exe", Dir & "/printed.tif"})
                Dim shown As String = ""
                Boxes.Answer(Of FrmPrintSend)(Sub(frm)
                                                  shown = Ctl(frm, "txtFaxFile").Text
                                                  Ctl(frm, "txtFaxNum").Text = "55507006"
                                                  Ctl(frm, "btnSend").PerformClick()
                                              End Sub)
                Main()
                Assert.Equal("printed.tif", shown)
                Dim row As DataRow = DbCls.GetDataSetbySql(Gv.dbConn, "t", "select * from sendfax").Tables(0).Rows(0)
                Assert.Equal("printed.tif", row.Item("user_file"))
                Assert.Equal("55507006", row.Item("fax_num"))
                Assert.Equal("11", row.Item("send_status").ToString)
                Assert.Contains("提交成功,请到客户端发件箱中查看！", Boxes.Texts)
                For Each made As String In Directory.GetFiles(Gv.SysFilePath, Path.GetFileNameWithoutExtension(row.Item("fax_file").ToString) & ".*", SearchOption.AllDirectories)
                    File.Delete(made)
                Next
            End Using
        Finally
            mono_runtime_set_main_args(args.Length, args)
            Gv.dbConn.Close()
            File.Delete(saved)
            If File.Exists(backup) Then File.Move(backup, saved)
        End Try
    End Sub

    <Fact>
    Public Sub AboutBoxAndHelpWithoutItsFile()
        Using f As frmMDIMain = MainWindow()
            Dim about As String = ""
            Boxes.Answer(Of AboutBox)(Sub(box) about = box.Text & " " & Ctl(box, "LabelVersion").Text)
            Ctl(f, "HelpAboutToolStripMenuItem").PerformClick()
            Assert.Equal("关于 " & PRODUCT_NAME & " 版本 " & CLIENT_VERSION, about)
            Ctl(f, "HelpTocToolStripMenuItem").PerformClick()
        End Using
        Assert.Equal(New String() {"打开帮助文件失败！"}, Boxes.Texts.ToArray)
    End Sub

    <Fact>
    Public Sub OldBackupsAndTempFilesAreCleanedUp()
        ' On Mono a file's creation time is its last write time when that is earlier.
        For Each old As KeyValuePair(Of String, Double) In New Dictionary(Of String, Double) From {{"sendb/b35.tif", 35}, {"sendb/b21.tif", 21}, {"temp/t2.tif", 25 / 24}, {"temp/t0.tif", 0.5}}
            File.WriteAllText(Gv.SysFilePath & "/" & old.Key, "")
            File.SetLastWriteTime(Gv.SysFilePath & "/" & old.Key, Now.AddDays(-old.Value))
        Next
        Using f As frmMDIMain = MainWindow()
            Dim worker As ComponentModel.BackgroundWorker = Ctl(f, "bgwDelFiles")
            While worker.IsBusy
                Application.DoEvents()
            End While
        End Using
        Assert.Equal(New String() {"b21.tif"}, Directory.GetFiles(Gv.SysFilePath & "/sendb").Select(AddressOf Path.GetFileName).ToArray)
        Assert.Equal(New String() {"t0.tif"}, Directory.GetFiles(Gv.SysFilePath & "/temp").Select(AddressOf Path.GetFileName).ToArray)
    End Sub

    <Fact>
    Public Sub ToolbarIconSizeFollowsTheViewMenu()
        Using f As frmMDIMain = MainWindow()
            Dim bar As ToolStrip = Ctl(f, "ToolStrip")
            Ctl(f, "LargeIconToolStripMenuItem").PerformClick()
            Assert.Equal(New Drawing.Size(32, 32), bar.ImageScalingSize)
            Assert.Equal(51, bar.Height)
            Ctl(f, "SmallIconToolStripMenuItem").PerformClick()
            Assert.Equal(New Drawing.Size(16, 16), bar.ImageScalingSize)
            Assert.Equal(35, bar.Height)
        End Using
    End Sub

    ''' <summary>With the service up (the host returned), the main window's menu item opens the form of type T and act fills and saves it.</summary>
    Private Function SaveFromMenu(Of T As Form)(ByVal menu As String, ByVal act As Action(Of T)) As ServiceHost
        Dim host As New ServiceHost(Gv.UserId, Gv.Passwd, "55502222")
        Gv.CanServer = True
        Using f As frmMDIMain = MainWindow()
            Boxes.Answer(Of T)(act)
            Ctl(f, menu).PerformClick()
        End Using
        Return host
    End Function

    <Fact>
    Public Sub PersonalInfoSavedFromItsFormReachesTheService()
        Using host As ServiceHost = SaveFromMenu(Of frmUserInfo)("个人信息ToolStripMenuItem", Sub(frm)
                                                                                               Ctl(frm, "TabControl1").SelectedIndex = 1
                                                                                               Ctl(frm, "txtCity").Text = "上海"
                                                                                               Ctl(frm, "btnSave").PerformClick()
                                                                                           End Sub)
            UserInfo.City = ""
            Assert.True(FaxXml.GetPersonInfo())
            Assert.Equal("上海", UserInfo.City)
            Assert.Equal(New String() {"个人资料已保存！"}, Boxes.Texts.ToArray)
        End Using
    End Sub

    <Fact>
    Public Sub SmsSettingsSavedFromTheirFormReachTheService()
        Using host As ServiceHost = SaveFromMenu(Of frmUserSet)("SetBlackMenuItem", Sub(frm)
                                                                                      Ctl(frm, "txtAddr").Text = "13800000009"
                                                                                      CType(Ctl(frm, "chkFlag3"), CheckBox).Checked = True
                                                                                      Ctl(frm, "btnOK").PerformClick()
                                                                                  End Sub)
            UserInfo.MobileNum = ""
            UserInfo.Flag3 = 0
            Assert.True(FaxXml.GetUserSms())
            Assert.Equal("13800000009", UserInfo.MobileNum)
            Assert.Equal(1, UserInfo.Flag3)
            Assert.Equal(New String() {"设置已保存！"}, Boxes.Texts.ToArray)
        End Using
    End Sub
End Class

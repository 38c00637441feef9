Imports System.Xml

Partial Public Class frmMDIMain
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents wbAd As System.Windows.Forms.WebBrowser
    Friend WithEvents tmrU As System.Windows.Forms.Timer
    Friend WithEvents bgwDelFiles As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Starts a send and receive every Gv.ConnServer seconds.
    ''' </summary>
    Private WithEvents tmrConn As System.Windows.Forms.Timer

    Private TifCls As New clsTifView

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub frmMDIMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tssUserName.Text = "用户名:" & Gv.UserId
        tssFaxNum.Text = "传真号:" & IIf(Gv.Caller_num <> "", Gv.Caller_num, UserInfo.FaxNum)
        tssStatus.Text = "状态:" & IIf(Gv.CanServer, "在线", "离线")
        flvFiles = New FileListView
        tvwMain.ExpandAll()
        tvwMain.SelectedNode = tvwMain.Nodes(0)
        RefNodeAndList("recvfax")
        ChangeDisplay(True)
        Timer1.Enabled = True
        If Not bgwDelFiles.IsBusy Then bgwDelFiles.RunWorkerAsync()
        tmrConn = New System.Windows.Forms.Timer
        SetConnInterval()
        tmrConn.Enabled = Gv.CanServer
        FileMainMenu.DropDownItems.Insert(1, New ToolStripMenuItem("发送语音", Nothing, Sub() FrmSendWav.ShowDialog(Me)))
        FileMainMenu.DropDownItems.Insert(2, New ToolStripMenuItem("发送短信", Nothing, Sub() FrmSendMsg.ShowDialog(Me)))
        FileMainMenu.DropDownItems.Insert(3, New ToolStripMenuItem("转到文件夹", Nothing, Sub() frmDestination.ShowDialog(Me)))
        tvwMain.Nodes.Add("sendvoice", "语音箱", 0, 0)
    End Sub

    Private Sub frmMDIMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Timer1.Enabled = False
        NotifyIcon1.Visible = False
    End Sub

    ''' <summary>
    ''' Times the send and receive by Gv.ConnServer seconds, 300 when it is not set.
    ''' </summary>
    Private Sub SetConnInterval()
        tmrConn.Interval = IIf(Gv.ConnServer > 0, Gv.ConnServer, 300) * 1000
    End Sub

    Private Sub tmrConn_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrConn.Tick
        Gv.ConnNow = 1
        RefNodeAndList("")
    End Sub

    ''' <summary>
    ''' Fills listView1 for a tree node: "recvfax" received faxes, "recvfax-del" the trash,
    ''' "sendfax" sent faxes, "sendfax-N" sent faxes of status N, "sendfax-del" their trash,
    ''' "sendvoice"/"voice" voice notices, "" the selected node. Each item's Tag is its fax_file.
    ''' With Gv.ConnNow = 1 the queue is exchanged with the service first.
    ''' </summary>
    Public Sub RefNodeAndList(ByVal aKey As String)
        Try
            If aKey = "" Then
                If tvwMain.SelectedNode Is Nothing Then aKey = "recvfax" Else aKey = tvwMain.SelectedNode.Name
            End If
            ' frmDestination names its folders its own way; these are the main tree's keys.
            Select Case aKey
                Case "recvdax", "recvfax-1" : aKey = "recvfax"
                Case "recvfax-2" : aKey = "recvfax-del"
                Case "sendfax-09" : aKey = "sendfax-9"
                Case "sendfax-44" : aKey = "sendfax-del"
            End Select
            If Gv.ConnNow = 1 Then
                Gv.ConnNow = 0
                SendRecv()
            End If
            Dim strsql As String
            Dim values() As Object = {}
            Dim isRecv As Boolean = aKey.StartsWith("recv")
            If isRecv Then
                strsql = "select * from recvfax where " & IIf(aKey = "recvfax-del", "delete_mark=1", "(delete_mark=0 or delete_mark is null)") & " order by recv_time desc"
            ElseIf aKey = "sendvoice" Or aKey = "voice" Then
                strsql = "select * from sendfax where addflag=1 and (delete_mark=0 or delete_mark is null) order by id desc"
            Else
                strsql = "select * from sendfax where (addflag is null or addflag<>1) and " & IIf(aKey = "sendfax-del", "delete_mark=1", "(delete_mark=0 or delete_mark is null)")
                ' The 发送成功 and 发送失败 nodes (12, 13) also hold the faxes the service reports sent (100) or failed (200).
                If aKey.StartsWith("sendfax-") And aKey <> "sendfax-del" Then
                    Dim st As Integer = Val(aKey.Substring(8))
                    strsql = strsql & " and send_status in (?,?)"
                    values = New Object() {st, IIf(st = 12, 100, IIf(st = 13, 200, st))}
                End If
                strsql = strsql & " order by id desc"
            End If
            Dim ds As DataSet = DbCls.GetDataSetbySql(Gv.dbConn, "list", strsql, values)

            listView1.BeginUpdate()
            listView1.Clear()
            If isRecv Then
                listView1.Columns.Add("文件名", 160)
                listView1.Columns.Add("主叫号码", 110)
                listView1.Columns.Add("页数", 50)
                listView1.Columns.Add("接收时间", 140)
                listView1.Columns.Add("状态", 60)
                listView1.Columns.Add("备注", 160)
            Else
                listView1.Columns.Add("文件名", 160)
                listView1.Columns.Add("传真号码", 110)
                listView1.Columns.Add("页数", 50)
                listView1.Columns.Add("提交时间", 140)
                listView1.Columns.Add("发送状态", 80)
                listView1.Columns.Add("详细结果", 100)
                listView1.Columns.Add("备注", 160)
            End If
            For Each row As DataRow In ds.Tables(0).Rows
                Dim item As New ListViewItem(row.Item("fax_file").ToString)
                item.Tag = row.Item("fax_file").ToString
                If isRecv Then
                    item.ImageIndex = IIf(aKey = "recvfax-del", 6, 8)
                    item.SubItems.Add(row.Item("caller_id").ToString)
                    item.SubItems.Add(row.Item("recv_pages").ToString)
                    item.SubItems.Add(row.Item("recv_time").ToString)
                    item.SubItems.Add(IIf(row.Item("view_status").ToString = "1", "已读", "未读"))
                    item.SubItems.Add(row.Item("describe").ToString)
                Else
                    item.ImageIndex = 1
                    item.SubItems.Add(row.Item("fax_num").ToString)
                    item.SubItems.Add(row.Item("fax_pages").ToString)
                    item.SubItems.Add(row.Item("submit_time").ToString)
                    item.SubItems.Add(FaxCls.GetSendStatusStr(row.Item("send_status").ToString))
                    item.SubItems.Add(FaxCls.GetFaxStatusStr(Val(row.Item("failed_reason").ToString)))
                    item.SubItems.Add(row.Item("describes").ToString)
                End If
                listView1.Items.Add(item)
            Next
            listView1.EndUpdate()
            Dim nodes() As TreeNode = tvwMain.Nodes.Find(aKey, True)
            lblFaxInfo.Text = "文件夹:" & If(nodes.Length > 0, nodes(nodes.Length - 1).Text, aKey) & "，" & listView1.Items.Count & "个项目"
        Catch ex As Exception
            listView1.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' Exchanges the queue with the service: uploads, status refresh, received faxes.
    ''' </summary>
    Private Sub SendRecv()
        If Not Gv.CanServer Then Exit Sub
        Try
            FaxCls.ThreadFaxShowMessage("正在发送接收...")
            ToolStatusDisp("正在发送接收...")
            ' Sendfax uploads the voice notices too.
            FaxXml.Sendfax()
            FaxCls.UpdSendFaxStatus()
            FaxCls.RecvFaxInServer()
            FaxXml.SendMsg()
        Catch ex As Exception
        End Try
        FaxCls.ThreadFaxShowMessage("")
        ToolStatusDisp("")
    End Sub

    ''' <summary>
    ''' True shows the fax list of the tree, False the file list.
    ''' </summary>
    Public Sub ChangeDisplay(ByVal aFaxList As Boolean)
        listView1.Visible = aFaxList
        If flvFiles IsNot Nothing Then flvFiles.Visible = Not aFaxList
    End Sub

    ''' <summary>
    ''' Shows the page named in Config/SystemConfig.xml (Configuration/name) in WebBrowser2.
    ''' </summary>
    Public Sub DispWeb(ByVal aName As String)
        Try
            Dim xmlDoc As New XmlDocument
            xmlDoc.Load(Application.StartupPath & "/Config/SystemConfig.xml")
            Dim node As XmlNode = xmlDoc.SelectSingleNode("Configuration/" & aName)
            If node Is Nothing Then Exit Sub
            WebBrowser2.Visible = True
            WebBrowser2.BringToFront()
            WebBrowser2.Navigate(node.InnerText)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tvwMain_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwMain.AfterSelect
        ' Opening the received faxes ends the tray icon's new-fax blink.
        If e.Node.Name = "recvfax" Then Gv.NewRecvFlag = False
        RefNodeAndList(e.Node.Name)
    End Sub

    ''' <summary>
    ''' Previews the selected fax in the picture box; SRec names it for the note and the viewer.
    ''' </summary>
    Private Sub listView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listView1.SelectedIndexChanged
        If listView1.SelectedItems.Count = 0 Then Exit Sub
        SetSelRecord()
        Dim faxFile As String = listView1.SelectedItems(0).Tag.ToString
        If InStr(tvwMain.SelectedNode.Name, "recv") <> 0 Then
            Gv.DispTifName = Gv.SysFilePath & "\recv\" & faxFile
        Else
            Gv.DispTifName = FaxTranCls.GetSendFileName(faxFile, Gv.SysFilePath & "\send\")
            Gv.DispTifName = Strings.Left(Gv.DispTifName, Len(Gv.DispTifName) - 4)
        End If
        openImage()
    End Sub

#Region "显示Tif文件"
    Private Sub openImage()
        cboFrameNo.Items.Clear()
        TifCls.strFilePath = Gv.DispTifName
        loadImage(TifCls.strFilePath)
    End Sub

    ''' <summary>
    ''' Loads the TIFF (the path may use "\"), sizes the picture box and shows the first page.
    ''' </summary>
    Private Sub loadImage(ByVal strFilePath As String)
        cboFrameNo.Items.Clear()
        Try
            If strFilePath.ToLower.EndsWith(".tif") And IO.File.Exists(strFilePath) Then
                ' Image.FromFile takes no backslash path on Mono, so the file is read through a stream.
                TifCls.objImage = System.Drawing.Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(strFilePath)))
            Else
                TifCls.objImage = Nothing
                lblNoImage.Visible = True
                picImage.Visible = False
                Exit Sub
            End If
            actualSize()
            lblNoImage.Visible = False
            picImage.Visible = True
            Dim objDimension As New Imaging.FrameDimension(TifCls.objImage.FrameDimensionsList(0))
            TifCls.totFrame = TifCls.objImage.GetFrameCount(objDimension)
            btnPrevious.Enabled = False
            btnNext.Enabled = TifCls.totFrame > 1
            TifCls.curF = 0
            DisplayFrame()
        Catch ex As Exception
            lblNoImage.Visible = True
            picImage.Visible = False
        End Try
    End Sub

    Private Function checkPath() As Boolean
        Return TifCls.strFilePath <> "" And TifCls.objImage IsNot Nothing
    End Function

    Private Sub DisplayFrame()
        Dim objDimension As New Imaging.FrameDimension(TifCls.objImage.FrameDimensionsList(0))
        TifCls.objImage.SelectActiveFrame(objDimension, TifCls.curF)
        picImage.Image = New Bitmap(TifCls.objImage)
        picImage.SizeMode = PictureBoxSizeMode.StretchImage
        cboFrameNo.Text = (TifCls.totFrame).ToString & " - " & (TifCls.curF + 1).ToString
    End Sub

    Private Sub btnPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        If picImage.Visible = False Or Not checkPath() Or TifCls.curF = 0 Then Exit Sub
        TifCls.curF = TifCls.curF - 1
        btnPrevious.Enabled = TifCls.curF > 0
        btnNext.Enabled = True
        DisplayFrame()
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        If picImage.Visible = False Or Not checkPath() Or TifCls.curF >= TifCls.totFrame - 1 Then Exit Sub
        TifCls.curF = TifCls.curF + 1
        btnNext.Enabled = TifCls.curF < TifCls.totFrame - 1
        btnPrevious.Enabled = True
        DisplayFrame()
    End Sub

    ''' <summary>
    ''' Shrinks the box by 1.25 while both sides stay above 100 px.
    ''' </summary>
    Private Sub btnZoomOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnZoomOut.Click, ViewZoomOutToolStripMenuItem.Click
        If picImage.Visible = False Or Not checkPath() Then Exit Sub
        If picImage.Width / 1.25 > 100 And picImage.Height / 1.25 > 100 Then
            picImage.Width = picImage.Width / 1.25
            picImage.Height = picImage.Height / 1.25
        End If
    End Sub

    ''' <summary>
    ''' Grows the box by 1.25 while both sides stay below 10000 px.
    ''' </summary>
    Private Sub btnZoomIn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnZoomIn.Click, ViewZoomInToolStripMenuItem.Click
        If picImage.Visible = False Or Not checkPath() Then Exit Sub
        If picImage.Width * 1.25 < 10000 And picImage.Height * 1.25 < 10000 Then
            picImage.Width = picImage.Width * 1.25
            picImage.Height = picImage.Height * 1.25
        End If
    End Sub

    Private Sub btnNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNormal.Click, ViewFullSizeToolStripMenuItem.Click
        If picImage.Visible = False Or Not checkPath() Then Exit Sub
        actualSize()
    End Sub

    ''' <summary>
    ''' Width is scaled by vertical over horizontal resolution so pages with unequal DPI keep their
    ''' proportions.
    ''' </summary>
    Private Sub actualSize()
        Try
            picImage.Width = TifCls.objImage.Width * TifCls.objImage.VerticalResolution / TifCls.objImage.HorizontalResolution
            picImage.Height = TifCls.objImage.Height
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fits the width to Panel4 less 24 px and keeps the aspect ratio from actualSize.
    ''' </summary>
    Private Sub picBoxSize()
        Dim iWidth, iHeight As Integer
        iWidth = TifCls.objImage.Width * TifCls.objImage.VerticalResolution / TifCls.objImage.HorizontalResolution
        iHeight = TifCls.objImage.Height
        picImage.Width = Panel4.Width - 24
        picImage.Height = ((Panel4.Width - 24) * iHeight) / iWidth
    End Sub
#End Region

End Class

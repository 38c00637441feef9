' Shows one fax or voice record picked elsewhere, identified by the shared SRec.SelType and
' SRec.SelFaxFile, as a table of its database fields above a page-by-page TIFF preview, with
' delete, resend, forward and address-book actions. Load reads the sendfax or recvfax rows, fills
' listView1, sets Gv.DispTifName and then calls openImage, which passes that path to loadImage.
' loadImage opens the file into TifCls, writes each page to the temp folder and shows page one
' through DisplayFrame. The previous, next and zoom buttons work only on TifCls and picImage, so
' they depend on loadImage having filled TifCls first. Deleting marks the row, refreshes the main
' window and closes this form.
Option Strict Off
Option Explicit On 
Partial Public Class FrmMDIView
    Inherits System.Windows.Forms.Form

#Region "显示Tif文件"
    ''' <summary>
    ''' Holds the viewer state for the loaded TIFF. curF is the zero-based page index on screen,
    ''' totFrame the page count, strFilePath the opened file, strPath the temp folder for split
    ''' pages and objImage the open multi-page image. isEdit decides isDelete in the navigation
    ''' handlers, and isDelete decides which file DisplayFrame opens.
    ''' </summary>
    Private Class clsTifView
        Public curF As Integer
        Public finishX As Integer
        Public finishY As Integer
        Public startX As Integer
        Public startY As Integer
        Public up As Drawing.Point
        Public down As Drawing.Point

        Public strFilePath As String 'Path for the file thats loaded
        Public strPath As String 'Path for saving the split pages 
        Public strFileName As String 'Filename 
        Public g As Graphics
        Public totFrame As Integer  'Total no. of pages
        Public frameCount As String
        Public pageNo As Integer

        'Flag fields
        Public objImage As System.Drawing.Image
        Public ifSaved As Boolean = False
        Public isDelete As Boolean = True
        Public isEdit As Boolean = False
    End Class
    ''' <summary>
    ''' There is one instance per form. loadImage fills it, and DisplayFrame, the page buttons and
    ''' the zoom code read it, so none of them work before a successful load.
    ''' </summary>
    Dim TifCls As New clsTifView

    ''' <summary>
    ''' Load fills this from the record's fax_num or line_num. It is copied to Gv.NewNum just before
    ''' the address-book form opens.
    ''' </summary>
    Private NewNum As String '根据缺省号码新建传真或是添加到通讯录

#End Region

    ''' <summary>
    ''' It is only incremented, so each child caption gets a new number even after earlier children
    ''' close.
    ''' </summary>
    Private m_ChildFormNumber As Integer = 0

    ''' <summary>
    ''' Creates a blank MDI child captioned with the running count; for example, the third call
    ''' gives "窗口3".
    ''' </summary>
    Private Sub ShowNewForm(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Create a new instance of the form to be created.
        Dim ChildForm As New System.Windows.Forms.Form
        ' Set the Parent Form of the Child window.
        ChildForm.MdiParent = Me
        ' Increment the counter.
        m_ChildFormNumber += 1
        ' Set the Caption of the Child Form.
        ChildForm.Text = "窗口" & m_ChildFormNumber
        ' Display the new form.
        ChildForm.Show()
    End Sub

    Private Sub OpenFile(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim OpenFileDialog As New OpenFileDialog
        OpenFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        OpenFileDialog.Filter = "文本文件(*.txt)|*.txt|所有文件(*.*)|*.*"
        If (OpenFileDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
            Dim FileName As String = OpenFileDialog.FileName
        End If
    End Sub

    ''' <summary>
    ''' Deleting only sets delete_mark=1, so the row stays in the table. The main window's node and
    ''' list are refreshed before this form closes. Any SelType other than "send" or "voice" updates recvfax.
    ''' </summary>
    Private Sub tsmDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDelete.Click
        Dim SqlStr As String

        If SRec.SelType = "send" Or SRec.SelType = "voice" Then
            SqlStr = "update sendfax set delete_mark=1 where fax_file='" & Replace(SRec.SelFaxFile, "'", "''") & "'"
            DbCls.OperateBySQL(Gv.dbConn, SqlStr)
            frmMDIMain.RefNodeAndList(IIf(SRec.SelType = "voice", "sendvoice", "sendfax"))
        Else
            SqlStr = "update recvfax set delete_mark=1 where fax_file='" & Replace(SRec.SelFaxFile, "'", "''") & "'"
            DbCls.OperateBySQL(Gv.dbConn, SqlStr)
            frmMDIMain.RefNodeAndList("recvfax")
        End If

        Me.Close()

    End Sub

    Private Sub tsmExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmExit.Click
        Me.Close()
    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ToolBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Each layout handler asks the MDI parent to arrange its open children. With no children it
    ''' has no visible effect.
    ''' </summary>
    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    ''' <summary>
    ''' MdiChildren returns an array, so closing children inside the loop does not disturb the
    ''' enumeration.
    ''' </summary>
    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Close all child forms of the parent.
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next
    End Sub


    Private Sub StatusStrip_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles StatusStrip.ItemClicked

    End Sub

    ''' <summary>
    ''' Builds the detail table for the selected record in one of three ways by SelType, then loads
    ''' the preview. Any exception inside is caught and dropped, and that also skips openImage. For
    ''' example, when no row matches the file name, Rows(0) throws and the form opens without
    ''' loading an image.
    ''' </summary>
    Private Sub FrmMDIView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            FaxCls.InitBackColor(Me)

            '创建控件的提示信息
            ToolTip.SetToolTip(btnPrevious, "上一幅图像")
            ToolTip.SetToolTip(btnNext, "下一幅图像")
            ToolTip.SetToolTip(cboFrameNo, "当前页号")
            ToolTip.SetToolTip(btnZoomOut, "图像缩小25%")
            ToolTip.SetToolTip(btnZoomIn, "图像放大25%")
            ToolTip.SetToolTip(btnFit, "适合图像")
            ToolTip.SetToolTip(btnNormal, "图像原始大小")
            ToolTip.SetToolTip(btnOpenImage, "在已关联的图像编辑器中打开图像")

            ' With no type or no file selected, Load stops after the tooltips, leaving the list
            ' and toolbar in designer state and loading no image.
            If SRec.SelType = "" Then
                Exit Sub
            End If
            If SRec.SelFaxFile = "" Then
                Exit Sub
            End If

            '事先定义listview中的各列及其宽度
            With listView1
                ' ListView.Clear removes columns as well as items, so the seven columns are
                ' rebuilt on every load. Column 0 has width 0 to hide each item's own text. The
                ' six visible columns hold three label/value pairs per row, filled by the SubItems
                ' added below.
                listView1.Clear()
                .Columns.Add("", 0)
                .Columns.Add("项目", 100)
                .Columns.Add("内容", 200)
                .Columns.Add("项目", 100)
                .Columns.Add("内容", 200)
                .Columns.Add("项目", 100)
                .Columns.Add("内容", 200)
            End With
            ' Runs before the branches below, which may still override tsbDetail, tsmiNote and
            ' ToolStripSeparator14 for send and voice records.
            SetToolsVisible(SRec.SelType)

            '定义listview中显示的内容
            Dim _imageIndex As Int32 = 1
            ' With exactly one row, the record's own fields are shown. With several rows sharing
            ' this fax_file, counts and totals across them are shown instead.
            If SRec.SelType = "send" Then
                Dim strSql As String
                Dim ds As DataSet
                Dim i As Integer
                strSql = "select * from sendfax where fax_file ='" & Replace(SRec.SelFaxFile, "'", "''") & "' order by id"
                ds = DbCls.GetDataSetbySql(Gv.dbConn, "sendfax", strSql)
                Gv.DispTifName = FaxTranCls.GetSendFileName(SRec.SelFaxFile, Gv.SysFilePath & "\send\")
                ' Drops the last four characters of the name from GetSendFileName; for example, a
                ' 20-character result keeps its first 16. loadImage shows a picture only if what
                ' remains ends in ".tif".
                Gv.DispTifName = Strings.Left(Gv.DispTifName, Len(Gv.DispTifName) - 4)

                ' In the single-row case the detail button and its separator are hidden and the
                ' address-book item is shown, using this row's fax_num as the number to add.
                If ds.Tables(0).Rows.Count = 1 Then
                    ToolStripSeparator14.Visible = False
                    tsbDetail.Visible = False
                    tsmiNote.Visible = True

                    NewNum = ds.Tables(0).Rows(0).Item("fax_num").ToString 'sendfax表中的传真号码

                    Dim item As New ListViewItem()
                    ' The single-row tags are the file name plus a suffix, so these rows carry
                    ' distinct Tag values. The summary rows below all share the bare file name.
                    item.Tag = ds.Tables(0).Rows(0).Item("FAX_FILE").ToString
                    item.ImageIndex = _imageIndex
                    item.SubItems.Add("文件名：")
                    item.SubItems.Add(ds.Tables(0).Rows(0).Item("fax_file").ToString)
                    item.SubItems.Add("被叫号码：")
                    item.SubItems.Add(ds.Tables(0).Rows(0).Item("fax_num").ToString)
                    item.SubItems.Add("主叫号码：")
                    item.SubItems.Add(ds.Tables(0).Rows(0).Item("caller_num").ToString)
                    listView1.Items.Add(item)

                    item = New ListViewItem()
                    item.Tag = ds.Tables(0).Rows(0).Item("FAX_FILE").ToString + "1"
                    item.ImageIndex = _imageIndex
                    item.SubItems.Add("提交时间：")
                    item.SubItems.Add(ds.Tables(0).Rows(0).Item("Submit_TIME").ToString)
                    item.SubItems.Add("发送时间：")
                    item.SubItems.Add(ds.Tables(0).Rows(0).Item("SEND_TIME").ToString)
                    item.SubItems.Add("CSID：")
                    item.SubItems.Add(ds.Tables(0).Rows(0).Item("REMOTE_CSID").ToString)
                    listView1.Items.Add(item)

                    item = New ListViewItem()
                    item.Tag = ds.Tables(0).Rows(0).Item("FAX_FILE").ToString + "3"
                    item.ImageIndex = _imageIndex
                    item.SubItems.Add("页数：")
                    item.SubItems.Add(ds.Tables(0).Rows(0).Item("fax_pages").ToString)
                    item.SubItems.Add("发送页数：")
                    item.SubItems.Add(ds.Tables(0).Rows(0).Item("sent_pages").ToString)
                    item.SubItems.Add("发送时间（秒）：")
                    item.SubItems.Add(ds.Tables(0).Rows(0).Item("seconds").ToString)
                    listView1.Items.Add(item)

                    item = New ListViewItem()
                    item.Tag = ds.Tables(0).Rows(0).Item("FAX_FILE").ToString + "4"
                    item.ImageIndex = _imageIndex
                    item.SubItems.Add("发送状态：")
                    ' Status and failure codes are shown as text through FaxCls lookups, not as
                    ' stored numbers.
                    item.SubItems.Add(FaxCls.GetSendStatusStr(ds.Tables(0).Rows(0).Item("send_status").ToString))
                    item.SubItems.Add("详细结果：")
                    item.SubItems.Add(FaxCls.GetFaxStatusStr(ds.Tables(0).Rows(0).Item("failed_reason").ToString))
                    item.SubItems.Add("金额(分)：")
                    item.SubItems.Add(ds.Tables(0).Rows(0).Item("used_value").ToString)
                    listView1.Items.Add(item)

                Else
                    ' In the multi-row case the detail button is shown and the address-book item
                    ' hidden, the reverse of the single-row case.
                    ToolStripSeparator14.Visible = True
                    tsbDetail.Visible = True
                    tsmiNote.Visible = False

                    Dim TmpCount, TmpCnt, TmpOk, TmpErr, TmpQued, TmpSending As Long
                    Dim TmpTotTime As Long
                    Dim rs() As DataRow

                    TmpCnt = ds.Tables(0).Rows.Count
                    Dim iUsedValue As Long              '用户消费金额

                    ' DataTable.Select counts rows by send_status into success, failure, waiting
                    ' and sending. A row whose status is in none of these lists counts only toward
                    ' the submitted total. Example: statuses 100, 100, 200, 111 and 50 give 5
                    ' submitted, 2 succeeded, 1 failed, 1 waiting and 0 sending.
                    rs = ds.Tables(0).Select("send_status=100")
                    TmpOk = rs.Length
                    rs = ds.Tables(0).Select("send_status=200")
                    TmpErr = rs.Length
                    rs = ds.Tables(0).Select("send_status=111")
                    TmpQued = rs.Length
                    rs = ds.Tables(0).Select("send_status=109 or send_status=11 or send_status=110 or send_status=108")
                    TmpSending = rs.Length

                    iUsedValue = 0
                    ' Sums cost and seconds over all rows. Val reads each seconds value as a
                    ' number, so an empty value adds 0 and "12s" adds 12. Its Double result is
                    ' rounded into the Long total.
                    For i = 0 To ds.Tables(0).Rows.Count - 1
                        iUsedValue = iUsedValue + ds.Tables(0).Rows(i).Item("used_value")
                        TmpTotTime = TmpTotTime + Val(ds.Tables(0).Rows(i).Item("seconds").ToString)
                    Next

                    Dim item As New ListViewItem()
                    item.Tag = ds.Tables(0).Rows(0).Item("FAX_FILE").ToString
                    item.ImageIndex = _imageIndex
                    item.SubItems.Add("提交数量：")
                    item.SubItems.Add(TmpCnt.ToString)
                    item.SubItems.Add("发送成功：")
                    item.SubItems.Add(TmpOk.ToString)
                    item.SubItems.Add("发送失败：")
                    item.SubItems.Add(TmpErr.ToString)
                    listView1.Items.Add(item)

                    item = New ListViewItem()
                    item.Tag = ds.Tables(0).Rows(0).Item("FAX_FILE").ToString
                    item.ImageIndex = _imageIndex
                    item.SubItems.Add("等待转换：")
                    item.SubItems.Add(TmpQued.ToString)
                    item.SubItems.Add("正在发送：")
                    item.SubItems.Add(TmpSending.ToString)
                    item.SubItems.Add("")
                    item.SubItems.Add("")
                    listView1.Items.Add(item)

                    item = New ListViewItem()
                    item.Tag = ds.Tables(0).Rows(0).Item("FAX_FILE").ToString
                    item.ImageIndex = _imageIndex
                    item.SubItems.Add("时间(秒)：")
                    item.SubItems.Add(TmpTotTime.ToString)
                    item.SubItems.Add("金额(分)：")
                    item.SubItems.Add(iUsedValue.ToString)
                    item.SubItems.Add("发送页数：")
                    ' The pages cell shows only the first row's fax_pages, not a sum.
                    item.SubItems.Add(ds.Tables(0).Rows(0).Item("fax_pages").ToString)
                    listView1.Items.Add(item)
                End If

            End If
            If SRec.SelType = "recv" Then
                Dim strSql As String
                Dim ds As DataSet
                Dim i As Integer

                ' Only Rows(0) is read. The preview path is built directly from the recv folder
                ' and the file name, with no extension trimming.
                strSql = "select * from recvfax where fax_file ='" & Replace(SRec.SelFaxFile, "'", "''") & "' order by id"
                ds = DbCls.GetDataSetbySql(Gv.dbConn, "recvfax", strSql)
                Gv.DispTifName = Gv.SysFilePath & "\recv\" & SRec.SelFaxFile

                NewNum = ds.Tables(0).Rows(0).Item("line_num").ToString 'recvfax表中的传真号码

                Dim item As New ListViewItem()
                item.Tag = ds.Tables(0).Rows(0).Item("line_num").ToString
                item.ImageIndex = _imageIndex
                item.SubItems.Add("传真号码：")
                item.SubItems.Add(ds.Tables(0).Rows(0).Item("line_num").ToString)
                item.SubItems.Add("传真页数：")
                item.SubItems.Add(ds.Tables(0).Rows(0).Item("recv_pages").ToString)
                item.SubItems.Add("接收时间：")
                item.SubItems.Add(ds.Tables(0).Rows(0).Item("recv_time").ToString)
                listView1.Items.Add(item)

                ' Viewing sets view_status to 1, and the main window's recvfax list is then
                ' refreshed so it picks up the change.
                strSql = "update recvfax set view_status=1 where fax_file='" & Replace(SRec.SelFaxFile, "'", "''") & "' "
                DbCls.OperateBySQL(Gv.dbConn, strSql)

                frmMDIMain.RefNodeAndList("recvfax")


            End If


            ' "voice" must match the caller's SelType string exactly, as it does in
            ' SetToolsVisible.
            If SRec.SelType = "voice" Then
                ' Uses the same layout as the send branch. The single-row case has no page-count
                ' row, and the multi-row case counts a different set of send_status values.
                Dim strSql As String
                Dim ds As DataSet
                Dim i As Integer

                strSql = "select * from sendfax where fax_file ='" & Replace(SRec.SelFaxFile, "'", "''") & "' order by id"
                ds = DbCls.GetDataSetbySql(Gv.dbConn, "sendfax", strSql)
                Gv.DispTifName = FaxTranCls.GetSendFileName(SRec.SelFaxFile, Gv.SysFilePath & "\send\")
                Gv.DispTifName = Strings.Left(Gv.DispTifName, Len(Gv.DispTifName) - 4)

                If ds.Tables(0).Rows.Count = 1 Then  '发送单个传真

                    NewNum = ds.Tables(0).Rows(0).Item("fax_num").ToString 'sendfax表中的传真号码

                    Dim item As New ListViewItem()
                    item.Tag = ds.Tables(0).Rows(0).Item("FAX_FILE").ToString
                    item.ImageIndex = _imageIndex
                    item.SubItems.Add("文件名：")
                    item.SubItems.Add(ds.Tables(0).Rows(0).Item("fax_file").ToString)
                    item.SubItems.Add("被叫号码：")
                    item.SubItems.Add(ds.Tables(0).Rows(0).Item("fax_num").ToString)
                    item.SubItems.Add("主叫号码：")
                    item.SubItems.Add(ds.Tables(0).Rows(0).Item("caller_num").ToString)
                    listView1.Items.Add(item)

                    item = New ListViewItem()
                    item.Tag = ds.Tables(0).Rows(0).Item("FAX_FILE").ToString + "1"
                    item.ImageIndex = _imageIndex
                    item.SubItems.Add("提交时间：")
                    item.SubItems.Add(ds.Tables(0).Rows(0).Item("Submit_TIME").ToString)
                    item.SubItems.Add("发送时间：")
                    item.SubItems.Add(ds.Tables(0).Rows(0).Item("SEND_TIME").ToString)
                    item.SubItems.Add("发送时间（秒）：")
                    item.SubItems.Add(ds.Tables(0).Rows(0).Item("seconds").ToString)
                    listView1.Items.Add(item)


                    item = New ListViewItem()
                    item.Tag = ds.Tables(0).Rows(0).Item("FAX_FILE").ToString + "4"
                    item.ImageIndex = _imageIndex
                    item.SubItems.Add("发送状态：")
                    item.SubItems.Add(FaxCls.GetSendStatusStr(ds.Tables(0).Rows(0).Item("send_status").ToString))
                    item.SubItems.Add("详细结果：")
                    item.SubItems.Add(FaxCls.GetFaxStatusStr(ds.Tables(0).Rows(0).Item("failed_reason").ToString))
                    item.SubItems.Add("消费金额：")
                    item.SubItems.Add(ds.Tables(0).Rows(0).Item("used_value").ToString)
                    listView1.Items.Add(item)

                Else

                    ' Only the address-book item is hidden here. The detail button keeps whatever
                    ' the designer left, because SetToolsVisible changes nothing for "voice".
                    tsmiNote.Visible = False

                    Dim TmpCount, TmpCnt, TmpOk, TmpErr, TmpQued, TmpSending As Long
                    Dim TmpTotTime As Long
                    Dim rs() As DataRow

                    TmpCount = ds.Tables(0).Rows.Count
                    Dim iUsedValue As Long              '用户消费金额

                    ' Uses the same counting scheme as the send summary, with the voice status
                    ' values. For example, statuses 12, 13 and 9 give 3 submitted and 1 each
                    ' succeeded, failed and sending.
                    rs = ds.Tables(0).Select("send_status=12")
                    TmpOk = rs.Length
                    rs = ds.Tables(0).Select("send_status=13")
                    TmpErr = rs.Length
                    rs = ds.Tables(0).Select("send_status=111")
                    TmpQued = rs.Length
                    rs = ds.Tables(0).Select("send_status=9 or send_status=11 or send_status=110 or send_status=108")
                    TmpSending = rs.Length

                    iUsedValue = 0
                    For i = 0 To ds.Tables(0).Rows.Count - 1
                        ' Unlike the send branch, used_value passes through Val here, so an empty
                        ' or non-numeric value adds 0 instead of being converted directly.
                        iUsedValue = iUsedValue + Val(ds.Tables(0).Rows(i).Item("used_value").ToString)
                        TmpTotTime = TmpTotTime + Val(ds.Tables(0).Rows(i).Item("seconds").ToString)
                    Next


                    Dim item As New ListViewItem()
                    item.Tag = ds.Tables(0).Rows(0).Item("FAX_FILE").ToString
                    item.ImageIndex = _imageIndex
                    item.SubItems.Add("提交数量：")
                    item.SubItems.Add(TmpCount.ToString)
                    item.SubItems.Add("发送成功：")
                    item.SubItems.Add(TmpOk.ToString)
                    item.SubItems.Add("发送失败：")
                    item.SubItems.Add(TmpErr.ToString)
                    listView1.Items.Add(item)

                    item = New ListViewItem()
                    item.Tag = ds.Tables(0).Rows(0).Item("FAX_FILE").ToString
                    item.ImageIndex = _imageIndex
                    item.SubItems.Add("等待转换：")
                    item.SubItems.Add(TmpQued.ToString)
                    item.SubItems.Add("正在发送：")
                    item.SubItems.Add(TmpSending.ToString)
                    item.SubItems.Add("")
                    item.SubItems.Add("")
                    listView1.Items.Add(item)

                    item = New ListViewItem()
                    item.Tag = ds.Tables(0).Rows(0).Item("FAX_FILE").ToString
                    item.ImageIndex = _imageIndex
                    item.SubItems.Add("时间(秒)：")
                    item.SubItems.Add(TmpTotTime.ToString)
                    item.SubItems.Add("金额(分)：")
                    item.SubItems.Add(iUsedValue.ToString)
                    item.SubItems.Add("")
                    item.SubItems.Add("")
                    listView1.Items.Add(item)

                End If

            End If

            ' Runs for every SelType, including a value that matches none of the three branches.
            ' In that case the path is whatever Gv.DispTifName already holds.
            openImage()

        Catch Ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Copies Gv.DispTifName into TifCls before loading, because checkPath and DisplayFrame later
    ''' read the path from TifCls rather than from Gv.
    ''' </summary>
    Private Sub openImage()
        cboFrameNo.Items.Clear()
        TifCls.strFilePath = Gv.DispTifName
        loadImage(TifCls.strFilePath)

    End Sub

    ''' <summary>
    ''' Loads the file into TifCls.objImage, sizes picImage to it, splits every page into the temp
    ''' folder and shows page one. A path not ending in ".tif" leaves objImage Nothing; the check is
    ''' case-sensitive, so ".TIF" and ".tiff" also fail it. The second Try then throws on the
    ''' Nothing image and shows the no-image label.
    ''' </summary>
    Private Sub loadImage(ByVal strFilePath As String)

        TifCls.ifSaved = False
        cboFrameNo.Items.Clear()
        Try

            If strFilePath.EndsWith(".tif") Then
                ' GDI+ keeps the source file open for as long as objImage lives. GDI+ takes no "\" in
                ' a path on Mono, so the paths given to it here and below use "/".
                TifCls.objImage = System.Drawing.Bitmap.FromFile(strFilePath.Replace("\", "/"))
            Else
                TifCls.objImage = Nothing
                lblNoImage.Visible = True
                picImage.Visible = False
            End If

        Catch ex As Exception
            lblNoImage.Visible = True
            picImage.Visible = False
            Exit Sub
        End Try
        Try
            ' actualSize runs before the label is hidden, so picImage already has the image's size
            ' when it becomes visible.
            actualSize()
            lblNoImage.Visible = False
            picImage.Visible = True

            Dim objDimension As Imaging.FrameDimension
            ' For a TIFF the first frame dimension is its page dimension, so GetFrameCount on it
            ' gives the number of pages.
            objDimension = New Imaging.FrameDimension(TifCls.objImage.FrameDimensionsList(0))

            'Get the number of TIF pages
            TifCls.totFrame = TifCls.objImage.GetFrameCount(objDimension)
            ' Navigation always starts on page one. Previous is off, and Next is on only when
            ' there is a second page.
            btnPrevious.Enabled = False

            If TifCls.totFrame > 1 Then
                btnNext.Enabled = True
            Else
                btnNext.Enabled = False
            End If

            'assign the file path to store the temp files
            TifCls.strPath = Gv.SysFilePath & "\temp\"

            ' curF doubles as the loop's page index, writing pages as 0.tif, 1.tif and so on,
            ' which overwrites pages left by an earlier file. It is reset to 0 afterwards so the
            ' first page is shown.
            Dim iCtr As Integer = 0
            TifCls.curF = 0
            For iCtr = 0 To TifCls.totFrame - 1
                TifCls.objImage.SelectActiveFrame(objDimension, TifCls.curF)
                TifCls.objImage.Save((TifCls.strPath & TifCls.curF & ".tif").Replace("\", "/"), System.Drawing.Imaging.ImageFormat.Tiff)
                TifCls.curF = TifCls.curF + 1
            Next

            TifCls.curF = 0
            DisplayFrame()

        Catch ex As Exception
            lblNoImage.Visible = True
            picImage.Visible = False
        End Try

        ' This line is not reached when the file fails to open, because the first Catch exits
        ' early.
        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Steps back one page and re-enables Next, since a later page now exists. isEdit picks which
    ''' file DisplayFrame opens: the split temp page when editing, otherwise the original file.
    ''' </summary>
    Private Sub btnPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        Try
            If picImage.Visible = False Then
                Exit Sub
            End If
            If checkPath() = True Then

                btnNext.Enabled = True
                If TifCls.isEdit = True Then
                    TifCls.isDelete = False
                Else
                    TifCls.isDelete = True
                End If

                previousFrame()

                DisplayFrame()
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Shows a message and returns False when no file path has been loaded. The zoom, page and
    ''' normal-size actions all depend on it.
    ''' </summary>
    Private Function checkPath() As Boolean
        If TifCls.strFilePath = "" Then
            MsgBox("Select an image to edit", MsgBoxStyle.Information)
            checkPath = False
        Else
            checkPath = True
        End If
    End Function

    ''' <summary>
    ''' Moves one page back and turns Previous off on reaching index 0, for example when going from
    ''' index 1 to 0. It does not check the lower bound itself; the disabled button is what stops
    ''' further calls.
    ''' </summary>
    Public Sub previousFrame()
        TifCls.curF = TifCls.curF - 1
        If TifCls.curF = 0 Then
            btnPrevious.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Shows page curF of TifCls.objImage. A new Bitmap is made from the selected frame so picImage
    ''' keeps its own copy, independent of later SelectActiveFrame calls on the shared image. The
    ''' caption reads total then current page, for example "5 - 2" for index 1 of 5.
    ''' </summary>
    Private Sub DisplayFrame()
        Dim objImg As System.Drawing.Image

        Select Case TifCls.isDelete
            Case False
                objImg = System.Drawing.Bitmap.FromFile((TifCls.strPath & TifCls.curF & ".tif").Replace("\", "/"))

            Case True
                objImg = System.Drawing.Bitmap.FromFile(TifCls.strFilePath.Replace("\", "/"))

            Case Else
        End Select
        If objImg IsNot Nothing Then objImg.Dispose()

        Dim objDimension As Imaging.FrameDimension
        objDimension = New Imaging.FrameDimension(TifCls.objImage.FrameDimensionsList(0))

        TifCls.objImage.SelectActiveFrame(objDimension, TifCls.curF)
        picImage.Image = New Bitmap(TifCls.objImage)
        ' StretchImage scales the page to whatever size picImage has, so zooming works by resizing
        ' the control, not the bitmap.
        picImage.SizeMode = PictureBoxSizeMode.StretchImage
        cboFrameNo.Text = (TifCls.totFrame).ToString & " - " & (TifCls.curF + 1).ToString
    End Sub

    ''' <summary>
    ''' Moves one page forward and turns Next off on the last page. With 3 pages, index 1 becomes 2,
    ''' which equals totFrame - 1.
    ''' </summary>
    Private Sub nextFrame()
        TifCls.curF = TifCls.curF + 1

        If TifCls.curF = TifCls.totFrame - 1 Then
            btnNext.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Mirrors btnPrevious_Click. Previous is re-enabled because a page before the current one now
    ''' exists.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Try
            If picImage.Visible = False Then
                Exit Sub
            End If
            If checkPath() = True Then
                btnPrevious.Enabled = True
                If TifCls.isEdit = True Then
                    TifCls.isDelete = False
                Else
                    TifCls.isDelete = True
                End If

                nextFrame()
                DisplayFrame()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cboFrameNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFrameNo.SelectedIndexChanged


    End Sub

    ''' <summary>
    ''' Shrinks picImage by a factor of 1.25 unless either side would drop to 100 pixels or below.
    ''' Example: 500×400 becomes 400×320, but a height of 120 would become 96, so nothing changes.
    ''' </summary>
    Private Sub btnZoomOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnZoomOut.Click
        Try
            If picImage.Visible = False Then
                Exit Sub
            End If
            Dim minSize As System.Drawing.Size
            minSize = New System.Drawing.Size(100, 100)

            If checkPath() = True Then
                Dim newSize As System.Drawing.Size
                newSize = New System.Drawing.Size()
                ' With Option Strict Off the Double results are rounded to Integer, so 333 / 1.25
                ' = 266.4 gives 266.
                newSize.Width = picImage.Width / 1.25
                newSize.Height = picImage.Height / 1.25
                If newSize.Width > minSize.Width And newSize.Height > minSize.Height Then
                    picImage.Width = picImage.Width / 1.25
                    picImage.Height = picImage.Height / 1.25
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Grows picImage by 1.25 while both sides stay under 10000. For example, 800×600 becomes
    ''' 1000×750, while a width of 8000 would reach 10000 and is refused.
    ''' </summary>
    Private Sub btnZoomIn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnZoomIn.Click
        Try
            If picImage.Visible = False Then
                Exit Sub
            End If
            Dim maxSize As System.Drawing.Size
            maxSize = New System.Drawing.Size(10000, 10000)

            If checkPath() = True Then
                Dim newSize As System.Drawing.Size
                newSize = New System.Drawing.Size()
                newSize.Width = picImage.Width * 1.25
                newSize.Height = picImage.Height * 1.25
                If newSize.Width < maxSize.Width And newSize.Height < maxSize.Height Then
                    picImage.Width = newSize.Width
                    picImage.Height = newSize.Height
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Unlike zoom and normal size, this skips checkPath and only needs the picture to be visible.
    ''' </summary>
    Private Sub btnFit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFit.Click
        Try
            If picImage.Visible = False Then
                Exit Sub
            End If
            picBoxSize()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sets picImage to the image's pixel size, with the width scaled by vertical over horizontal
    ''' resolution so pages with unequal DPI keep their proportions. Example: 1000 pixels wide at
    ''' 200 by 100 DPI gives a width of 500. Errors are swallowed, which lets loadImage call it when
    ''' objImage is Nothing.
    ''' </summary>
    Private Sub actualSize()
        Try
            picImage.Width = TifCls.objImage.Width * TifCls.objImage.VerticalResolution / TifCls.objImage.HorizontalResolution
            picImage.Height = TifCls.objImage.Height
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fits picImage to Panel4's width less 24 pixels and keeps the aspect ratio of actualSize's
    ''' corrected width. Example: Panel4 824 wide and a corrected page of 500×1000 give 800×1600.
    ''' </summary>
    Private Sub picBoxSize()
        Dim iWidth, iHeight As Integer
        iWidth = TifCls.objImage.Width * TifCls.objImage.VerticalResolution / TifCls.objImage.HorizontalResolution
        iHeight = TifCls.objImage.Height

        picImage.Width = Panel4.Width - 24
        picImage.Height = ((Panel4.Width - 24) * iHeight) / iWidth

    End Sub

    ''' <summary>
    ''' Restores the load-time size by calling actualSize again.
    ''' </summary>
    Private Sub btnNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNormal.Click
        Try
            If picImage.Visible = False Then
                Exit Sub
            End If
            If checkPath() = True Then
                actualSize()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Process.Start on a file path opens it with the program associated with its type. The path is
    ''' Gv.DispTifName, not a temp page, and the button does nothing while no picture is shown.
    ''' </summary>
    Private Sub btnOpenImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenImage.Click
        Try
            If picImage.Visible = False Then
                Exit Sub
            End If
            System.Diagnostics.Process.Start(Gv.DispTifName)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then passes the selected file to FaxCls.InsertSendfaxResend. The
    ''' toolbar button below does the same.
    ''' </summary>
    Private Sub 重发ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiResend.Click
        If MessageBox.Show("您确定要重发该记录吗？", MSGBOXTITLE, MessageBoxButtons.OKCancel) = DialogResult.OK Then
            FaxCls.InsertSendfaxResend(SRec.SelFaxFile)
        End If
    End Sub

    Private Sub tsbResend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbResend.Click
        If MessageBox.Show("您确定要重发该记录吗？", MSGBOXTITLE, MessageBoxButtons.OKCancel) = DialogResult.OK Then
            FaxCls.InsertSendfaxResend(SRec.SelFaxFile)
        End If
    End Sub

    ''' <summary>
    ''' Opens the forward form modally and centred. The menu item below does the same.
    ''' </summary>
    Private Sub tsbForwardSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbForwardSend.Click
        frmForwardFax.StartPosition = FormStartPosition.CenterScreen
        frmForwardFax.ShowDialog()
    End Sub

    ''' <summary>
    ''' The record's number reaches the address-book form through Gv.NewNum, because the default
    ''' form instance is shown without arguments.
    ''' </summary>
    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Gv.NewNum = Me.NewNum
        frmUserbook.StartPosition = FormStartPosition.CenterScreen
        frmUserbook.ShowDialog()
    End Sub


    Private Sub 转发ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiForwardsend.Click
        frmForwardFax.StartPosition = FormStartPosition.CenterScreen
        frmForwardFax.ShowDialog()

    End Sub

    ''' <summary>
    ''' Does the same as ToolStripButton6_Click.
    ''' </summary>
    Private Sub 添加到通讯录ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiNote.Click
        Gv.NewNum = Me.NewNum
        frmUserbook.StartPosition = FormStartPosition.CenterScreen
        frmUserbook.ShowDialog()
    End Sub

    Private Sub Panel3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel3.Paint

    End Sub

    ''' <summary>
    ''' Performs the same soft delete as tsmDelete_Click. The two carry identical statements, so any
    ''' change belongs in both.
    ''' </summary>
    Private Sub tsbDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDelete.Click
        Dim SqlStr As String

        If SRec.SelType = "send" Or SRec.SelType = "voice" Then
            ' Single quotes in the file name are doubled so the value stays one SQL string
            ' literal; for example, a'b becomes a''b.
            SqlStr = "update sendfax set delete_mark=1 where fax_file='" & Replace(SRec.SelFaxFile, "'", "''") & "'"
            DbCls.OperateBySQL(Gv.dbConn, SqlStr)
            ' IIf picks the main window's list name: "voice" refreshes "sendvoice" and "send"
            ' refreshes "sendfax".
            frmMDIMain.RefNodeAndList(IIf(SRec.SelType = "voice", "sendvoice", "sendfax"))
        Else
            SqlStr = "update recvfax set delete_mark=1 where fax_file='" & Replace(SRec.SelFaxFile, "'", "''") & "'"
            DbCls.OperateBySQL(Gv.dbConn, SqlStr)
            frmMDIMain.RefNodeAndList("recvfax")
        End If

        Me.Close()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FrmMSendFaxInfo.StartPosition = FormStartPosition.CenterScreen
        FrmMSendFaxInfo.ShowDialog()
    End Sub

    Private Sub listView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listView1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Opens the per-row list for send records. Load shows this button only when the file has
    ''' several rows.
    ''' </summary>
    Private Sub tsbDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDetail.Click
        FrmMSendFaxInfo.StartPosition = FormStartPosition.CenterScreen
        FrmMSendFaxInfo.ShowDialog()
    End Sub


    ''' <summary>
    ''' Only "send" and "recv" change the toolbar here. For "send", the detail button and
    ''' address-book item are left to Load, which decides by row count. "voice" keeps the designer
    ''' defaults apart from what Load sets.
    ''' </summary>
    Private Sub SetToolsVisible(ByVal selectName As String)
        ' For "send", resend controls are shown and forward controls hidden. For "recv" it is the
        ' reverse, and the detail button is also hidden and the address-book item shown.
        If selectName = "send" Then
            ToolStripSeparator12.Visible = True
            tsbResend.Visible = True

            ToolStripSeparator13.Visible = False
            tsbForwardSend.Visible = False
            tsmiForwardsend.Visible = False
            tsmiResend.Visible = True
        ElseIf selectName = "recv" Then
            ToolStripSeparator12.Visible = False
            tsbResend.Visible = False

            ToolStripSeparator13.Visible = True
            tsbForwardSend.Visible = True
            tsmiForwardsend.Visible = True
            tsmiResend.Visible = False

            ToolStripSeparator14.Visible = False
            tsbDetail.Visible = False
            tsmiNote.Visible = True
        ElseIf selectName = "voice" Then
            '语音留言
        End If

    End Sub

End Class

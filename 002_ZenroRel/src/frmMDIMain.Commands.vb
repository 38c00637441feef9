' Handles the main window's menu, toolbar, tray-icon and timer events: it opens the settings and
' contact dialogs, sorts and restyles the file list, and acts on the fax record selected in the
' list. The selected tree node's Name picks the fax kind by substring ("send", "recv", "voice",
' "del"), and the first selected list row's Tag gives the fax file name. These values fill SRec
' for the viewer and forward dialogs, build file paths, and drive delete_mark updates in the
' recvfax and sendfax tables through DbCls.OperateBySQL, after which RefNodeAndList reloads the
' tree and list. A timer copies FaxCls progress text into the status bar and blinks the tray icon
' while Gv.NewRecvFlag is set. Minimising hides the window, and the tray icon brings it back.
' Background workers run the SmartPrinter setup program and delete aged backup and temp files.
Imports VelnoRex.BLL
Imports ZenroRel.basZenroRel
Imports System.Collections.Generic
Imports System.Data.OleDb
Imports System.IO
Imports System.IO.Ports
Imports System.Xml
Imports Fax99XML

Partial Public Class frmMDIMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' File list that DirectoryTreeViewOnAfterSelect fills with the selected folder's files;
    ''' MenuOnViewSelect sets its View.
    ''' </summary>
    Private flvFiles As FileListView
    ''' <summary>
    ''' The view-style menu item that is currently checked; MenuOnViewSelect dereferences it before
    ''' replacing it, so it has to hold an item before the first view switch.
    ''' </summary>
    Private mivChecked As MenuItemView
    ''' <summary>
    ''' Index of the column last used for sorting; it starts at 0, so a first click on column 0
    ''' toggles the existing Sorting instead of resetting it to ascending.
    ''' </summary>
    Private sortColumn As Integer

    Private Sub ToolsAccountToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmUserInfo.StartPosition = FormStartPosition.CenterScreen
        frmUserInfo.ShowDialog()
    End Sub

    Private Sub ToolsAccountToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmUserInfo.StartPosition = FormStartPosition.CenterScreen
        frmUserInfo.ShowDialog()
    End Sub

    Private Sub ToolsAddressBookToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmUserbook.StartPosition = FormStartPosition.CenterScreen
        frmUserbook.ShowDialog()
    End Sub

#Region "Methods"
    Private Sub AddExplorerStyleViewer()


    End Sub

    ' Handle a click on a ColumnHeader to sort the ListView.
    Private Sub listView1_ColumnClick(ByVal o As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles listView1.ColumnClick
        ' Determine whether the column is the same as the last column
        ' clicked.
        If e.Column <> sortColumn Then
            '' Set the sort column to the new column.
            sortColumn = e.Column
            '' Set the sort order to ascending by default.
            listView1.Sorting = Windows.Forms.SortOrder.Ascending
        Else
            ' Determine is what the last sort order was and change
            ' it
            If listView1.Sorting = Windows.Forms.SortOrder.Ascending Then
                ' A repeat click on the same column flips the order: Ascending becomes Descending,
                ' and Descending or None becomes Ascending; e.g. clicking column 2 twice gives
                ' ascending, then descending.
                listView1.Sorting = Windows.Forms.SortOrder.Descending
            Else
                ' The comparer assigned next takes the column and the order just chosen, and
                ' setting ListViewItemSorter makes the ListView re-sort at once.
                listView1.Sorting = Windows.Forms.SortOrder.Ascending
            End If
        End If
        ' Call the sort method to manually sort.
        listView1.ListViewItemSorter = New ListViewItemComparer(e.Column, listView1.Sorting)
    End Sub

    ' Add files to the list view when a node is selected.
    Public Sub DirectoryTreeViewOnAfterSelect(ByVal obj As Object, ByVal tvea As System.Windows.Forms.TreeViewEventArgs)
        ' The directory tree passes False here, while tvwMain_GotFocus passes True, so focus on
        ' either tree decides which display ChangeDisplay sets up.
        ChangeDisplay(False)
        Dim count As Integer
        ' ShowFiles lists the folder named by the node's FullPath and returns how many items it
        ' added; that count goes into the label below.
        count = flvFiles.ShowFiles(tvea.Node.FullPath)
        ' Doubled backslashes in the path are collapsed to single ones before display, giving text
        ' such as "文件夹：C:\Fax，12个项目".
        lblFileInfo.Text = "文件夹：" & GeCls.StrChangeStrCharToChar(tvea.Node.FullPath, "\\", "\") & "，" & count.ToString & "个项目"
    End Sub

    Public Sub DirectoryTreeViewOnGotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ChangeDisplay(False)
    End Sub

    ' Switch the view style of the viewer.
    Public Sub MenuOnViewSelect(ByVal obj As Object, ByVal ea As System.EventArgs)

        ' Uncheck the previously checked view style.
        mivChecked.Checked = False

        ' Set the checked style.
        mivChecked = CType(obj, MenuItemView)
        ' The new item is checked only after the old one was cleared, so exactly one style item is
        ' checked; its View is then copied to both flvFiles and listView1.
        mivChecked.Checked = True

        ' Set the view style of the FileListView.
        flvFiles.View = mivChecked.View
        listView1.View = mivChecked.View
    End Sub

#End Region

    ''' <summary>
    ''' Holds viewer state for an image as public fields only: current frame and frame totals, page
    ''' number, drag start/finish points, file path parts, the Graphics and Image in use, and
    ''' save/edit/delete flags.
    ''' </summary>
    Private Class clsTifView

        Public curF As Integer
        ''' <summary>
        ''' A new instance starts unsaved and unedited, with isDelete set to True.
        ''' </summary>
        Public ifSaved As Boolean = False
        Public finishX As Integer
        Public finishY As Integer
        Public startX As Integer
        Public startY As Integer
        Public up As Point
        Public down As Point
        Public strFilePath As String
        Public strPath As String
        Public strFileName As String
        Public g As Graphics
        Public totFrame As Integer
        Public frameCount As String
        Public pageNo As Integer
        Public objImage As Image
        Public isDelete As Boolean = True
        Public isEdit As Boolean = False
    End Class


    Private Sub tvwMain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvwMain.Click

    End Sub

    Private Sub tvwMain_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvwMain.GotFocus
        ' Gaining focus on the fax tree passes True, the opposite of the directory tree handlers.
        ChangeDisplay(True)

    End Sub

    Private Sub btnOpenImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenImage.Click, ViewOpenToolStripMenuItem.Click
        Try
            ' Does nothing unless the image box is showing. The displayed file is opened with its
            ' default program, and failures are ignored.
            If picImage.Visible = False Then
                Exit Sub
            End If

            Dim myProcess As Process = System.Diagnostics.Process.Start(Gv.DispTifName)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnFit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFit.Click, ViewFitToolStripMenuItem.Click
        Try
            If picImage.Visible = False Then
                Exit Sub
            End If

            ' Fit acts only while picImage is shown; picBoxSize does the resizing, and any error
            ' it raises is swallowed.
            picBoxSize()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LargeIconToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LargeIconToolStripMenuItem.Click
        ' Large mode uses 32-pixel images with a fixed strip height of 51; small mode uses 16
        ' pixels and 35. The heights are set by hand to match each image size.
        ToolStrip.ImageScalingSize = New Size(32, 32)
        ToolStrip.Height = 51


    End Sub

    Private Sub SmallIconToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SmallIconToolStripMenuItem.Click
        ToolStrip.ImageScalingSize = New Size(16, 16)
        ToolStrip.Height = 35

    End Sub

    Private Sub SetForwardMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Gv.TabPages selects the tab that frmSystemSet opens on. This file uses 1 for forwarding,
        ' 2 for receiving, 5 and 6 for the other entries.
        Gv.TabPages = 1
        frmSystemSet.StartPosition = FormStartPosition.CenterScreen
        frmSystemSet.ShowDialog()
    End Sub


    Private Sub SetRecvMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetRecvMenuItem.Click
        Try
            Gv.TabPages = 2
            frmSystemSet.StartPosition = FormStartPosition.CenterScreen
            frmSystemSet.ShowDialog()
            ' SetConnInterval runs only after the modal dialog returns, so it reads whatever the
            ' dialog saved.
            SetConnInterval()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SetMailboxMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetMailboxMenuItem.Click
        Dim frm As New frmUserSet
        ' Mailbox and blacklist settings share frmUserSet; OperateType 2 and 1 choose which list
        ' the form edits.
        frm.OperateType = 2
        frm.ShowDialog()
    End Sub

    Private Sub SetBlackMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetBlackMenuItem.Click
        Dim frm As New frmUserSet
        frm.OperateType = 1
        frm.ShowDialog()
    End Sub

    Private Sub 发送接收ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendRecvItem.Click
        Try
            ' ConnNow is set before the refresh, so it stays 1 even when no node is selected and
            ' reading SelectedNode.Name throws; that exception is swallowed.
            Gv.ConnNow = 1
            RefNodeAndList(tvwMain.SelectedNode.Name)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Toolbar twin of the send/receive menu item, with the same order of steps.
    ''' </summary>
    Private Sub ToolStripButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            Gv.ConnNow = 1
            RefNodeAndList(tvwMain.SelectedNode.Name)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Static locals keep their values between ticks; unflag records which icon was shown last,
        ' so the next tick shows the other one.
        Static unflag As Boolean
        Static flag As Boolean
        Try
            ' The send and receive progress (clsZenroRel.ThreadFaxShowMessage).
            ToolStatusDisp(FaxCls.m_thefax_MsgStr)
            ' A non-empty fax number from UserInfo is copied into Gv.Caller_num on every tick.
            If UserInfo.FaxNum.Length > 0 Then
                Gv.Caller_num = UserInfo.FaxNum
            End If

            ' While a new fax is pending, each tick swaps between the underline and online icons,
            ' so the tray icon blinks at the timer interval; the blinking ends once
            ' NotifyIcon1_MouseDoubleClick clears the flag.
            If Gv.NewRecvFlag = True Then
                If unflag = True Then
                    NotifyIcon1.Icon = New Icon(LOGO_PATH & LOGO_UNDERLINE)
                    unflag = False
                Else
                    NotifyIcon1.Icon = New Icon(LOGO_PATH & LOGO_ONLINE)
                    unflag = True
                End If
                NotifyIcon1.Text = "接收到新的传真"
            Else
                ' With no pending fax, the icon stays on the online image and the tooltip shows
                ' the product name.
                NotifyIcon1.Icon = New Icon(LOGO_PATH & LOGO_ONLINE)
                NotifyIcon1.Text = PRODUCT_NAME
            End If
            If unflag Then Exit Sub
        Catch ex As Exception
            ' After any error both statics are reset to False, so the next blinking tick starts
            ' with the online icon.
            flag = False
            unflag = False
        End Try
    End Sub

    Private Sub btnReSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' RetSend is raised before frmNewSendFax opens, so the form sees it while it loads as a
        ' resend.
        Gv.RetSend = True
        frmNewSendFax.ShowDialog()
    End Sub

    Private Sub frmMDIMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Minimising removes the window from view; the tray icon's double-click or the
        ' MuntIconReturn menu item shows it again.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.Hide()
        End If
    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        ' Clearing NewRecvFlag here stops the tray icon from blinking on the next Timer1 tick.
        Gv.NewRecvFlag = False
        Me.ShowInTaskbar = True
        ' Mono takes a window hidden while minimised for minimised still, and Resize would hide it
        ' again as it shows: the window manager restores it first, and the tool strips, left
        ' unpainted while it was hidden, paint again.
        Me.WindowState = FormWindowState.Normal
        Do While Me.WindowState = FormWindowState.Minimized : Application.DoEvents() : Loop
        Me.Show()
        Me.Refresh()
    End Sub

    Private Sub StripMenuItemdel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StripMenuItemdel.Click
        Dim name As String = ""
        Dim namesend As String
        Dim ListSendCount As Integer
        Dim UpdateSql As String
        Dim iCheck As Integer
        Dim temptype As Integer
        ' A node name containing "del" means the trash is selected, so deletion is permanent
        ' (delete_mark 2) instead of a move to the trash (delete_mark 1).
        If InStr(tvwMain.SelectedNode.Name, "del") <> 0 Then
            iCheck = 1 '彻底删除
        Else
            iCheck = 0
        End If
        ' These checks run in order and a later match overrides an earlier one; e.g. a name
        ' containing both "send" and "voice" ends with temptype 2 and the send folder.
        If InStr(tvwMain.SelectedNode.Name, "recv") <> 0 Then
            namesend = "\faxdir\recv\"
            temptype = 1
        End If
        If InStr(tvwMain.SelectedNode.Name, "send") <> 0 Then
            namesend = "\faxdir\send\"
            temptype = 0
        End If
        If InStr(tvwMain.SelectedNode.Name, "voice") <> 0 Then
            namesend = "\faxdir\send\"
            temptype = 2
        End If
        ListSendCount = listView1.SelectedItems.Count
        ' With nothing selected the method returns before asking for confirmation.
        If ListSendCount = 0 Then
            Return
        End If


        Dim item As ListViewItem = listView1.SelectedItems(0)

        ' Gv.DispTifName is built from the executable path as trimmed by GeCls.StrGetLastStrInStr,
        ' plus the kind's folder and the first selected row's Tag.
        name = Application.ExecutablePath
        name = GeCls.StrGetLastStrInStr(name, "", "\")
        Gv.DispTifName = name + namesend + listView1.SelectedItems(0).Tag.ToString()

        Dim strMsg As String
        Dim iret As MsgBoxResult
        Dim strsql As String
        strMsg = "确认删除记录?"
        If iCheck = 1 Then
            strMsg = "确认永久删除记录?"
        End If
        ' DefaultButton2 makes No the default, so pressing Enter cancels the deletion.
        iret = MsgBox(strMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "提示")
        If iret <> MsgBoxResult.Yes Then Return
        Dim i As Integer

        ' Every selected row is marked, not only the first. Each Tag has its single quotes doubled
        ' and is matched with LIKE '%tag%', so any record whose fax_file contains the tag is
        ' updated. temptype 0 and 2 both update sendfax.
        For i = 0 To listView1.Items.Count - 1 Step 1
            If listView1.Items(i).Selected = True Then
                If iCheck = 1 Then
                    If temptype = 1 Then
                        strsql = "update recvfax set delete_mark=2 where fax_file like '%" + listView1.Items(i).Tag.ToString().Replace("'", "''") + "%'"
                        DbCls.OperateBySQL(Gv.dbConn, strsql)
                    Else
                        strsql = "update sendfax set delete_mark=2 where fax_file like '%" + listView1.Items(i).Tag.ToString().Replace("'", "''") + "%'"
                        DbCls.OperateBySQL(Gv.dbConn, strsql)
                    End If
                Else
                    If temptype = 1 Then
                        strsql = "update recvfax set delete_mark=1 where fax_file like '%" + listView1.Items(i).Tag.ToString().Replace("'", "''") + "%'"
                        DbCls.OperateBySQL(Gv.dbConn, strsql)
                    Else
                        strsql = "update sendfax set delete_mark=1 where fax_file like '%" + listView1.Items(i).Tag.ToString().Replace("'", "''") + "%'"
                        DbCls.OperateBySQL(Gv.dbConn, strsql)
                    End If
                End If
            End If
        Next

        ' Only the table for the deleted kind is reloaded: recvfax, sendfax or sendvoice.
        If temptype = 1 Then
            RefNodeAndList("recvfax")
        End If

        If temptype = 0 Then
            RefNodeAndList("sendfax")
        End If
        If temptype = 2 Then
            RefNodeAndList("sendvoice")
        End If
    End Sub

    Private Sub StripMenuItemRef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StripMenuItemRef.Click, ViewRefreshToolStripMenuItem.Click
        ' An empty name asks RefNodeAndList to refresh without naming a specific node.
        RefNodeAndList("")
    End Sub
    Private Sub HelpAboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpAboutToolStripMenuItem.Click
        AboutBox.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        AboutBox.ShowDialog()
    End Sub


    Private Sub StripMenuItemRet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StripMenuItemRet.Click
        ' Forwarding knows only two kinds: any node name containing "send" counts as send, and
        ' everything else, including trash nodes, counts as recv.
        If InStr(tvwMain.SelectedNode.Name, "send") <> 0 Then
            SRec.SelType = "send"
        Else
            SRec.SelType = "recv"
        End If
        Dim ListSendCount As Integer
        Dim item1 As ListViewItem
        ListSendCount = listView1.SelectedItems.Count
        If ListSendCount = 0 Then Return
        item1 = listView1.SelectedItems(0)
        ' Only the first selected row is forwarded, even when several are selected.
        SRec.SelFaxFile = listView1.SelectedItems(0).Tag.ToString()
        frmForwardFax.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        frmForwardFax.ShowDialog()
    End Sub

    Private Sub ShowNewForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click, FileNewToolStripMenuItem.Click
        ' Passing Me makes the main window the dialog's owner.
        frmNewSendFax.ShowDialog(Me)
    End Sub
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Try
            Gv.TabPages = 6
            frmSystemSet.StartPosition = FormStartPosition.CenterScreen
            frmSystemSet.ShowDialog()
            SetConnInterval()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The list's double-click shares this handler; SRec is filled first, and the viewer opens only
    ''' when a row is selected.
    ''' </summary>
    Private Sub ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem.Click, listView1.MouseDoubleClick
        Try
            SetSelRecord()
            If listView1.SelectedItems.Count > 0 Then
                FrmMDIView.StartPosition = FormStartPosition.CenterScreen
                FrmMDIView.ShowDialog(Me)
            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' SRec names the selected fax for the viewer and the note: its type by the tree node, its file
    ''' by the first selected row.
    ''' </summary>
    Private Sub SetSelRecord()
        If InStr(tvwMain.SelectedNode.Name, "send") <> 0 Then
            SRec.SelType = "send"
        Else
            SRec.SelType = "recv"
        End If
        ' A "voice" node overrides the send/recv choice made just above.
        If InStr(tvwMain.SelectedNode.Name, "voice") <> 0 Then SRec.SelType = "voice"
        If listView1.SelectedItems.Count > 0 Then SRec.SelFaxFile = listView1.SelectedItems(0).Tag.ToString()
    End Sub
    ''' <summary>
    ''' The personal-info menu item and PrintToolStripButton both open frmUserInfo.
    ''' </summary>
    Private Sub 个人信息ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 个人信息ToolStripMenuItem.Click, PrintToolStripButton.Click
        frmUserInfo.ShowDialog()


    End Sub
    Private Sub StripMenuItemHw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        runhw()

    End Sub
    Private Sub MuntIconReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MuntIconReturn.Click
        ' Reuses the tray double-click restore with a Nothing argument, which that handler never
        ' reads, then maximises the window.
        NotifyIcon1_MouseDoubleClick(sender, Nothing)
        Me.WindowState = FormWindowState.Maximized
    End Sub
    Private Sub menuItemExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemExit.Click
        Try
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ToolStripMenuItemexit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemexit.Click
        Try
            Me.Close()
        Catch ex As Exception

        End Try

    End Sub
    Private Sub ToolSignFaxStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolSignFaxStripMenuItem.Click, OpenToolStripButton.Click
        DispWeb("hwsp")
        Exit Sub


    End Sub

    Public Sub runhw()


        Dim filename As String = ""
        ' runhw.exe starts without a file argument when nothing is selected, when the node is a
        ' voice node, or when the node name contains neither "send" nor "recv".
        If listView1.SelectedItems.Count = 0 Then
            filename = ""
        Else
            If InStr(tvwMain.SelectedNode.Name, "send") <> 0 Then
                SRec.SelType = "send"
                ' The file path is Gv.SysFilePath plus the send or recv folder plus the first
                ' selected row's Tag.
                filename = Gv.SysFilePath + "\send\" + listView1.SelectedItems(0).Tag.ToString()
            End If
            If InStr(tvwMain.SelectedNode.Name, "recv") <> 0 Then
                filename = Gv.SysFilePath + "\recv\" + listView1.SelectedItems(0).Tag.ToString()
            End If
            If InStr(tvwMain.SelectedNode.Name, "voice") <> 0 Then
                filename = ""
            End If
        End If
        ' The exe path and the file are each wrapped in quotes so paths with spaces stay single
        ' arguments. Wait False makes Shell return at once instead of waiting for runhw.exe.
        Shell("""" & Gv.SysApppath & "\runhw.exe"" " & If(filename = "", "", """" & filename & """"), AppWinStyle.NormalFocus, False, -1)

    End Sub

    Private Sub ToolStripMenuItemRdLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemRdLogin.Click
        FrmLogin.StartPosition = FormStartPosition.CenterScreen
        FrmLogin.ShowDialog() '读卡器登录

    End Sub
    '更新备注
    Private Sub 添加备注ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加备注ToolStripMenuItem.Click
        Try
            ' A fresh FrmRecvDes is created on each click, unlike the default-instance dialogs
            ' used elsewhere in this file.
            Dim frm As New FrmRecvDes
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub HelpTocToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpTocToolStripMenuItem.Click
        Try
            ' Help.chm is taken from the application folder and opened with its associated viewer;
            ' any failure shows a message box.
            Dim myProcess As Process = System.Diagnostics.Process.Start(Gv.SysApppath + "\Help.chm")

        Catch ex As Exception
            MsgBox("打开帮助文件失败！")

        End Try


    End Sub

    Private Sub WebBrowser2_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser2.DocumentCompleted

    End Sub

    Private Sub ToolStripButton3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Try
            frmUserbook.StartPosition = FormStartPosition.CenterScreen
            frmUserbook.ShowDialog()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub 通讯录ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 通讯录ToolStripMenuItem.Click
        Try
            frmUserbook.StartPosition = FormStartPosition.CenterScreen
            frmUserbook.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ContextMenuStripicon_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStripicon.Opening

    End Sub

    Private Sub HelpToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripButton.Click
        Try
            Dim myProcess As Process = System.Diagnostics.Process.Start(Gv.SysApppath + "\Help.chm")

        Catch ex As Exception
            MsgBox("打开帮助文件失败！")

        End Try
    End Sub

    Private Sub ToolStripMenuItemproserver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemproserver.Click
        Try
            ' Opens the settings dialog on tab 5, then reapplies the connection interval.
            Gv.TabPages = 5
            frmSystemSet.StartPosition = FormStartPosition.CenterScreen
            frmSystemSet.ShowDialog()
            SetConnInterval()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Butret180_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butret180.Click
        Try
            ' RotateFlip changes the Bitmap itself; it is reassigned and refreshed so the picture
            ' box repaints. With no image loaded, the call throws and the exception is swallowed.
            Dim image As Bitmap = CType(picImage.Image, Bitmap)
            image.RotateFlip(RotateFlipType.Rotate180FlipNone)
            picImage.Image = image
            picImage.Refresh()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Butret90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butret90.Click
        Try
            Dim image As Bitmap = CType(picImage.Image, Bitmap)
            image.RotateFlip(RotateFlipType.Rotate90FlipNone)
            picImage.Image = image
            picImage.Refresh()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Timer1_Tick calls this on every tick with the fax progress text.
    ''' </summary>
    Public Sub ToolStatusDisp(ByVal str As String)
        ToolStripStatusLabel1.Text = str
    End Sub

    Private Sub tsmiSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSetup.Click
        Try
            ' IsBusy is checked first because RunWorkerAsync throws if the worker is already
            ' running, so a second click during setup does nothing.
            If bgwSmartPrinter.IsBusy = False Then
                bgwSmartPrinter.RunWorkerAsync()

            End If
        Catch ex As Exception
            MessageBox.Show("安装/卸载失败 ！", MSGBOXTITLE, MessageBoxButtons.OK)
        End Try
    End Sub

    Private Sub bgwSmartPrinter_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwSmartPrinter.DoWork
        ' Wait True blocks the worker thread until the setup program exits, so RunWorkerCompleted
        ' runs only after installation has finished.
        Shell(Gv.SysApppath + "\setupsmartprint.exe", AppWinStyle.NormalFocus, True, -1)
    End Sub

    Private Sub bgwSmartPrinter_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwSmartPrinter.RunWorkerCompleted
        Try
            ' After setup, the desktop SmartPrinter shortcut and the SmartPrinter Start-menu
            ' folder are removed, and FaxCls.WritePrintIni writes the printer settings.
            Dim strLink As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) + "\SmartPrinter.lnk"
            If IO.File.Exists(strLink) = True Then
                IO.File.Delete(strLink)
            End If
            strLink = Environment.GetFolderPath(Environment.SpecialFolder.Programs) + "\SmartPrinter\"
            If IO.Directory.Exists(strLink) = True Then
                IO.Directory.Delete(strLink, True)
            End If
            FaxCls.WritePrintIni()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub tmrU_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrU.Tick
        Try
            ' On a removable-disk carrier, a missing application folder makes every process named
            ' ZenroRel or Fla be killed, this one included.
            If CurCarrier = Carrier.UDisk Then
                If IO.Directory.Exists(Gv.SysApppath + "\") = False Then
                    Dim faxprocess() As Process = Process.GetProcessesByName("ZenroRel")
                    Dim j As Integer = 0

                    For j = 0 To faxprocess.Length - 1
                        faxprocess(j).Kill()
                    Next
                    faxprocess = Process.GetProcessesByName("Fla")
                    For j = 0 To faxprocess.Length - 1
                        faxprocess(j).Kill()
                    Next
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub bgwDelFiles_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwDelFiles.DoWork
        Try
            Dim allfiles() As String
            Dim sFile As String
            Dim fi As IO.FileInfo

            '备份文件夹
            allfiles = Directory.GetFiles(basZenroRel.Gv.SysFilePath + "\sendb\")
            For Each sFile In allfiles
                fi = New IO.FileInfo(sFile)
                If fi.CreationTime.AddMonths(1) < Date.Now() Then
                    fi.Delete()
                End If

            Next

            '临时文件夹
            allfiles = Directory.GetFiles(basZenroRel.Gv.SysFilePath + "\temp\")
            For Each sFile In allfiles
                fi = New IO.FileInfo(sFile)
                ' Temp files are deleted once they are more than one day old by creation time.
                If fi.CreationTime.AddDays(1) < Date.Now() Then
                    fi.Delete()
                End If

            Next

        Catch ex As Exception

        End Try
    End Sub


    Private Sub tsmiCost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCost.Click
        Try
            Dim strUrl As String = ""
            Dim xmlDoc As XmlDocument = New XmlDocument
            Dim payUrlNode As XmlNode = Nothing
            ' The PayUrl node of Config/SystemConfig.xml is opened with its default handler; if
            ' the node is missing nothing happens, and load errors are swallowed.
            xmlDoc.Load(Application.StartupPath & "/Config/SystemConfig.xml")
            If xmlDoc IsNot Nothing Then
                payUrlNode = xmlDoc.SelectSingleNode("Configuration/PayUrl")
                If Not payUrlNode Is Nothing Then
                    Dim myProcess As Process = System.Diagnostics.Process.Start(payUrlNode.InnerText)
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripMenuItemDropDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemDropDel.Click
        ' Emptying the trash deletes its faxes for good (delete_mark 2).
        If MsgBox("确认清空垃圾箱?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "提示") <> MsgBoxResult.Yes Then Return
        ' Only recvfax rows already in the trash (delete_mark 1) become permanently deleted (2);
        ' the tree and list are then refreshed.
        DbCls.OperateBySQL(Gv.dbConn, "update recvfax set delete_mark=2 where delete_mark=1")
        RefNodeAndList("")
    End Sub
End Class

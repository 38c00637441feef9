''' <summary>
''' Builds and submits outgoing fax jobs from a form where the user picks recipients, attaches up to
''' five documents and optionally adds header, footer and cover-page fields plus an immediate or
''' scheduled send time. The four toolbar handlers pass a mode to SetReceiverType, which shows the
''' matching recipient control and clears the old input, then store the same mode in NowOp, which
''' later drives validation and job building. Attached files are copied into the sendb folder under
''' Gv.SysFilePath when added, and the list view holds only their short names. On send,
''' CmdSend_Click runs the time, size and field checks, makes per-job renamed copies of every
''' attachment, writes one record per job through FaxCls, and, when Gv.CanServer is set, triggers
''' FaxXml.Sendfax before closing. Load sets mode 0 before InitAddr fills the contact, group and
''' batch lists from the database.
''' </summary>
Public Class frmNewSendFax
    ''' <summary>
    ''' One flag per receiver mode, indexes 0 to 3; SetReceiverType sets exactly one of them and
    ''' mirrors all four onto the toolbar buttons' checked state.
    ''' </summary>
    Dim TargetCheckStatus(3) As Boolean
    ''' <summary>
    ''' Set only by the toolbar handlers and by Load. ValidateInput, CmdSend_Click and the
    ''' cover-page layout handler read it.
    ''' </summary>
    Dim NowOp As Integer
    '0->传真号码 1->收件人 2->收件组 3->群发组（从批量录入表导入）
    Dim KeyLineNum As String = ""

    Private Sub ButtonAddFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddFiles.Click
        Dim vItem As ListViewItem
        Dim openDialog As New OpenFileDialog()
        Dim shortname As String
        Dim ext As String
        ' A new item is built on every click, so no item is reused across additions; it is only
        ' added to the list once the file type and the name check both pass.
        vItem = New ListViewItem
        shortname = ""
        ext = ""
        Try
            openDialog.Filter = "所有文件(*.*)|*.*|文本文件(*.txt)|*.txt|写字板文件(*.rtf)|*.rtf|Word文档(*.doc)|*.doc|Excel电子表格(*.xls)|*.xls|PowerPoint演示(*.ppt)|*.ppt|PDF文件(*.pdf)|*.pdf|图像文件(*.tif;*.bmp;*.jpg;*.gif;*.png;*.tiff)|*.tif;*.bmp;*.jpg;*.gif;*.png;*.tiff"
            openDialog.Title = "选择传真文件"
            If openDialog.ShowDialog() = DialogResult.OK Then
                Dim flname As String = openDialog.FileName
                ' shortname and ext start empty and are read only after these two calls, so the
                ' calls are what give them their values. An ext that matches no case, including an
                ' empty one, falls into Case Else and nothing is copied.
                flname = GeCls.StrGetLastStrInStr(flname, shortname, "\")
                GeCls.StrGetLastStrInStr(shortname, ext, ".")
                ' The image index picks the icon shown for the file in ListViewFaxFile; txt and
                ' rtf share index 0, and all six image types share index 5.
                Select Case ext.ToLower
                    Case "txt", "rtf"
                        vItem.ImageIndex = 0
                    Case "doc"
                        vItem.ImageIndex = 1
                    Case "xls"
                        vItem.ImageIndex = 2
                    Case "ppt"
                        vItem.ImageIndex = 3
                    Case "pdf"
                        vItem.ImageIndex = 4
                    Case "tif", "bmp", "jpg", "gif", "png", "tiff"
                        vItem.ImageIndex = 5
                    Case Else
                        MessageBox.Show("系统不支持该文件格式！", MSGBOXTITLE, MessageBoxButtons.OK)
                        Exit Sub
                End Select
                ' A name clash is refused only when the file already sits in sendb and is also
                ' listed. A file left in sendb but not listed is overwritten by the copy below,
                ' because CopyFile is called with overwrite set to True.
                If My.Computer.FileSystem.FileExists(Gv.SysFilePath & "\sendb\" & shortname) Then
                    For i As Integer = 0 To ListViewFaxFile.Items.Count - 1
                        If ListViewFaxFile.Items(i).Text = shortname Then
                            MessageBox.Show("已有待发送的同名文件存在，请更名后重新加入!", MSGBOXTITLE, MessageBoxButtons.OK)
                            Exit Sub
                        End If
                    Next
                End If
                My.Computer.FileSystem.CopyFile(openDialog.FileName, Gv.SysFilePath & "\sendb\" & shortname, True)
                vItem.Text = shortname
                ListViewFaxFile.Items.Add(vItem)
                If ListViewFaxFile.Items.Count > 0 Then
                    ButtonDelFiles.Enabled = True
                    ' Five files is the cap: the add button turns off on the fifth and
                    ' ButtonDelFiles_Click turns it back on once the count drops below five.
                    If ListViewFaxFile.Items.Count = 5 Then
                        ButtonAddFiles.Enabled = False
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, MSGBOXTITLE, MessageBoxButtons.OK)
        End Try

    End Sub

    Private Sub ButtonDelFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelFiles.Click
        Try
            ' After the message the method goes on, but with nothing selected the loop below has
            ' no iterations.
            If ListViewFaxFile.SelectedItems Is Nothing Or ListViewFaxFile.SelectedItems.Count = 0 Then
                MessageBox.Show("请选择要删除的文件！", MSGBOXTITLE, MessageBoxButtons.OK)
            End If
            ' Walks the selection backwards because each Remove shrinks SelectedItems; counting up
            ' would skip items and run past the end.
            For i As Integer = ListViewFaxFile.SelectedItems.Count - 1 To 0 Step -1
                ' The sendb copy is deleted before the list item is removed. If the delete throws,
                ' the item stays listed and the remaining selected items are not processed.
                My.Computer.FileSystem.DeleteFile(Gv.SysFilePath & "\sendb\" & ListViewFaxFile.SelectedItems.Item(i).Text)
                ListViewFaxFile.SelectedItems.Item(i).Remove()
                If ListViewFaxFile.Items.Count < 5 Then
                    ButtonAddFiles.Enabled = True
                End If
                If ListViewFaxFile.Items.Count = 0 Then
                    ButtonDelFiles.Enabled = False
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, MSGBOXTITLE, MessageBoxButtons.OK)
        End Try

    End Sub
    Private Sub CmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSend.Click, ToolStripButtonSendFax.Click
        Try
            Dim sendTime As String
            Dim sendStatus As Integer
            Dim PageNumSI As Integer
            Dim TotalFileLength As Double
            Dim FaxFileData As FaxFileDataStruct_Fax
            Dim GroupCounter As Integer
            Dim strName As String
            ' The send button stays disabled for the whole submission; every early exit and the
            ' catch block turn it back on and restore the cursor.
            CmdSend.Enabled = False
            Cursor = Cursors.Hand

            ' For an immediate send the day picker is reset to now; only a scheduled send is
            ' checked by CheckInput.
            If RadioButtonRightnow.Checked Then
                DateTimePickerDay.Value = System.DateTime.Now
            Else
                If CheckInput() = False Then
                    CmdSend.Enabled = True
                    Cursor = Cursors.Default
                    Exit Sub
                End If
            End If

            TotalFileLength = 0
            ' Sizes are summed from the sendb copies, not the original files. This check runs
            ' before ValidateInput, so an empty list totals 0 and passes here, then fails there.
            For i1 As Integer = 0 To ListViewFaxFile.Items.Count - 1
                TotalFileLength += clsFaxFile.GetFileSize(Gv.SysFilePath & "\sendb\" & ListViewFaxFile.Items(i1).Text)
            Next
            ' The limit is 3 MiB: a total of exactly 3,145,728 bytes gives 3 and passes, and one
            ' more byte fails.
            If TotalFileLength / (1024 * 1024) > 3 Then
                CmdSend.Enabled = True
                Cursor = Cursors.Default
                MessageBox.Show("文件总大小超过3M，提交失败!", MSGBOXTITLE, MessageBoxButtons.OK)
                Exit Sub
            End If

            strName = ""
            GroupCounter = 0
            sendStatus = 111
            PageNumSI = 0
            If ValidateInput() = False Then
                CmdSend.Enabled = True
                Cursor = Cursors.Default
                Exit Sub
            End If

            If RadioButtonRightnow.Checked Then
                ' sendTime is a String, so the Date on either branch is converted to text with the
                ' current culture before it reaches the insert calls. On the scheduled branch the
                ' picked day's date is joined with the time picker's time of day.
                sendTime = Now
            Else
                sendTime = DateTimePickerDay.Value.Date + DateTimePickerTime.Value.TimeOfDay
            End If

            FaxFileData.Caller_num = ""    ' 标识主叫号
            FaxFileData.User_id = Gv.UserId
            ' Sender comes from the header box and Receiver from the footer box; the same two
            ' boxes are passed again to every insert call below.
            FaxFileData.Sender = txtHeader.Text
            FaxFileData.Receiver = txtFooter.Text
            If CheckBox1.Checked = True Then
                ' The six cover-page fields are joined with the "$^$" separator in a fixed order,
                ' so an empty box leaves two separators side by side and later fields keep their
                ' positions, e.g. "A$^$$^$C$^$D$^$E$^$F" when the fax-number box is empty.
                FaxFileData.PageHead = TextBox1.Text & "$^$" &
                            TextBox2.Text & "$^$" &
                            TextBox3.Text & "$^$" &
                            TextBox4.Text & "$^$" &
                            TextBox5.Text & "$^$" &
                            TextBox6.Text
            Else
                FaxFileData.PageHead = ""
            End If
            FaxFileData.FilePath = Gv.SysFilePath & "\sendb\"
            Dim Savesuccess As Boolean
            Dim Addrscount As Integer = 0
            Dim numberBoxes As New List(Of TextBox)
            Dim RFax As New List(Of String)
            Dim Counter As Integer = 0
            Dim Counter2 As Integer = 0
            ' RFax gets one empty slot per job here; the loop after this fills each slot. Mode 0
            ' gives one job per visible, non-empty number box.
            If NowOp = 0 Then
                ' Jobs follow GroupBox1.Controls order, which the designer sets as txtNum2,
                ' txtNum4, txtNum3, txtNum1. Hidden boxes are skipped even if they still hold
                ' text. numberBoxes(n) and RFax(n) always describe the same job.
                For Each item As Control In GroupBox1.Controls
                    If item.Visible = True And item.Name.StartsWith("txtNum") And Len(item.Text) > 0 Then
                        RFax.Add("")
                        numberBoxes.Add(DirectCast(item, TextBox))
                    End If
                Next
            Else
                ' A single recipient or a single group is one job; for the batch mode each checked
                ' entry in clbGroupExcel becomes its own job, in checked order.
                If NowOp = 1 Or NowOp = 2 Then
                    RFax.Add("")
                ElseIf NowOp = 3 Then
                    Dim ColCounter As Integer = 0
                    For ColCounter = 0 To clbGroupExcel.CheckedItems.Count - 1
                        RFax.Add("")
                    Next
                End If
            End If
            ' Each job gets a fresh base name and its own copies of every attached file in sendb.
            ' With one file the copy is base + extension, e.g. X.doc. With several they are
            ' numbered from 1: a.doc and b.pdf become X-1.doc and X-2.pdf, which the conversion
            ' merges into X.tif.
            For i2 As Integer = 0 To RFax.Count - 1
                RFax(i2) = FaxCls.GetFaxFileName()
                FaxFileData.Fax_File = ""
                For J As Integer = 0 To ListViewFaxFile.Items.Count - 1
                    Dim Org As String
                    Org = ListViewFaxFile.Items.Item(J).Text
                    ' FileExt keeps the dot, e.g. ".pdf" from "report.v2.pdf", because it starts
                    ' at the last dot in the name.
                    Dim FileExt As String = Org.Substring(Org.LastIndexOf("."))
                    Dim NEW_FILE_NAME As String
                    If J = 0 And ListViewFaxFile.Items.Count = 1 Then
                        NEW_FILE_NAME = RFax(i2) & FileExt
                    Else
                        NEW_FILE_NAME = RFax(i2) & "-" & J + 1 & FileExt
                    End If
                    FileCopy(FaxFileData.FilePath & ListViewFaxFile.Items.Item(J).Text, FaxFileData.FilePath & NEW_FILE_NAME)
                    FaxFileData.Fax_File = FaxFileData.Fax_File & NEW_FILE_NAME & ","
                Next
                ' The comma list replaces the base name in RFax, e.g. "X-1.doc,X-2.pdf" after
                ' dropping the trailing comma. ValidateInput has already required at least one
                ' file, so the string is never empty here.
                RFax(i2) = Strings.Left(FaxFileData.Fax_File, Len(FaxFileData.Fax_File) - 1)
            Next
            ' Save results are folded so that one failed insert leaves Savesuccess False even if
            ' later inserts succeed.
            Savesuccess = False
            Counter2 = 0
            Select Case NowOp
                Case 0
                    For Counter = 0 To RFax.Count - 1
                        ' The insert is the left operand, so it runs for every job even after an
                        ' earlier failure. For results True, False, True the flag becomes True,
                        ' then False, then True AndAlso False, which is False. The first listed
                        ' file's original name is passed together with this job's comma list of
                        ' copies.
                        Savesuccess = FaxCls.InsertSendFaxByTxt(Gv.UserId, numberBoxes(Counter).Text, 1, 1, TextBoxLocalCsid.Text, txtFooter.Text, txtHeader.Text, sendStatus, FaxFileData.PageHead, Date.Now, sendTime, ListViewFaxFile.Items.Item(0).Text, RFax(Counter), PageNumSI, 1) AndAlso (Counter = 0 OrElse Savesuccess)
                    Next
                Case 1
                    ' Modes 1 and 2 hand the selected contact or group name to FaxCls as one job,
                    ' using the single comma list in RFax(0).
                    Savesuccess = FaxCls.InsertSendFaxByName(Gv.UserId, CombAddr.Text, 1, 1, TextBoxLocalCsid.Text, txtFooter.Text, txtHeader.Text, sendStatus, FaxFileData.PageHead, Date.Now, sendTime, ListViewFaxFile.Items.Item(0).Text, RFax(0), PageNumSI)
                Case 2
                    Savesuccess = FaxCls.InsertSendFaxByGroup(Gv.UserId, CombGroup.Text, 1, 1, TextBoxLocalCsid.Text, txtFooter.Text, txtHeader.Text, sendStatus, FaxFileData.PageHead, Date.Now, sendTime, ListViewFaxFile.Items.Item(0).Text, RFax(0), PageNumSI)
                Case 3
                    For Counter = 0 To RFax.Count - 1
                        ' CheckedItems(Counter) lines up with RFax(Counter) because RFax was sized
                        ' from the same checked collection.
                        Savesuccess = FaxCls.InsertSendFaxByXls(Gv.UserId, clbGroupExcel.CheckedItems(Counter).ToString, 1, 1, TextBoxLocalCsid.Text, txtFooter.Text, txtHeader.Text, sendStatus, FaxFileData.PageHead, Date.Now, sendTime, ListViewFaxFile.Items.Item(0).Text, RFax(Counter), PageNumSI) AndAlso (Counter = 0 OrElse Savesuccess)
                    Next
            End Select
            ' On failure the form stays open for another try; the per-job copies already made in
            ' sendb are not removed here.
            If Savesuccess = False Then
                CmdSend.Enabled = True
                Cursor = Cursors.Default
                MessageBox.Show("写入记录失败！", MSGBOXTITLE, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' With Gv.CanServer off, or when FaxXml.Sendfax returns False, no message appears, yet
            ' the records are already written and the form still closes below.
            If Gv.CanServer Then
                If FaxXml.Sendfax() Then
                    ' The batch mode gets its own confirmation wording; every other mode gets the
                    ' second message.
                    If NowOp = 3 And clbGroupExcel.CheckedItems.Count > 0 Then
                        MessageBox.Show("提交完成! 请到发件箱中查看!", MSGBOXTITLE, MessageBoxButtons.OK)
                    Else
                        MessageBox.Show("提交成功! 请到发件箱中查看!", MSGBOXTITLE, MessageBoxButtons.OK)
                    End If
                    ' Refreshes the main window's "sendfax" node and list so the new jobs appear
                    ' in the outbox.
                    frmMDIMain.RefNodeAndList("sendfax")
                End If
            End If
            CmdSend.Enabled = True
            Cursor = Cursors.Default
            Me.Close()
        Catch ex As Exception
            CmdSend.Enabled = True
            Cursor = Cursors.Default
            MessageBox.Show("发送出现错误：" & ex.Message, MSGBOXTITLE, MessageBoxButtons.OK)
        End Try
    End Sub

    Private Sub cmdReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReset.Click
        ' Only the list view is emptied, so files already copied into sendb stay on disk. txtNum2
        ' to txtNum4, the contact and group boxes and the batch checks keep their values.
        txtNum1.Text = ""
        txtFooter.Text = ""
        txtHeader.Text = ""
        ListViewFaxFile.Items.Clear()
        TextBoxLocalCsid.Text = ""
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        ButtonAddFiles.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns False after showing the first problem found, so the user sees one message per
    ''' attempt. The number boxes checked depend on NowOp, and any exception also gives False, with
    ''' no message.
    ''' </summary>
    Private Function ValidateInput() As Boolean
        Try
            Select Case NowOp
                Case 0
                    If txtNum1.Text = "" Then
                        MessageBox.Show("请填写传真号码！", MSGBOXTITLE, MessageBoxButtons.OK)
                        Return False
                    End If
                    ' txtNum1 is required in mode 0; the other three boxes count only when visible
                    ' and non-empty, which is the same filter CmdSend_Click uses to build jobs.
                    If Len(txtNum1.Text) > 0 And Not ClsCommon.IsFaxNum(txtNum1.Text) Then
                        MessageBox.Show("传真号码格式不合法！", MSGBOXTITLE, MessageBoxButtons.OK)
                        Return False
                    End If
                    If txtNum2.Visible AndAlso (Len(txtNum2.Text) > 0 And Not ClsCommon.IsFaxNum(txtNum2.Text)) Then
                        MessageBox.Show("传真号码2格式不合法！", MSGBOXTITLE, MessageBoxButtons.OK)
                        Return False
                    End If
                    If txtNum3.Visible AndAlso (Len(txtNum3.Text) > 0 And Not ClsCommon.IsFaxNum(txtNum3.Text)) Then
                        MessageBox.Show("传真号码3格式不合法！", MSGBOXTITLE, MessageBoxButtons.OK)
                        Return False
                    End If
                    If txtNum4.Visible AndAlso (Len(txtNum4.Text) > 0 And Not ClsCommon.IsFaxNum(txtNum4.Text)) Then
                        MessageBox.Show("传真号码4格式不合法！", MSGBOXTITLE, MessageBoxButtons.OK)
                        Return False
                    End If
                Case 1
                    If CombAddr.Text = "" Then
                        MessageBox.Show("请选择收件人！", MSGBOXTITLE, MessageBoxButtons.OK)
                        Return False
                    End If
                Case 2
                    If CombGroup.Text = "" Then
                        MessageBox.Show("请选择收件组！", MSGBOXTITLE, MessageBoxButtons.OK)
                        Return False
                    End If
                Case 3
                    If Me.clbGroupExcel.CheckedItems.Count = 0 Then
                        MessageBox.Show("请选择群发录！", MSGBOXTITLE, MessageBoxButtons.OK)
                        Return False
                    End If
            End Select

            If ListViewFaxFile.Items.Count = 0 Then
                MessageBox.Show("请选择传真发送的文件！", MSGBOXTITLE, MessageBoxButtons.OK)
                Return False
            End If
            ' Header and footer are measured only when ChkHead is checked, though CmdSend_Click
            ' passes both boxes to every insert regardless.
            If ChkHead.Checked = True Then
                ' Each text field is capped at 30 bytes in the default encoding, not 30
                ' characters; see FitsInBytes.
                If FitsInBytes(txtHeader.Text, 30) = False Then
                    MessageBox.Show("页眉超长！", MSGBOXTITLE, MessageBoxButtons.OK)
                    Return False
                End If
                If FitsInBytes(txtFooter.Text, 30) = False Then
                    MessageBox.Show("页脚超长！", MSGBOXTITLE, MessageBoxButtons.OK)
                    Return False
                End If
            End If
            If CheckBox1.Checked = True Then
                If FitsInBytes(TextBox1.Text, 30) = False Then
                    MessageBox.Show("接收人超长！", MSGBOXTITLE, MessageBoxButtons.OK)
                    Return False
                End If
                If FitsInBytes(TextBox2.Text, 30) = False Then
                    MessageBox.Show("传真号超长！", MSGBOXTITLE, MessageBoxButtons.OK)
                    Return False
                End If
                ' The cover-page fax number may be left empty, but when filled it must pass the
                ' same IsFaxNum test as the recipient numbers.
                If Len(TextBox2.Text) > 0 And Not ClsCommon.IsFaxNum(TextBox2.Text) Then
                    MessageBox.Show("传真号不合法！", MSGBOXTITLE, MessageBoxButtons.OK)
                    Return False
                End If
                If FitsInBytes(TextBox3.Text, 30) = False Then
                    MessageBox.Show("接收人单位超长！", MSGBOXTITLE, MessageBoxButtons.OK)
                    Return False
                End If
                If FitsInBytes(TextBox4.Text, 30) = False Then
                    MessageBox.Show("发件人超长！", MSGBOXTITLE, MessageBoxButtons.OK)
                    Return False
                End If
                If FitsInBytes(TextBox5.Text, 30) = False Then
                    MessageBox.Show("发件人单位超长！", MSGBOXTITLE, MessageBoxButtons.OK)
                    Return False
                End If
                If FitsInBytes(TextBox6.Text, 30) = False Then
                    MessageBox.Show("主题超长！", MSGBOXTITLE, MessageBoxButtons.OK)
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub SetReceiverType(ByVal rType As Integer)
        ' Values outside 0 to 3 change nothing, neither the flags nor the controls.
        If rType < 0 Or rType > 3 Then
            Exit Sub
        End If
        Dim i As Integer
        For i = 0 To 3
            If i = rType Then
                TargetCheckStatus(i) = True
            Else
                TargetCheckStatus(i) = False
            End If
        Next

        ToolStripButtonFaxNumber.Checked = TargetCheckStatus(0)
        ToolStripButtonReceiver.Checked = TargetCheckStatus(1)
        ToolStripButtonRecvGroup.Checked = TargetCheckStatus(2)
        ToolStripButtonImportGroup.Checked = TargetCheckStatus(3)
        ' Each branch shows only the recipient control for its mode and hides the extra number
        ' boxes. Resetting llblMore's text to the "more" caption keeps llblMore_LinkClicked in
        ' step, since that handler decides what to do from the caption alone.
        Select Case (rType)
            Case 0
                LabelFaxTarget.Text = "传真号码:"
                LabelNumberRules.Visible = True
                clbGroupExcel.Visible = False
                CombAddr.Visible = False
                CombGroup.Visible = False
                txtNum1.Visible = True
                llblMore.Visible = True
                llblMore.Text = "更多号码"
                SetMoreNumber(False)
            Case 1
                LabelFaxTarget.Text = "收件人:"
                LabelNumberRules.Visible = False
                clbGroupExcel.Visible = False
                CombAddr.Visible = True
                CombGroup.Visible = False
                txtNum1.Visible = False
                llblMore.Visible = False
                SetMoreNumber(False)
            Case 2
                LabelFaxTarget.Text = "收件组:"
                LabelNumberRules.Visible = False
                clbGroupExcel.Visible = False
                CombAddr.Visible = False
                CombGroup.Visible = True
                txtNum1.Visible = False
                llblMore.Visible = False
                SetMoreNumber(False)
            Case 3
                LabelFaxTarget.Text = "群发组:"
                LabelNumberRules.Visible = False
                clbGroupExcel.Visible = True
                CombAddr.Visible = False
                CombGroup.Visible = False
                txtNum1.Visible = False
                llblMore.Visible = False
                SetMoreNumber(False)
        End Select
        ' Clears every recipient and header input when the mode changes. Attached files and the
        ' checks in clbGroupExcel survive the switch.
        txtFooter.Text = ""
        txtHeader.Text = ""
        CombAddr.Text = ""
        CombGroup.Text = ""
        TextBoxLocalCsid.Text = ""
        ' Unchecking fires CheckBox1_CheckedChanged_1, which shrinks the form back. That handler's
        ' unchecked branch does not read NowOp, so it makes no difference that the toolbar
        ' handlers set NowOp only after this call.
        CheckBox1.Checked = False
        txtNum1.Text = ""
        txtNum2.Text = ""
        txtNum3.Text = ""
        txtNum4.Text = ""
    End Sub


    Private Sub ToolStripButtonFaxNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonFaxNumber.Click
        SetReceiverType(0)
        NowOp = 0
    End Sub

    Private Sub ToolStripButtonReceiver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonReceiver.Click
        SetReceiverType(1)
        NowOp = 1
    End Sub

    Private Sub ToolStripButtonRecvGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonRecvGroup.Click
        SetReceiverType(2)
        NowOp = 2
    End Sub

    Private Sub ToolStripButtonImportGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonImportGroup.Click
        SetReceiverType(3)
        NowOp = 3
    End Sub

    Private Sub CheckBoxFileList_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxFileList.CheckedChanged
        If CheckBoxFileList.Checked = True Then
            ListViewFaxFile.View = View.SmallIcon
        Else
            ListViewFaxFile.View = View.LargeIcon
        End If
    End Sub

    Private Sub frmNewSendFax_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strN As String = ""
        Try
            NowOp = 0
            ' Mode 0 is applied before InitAddr, so InitAddr's clearing of the time and cover-page
            ' fields runs after the mode's own reset.
            Call FaxCls.InitBackColor(Me)
            TargetCheckStatus(0) = True
            SetReceiverType(0)

            Call InitAddr()

            ' This must follow InitAddr, which empties ListViewFaxFile; adding the name earlier
            ' would lose it. The flag is reset so the name is added only on this one load.
            If Gv.RetSend = True Then
                ListViewFaxFile.Items.Add(Gv.DispTifName)
                Gv.RetSend = False
            End If
            ' When Gv.SmPrint is 0, CheckTran is unchecked, disabled and hidden.
            If Gv.SmPrint = 0 Then
                CheckTran.Checked = False
                CheckTran.Enabled = False
                CheckTran.Visible = False
            End If

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Public so other code can reset the form and reload the current user's contacts, recipient
    ''' groups and batch-list titles.
    ''' </summary>
    Public Sub InitAddr()
        txtFooter.Text = ""
        txtHeader.Text = ""
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        txtNum2.Text = ""
        txtNum3.Text = ""
        txtNum4.Text = ""
        RadioButtonRightnow.Checked = True
        DateTimePickerTime.Visible = False
        DateTimePickerDay.Visible = False
        CheckBox1.Checked = False
        ButtonAddFiles.Enabled = True

        ' The user id is embedded in the SQL with each apostrophe doubled, so a quote in the id
        ' stays inside the string literal.
        Dim ds As DataSet = DbCls.GetDataSetbySql(Gv.dbConn, "addrs", "select CONTACTOR_ID from addrs where user_id='" & Replace(Gv.UserId, "'", "''") & "'")
        CombAddr.Items.Clear()
        clbGroupExcel.Items.Clear()
        CombGroup.Items.Clear()
        Dim i As Integer
        For i = 0 To ds.Tables(0).Rows.Count - 1
            CombAddr.Items.Add(ds.Tables(0).Rows(i).Item("CONTACTOR_ID"))
        Next
        ds.Clear()

        ds = DbCls.GetDataSetbySql(Gv.dbConn, "addrs_group", "select TROOP_ID from addrs_GRouP where user_id='" & Replace(Gv.UserId, "'", "''") & "'")
        For i = 0 To ds.Tables(0).Rows.Count - 1
            CombGroup.Items.Add(ds.Tables(0).Rows(i).Item("TROOP_ID"))
        Next
        ds.Clear()

        ds = DbCls.GetDataSetbySql(Gv.dbConn, "Fax_Multi_Addrs", "select TITLE from Fax_Multi_Addrs where user_id='" & Replace(Gv.UserId, "'", "''") & "'")
        For i = 0 To ds.Tables(0).Rows.Count - 1
            ' The query returns TITLE but the row is read as "title"; DataRow column lookup by
            ' name falls back to a case-insensitive match, so both refer to the same column.
            clbGroupExcel.Items.Add(ds.Tables(0).Rows(i).Item("title"))
        Next
        ListViewFaxFile.Items.Clear()
        ds.Clear()

        ' If ChkHead was checked, this fires ChkHead_CheckedChanged, which hides Panel1 and moves
        ' Panel2 up by itself.
        ChkHead.Checked = False
        Panel1.Visible = False
        ' Panel2 is moved up by Panel1's height only when it is at Y 113. For example, with Panel1
        ' 40 high it moves to 73, and a later call finds 73 and does not shift it again.
        If Panel2.Location.Y = 113 Then
            Dim p As Point
            p.X = Panel2.Location.X
            p.Y = Panel2.Location.Y - Panel1.Size.Height
            Panel2.Location = p
        End If

    End Sub

    Private Sub GroupBox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox3.Enter

    End Sub

    ''' <summary>
    ''' Panel2 moves up by Panel1's height when the header panel hides and down by the same amount
    ''' when it shows, so each pair of toggles returns Panel2 to where it started.
    ''' </summary>
    Private Sub ChkHead_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkHead.CheckedChanged
        Dim p As Point
        If ChkHead.Checked = False Then
            Panel1.Visible = False
            p.X = Panel2.Location.X
            p.Y = Panel2.Location.Y - Panel1.Size.Height
            Panel2.Location = p
        End If
        If ChkHead.Checked = True Then
            Panel1.Visible = True
            p.X = Panel2.Location.X
            p.Y = Panel2.Location.Y + Panel1.Size.Height
            Panel2.Location = p
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        Dim p As Point
        Dim rView As Size
        If CheckBox1.Checked = True Then
            PanelPageHead.Location = New Point(3, 450)
            ' Groups and batch lists get the 94-high panel. Single-recipient modes get the
            ' 176-high one and take the cover-page fax number from txtNum1, although a number
            ' typed later is not copied again.
            If NowOp = 2 Or NowOp = 3 Then
                PanelPageHead.Size = New Size(519, 94)
                CmdSend.Location = New Point(84, 560)
                cmdReset.Location = New Point(290, 560)
                ' The form grows by the panel's height on top of its current size, while the
                ' unchecked branch sets a fixed 530 by 518.
                rView.Height = Size.Height + (PanelPageHead.Size.Height)
                rView.Width = Size.Width
                Size = rView
                PanelPageHead.Visible = True

            Else

                PanelPageHead.Size = New Size(519, 176)
                CmdSend.Location = New Point(84, 640)
                cmdReset.Location = New Point(290, 640)
                rView.Height = Size.Height + (PanelPageHead.Size.Height)
                rView.Width = Size.Width
                Size = rView
                PanelPageHead.Visible = True
                TextBox2.Text = txtNum1.Text


            End If
        Else
            ' These are the collapsed positions and sizes: panel at Y 524 and both buttons at Y
            ' 464.
            PanelPageHead.Size = New Size(519, 176)
            PanelPageHead.Location = New Point(3, 524)
            p.X = 84
            p.Y = 464
            CmdSend.Location = p
            p.X = 290
            p.Y = 464
            cmdReset.Location = p
            Me.Size = New Size(530, 518)
            PanelPageHead.Visible = False

        End If
        StartPosition = FormStartPosition.CenterScreen
        Refresh()
    End Sub

    Private Sub txtNum1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNum1.KeyUp

    End Sub

    Private Sub txtNum1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNum1.TextChanged
    End Sub
    ''' <summary>
    ''' Compares day and time as "yyyy-MM-dd HH:mm:ss" strings, which works because fixed-width
    ''' fields running from year down to second sort as text in time order. A time equal to the
    ''' current second passes; only an earlier one fails.
    ''' </summary>
    Function CheckInput() As Boolean
        Dim strDestSendTime As Date = Me.DateTimePickerDay.Value
        Dim recvDay As String = strDestSendTime.ToString("yyyy-MM-dd")
        Dim strDestSendTime1 As Date = Me.DateTimePickerTime.Value
        Dim recvTime As String = strDestSendTime1.ToString("HH:mm:ss")
        Dim strPostTime As String = recvDay & " " & recvTime
        If strPostTime < System.DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") Then
            MessageBox.Show("定时发送时间不能小于当前时间！", MSGBOXTITLE, MessageBoxButtons.OK)
            Return False
        Else
            Return True
        End If
    End Function
    Private Sub RadioButtonScheduleTime_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RadioButtonScheduleTime.MouseClick
        DateTimePickerDay.Visible = True
        DateTimePickerTime.Visible = True

        ' The time picker is set three minutes ahead of now, so an untouched schedule passes
        ' CheckInput if sent within those three minutes.
        Me.DateTimePickerDay.Value = System.DateTime.Now
        Me.DateTimePickerTime.Value = System.DateTime.Now.AddMinutes(+3)

    End Sub

    Private Sub RadioButtonRightnow_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RadioButtonRightnow.MouseClick

        DateTimePickerDay.Visible = False
        DateTimePickerTime.Visible = False
        ' The day picker is reset to now, the same reset CmdSend_Click does for an immediate send.
        DateTimePickerDay.Value = System.DateTime.Now

    End Sub

    ''' <summary>
    ''' Counts the bytes of the trimmed text in the system default encoding, so the limit depends on
    ''' the characters used. With three bytes per character, 10 characters give 30 bytes and pass,
    ''' and 11 give 33 and fail; surrounding spaces are not counted.
    ''' </summary>
    Private Function FitsInBytes(ByVal strInput As String, ByVal length As Integer) As Boolean
        Dim len1 As Integer = System.Text.Encoding.Default.GetByteCount(strInput.Trim)
        If len1 > length Then
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub SetControlVisiable(ByVal visible As Boolean)
        TextBox1.Visible = visible
        TextBox2.Visible = visible
        TextBox3.Visible = visible
        Label5.Visible = visible
        Label7.Visible = visible
        Label16.Visible = visible
        Label4.Visible = visible

        Label6.Visible = visible
        Label15.Visible = visible
    End Sub

    Private Sub InitControl()
        Dim p As Point
        PanelPageHead.Size = New Size(519, 176)
        PanelPageHead.Location = New Point(3, 524)
        p.X = 84
        p.Y = 464
        CmdSend.Location = p
        p.X = 290
        p.Y = 464
        cmdReset.Location = p
        Me.Size = New Size(530, 518)
    End Sub

    Private Sub llblMore_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblMore.LinkClicked
        Try
            ' The caption doubles as the toggle state: the "more" caption shows the three extra
            ' boxes and hides the number rules, and any other caption hides the boxes again.
            If llblMore.Text = "更多号码" Then
                llblMore.Text = "取消"
                SetMoreNumber(True)
                LabelNumberRules.Visible = False
            Else
                llblMore.Text = "更多号码"
                SetMoreNumber(False)
                LabelNumberRules.Visible = True
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Only visibility changes; the text in the extra boxes is kept, and it is cleared only by
    ''' SetReceiverType and InitAddr.
    ''' </summary>
    Private Sub SetMoreNumber(ByVal bool As Boolean)
        txtNum2.Visible = bool
        txtNum3.Visible = bool
        txtNum4.Visible = bool
        lblNum2.Visible = bool
        lblNum3.Visible = bool
        lblNum4.Visible = bool
    End Sub
End Class

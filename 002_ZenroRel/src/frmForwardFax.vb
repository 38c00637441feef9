Imports VelnoRex
Imports Fax99XML

Public Class frmForwardFax
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Four slots (0..3), one per receiver mode; SetReceiverType leaves exactly one set.
    ''' </summary>
    Dim TargetCheckStatus(3) As Boolean
    ''' <summary>
    ''' Receiver mode 0..3: fax number, contact, contact group, bulk list. It is always set after
    ''' SetReceiverType by the toolbar handlers.
    ''' </summary>
    Private NowOp As Integer
    Dim SelFaxpages As Integer
    Private Sub CmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSend.Click, ToolStripButtonSendFax.Click
        ' Disabled so a second click cannot start another copy and insert. Every exit path below
        ' re-enables it.
        Me.CmdSend.Enabled = False
        Me.Cursor = Cursors.Hand

        Try

            Dim TMPFaxFile As String

            Dim FaxFile As FaxFileDataStruct_Fax
            Dim sendStatus As Integer
            Dim faxPages As Integer

            Dim sendtime As String
            TMPFaxFile = ""
            faxPages = 0
            If Not ValidateInput() Then
                Me.CmdSend.Enabled = True
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If Me.RadioButtonRightnow.Checked Then
                sendtime = Now()
            Else
                ' Takes the date from the day picker and the time of day from the time picker; the
                ' time picker's own date is ignored. Both branches turn a Date into a String using
                ' the current culture.
                sendtime = Me.DateTimePickerDay.Value.Date + Me.DateTimePickerTime.Value.TimeOfDay
            End If
            FaxFile.Caller_num = ""
            FaxFile.User_id = Gv.UserId
            FaxFile.Sender = Me.TxtSend.Text
            FaxFile.Receiver = Me.TxtRecv.Text

            If Me.CheckBox1.Checked Then
                ' The cover text is positional, joined by "$^$": To, Fax, To company, From, From
                ' company, Subject. Reordering these changes which field each slot carries.
                FaxFile.PageHead = Me.TextBox1.Text & "$^$" & Me.TextBox2.Text & "$^$" & Me.TextBox3.Text & "$^$" & Me.TextBox4.Text & "$^$" & Me.TextBox5.Text & "$^$" & Me.TextBox6.Text

            Else
                FaxFile.PageHead = ""
            End If

            FaxFile.FilePath = Gv.SysFilePath & "\send\"
            TMPFaxFile = FaxCls.GetFaxFileName()
            FaxFile.Fax_File = TMPFaxFile & ".tif"
            If SRec.SelType = "send" Then
                ' The stored fax is copied under a new name into sendb, so the original in send or
                ' recv is not touched. A failed copy raises into the Catch before any job is
                ' recorded.
                FileCopy(Gv.SysFilePath & "\send\" & TxtForWardFile.Text, Gv.SysFilePath & "\sendb\" & FaxFile.Fax_File)
            Else
                FileCopy(Gv.SysFilePath & "\recv\" & TxtForWardFile.Text, Gv.SysFilePath & "\sendb\" & FaxFile.Fax_File)

            End If
            sendStatus = 111
            faxPages = SelFaxpages
            TMPFaxFile = FaxFile.Fax_File

            Dim Ret As Boolean = False

            ' NowOp picks both the source control and the insert call. Mode 3 sends each list added
            ' with the add button, or the list box's current item when none was added.
            Select Case NowOp
                Case 0
                    Ret = FaxCls.InsertSendFaxByTxt(Gv.UserId, Me.TextBoxTarget.Text, 1, 1, Me.TextBoxLocalCsid.Text, Me.TxtRecv.Text, Me.TxtSend.Text, sendStatus, FaxFile.PageHead, Now, sendtime, Me.TxtForWardFile.Text, TMPFaxFile, faxPages, 1)
                Case 1
                    Ret = FaxCls.InsertSendFaxByName(Gv.UserId, Me.CombAddr.Text, 1, 1, Me.TextBoxLocalCsid.Text, Me.TxtRecv.Text, Me.TxtSend.Text, sendStatus, FaxFile.PageHead, Now, sendtime, Me.TxtForWardFile.Text, TMPFaxFile, faxPages)
                Case 2
                    Ret = FaxCls.InsertSendFaxByGroup(Gv.UserId, Me.CombGroup.Text, 1, 1, Me.TextBoxLocalCsid.Text, Me.TxtRecv.Text, Me.TxtSend.Text, sendStatus, FaxFile.PageHead, Now, sendtime, Me.TxtForWardFile.Text, TMPFaxFile, faxPages)
                Case 3
                    For Each title As String In Split(If(Me.TextBoxTarget.Text = "", Me.ListBoxGroupExcel.Text, Me.TextBoxTarget.Text), ";")
                        If title <> "" Then Ret = FaxCls.InsertSendFaxByXls(Gv.UserId, title, 1, 1, Me.TextBoxLocalCsid.Text, Me.TxtRecv.Text, Me.TxtSend.Text, sendStatus, FaxFile.PageHead, Now, sendtime, Me.TxtForWardFile.Text, TMPFaxFile, faxPages)
                    Next


            End Select

            If Ret = False Then
                Me.CmdSend.Enabled = True
                Me.Cursor = Cursors.Default
                MessageBox.Show("写入记录失败！", MSGBOXTITLE, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The form closes whether Sendfax succeeds or not; only success shows a message.
            If Not FaxXml.Sendfax() Then

            Else
                MessageBox.Show("提交成功! 请到发件箱中查看!", MSGBOXTITLE, MessageBoxButtons.OK)
            End If


            Me.CmdSend.Enabled = True

            Me.Cursor = Cursors.Default
            Me.Close()


        Catch ex As Exception
            ' Any failure, including the file copy or a database error, shows this generic message
            ' and leaves the form open for another try.
            MessageBox.Show("提交失败!", MSGBOXTITLE, MessageBoxButtons.OK)
            Me.CmdSend.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Any exception returns False without a message, and the send is then abandoned silently.
    ''' </summary>
    Private Function ValidateInput() As Boolean
        Try
            Select Case NowOp
                Case 0
                    If Me.TextBoxTarget.Text = "" Then
                        MessageBox.Show("请填写收件人名称！", MSGBOXTITLE, MessageBoxButtons.OK)
                        Return False
                    End If
                    If Len(Me.TextBoxTarget.Text) > 0 And Not ClsCommon.IsFaxNum(Me.TextBoxTarget.Text) Then
                        MessageBox.Show("传真号码不合法！", MSGBOXTITLE, MessageBoxButtons.OK)
                        Return False
                    End If
                Case 1
                    If Me.CombAddr.Text = "" Then
                        MessageBox.Show("请选择收件人！", MSGBOXTITLE, MessageBoxButtons.OK)
                        Return False
                    End If
                Case 2
                    If Me.CombGroup.Text = "" Then
                        MessageBox.Show("请选择收件组！", MSGBOXTITLE, MessageBoxButtons.OK)
                        Return False
                    End If
                Case 3
                    If Me.ListBoxGroupExcel.SelectedItems.Count = 0 Then
                        MessageBox.Show("请选择群发录！", MSGBOXTITLE, MessageBoxButtons.OK)
                        Return False
                    End If
            End Select
            If cbHead.Checked() = True Then
                ' Limits are in bytes of the system ANSI code page, not characters.
                ' TxtSend.MaxLength = 30 counts characters, so for double-byte text this check is
                ' the tighter one.
                If Not FitsInBytes(Me.TxtSend.Text, 30) Then
                    MessageBox.Show("页眉超长！", MSGBOXTITLE, MessageBoxButtons.OK)
                    Return False
                End If
                If Not FitsInBytes(Me.TxtRecv.Text, 30) Then
                    MessageBox.Show("页脚超长！", MSGBOXTITLE, MessageBoxButtons.OK)
                    Return False
                End If

            End If
            ' The cover fax number is validated only when non-empty, so a blank one is allowed.
            If Me.CheckBox1.Checked Then
                If Not FitsInBytes(Me.TextBox1.Text, 30) Then
                    MessageBox.Show("接收人超长！", MSGBOXTITLE, MessageBoxButtons.OK)
                    Return False
                End If
                If Not FitsInBytes(Me.TextBox2.Text, 30) Then
                    MessageBox.Show("传真号超长！", MSGBOXTITLE, MessageBoxButtons.OK)
                    Return False
                End If
                If Len(Me.TextBox2.Text) > 0 And Not ClsCommon.IsFaxNum(TextBox2.Text) Then
                    MessageBox.Show("传真号不合法！", MSGBOXTITLE, MessageBoxButtons.OK)
                    Return False
                End If

                If Not FitsInBytes(Me.TextBox3.Text, 30) Then
                    MessageBox.Show("接收人单位超长！", MSGBOXTITLE, MessageBoxButtons.OK)
                    Return False
                End If
                If Not FitsInBytes(Me.TextBox4.Text, 30) Then
                    MessageBox.Show("发件人超长！", MSGBOXTITLE, MessageBoxButtons.OK)
                    Return False
                End If
                If Not FitsInBytes(Me.TextBox5.Text, 30) Then
                    MessageBox.Show("发件人单位超长！", MSGBOXTITLE, MessageBoxButtons.OK)
                    Return False
                End If
                If Not FitsInBytes(Me.TextBox6.Text, 30) Then
                    MessageBox.Show("主题超长！", MSGBOXTITLE, MessageBoxButtons.OK)
                    Return False
                End If
            End If

            Return True
        Catch ex As Exception

            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns True when the trimmed text fits in length bytes under Encoding.Default. On a
    ''' double-byte code page, 15 CJK characters take 30 bytes and pass, 16 take 32 and fail, and
    ''' "abc" takes 3. Leading and trailing spaces are not counted.
    ''' </summary>
    Private Function FitsInBytes(ByVal strInput As String, ByVal length As Integer) As Boolean
        Dim len1 As Integer
        len1 = System.Text.Encoding.Default.GetByteCount(strInput.Trim)
        If len1 > length Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The toolbar buttons use CheckOnClick, so this forces them to act as one radio group. Values
    ''' outside 0..3 are ignored with no change.
    ''' </summary>
    Private Sub SetReceiverType(ByVal rType As Integer)
        If rType < 0 Or rType > 3 Then Exit Sub
        For i As Integer = 0 To 3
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
        ' Clearing the cover page raises CheckBox1_CheckedChanged and restores the collapsed
        ' layout. The cover panel height depends on NowOp, so it has to be rebuilt after a mode
        ' change.
        CheckBox1.Checked = False
        TextBoxTarget.Text = ""
        Select Case rType
            Case 0
                LabelFaxTarget.Text = "传真号码:"
                LabelNumberRules.Visible = True
                ButtonAddTarget.Visible = False
                ListBoxGroupExcel.Visible = False
                CombAddr.Visible = False
                CombGroup.Visible = False
                TextBoxTarget.Visible = True
            Case 1
                LabelFaxTarget.Text = "收件人:"
                LabelNumberRules.Visible = False
                ButtonAddTarget.Visible = False
                ListBoxGroupExcel.Visible = False
                CombAddr.Visible = True
                CombGroup.Visible = False
                TextBoxTarget.Visible = False
            Case 2
                LabelNumberRules.Visible = False
                LabelFaxTarget.Text = "收件组:"
                ButtonAddTarget.Visible = False
                ListBoxGroupExcel.Visible = False
                CombAddr.Visible = False
                CombGroup.Visible = True
                TextBoxTarget.Visible = False
            Case 3
                LabelFaxTarget.Text = "群发组:"
                LabelNumberRules.Visible = False
                ButtonAddTarget.Visible = True
                ListBoxGroupExcel.Visible = True
                CombAddr.Visible = False
                CombGroup.Visible = False
                TextBoxTarget.Visible = False
        End Select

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

    ''' <summary>
    ''' Acts only in bulk-list mode. It appends the selected title and ";" to TextBoxTarget on every
    ''' click, repeats included.
    ''' </summary>
    Private Sub ButtonAddTarget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddTarget.Click
        Try
            If TargetCheckStatus(0) = True Then
                Exit Sub
            End If
            If TargetCheckStatus(1) = True Then
                Exit Sub

            End If
            If TargetCheckStatus(2) = True Then
                Exit Sub

            End If
            If TargetCheckStatus(3) = True Then
                If Me.ListBoxGroupExcel.SelectedItem Is Nothing Then
                    Exit Sub
                Else
                    Me.TextBoxTarget.Text += Me.ListBoxGroupExcel.SelectedItem.ToString & ";"
                End If

            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub frmforwardFax_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SqlStr As String
        SqlStr = ""
        Try
            FaxCls.InitBackColor(Me)
            NowOp = 0
            Dim ds As Data.DataSet
            If SRec.SelType = "send" Then
                ' Single quotes are doubled so the file name stays inside the SQL string literal.
                ds = DbCls.GetDataSetbySql(Gv.dbConn, "sendfax", "select * from sendfax where fax_file='" & Replace(SRec.SelFaxFile, "'", "''") & "'")
                If ds.Tables(0).Rows.Count > 0 Then
                    Me.TxtSend.Text = ds.Tables(0).Rows(0).Item("sender")
                    Me.TxtRecv.Text = ds.Tables(0).Rows(0).Item("receiver")

                    Me.SelFaxpages = ds.Tables(0).Rows(0).Item("fax_pages")
                    Me.TxtForWardFile.Text = SRec.SelFaxFile
                End If
            Else
                ' The recv branch reads Rows(0) without a count check. If nothing matches, it
                ' throws, and the Catch skips SetReceiverType and InitAddr below.
                ds = DbCls.GetDataSetbySql(Gv.dbConn, "recvfax", "select * from recvfax where fax_file='" & Replace(SRec.SelFaxFile, "'", "''") & "'")
                Me.SelFaxpages = ds.Tables(0).Rows(0).Item("recv_pages")
                Me.TxtForWardFile.Text = SRec.SelFaxFile
            End If
            TargetCheckStatus(0) = True
            SetReceiverType(0)
            InitAddr()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fills the contact, group and bulk-list selectors for the current user and collapses the
    ''' header panel. It also clears the header and footer text.
    ''' </summary>
    Public Sub InitAddr()
        Me.TxtSend.Text = ""
        Me.TxtRecv.Text = ""
        Me.TextBox1.Text = ""
        Me.TextBox2.Text = ""
        Me.TextBox3.Text = ""
        Me.TextBox4.Text = ""
        Me.TextBox5.Text = ""
        Me.TextBox6.Text = ""

        Dim ds As Data.DataSet
        ds = DbCls.GetDataSetbySql(Gv.dbConn, "addrs", "select CONTACTOR_ID from addrs where user_id='" & Replace(Gv.UserId, "'", "''") & "'")
        Me.CombAddr.Items.Clear()
        Me.ListBoxGroupExcel.Items.Clear()
        Me.CombGroup.Items.Clear()
        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            Me.CombAddr.Items.Add(ds.Tables(0).Rows(i).Item("CONTACTOR_ID"))
        Next
        ds.Clear()
        ds = DbCls.GetDataSetbySql(Gv.dbConn, "addrs_group", "select TROOP_ID from addrs_GRouP where user_id='" & Replace(Gv.UserId, "'", "''") & "'")

        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            Me.CombGroup.Items.Add(ds.Tables(0).Rows(i).Item("TROOP_ID"))
        Next
        ds.Clear()
        ds = DbCls.GetDataSetbySql(Gv.dbConn, "Fax_Multi_Addrs", "select TITLE from Fax_Multi_Addrs where user_id='" & Replace(Gv.UserId, "'", "''") & "'")
        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            Me.ListBoxGroupExcel.Items.Add(ds.Tables(0).Rows(i).Item("title"))
        Next
        ds.Clear()
        Me.cbHead.Checked = False
        Me.Panel1.Visible = False
        ' The designer puts Panel2 at Y=113 with Panel1 open, and 113 - 34 = 79 is its collapsed
        ' position. If cbHead was checked, clearing it above already moved Panel2 to 79 through
        ' cbHead_CheckedChanged, so this test stops a second shift.
        If Me.Panel2.Location.Y = 113 Then
            Dim artpoint As Point
            artpoint.X = Me.Panel2.Location.X
            artpoint.Y = (Me.Panel2.Location.Y) - Me.Panel1.Size.Height
            Me.Panel2.Location = artpoint
        End If

    End Sub

    Private Sub CheckBox1_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If Me.CheckBox1.Checked = True Then

            Me.PanelPageHead.Location = New Point(3, 405)
            If Me.NowOp = 2 Or Me.NowOp = 3 Then
                ' In modes 2 and 3 the panel is 101 high, which clips the rows at Y=101 and below
                ' (To, Fax, To company). Only From, sender company and subject stay visible. Each
                ' check adds the panel height to the form, and unchecking restores a fixed
                ' 539x458.
                Me.PanelPageHead.Size = New System.Drawing.Size(519, 101)
                Me.CmdSend.Location = New Point(129, 502)
                Me.cmdReset.Location = New Point(292, 502)
                Dim artsize As System.Drawing.Size
                artsize.Height = Me.Size.Height + Me.PanelPageHead.Size.Height
                artsize.Width = Me.Size.Width
                Me.Size = artsize
                Me.PanelPageHead.Visible = True
            Else
                Me.PanelPageHead.Size = New System.Drawing.Size(519, 182)
                Me.CmdSend.Location = New Point(84, 590)
                Me.cmdReset.Location = New Point(290, 590)
                Dim artsize As System.Drawing.Size
                artsize.Height = Me.Size.Height + Me.PanelPageHead.Size.Height
                artsize.Width = Me.Size.Width
                Me.Size = artsize
                Me.PanelPageHead.Visible = True
                ' In mode 0 this copies the typed number onto the cover page. In mode 1
                ' TextBoxTarget has been cleared, so it copies an empty string.
                Me.TextBox2.Text = TextBoxTarget.Text
            End If

        Else

            Me.PanelPageHead.Size = New System.Drawing.Size(519, 176)
            Me.PanelPageHead.Location = New Point(3, 524)
            Me.CmdSend.Location = New Point(84, 407)
            Me.cmdReset.Location = New Point(290, 407)
            Me.Size = New System.Drawing.Size(539, 458)
            Me.PanelPageHead.Visible = False

        End If
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Moves Panel2 down or up by Panel1's height (34) so the timing row stays below the header
    ''' fields.
    ''' </summary>
    Private Sub cbHead_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbHead.CheckedChanged
        Dim artpoint As Point
        If Me.cbHead.Checked = False Then
            Me.Panel1.Visible = False
            artpoint.X = Me.Panel2.Location.X
            artpoint.Y = (Me.Panel2.Location.Y) - Me.Panel1.Size.Height
            Me.Panel2.Location = artpoint
        End If
        If Me.cbHead.Checked = True Then
            Me.Panel1.Visible = True
            artpoint.X = Me.Panel2.Location.X
            artpoint.Y = (Me.Panel2.Location.Y) + Me.Panel1.Size.Height
            Me.Panel2.Location = artpoint
        End If
    End Sub
    Dim KeyLineNum As String = ""
    Private Sub TextBoxTarget_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxTarget.KeyUp
        ' Checked after the key is released. Only digits (48-57, keypad 96-105), Backspace,
        ' Insert, Delete and comma (for extensions) keep the text. Any other key, including Ctrl
        ' or V in a paste, restores the last accepted text.
        If (e.KeyValue > 47 And e.KeyValue < 58) Or (e.KeyValue > 95 And e.KeyValue < 106) Or e.KeyValue = Keys.Back Or e.KeyValue = Keys.Insert Or e.KeyValue = Keys.Delete Or e.KeyValue = Keys.Oemcomma Then
            KeyLineNum = Me.TextBoxTarget.Text
        Else
            Me.TextBoxTarget.Text = KeyLineNum

            Me.TextBoxTarget.Focus()
        End If
    End Sub



    Private Sub cmdReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReset.Click
        Me.TextBoxTarget.Text = ""
        Me.TxtRecv.Text = ""
        Me.TxtSend.Text = ""
        Me.TextBoxLocalCsid.Text = ""
        Me.TextBox1.Text = ""
        Me.TextBox2.Text = ""
        Me.TextBox3.Text = ""
        Me.TextBox4.Text = ""
        Me.TextBox5.Text = ""
        Me.TextBox6.Text = ""
    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub

    Private Sub RadioButtonScheduleTime_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonScheduleTime.CheckedChanged

        If Me.RadioButtonScheduleTime.Checked Then
            Me.DateTimePickerDay.Visible = True
            ' Each switch to scheduled sending resets both pickers to the current time, so an
            ' earlier choice is lost.
            Me.DateTimePickerDay.Value = Now()

            Me.DateTimePickerTime.Visible = True
            Me.DateTimePickerTime.Value = Now()
        Else
            Me.DateTimePickerDay.Visible = False
            Me.DateTimePickerTime.Visible = False
        End If
    End Sub




End Class

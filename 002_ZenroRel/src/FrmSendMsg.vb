''' <summary>
''' Queues a text message to mobile numbers chosen from one of four sources: numbers typed by hand,
''' a single contact, a contact group, or a bulk-send list. On load it fills the contact, group and
''' list controls with the current user's rows from the database. The toolbar buttons switch the
''' source by calling SetReceiverType, which shows the matching input control, and then setting
''' NowOp. Both send handlers run the same steps: turn the chosen source into a comma-joined number
''' string and a recipient count, check the content, then insert the content into SENDMSGM in
''' 60-character pieces. The send handlers read NowOp, not the visible controls, so the two must
''' always be changed together.
''' </summary>
Public Class FrmSendMsg
    ''' <summary>
    ''' Four slots, indexes 0 to 3, mirroring the four toolbar buttons; after any valid
    ''' SetReceiverType call exactly one slot is True.
    ''' </summary>
    Dim TargetCheckStatus(3) As Boolean '记录目标类型选择情况
    ''' <summary>
    ''' Starts at 0, which matches the typed-number mode that the Load handler selects.
    ''' </summary>
    Dim NowOp As Integer '记录目前的目标选择情况 0:表示是用手机号码填写 1收件人 2 收件组 3 群发组
    ''' <summary>
    ''' Holds the last contents of TextBoxTarget that passed the key filter in TextBoxTarget_KeyUp,
    ''' so a rejected key can be undone.
    ''' </summary>
    Dim KeyLineNum As String = ""


    Private Sub FrmSendMsg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Str As String = ""
        ' Any error during setup, including a failed database read in InitAddr, is swallowed, and
        ' the form opens with whatever had already been filled in.
        Try
            FaxCls.InitBackColor(Me)
            TargetCheckStatus(0) = True
            SetReceiverType(0)
            InitAddr()
        Catch

        End Try
    End Sub

    '//////////////////////////////////////////////////////////////
    '功能:设置目标选择菜单的选中状态
    Private Sub SetReceiverType(ByVal rType As Integer)
        ' A value outside 0 to 3 leaves the checks, label and controls exactly as they were.
        If rType < 0 Or rType > 3 Then
            Exit Sub
        End If
        Dim Index As Integer
        For Index = 0 To 3
            If Index = rType Then
                TargetCheckStatus(Index) = True
            Else
                TargetCheckStatus(Index) = False
            End If
        Next
        ToolStripButtonFaxNumber.Checked = TargetCheckStatus(0)
        ToolStripButtonReceiver.Checked = TargetCheckStatus(1)
        ToolStripButtonRecvGroup.Checked = TargetCheckStatus(2)
        ToolStripButtonImportGroup.Checked = TargetCheckStatus(3)
        ' Typed numbers are cleared on every switch, even when switching back to mode 0.
        TextBoxTarget.Text = ""
        Select Case rType
            Case 0
                LabelFaxTarget.Text = "手机号码:"
                Label2.Visible = True
                ListBoxGroupExcel.Visible = False
                CombAddr.Visible = False
                CombGroup.Visible = False
                TextBoxTarget.Visible = True

            Case 1
                LabelFaxTarget.Text = "收件人:"
                Label2.Visible = False
                ListBoxGroupExcel.Visible = False
                CombAddr.Visible = True
                CombGroup.Visible = False
                TextBoxTarget.Visible = False

            Case 2
                LabelFaxTarget.Text = "收件组:"
                Label2.Visible = False
                ListBoxGroupExcel.Visible = False
                CombAddr.Visible = False
                CombGroup.Visible = True
                TextBoxTarget.Visible = False

            Case 3
                LabelFaxTarget.Text = "群发组:"
                Label2.Visible = False
                ListBoxGroupExcel.Visible = True
                CombAddr.Visible = False
                CombGroup.Visible = False
                TextBoxTarget.Visible = False

        End Select

    End Sub

    '单引号转义后放入 SQL 字符串
    Private Function SqlText(ByVal Value As String) As String
        ' Doubles each single quote so the value stays inside a single-quoted SQL literal, e.g.
        ' O'Neil becomes O''Neil.
        Return Replace(Value, "'", "''")
    End Function

    Public Sub InitAddr()   '初始化地址本,收件人 收件组 群发名单
        Dim DatasetAddrs As DataSet
        ' The CONTACTOR_ID values become the combo items, and the send handlers look the selected
        ' text up again by the same column.
        DatasetAddrs = DbCls.GetDataSetbySql(Gv.dbConn, "addrs", "select CONTACTOR_ID from addrs where user_id='" & SqlText(Gv.UserId) & "'")

        Dim i As Integer
        Dim Str As String

        CombAddr.Items.Clear()
        For i = 0 To DatasetAddrs.Tables(0).Rows.Count - 1
            CombAddr.Items.Add(DatasetAddrs.Tables(0).Rows(i).Item("CONTACTOR_ID"))
        Next
        ' The items were already added from the rows, so emptying the dataset does not affect the
        ' combo.
        DatasetAddrs.Clear()
        '初始化地址本组
        CombGroup.Items.Clear()
        Dim dsAddrs_GR As DataSet
        ' These group ids are later matched against addrs.company_ID to find the group's members.
        dsAddrs_GR = DbCls.GetDataSetbySql(Gv.dbConn, "addrs_group", "select TROOP_ID from addrs_GRouP" & _
                                                                  " where user_id='" & SqlText(Gv.UserId) & "'")

        For i = 0 To dsAddrs_GR.Tables(0).Rows.Count - 1
            CombGroup.Items.Add(dsAddrs_GR.Tables(0).Rows(i).Item("TROOP_ID"))
        Next
        dsAddrs_GR.Clear()
        '初始化群发录
        ListBoxGroupExcel.Items.Clear()
        Dim dsMulti_Addrs As DataSet
        ' The send handlers find a list by TITLE, so if a user has several lists with the same
        ' title, all of their numbers are sent together.
        dsMulti_Addrs = DbCls.GetDataSetbySql(Gv.dbConn, "Fax_Multi_Addrs", "select TITLE from Fax_Multi_Addrs" & _
                                                                  " where user_id='" & SqlText(Gv.UserId) & "'")

        For i = 0 To dsMulti_Addrs.Tables(0).Rows.Count - 1
            ListBoxGroupExcel.Items.Add(dsMulti_Addrs.Tables(0).Rows(i).Item("title"))
        Next
        dsMulti_Addrs.Clear()
    End Sub

    ''' <summary>
    ''' Same body as ToolStripButtonSendFax_Click, so any change to one must also be made in the
    ''' other.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim dr As DialogResult
        Dim Urgently As Integer  '记录优先发送的
        Dim Content As String
        Dim FaxTarget As String = ""
        Dim FaxTargettmp As String = ""
        Dim FaxList() As String
        Dim SndNum As Integer

        ' Branches on NowOp, which the toolbar handlers keep in step with the visible control.
        Select Case NowOp
            Case 0
                If TextBoxTarget.Text = "" Then
                    MessageBox.Show("请填写手机号码!", MSGBOXTITLE, MessageBoxButtons.OK)
                    Exit Sub
                End If
                FaxTarget = TextBoxTarget.Text
                ' The count is the number of comma-separated pieces, e.g.
                ' "13800000000,13900000000" gives 2.
                FaxList = Split(FaxTarget, ",")
                SndNum = FaxList.Length
            Case 1
                If CombAddr.Text = "" Then
                    MessageBox.Show("请选择联系人!", MSGBOXTITLE, MessageBoxButtons.OK)
                    Exit Sub
                End If
                Dim ds As DataSet
                ds = DbCls.GetDataSetbySql(Gv.dbConn, "addrs", "select fax_num from addrs where user_id='" & _
                                                            SqlText(Gv.UserId) & "' and CONTACTOR_ID='" & SqlText(CombAddr.Text) & "'")

                ' Uses the first row found for the chosen contact, and counts it as one recipient.
                FaxTarget = ds.Tables(0).Rows(0).Item("fax_num").ToString
                SndNum = 1
            Case 2
                If CombGroup.Text = "" Then
                    MessageBox.Show("请选择联系组!", MSGBOXTITLE, MessageBoxButtons.OK)
                    Exit Sub
                End If

                Dim dsGroup As DataSet

                ' A group's members are the user's contacts whose company_ID equals the selected
                ' group id.
                dsGroup = DbCls.GetDataSetbySql(Gv.dbConn, _
                                                "addrs", _
                                                "select fax_num from addrs where user_id='" & _
                                                 SqlText(Gv.UserId) & "' and company_ID='" & SqlText(CombGroup.Text) & "'")

                Dim i As Integer
                Dim Str As String

                For i = 0 To dsGroup.Tables(0).Rows.Count - 1
                    FaxTarget = FaxTarget + dsGroup.Tables(0).Rows(i).Item("fax_num").ToString + ","
                Next
                If FaxTarget = "" Then
                    MessageBox.Show("联系组中没有号码!", MSGBOXTITLE, MessageBoxButtons.OK)
                    Exit Sub
                End If
                ' Drops the trailing comma, e.g. three rows a, b, c build "a,b,c," and this leaves
                ' "a,b,c" with SndNum 3.
                FaxTarget = Microsoft.VisualBasic.Left(FaxTarget, Len(FaxTarget) - 1)
                SndNum = dsGroup.Tables(0).Rows.Count
            Case 3
                If ListBoxGroupExcel.Text = "" Then
                    MessageBox.Show("请选择群发录 !", MSGBOXTITLE, MessageBoxButtons.OK)
                    Exit Sub
                End If
                Dim dsMulti As DataSet
                ' The title is quoted inline while the user id goes in as an extra argument
                ' matching the ? in the query text.
                dsMulti = DbCls.GetDataSetbySql(Gv.dbConn, _
                                                "Fax_MultiAddress_Detail", _
                                                "select b.FAX_NUMBER from Fax_Multi_Addrs AS A,Fax_MultiAddress_Detail AS B where A.CODE=B.CODE AND A.TITLE='" & _
                                                 SqlText(ListBoxGroupExcel.Text) & "' AND A.USER_ID=?", Gv.UserId)

                Dim i As Integer
                Dim Str As String

                For i = 0 To dsMulti.Tables(0).Rows.Count - 1
                    FaxTarget = FaxTarget + dsMulti.Tables(0).Rows(i).Item("fax_number").ToString + ","
                Next
                If FaxTarget = "" Then
                    MessageBox.Show("群发录中没有号码!", MSGBOXTITLE, MessageBoxButtons.OK)
                    Exit Sub
                End If
                FaxTarget = Microsoft.VisualBasic.Left(FaxTarget, Len(FaxTarget) - 1)
                SndNum = dsMulti.Tables(0).Rows.Count

        End Select

        ' Content is checked only after the recipients resolve, so a missing recipient is reported
        ' first.
        If TxtContent.Text = "" Then
            MessageBox.Show("请填写内容!", MSGBOXTITLE, MessageBoxButtons.OK)
            Exit Sub
        End If
        Content = TxtContent.Text


        '计算优先发送
        If RadioButtonRightnow.Checked = True Then
            Urgently = 0
        Else
            Urgently = 1
        End If

        Dim SQL As String
        Dim i1 As Integer
        ' Splits the content into pieces of up to 60 characters, e.g. 130 characters gives
        ' (130-1)\60 = 2, so i1 runs 0 to 2 and the pieces are 1-60, 61-120 and 121-130.
        For i1 = 0 To (Len(Content) - 1) \ 60
            ' Each row carries the full target string and recipient count, with type fixed at 0,
            ' so only msgcontent differs between the rows for one send.
            SQL = "insert into SENDMSGM ([user_id],[type],[count],[mobilenum],[msgcontent]) values ('" & SqlText(Gv.UserId) & "',0," & CStr(SndNum) & ",'" & SqlText(FaxTarget) & "','" & SqlText(Mid(Content, i1 * 60 + 1, 60)) & "')"
            DbCls.OperateBySQL(Gv.dbConn, SQL)
        Next


        ' Shown only after every insert has returned; rows already inserted are not removed by
        ' this method if a later insert throws.
        MessageBox.Show("提交成功！", MSGBOXTITLE, MessageBoxButtons.OK)
        Exit Sub


    End Sub

    Private Sub ToolStripButtonReceiver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonReceiver.Click
        SetReceiverType(1)
        ' NowOp is set after the controls are switched; the send handlers use it to pick which
        ' control to read.
        NowOp = 1
    End Sub

    Private Sub ToolStripButtonFaxNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonFaxNumber.Click
        SetReceiverType(0)
        NowOp = 0
    End Sub

    Private Sub ToolStripButtonRecvGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonRecvGroup.Click
        SetReceiverType(2)
        NowOp = 2
    End Sub

    Private Sub ToolStripButtonImportGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonImportGroup.Click
        SetReceiverType(3)
        NowOp = 3
    End Sub

    Private Sub TextBoxTarget_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxTarget.KeyUp


        ' Codes 48-57 are the top-row digits and 96-105 the keypad digits; together with the
        ' editing keys, comma and semicolon, they are the only keys whose result is kept.
        If (e.KeyValue > 47 And e.KeyValue < 58) Or (e.KeyValue > 95 And e.KeyValue < 106) Or e.KeyValue = Keys.Back Or e.KeyValue = Keys.Insert Or e.KeyValue = Keys.Delete Or e.KeyValue = Keys.Oemcomma Or e.KeyValue = Keys.OemSemicolon Then
            KeyLineNum = TextBoxTarget.Text
        Else
            ' KeyUp fires after the character has reached the box, so any other key is undone by
            ' restoring the last accepted text.
            TextBoxTarget.Text = KeyLineNum
            TextBoxTarget.Focus()
        End If

    End Sub

    Private Sub TextBoxTarget_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxTarget.TextChanged

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' Duplicates Button1_Click step for step; both handlers must stay identical.
    ''' </summary>
    Private Sub ToolStripButtonSendFax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSendFax.Click
        Dim dr As DialogResult
        Dim Urgently As Integer  '记录优先发送的
        Dim Content As String
        Dim FaxTarget As String = ""
        Dim FaxTargettmp As String = ""
        Dim FaxList() As String
        Dim SndNum As Integer

        Select Case NowOp
            Case 0
                If TextBoxTarget.Text = "" Then
                    MessageBox.Show("请填写手机号码!", MSGBOXTITLE, MessageBoxButtons.OK)
                    Exit Sub
                End If
                FaxTarget = TextBoxTarget.Text
                FaxList = Split(FaxTarget, ",")
                SndNum = FaxList.Length
            Case 1
                If CombAddr.Text = "" Then
                    MessageBox.Show("请选择联系人!", MSGBOXTITLE, MessageBoxButtons.OK)
                    Exit Sub
                End If
                Dim ds As DataSet
                ds = DbCls.GetDataSetbySql(Gv.dbConn, "addrs", "select fax_num from addrs where user_id='" & _
                                                            SqlText(Gv.UserId) & "' and CONTACTOR_ID='" & SqlText(CombAddr.Text) & "'")

                ' As in Button1_Click, only the first matching contact row is used.
                FaxTarget = ds.Tables(0).Rows(0).Item("fax_num").ToString
                SndNum = 1
            Case 2
                If CombGroup.Text = "" Then
                    MessageBox.Show("请选择联系组!", MSGBOXTITLE, MessageBoxButtons.OK)
                    Exit Sub
                End If

                Dim dsGroup As DataSet

                dsGroup = DbCls.GetDataSetbySql(Gv.dbConn, _
                                                "addrs", _
                                                "select fax_num from addrs where user_id='" & _
                                                 SqlText(Gv.UserId) & "' and company_ID='" & SqlText(CombGroup.Text) & "'")

                Dim i As Integer
                Dim Str As String

                For i = 0 To dsGroup.Tables(0).Rows.Count - 1
                    FaxTarget = FaxTarget + dsGroup.Tables(0).Rows(i).Item("fax_num").ToString + ","
                Next
                ' This drops the trailing comma added by the loop, once a group with no rows is refused.
                If FaxTarget = "" Then
                    MessageBox.Show("联系组中没有号码!", MSGBOXTITLE, MessageBoxButtons.OK)
                    Exit Sub
                End If
                ' Runs only when at least one row was appended, so FaxTarget is never empty before
                ' the last character is cut off.
                FaxTarget = Microsoft.VisualBasic.Left(FaxTarget, Len(FaxTarget) - 1)
                SndNum = dsGroup.Tables(0).Rows.Count
            Case 3
                If ListBoxGroupExcel.Text = "" Then
                    MessageBox.Show("请选择群发录!", MSGBOXTITLE, MessageBoxButtons.OK)
                    Exit Sub
                End If
                Dim dsMulti As DataSet
                dsMulti = DbCls.GetDataSetbySql(Gv.dbConn, _
                                                "Fax_MultiAddress_Detail", _
                                                "select b.FAX_NUMBER from Fax_Multi_Addrs AS A,Fax_MultiAddress_Detail AS B where A.CODE=B.CODE AND A.TITLE='" & _
                                                 SqlText(ListBoxGroupExcel.Text) & "' AND A.USER_ID=?", Gv.UserId)
                Dim i As Integer
                Dim Str As String

                ' Each list entry adds its number and a comma, so the string length grows by one
                ' separator per row.
                For i = 0 To dsMulti.Tables(0).Rows.Count - 1
                    FaxTarget = FaxTarget + dsMulti.Tables(0).Rows(i).Item("fax_number").ToString + ","
                Next
                If FaxTarget = "" Then
                    MessageBox.Show("群发录中没有号码!", MSGBOXTITLE, MessageBoxButtons.OK)
                    Exit Sub
                End If
                FaxTarget = Microsoft.VisualBasic.Left(FaxTarget, Len(FaxTarget) - 1)
                SndNum = dsMulti.Tables(0).Rows.Count
        End Select

        If TxtContent.Text = "" Then
            MessageBox.Show("请填写内容!", MSGBOXTITLE, MessageBoxButtons.OK)
            Exit Sub
        End If
        Content = TxtContent.Text


        '计算优先发送
        If RadioButtonRightnow.Checked = True Then
            Urgently = 0
        Else
            Urgently = 1
        End If

        Dim SQL As String
        Dim i1 As Integer
        ' Same 60-character split as in Button1_Click, so each piece becomes one SENDMSGM row.
        For i1 = 0 To (Len(Content) - 1) \ 60
            SQL = "insert into SENDMSGM ([user_id],[type],[count],[mobilenum],[msgcontent]) values ('" & SqlText(Gv.UserId) & "',0," & CStr(SndNum) & ",'" & SqlText(FaxTarget) & "','" & SqlText(Mid(Content, i1 * 60 + 1, 60)) & "')"
            DbCls.OperateBySQL(Gv.dbConn, SQL)
            '创建记录

        Next


        ' Confirms that all pieces were queued; the form and its inputs are left as they are for
        ' another send.
        MessageBox.Show("提交成功！", MSGBOXTITLE, MessageBoxButtons.OK)
        Exit Sub
    End Sub

End Class

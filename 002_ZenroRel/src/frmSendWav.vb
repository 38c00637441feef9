''' <summary>
''' Windows form that queues a voice message for one of four recipient kinds: a typed number, an
''' address-book contact, a contact group or a bulk-send list. The message is either typed text or
''' one or more wav files copied into the send folder under SysFilePath. Loading fills the recipient
''' lists from the database through InitAddr and selects the typed-number kind. Each toolbar button
''' calls SetReceiverType and then sets NowOp, and the two must always name the same kind. On send,
''' the form checks the time and the input, copies the files under a new name, calls the FaxCls
''' insert method that matches NowOp, refreshes the main window's voice node and closes.
''' </summary>
Public Class FrmSendWav
    ''' <summary>
    ''' One flag per recipient kind, indexes 0 to 3 (a VB upper bound of 3 gives four slots);
    ''' SetReceiverType keeps exactly one of them true.
    ''' </summary>
    Dim TargetCheckStatus(3) As Boolean
    ''' <summary>
    ''' Recipient kind from 0 to 3, chosen by toolbar buttons; ValidateInput and CmdSend_Click
    ''' branch on it.
    ''' </summary>
    Dim NowOp As Integer
    ''' <summary>
    ''' Last text in TextBoxTarget that passed the key filter; TextBoxTarget_KeyUp puts it back when
    ''' a rejected key is pressed.
    ''' </summary>
    Dim KeyLineNum As String = ""
    Private Sub ToolStripButtonFaxNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonFaxNumber.Click
        SetReceiverType(0)
        NowOp = 0
    End Sub

    ''' <summary>
    ''' Any exception during loading is swallowed, so the form can open with empty recipient lists.
    ''' </summary>
    Private Sub FrmSendWav_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sSql As String = ""
        Try
            NowOp = 0
            Call FaxCls.InitBackColor(Me)

            TargetCheckStatus(0) = True
            SetReceiverType(0)
            Call InitAddr()
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Values outside 0 to 3 are ignored and leave the form as it was.
    ''' </summary>
    Private Sub SetReceiverType(ByVal rType As Integer)
        Dim I As Integer
        Dim Found As Integer
        If rType < 0 Or rType > 3 Then
            Exit Sub
        End If
        For I = 0 To 3
            If I = rType Then
                TargetCheckStatus(I) = True
            Else
                TargetCheckStatus(I) = False
            End If
        Next I
        ' The four toolbar buttons mirror the flags, so only the chosen kind shows as checked.
        Me.ToolStripButtonFaxNumber.Checked = Me.TargetCheckStatus(0)
        Me.ToolStripButtonReceiver.Checked = Me.TargetCheckStatus(1)
        Me.ToolStripButtonRecvGroup.Checked = Me.TargetCheckStatus(2)
        Me.ToolStripButtonImportGroup.Checked = Me.TargetCheckStatus(3)

        ' Switching kind clears the typed number and shows only the input control that kind uses,
        ' so no stale entry is left.
        TextBoxTarget.Text = ""
        Select Case rType
            Case 0
                LabelFaxTarget.Text = "被叫号码:"
                Me.ListBoxGroupExcel.Visible = False
                Me.CombAddr.Visible = False
                Me.CombGroup.Visible = False
                Me.TextBoxTarget.Visible = True
            Case 1
                LabelFaxTarget.Text = "收件人:"
                Me.ListBoxGroupExcel.Visible = False
                Me.CombAddr.Visible = True
                Me.CombGroup.Visible = False
                Me.TextBoxTarget.Visible = False
            Case 2
                LabelFaxTarget.Text = "收件组:"
                Me.ListBoxGroupExcel.Visible = False
                Me.CombAddr.Visible = False
                Me.CombGroup.Visible = True
                Me.TextBoxTarget.Visible = False
            Case 3
                LabelFaxTarget.Text = "群发组:"
                Me.ListBoxGroupExcel.Visible = True
                Me.CombAddr.Visible = False
                Me.CombGroup.Visible = False
                Me.TextBoxTarget.Visible = False

        End Select
    End Sub
    ''' <summary>
    ''' Public so the recipient lists can be reloaded; each of the three queries is scoped to the
    ''' current user.
    ''' </summary>
    Public Sub InitAddr()
        Dim sSql As String
        Dim TroopSql As String
        Dim dsInit As DataSet
        Dim dsGroupInit As DataSet
        Dim dsGroup As DataSet
        Dim dsExcel As DataSet
        Dim I As Integer
        Dim sUserId As String

        Me.TextBoxTarget.Text = ""
        ' Each single quote is doubled so a user id containing an apostrophe stays inside the SQL
        ' string literal.
        sUserId = Replace(Gv.UserId, "'", "''")

        sSql = "select CONTACTOR_ID from addrs where user_id='" & sUserId & "'"
        dsInit = DbCls.GetDataSetbySql(Gv.dbConn, "addrs", sSql)
        Me.CombAddr.Items.Clear()
        For I = 0 To dsInit.Tables(0).Rows.Count - 1
            CombAddr.Items.Add(dsInit.Tables(0).Rows(I).Item("CONTACTOR_ID"))
        Next
        ' The datasets are emptied once their values have been copied into the controls, which
        ' keep their own item lists.
        dsInit.Clear()
        Me.CombGroup.Items.Clear()
        TroopSql = "select TROOP_ID from addrs_GRouP where user_id='" & sUserId & "'"
        dsGroupInit = DbCls.GetDataSetbySql(Gv.dbConn, "addrs_group", TroopSql)
        For I = 0 To dsGroupInit.Tables(0).Rows.Count - 1
            CombGroup.Items.Add(dsGroupInit.Tables(0).Rows(I).Item("TROOP_ID"))
        Next
        dsGroupInit.Clear()
        '群发录
        Me.ListBoxGroupExcel.Items.Clear()
        dsExcel = DbCls.GetDataSetbySql(Gv.dbConn, "Fax_Multi_Addrs", "select TITLE from Fax_Multi_Addrs where user_id='" & sUserId & "'")
        For I = 0 To dsExcel.Tables(0).Rows.Count - 1
            ListBoxGroupExcel.Items.Add(dsExcel.Tables(0).Rows(I).Item("title"))
        Next
        dsExcel.Clear()
    End Sub
    ''' <summary>
    ''' Checks the recipient control that matches NowOp, then the content: text when RadioButton1 is
    ''' checked, otherwise at least one listed file. Any exception counts as invalid.
    ''' </summary>
    Private Function ValidateInput() As Boolean
        Dim sSql As String
        Try
            Select Case NowOp
                Case 0
                    If TextBoxTarget.Text = "" Then
                        MessageBox.Show("请填写对方号码！", MSGBOXTITLE, MessageBoxButtons.OK)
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
                    If ListBoxGroupExcel.SelectedItems.Count = 0 Then
                        MessageBox.Show("请选择群发录！", MSGBOXTITLE, MessageBoxButtons.OK)
                        Return False
                    End If
            End Select
            ' RadioButton1 selects a text message; when it is clear, at least one wav file must be
            ' listed.
            If RadioButton1.Checked = False Then
                If ListViewFaxFile.Items.Count = 0 Then
                    MessageBox.Show("请选择语音送的文件！", MSGBOXTITLE, MessageBoxButtons.OK)
                    Return False
                End If
            Else
                If TxtContent.Text.Length = 0 Then
                    MessageBox.Show("请填写文字信息！", MSGBOXTITLE, MessageBoxButtons.OK)
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Shared by the form button and the toolbar send button.
    ''' </summary>
    Private Sub CmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSend.Click, ToolStripButtonSendFax.Click
        ' An immediate send moves the day picker to now; a scheduled send must pass CheckInput,
        ' which rejects times already past.
        If Me.RadioButtonRightnow.Checked = True Then
            Me.DateTimePickerDay.Value = DateTime.Now()
        Else
            If CheckInput() = False Then
                Exit Sub
            End If
        End If

        Dim I As Integer
        Dim sendStatus As Integer
        Dim ArrFile() As Object
        Dim ArrSize() As Integer
        Dim StrSQL As String
        Dim dsTemp As DataSet
        Dim sNewFile As String
        Dim sTemp As String = ""
        Dim OneLineData As FaxFileDataStruct_Fax
        Dim strName As String
        Dim TgtPath As String
        Dim iPageCount, ValidPageCount As Integer
        Dim PageHead As String
        Dim SendTime As String
        Dim lngSql As Long
        Dim strMsg As String
        Dim SavePageHead As String
        Const SPLITSTR As String = "^"
        Dim FileByte() As Byte
        Dim DbSql As String
        Dim DbRecord As String
        Dim SpaceSql As String
        Dim OptionSql As String
        Dim ValueSql As String
        Dim wavfilename As String
        Dim i_type As Integer
        Dim iFileSize As Integer
        Dim iTif1 As Integer
        Dim iTif2 As Integer
        Dim iTif3 As Integer
        Dim iTemp As Integer
        Dim fs As System.IO.FileStream
        Dim j As Integer = 0
        If ValidateInput() = False Then
            Exit Sub
        End If
        strMsg = ""
        Dim sTime As String
        If Me.RadioButtonRightnow.Checked = True Then
            ' The send time is kept as a string: now for an immediate send, or the day picker's
            ' date plus the time picker's time of day.
            sTime = Now
        Else
            sTime = Me.DateTimePickerDay.Value.Date + Me.DateTimePickerTime.Value.TimeOfDay
        End If
        OneLineData.Caller_num = ""
        OneLineData.User_id = Gv.UserId
        ' A text message carries its words as PageHead with status 120; a file message copies its
        ' files and uses status 9.
        If RadioButton1.Checked = True Then
            OneLineData.PageHead = TxtContent.Text
            sendStatus = 120
        Else
            OneLineData.PageHead = ""
            OneLineData.FilePath = Gv.SysFilePath & "\send\"
            sNewFile = FaxCls.GetFaxFileName()

            If ListViewFaxFile.Items.Count = 1 Then
                OneLineData.Fax_File = sNewFile & Microsoft.VisualBasic.Right(ListViewFaxFile.Items(I).Text, 4)
                wavfilename = sNewFile & Microsoft.VisualBasic.Right(ListViewFaxFile.Items(I).Text, 4)
                FileCopy(OneLineData.FilePath & ListViewFaxFile.Items(I).Text, OneLineData.FilePath & wavfilename)
            Else
                ' With several files, each copy gets a 1-based suffix; new name X with a.wav and
                ' b.wav gives "X-1.wav,X-2.wav,", and the trailing comma is cut off below.
                For I = 0 To ListViewFaxFile.Items.Count - 1
                    wavfilename = sNewFile & "-" & CStr(I + 1) & Microsoft.VisualBasic.Right(ListViewFaxFile.Items(I).Text, 4)
                    FileCopy(OneLineData.FilePath & ListViewFaxFile.Items(I).Text, OneLineData.FilePath & wavfilename)
                    OneLineData.Fax_File = OneLineData.Fax_File & wavfilename & ","
                Next
                OneLineData.Fax_File = Microsoft.VisualBasic.Left(OneLineData.Fax_File, Len(OneLineData.Fax_File) - 1)
            End If

            sendStatus = 9
        End If
        '生成语音的wav文件的名称
        ' Each insert call receives the copied file's name (a new name for a text notice), in both
        ' of its file-name arguments.
        sNewFile = IIf(RadioButton1.Checked, FaxCls.GetFaxFileName() & ".wav", OneLineData.Fax_File)
        ' NowOp selects the insert call; the recipient argument is the typed number, contact,
        ' group or selected bulk-list title.
        Select Case NowOp
            Case 0
                FaxCls.InsertSendWavByTxt(Gv.UserId, Me.TextBoxTarget.Text, 1, 1, "", "", "", sendStatus, OneLineData.PageHead, Now(), sTime, sNewFile, sNewFile, ValidPageCount, 1)
            Case 1
                FaxCls.InsertSendWavByName(Gv.UserId, Me.CombAddr.Text, 1, 1, "", "", "", sendStatus, OneLineData.PageHead, Now(), sTime, sNewFile, sNewFile, ValidPageCount)
            Case 2
                FaxCls.InsertSendWavByGroup(Gv.UserId, Me.CombGroup.Text, 1, 1, "", "", "", sendStatus, OneLineData.PageHead, Now(), sTime, sNewFile, sNewFile, ValidPageCount)
            Case 3
                FaxCls.InsertSendWavByXls(Gv.UserId, Me.ListBoxGroupExcel.Text, 1, 1, "", "", "", sendStatus, OneLineData.PageHead, Now(), sTime, sNewFile, sNewFile, ValidPageCount)
        End Select
        ' The server-side send is started only when Gv.CanServer is set; otherwise the record is
        ' only queued.
        If Gv.CanServer = True Then
            FaxXml.SendWav()
        End If

        MessageBox.Show("提交成功! 请语音箱中查看!", MSGBOXTITLE, MessageBoxButtons.OK)
        ' Refreshes the main window's voice node so the new entry shows before the form closes.
        frmMDIMain.RefNodeAndList("voice")
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies one chosen wav file into the send folder and lists it by its bare name.
    ''' </summary>
    Private Sub ButtonAddFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddFiles.Click
        Dim FileDialog As System.Windows.Forms.OpenFileDialog
        Dim newItem As ListViewItem
        Dim sFileName As String
        Dim strFileExt As String
        Dim strFileName As String
        Dim iIndex As Integer
        Dim lImage As Integer
        Dim sCurNum As String
        FileDialog = New System.Windows.Forms.OpenFileDialog
        newItem = New ListViewItem
        sFileName = ""
        strFileExt = ""
        Try
            FileDialog.Filter = "wav files (*.wav)|*.wav|All files (*.*)|*.*"
            FileDialog.Title = "选择声音文件"
            If FileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                strFileName = FileDialog.FileName
                strFileName = GeCls.StrGetLastStrInStr(strFileName, sFileName, "\")
                GeCls.StrGetLastStrInStr(sFileName, strFileExt, ".")
                ' Only a wav extension, compared in lower case, is accepted; any other extension
                ' stops with a message and nothing is copied.
                Select Case strFileExt.ToLower()
                    Case "wav"
                        newItem.ImageIndex = 0
                    Case Else
                        MessageBox.Show("系统不支持该文件格式！", MSGBOXTITLE, MessageBoxButtons.OK)
                        Return
                End Select
                ' A same-named file is refused only when it exists in the send folder and is
                ' already in the list. A leftover file that is not listed gets overwritten by the
                ' copy below.
                If My.Computer.FileSystem.FileExists(Gv.SysFilePath & "\send\" & sFileName) Then
                    For iIndex = 0 To ListViewFaxFile.Items.Count - 1

                        If ListViewFaxFile.Items(iIndex).Text = sFileName Then
                            MessageBox.Show("已有待发送的同名文件存在，请更名后重新加入!", MSGBOXTITLE, MessageBoxButtons.OK)

                            Return
                        End If
                    Next
                End If

                My.Computer.FileSystem.CopyFile(FileDialog.FileName, Gv.SysFilePath & "\send\" & sFileName, True)
                newItem.Text = sFileName
                ListViewFaxFile.Items.Add(newItem)
            End If
        Catch Ex As Exception
            MessageBox.Show(Ex.Message, MSGBOXTITLE, MessageBoxButtons.OK)
        End Try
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

    Private Sub ButtonAddFiles_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ButtonAddFiles.KeyUp

    End Sub

    ''' <summary>
    ''' Runs after the key has changed the text. Digit keys 48 to 57, keypad digits 96 to 105, Back,
    ''' Insert, Delete, comma and semicolon keep the text; any other key restores the last kept
    ''' text. For example, "123" followed by the A key is restored to "123".
    ''' </summary>
    Private Sub TextBoxTarget_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxTarget.KeyUp

        If (e.KeyValue > Asc("/") And e.KeyValue < Asc(":")) Or (e.KeyValue > 95 And e.KeyValue < 106) _
        Or e.KeyValue = Keys.Back Or e.KeyValue = Keys.Insert Or e.KeyValue = Keys.Delete Or e.KeyValue = Keys.Oemcomma Or e.KeyValue = Keys.OemSemicolon Then
            KeyLineNum = Me.TextBoxTarget.Text
        Else
            Me.TextBoxTarget.Text = KeyLineNum
            Me.TextBoxTarget.Focus()
        End If
    End Sub

    Private Sub ButtonDelFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelFiles.Click
        Dim I As Integer

        Try
            ' With nothing selected, the message shows and the loop below runs zero times.
            If (ListViewFaxFile.SelectedItems Is Nothing) Or (ListViewFaxFile.SelectedItems.Count = 0) Then
                MessageBox.Show("请选择要删除的文件！", MSGBOXTITLE, MessageBoxButtons.OK)
            End If
            ' Runs backwards because each Remove shrinks SelectedItems. Each file is deleted from
            ' the send folder before its list item goes, so a failed delete leaves that item
            ' listed and stops the loop.
            For I = ListViewFaxFile.SelectedItems.Count - 1 To 0 Step -1
                My.Computer.FileSystem.DeleteFile(Gv.SysFilePath & "\send\" & ListViewFaxFile.SelectedItems(I).Text)
                ListViewFaxFile.SelectedItems(I).Remove()
            Next
        Catch Ex As Exception
            MessageBox.Show(Ex.Message, MSGBOXTITLE, MessageBoxButtons.OK)
        End Try
    End Sub

    Private Sub ButtonAddTarget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReset.Click
        TextBoxTarget.Text = ""
        ListViewFaxFile.SelectedItems.Clear()
        TxtContent.Text = ""
        ' Adding TxtContent to GroupBox4's controls moves it into that group box.
        Me.GroupBox4.Controls.Add(Me.TxtContent)
    End Sub

    ''' <summary>
    ''' Keeps RadioButton2 opposite to RadioButton1 and moves the group boxes through
    ''' UpdateSendType.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then
            RadioButton2.Checked = False
            UpdateSendType(1)
        Else
            RadioButton2.Checked = True
            UpdateSendType(2)
        End If
    End Sub
    '如果aType=1 选择上传文字 aType=2 上传文件
    Function UpdateSendType(ByVal aType As Integer) As Boolean
        Dim aTemp, aTemp1 As Point
        If aType = 1 Then
            aTemp.X = Me.GroupBox2.Location.X
            aTemp.Y = Me.GroupBox2.Location.Y
            aTemp1.X = Me.GroupBox4.Location.X
            aTemp1.Y = Me.GroupBox4.Location.Y
            Me.GroupBox2.Location = aTemp1
            Me.GroupBox4.Location = aTemp

        Else
            aTemp.X = Me.GroupBox4.Location.X
            aTemp.Y = Me.GroupBox4.Location.Y
            aTemp1.X = Me.GroupBox2.Location.X
            aTemp1.Y = Me.GroupBox2.Location.Y
            Me.GroupBox2.Location = aTemp
            Me.GroupBox4.Location = aTemp1
        End If
    End Function

    Private Sub RadioButtonScheduleTime_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonScheduleTime.CheckedChanged
    End Sub

    ''' <summary>
    ''' Rebuilds the scheduled time from both pickers and accepts it only if it is not earlier than
    ''' now; a past time shows a message and returns False.
    ''' </summary>
    Function CheckInput() As Boolean
        Dim LResult As Boolean
        LResult = False
        ' The day picker's date with the time picker's time of day, as the send time is made, is
        ' compared with now.
        If DateTimePickerDay.Value.Date + DateTimePickerTime.Value.TimeOfDay < DateTime.Now() Then
            MessageBox.Show("时间填写错误，请重新选择时间")
        Else
            LResult = True
        End If
        CheckInput = LResult
    End Function

    Private Sub DateTimePickerTime_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePickerTime.ValueChanged

    End Sub

    ''' <summary>
    ''' Scheduling shows both pickers; RadioButtonRightnow_MouseClick hides them again.
    ''' </summary>
    Private Sub RadioButtonScheduleTime_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RadioButtonScheduleTime.MouseClick
        DateTimePickerDay.Visible = True
        DateTimePickerTime.Visible = True
    End Sub

    Private Sub RadioButtonRightnow_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RadioButtonRightnow.MouseClick
        DateTimePickerDay.Visible = False
        DateTimePickerTime.Visible = False
    End Sub
End Class

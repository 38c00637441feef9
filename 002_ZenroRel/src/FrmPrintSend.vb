' Sends one file as a fax job: the file path comes from the command line, the file is copied into
' a send folder under the common application data directory, and a send record is written for it.
' On load the form builds the folder tree, makes sure the database file exists, opens the
' connection, reads the user settings and fills the recipient lists. Four toolbar buttons act as a
' mode switch, and each click sets the checked flags and calls Init to show the matching recipient
' control. Sending runs CheckInput, copies the file, calls one of four insert methods chosen by
' mode, then calls FaxXml.Sendfax.
Imports ZenroRel.basZenroRel
Public Class FrmPrintSend
    ''' <summary>
    ''' Caption used by every message box on this form.
    ''' </summary>
    Dim MsgTitle As String = "电子传真"
    ''' <summary>
    ''' Full path taken from the first command-line argument in Load; btnSend_Click copies from it.
    ''' </summary>
    Dim userPath As String = ""
    ''' <summary>
    ''' Last path segment of userPath, shown in txtFaxFile, limited to 80 bytes and passed to the
    ''' insert call as the file's display name.
    ''' </summary>
    Dim userFile As String = ""

    ''' <summary>
    ''' Shows only the recipient control for the checked mode and hides the other three. The number
    ''' and contact modes use the tall layout (form 552 high, buttons at y 499); both group modes
    ''' use the short one (474, buttons at 421). It also resets rbNow and unchecks the cover page
    ''' each time, so switching modes drops a delay choice and clears any cover fields through
    ''' cbCoverPage_CheckedChanged.
    ''' </summary>
    Private Sub Init()
        rbNow.Checked = True
        cbCoverPage.Checked = False
        ' If more than one flag were checked, the earliest branch in this chain wins; if none is
        ' checked, nothing changes.
        If tsbFaxNumber.Checked Then
            lblNumberRules.Visible = True
            txtFaxNum.Visible = True

            cbRecvier.Visible = False
            cbGroup.Visible = False
            lbImportGroup.Visible = False
            btnAdd.Visible = False
            gbSend.Size = New Size(519, 301)
            gbCoverPage.Size = New Size(504, 177)
            btnSend.Location = New Point(148, 499)
            btnReset.Location = New Point(292, 499)
            Me.Size = New Size(537, 552)
        ElseIf tsbRecvier.Checked Then
            lblNumberRules.Visible = False
            txtFaxNum.Visible = False

            cbRecvier.Visible = True
            cbGroup.Visible = False
            lbImportGroup.Visible = False
            btnAdd.Visible = False
            gbSend.Size = New Size(519, 301)
            gbCoverPage.Size = New Size(504, 177)

            btnSend.Location = New Point(148, 499)
            btnReset.Location = New Point(292, 499)
            Me.Size = New Size(537, 552)
        ElseIf tsbRecvGroup.Checked Then
            lblNumberRules.Visible = False
            txtFaxNum.Visible = False

            cbRecvier.Visible = False
            cbGroup.Visible = True
            lbImportGroup.Visible = False
            btnAdd.Visible = False
            gbSend.Size = New Size(519, 225)
            gbCoverPage.Size = New Size(504, 104)
            btnSend.Location = New Point(148, 421)
            btnReset.Location = New Point(292, 421)
            Me.Size = New Size(537, 474)
        ElseIf tsbImportGroup.Checked Then
            lblNumberRules.Visible = False
            txtFaxNum.Visible = False

            cbRecvier.Visible = False
            cbGroup.Visible = False
            lbImportGroup.Visible = True
            btnAdd.Visible = False
            gbSend.Size = New Size(519, 225)
            gbCoverPage.Size = New Size(504, 104)
            btnSend.Location = New Point(148, 421)
            btnReset.Location = New Point(292, 421)

            Me.Size = New Size(537, 474)
        End If
    End Sub

    ''' <summary>
    ''' Order matters here: the folders, database path and open connection come before the settings
    ''' are read. Init runs before the argument is read, and InitAddr runs last.
    ''' </summary>
    Private Sub FrmPrintSend_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try


            Dim args() As String
            args = Environment.GetCommandLineArgs()

            ' Root of every fax folder; btnSend_Click later copies the outgoing file into its
            ' sendb subfolder.
            Gv.SysFilePath = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\ZenroRel\faxdir"

            ' CreateDir ignores its own failures, so a folder that cannot be created only shows up
            ' later when a file is copied into it.
            CreateDir(Gv.SysFilePath)
            CreateDir(Gv.SysFilePath & "\sendb") '单页传真
            CreateDir(Gv.SysFilePath & "\send") '多页传真
            CreateDir(Gv.SysFilePath & "\recv")
            CreateDir(Gv.SysFilePath & "\temp")
            CreateDir(Gv.SysFilePath & "\excel")
            CreateDir(Gv.SysFilePath + "\SmartPrinter") '智能打印


            ' On first run the database shipped beside the program is copied to the shared
            ' location. An existing copy is never overwritten, so its data is kept.
            Gv.DataBaseFile = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\ZenroRel\zenrorel.mdb"
            If IO.File.Exists(Gv.DataBaseFile) = False Then
                FileCopy(My.Application.Info.DirectoryPath + "\zenrorel.mdb", Gv.DataBaseFile)
            End If
            Gv.SysApppath = My.Application.Info.DirectoryPath
            ' On failure, End stops the whole process at once, so the Catch below and the form
            ' close are skipped.
            If DbCls.Open_AccessDb(Gv.DataBaseFile, Gv.dbConn) Then
            Else
                MessageBox.Show("数据库连接失败, 系统无法运行!", MsgTitle, MessageBoxButtons.OK)
                End
            End If

            ' These settings are read only after the connection is open, and three of them feed
            ' GetNewId below.
            Gv.UserId = FaxCls.GetPara("User_id")
            Gv.Passwd = FaxCls.GetPara("Passwd")
            Gv.EntCode = FaxCls.GetPara("CompanyNo") '传真机企业号
            ' Proxy settings are loaded before the session key request that follows.
            FaxCls.GetProxySetting()
            Gv.SessionKey = FaxXml.GetNewId(Gv.EntCode, Gv.UserId, Gv.Passwd)

            Gv.Caller_num = FaxCls.GetPara("line_num")

            FaxCls.InitBackColor(Me)


            ' Sets the default mode directly rather than through tsbFaxNumber_Click, so Init sees
            ' only this flag as set.
            tsbFaxNumber.Checked = True
            Init()

            ' With no file argument this index throws, and the Catch reports it and closes the
            ' form before InitAddr runs.
            ' GetCommandLineArgs puts the program path at index 0, so index 1 is the first real
            ' argument.
            userPath = args(1)
            ' With no backslash or slash, LastIndexOfAny gives -1, so the whole argument becomes the file
            ' name.
            userFile = userPath.Substring(userPath.LastIndexOfAny("\/".ToCharArray) + 1)
            txtFaxFile.Text = userFile

            ' Reached only when a file argument exists; any query error here also lands in the
            ' Catch and closes the form.
            InitAddr()
        Catch eX As Exception
            MessageBox.Show("初始化失败！" & eX.Message, MsgTitle, MessageBoxButtons.OK)
            Close()
        End Try
    End Sub

    ''' <summary>
    ''' The date picker is shown only for delayed sending and is reset to the current time on each
    ''' switch. btnSend_Click reads it only when rbNow is unchecked.
    ''' </summary>
    Private Sub rbDelay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDelay.CheckedChanged
        If rbDelay.Checked Then
            dtpDate.Visible = True
            dtpDate.Value = Now
        Else
            dtpDate.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Each of the four toolbar handlers clears the other three flags, checks its own, then calls
    ''' Init, so exactly one mode stays active.
    ''' </summary>
    Private Sub tsbRecvier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRecvier.Click
        tsbFaxNumber.Checked = False
        tsbRecvGroup.Checked = False
        tsbImportGroup.Checked = False
        tsbRecvier.Checked = True
        Init()
    End Sub

    Private Sub tsbFaxNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFaxNumber.Click
        tsbRecvier.Checked = False
        tsbRecvGroup.Checked = False
        tsbImportGroup.Checked = False
        tsbFaxNumber.Checked = True
        Init()
    End Sub

    Private Sub tsbRecvGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRecvGroup.Click
        tsbFaxNumber.Checked = False
        tsbRecvier.Checked = False
        tsbImportGroup.Checked = False
        tsbRecvGroup.Checked = True
        Init()
    End Sub

    Private Sub tsbImportGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbImportGroup.Click
        tsbFaxNumber.Checked = False
        tsbRecvGroup.Checked = False
        tsbRecvier.Checked = False
        tsbImportGroup.Checked = True
        Init()
    End Sub

    ''' <summary>
    ''' Checks only the active mode's recipient, then checks the header and footer against 30 bytes.
    ''' The six cover fields are checked only when a cover page is on. Each failure shows a message
    ''' and returns False at the first problem. An exception returns False with no message, so the
    ''' send then silently does nothing.
    ''' </summary>
    Private Function CheckInput() As Boolean
        Try
            If tsbFaxNumber.Checked Then
                If txtFaxNum.Text.Trim = "" Then
                    MessageBox.Show("请输入传真号码！", MsgTitle, MessageBoxButtons.OK)
                    Return False
                End If
                ' Text that is not blank can still be rejected: an empty result from ToFaxNum
                ' means the number is not valid.
                If ClsCommon.ToFaxNum(txtFaxNum.Text) = "" Then
                    MessageBox.Show("传真号码不合法！", MsgTitle, MessageBoxButtons.OK)
                    Return False
                End If
            ElseIf tsbRecvier.Checked Then
                If cbRecvier.Text = "" Then
                    MessageBox.Show("请选择收件人！", MsgTitle, MessageBoxButtons.OK)
                    Return False
                End If
            ElseIf tsbRecvGroup.Checked Then
                If cbGroup.Text = "" Then
                    MessageBox.Show("请选择收件组！", MsgTitle, MessageBoxButtons.OK)
                    Return False
                End If
            ElseIf tsbImportGroup.Checked Then
                ' Only checks that something is selected; the send uses lbImportGroup.Text, the
                ' current item's text.
                If lbImportGroup.SelectedItems.Count = 0 Then
                    MessageBox.Show("请选择群发录！", MsgTitle, MessageBoxButtons.OK)
                    Return False
                End If
            End If

            ' FitsInBytes gives False when the text is over the limit.
            If ClsCommon.FitsInBytes(txtHeader.Text, 30) = False Then
                MessageBox.Show("页眉超出最大长度！", MsgTitle, MessageBoxButtons.OK)
                Return False
            End If


            If ClsCommon.FitsInBytes(txtFooter.Text, 30) = False Then
                MessageBox.Show("页脚超出最大长度！", MsgTitle, MessageBoxButtons.OK)
                Return False
            End If
            If cbCoverPage.Checked Then
                If ClsCommon.FitsInBytes(txtSender.Text, 30) = False Then
                    MessageBox.Show("发件人超出最大长度！", MsgTitle, MessageBoxButtons.OK)
                    Return False
                End If

                If ClsCommon.FitsInBytes(txtSendComp.Text, 30) = False Then
                    MessageBox.Show("发件人单位超出最大长度！", MsgTitle, MessageBoxButtons.OK)
                    Return False
                End If
                If ClsCommon.FitsInBytes(txtSubject.Text, 30) = False Then
                    MessageBox.Show("主题超出最大长度！", MsgTitle, MessageBoxButtons.OK)
                    Return False
                End If
                If ClsCommon.FitsInBytes(txtRecvier.Text, 30) = False Then
                    MessageBox.Show("接收人超出最大长度！", MsgTitle, MessageBoxButtons.OK)
                    Return False
                End If

                If ClsCommon.FitsInBytes(txtRecvComp.Text, 30) = False Then
                    MessageBox.Show("接收人单位超出最大长度！", MsgTitle, MessageBoxButtons.OK)
                    Return False
                End If

                If ClsCommon.FitsInBytes(txtRecvFax.Text, 30) = False Then
                    MessageBox.Show("传真号超出最大长度！", MsgTitle, MessageBoxButtons.OK)
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Also runs from the toolbar through tsbSend_Click. Every early exit below puts back the
    ''' button state and cursor before returning.
    ''' </summary>
    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        Try
            If CheckInput() = False Then
                Exit Sub
            End If

            btnSend.Enabled = False
            Me.Cursor = Cursors.Hand

            Dim CoverNote, FaxFileName As String
            Dim faxPages As Integer


            Dim TargetNum, Header, Footer As String
            TargetNum = txtFaxNum.Text
            Header = txtHeader.Text
            Footer = txtFooter.Text

            Dim AddCover As Boolean = cbCoverPage.Checked
            ' When a cover page is on, the six cover fields are joined with "$^$" in the order
            ' recipient, recipient fax, recipient company, sender, sender company, subject; for
            ' example "Li$^$123$^$Co$^$Wang$^$Corp$^$Quote". Without a cover page the value is
            ' empty.
            CoverNote = IIf(AddCover, txtRecvier.Text & "$^$" & _
                    txtRecvFax.Text & "$^$" & _
                    txtRecvComp.Text & "$^$" & _
                    txtSender.Text & "$^$" & _
                    txtSendComp.Text & "$^$" & _
                    txtSubject.Text, "")

            ' Either way the time is stored as text in the current culture's default format.
            Dim SendTime As String = IIf(rbNow.Checked, Now.ToString, dtpDate.Value.ToString)
            ' The stored name is the generated name plus ".tif", whatever extension the user's
            ' file had.
            FaxFileName = FaxCls.GetFaxFileName() & ".tif"
            Dim FilePath As String = Gv.SysFilePath & "\sendb\" & FaxFileName
            Dim sendStatus As Integer
            ' Fixed starting values handed to every insert call.
            sendStatus = 111
            faxPages = 0


            ' Checked before the copy, so nothing is written to sendb for a name over 80 bytes.
            If ClsCommon.FitsInBytes(userFile, 80) = False Then
                btnSend.Enabled = True
                Me.Cursor = Cursors.Default
                MessageBox.Show("文件名超长，请重命名！", MsgTitle, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' The copy is made before the record is inserted, so the record always names a file
            ' that is already in sendb.
            FileCopy(userPath, FilePath)

            Dim IsOK As Boolean = False
            If tsbFaxNumber.Checked Then
                ' Number mode passes the raw txtFaxNum text rather than the ToFaxNum result, plus
                ' one trailing argument that the other three calls do not take.
                IsOK = FaxCls.InsertSendFaxByTxt(Gv.UserId, TargetNum, 1, 1, TextBoxLocalCsid.Text, Footer, Header, sendStatus, CoverNote, Now, SendTime, userFile, FaxFileName, faxPages, 1)
            ElseIf tsbRecvier.Checked Then
                IsOK = FaxCls.InsertSendFaxByName(Gv.UserId, cbRecvier.Text, 1, 1, TextBoxLocalCsid.Text, Footer, Header, sendStatus, CoverNote, Now, SendTime, userFile, FaxFileName, faxPages)
            ElseIf tsbRecvGroup.Checked Then
                IsOK = FaxCls.InsertSendFaxByGroup(Gv.UserId, cbGroup.Text, 1, 1, TextBoxLocalCsid.Text, Footer, Header, sendStatus, CoverNote, Now, SendTime, userFile, FaxFileName, faxPages)
            ElseIf tsbImportGroup.Checked Then
                IsOK = FaxCls.InsertSendFaxByXls(Gv.UserId, lbImportGroup.Text, 1, 1, TextBoxLocalCsid.Text, Footer, Header, sendStatus, CoverNote, Now, SendTime, userFile, FaxFileName, faxPages)
            End If
            If IsOK = False Then
                btnSend.Enabled = True
                Me.Cursor = Cursors.Default
                MessageBox.Show("写入记录失败！", MsgTitle, MessageBoxButtons.OK)
                Exit Sub
            End If

            '通知后台
            If FaxXml.Sendfax = False Then
            Else
                MessageBox.Show("提交成功,请到客户端发件箱中查看！", MsgTitle, MessageBoxButtons.OK)
            End If

            btnSend.Enabled = True
            Me.Cursor = Cursors.Default
            Close()
        Catch ex As Exception
            btnSend.Enabled = True
            Me.Cursor = Cursors.Default
            MessageBox.Show("提交失败！", MsgTitle, MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the cover page's fax field matching the typed number while the cover page is on.
    ''' </summary>
    Private Sub txtFaxNum_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFaxNum.TextChanged
        If cbCoverPage.Checked Then
            txtRecvFax.Text = txtFaxNum.Text
        End If
    End Sub

    ''' <summary>
    ''' Clears only the header, footer and cover texts; the recipient choice, fax number and
    ''' schedule are kept.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        txtHeader.Text = ""
        txtFooter.Text = ""

        txtSender.Text = ""
        txtSendComp.Text = ""
        txtRecvier.Text = ""
        txtRecvFax.Text = ""
        txtRecvComp.Text = ""
        txtSubject.Text = ""
    End Sub

    ''' <summary>
    ''' Turning the cover page off disables and empties the six cover fields, so CheckInput can skip
    ''' them. Turning it on enables them and, in number mode, copies in the number already typed.
    ''' </summary>
    Private Sub cbCoverPage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCoverPage.CheckedChanged
        If cbCoverPage.Checked = False Then
            txtSender.Enabled = False
            txtSendComp.Enabled = False
            txtRecvier.Enabled = False
            txtRecvFax.Enabled = False
            txtRecvComp.Enabled = False
            txtSubject.Enabled = False

            txtSender.Text = ""
            txtSendComp.Text = ""
            txtRecvier.Text = ""
            txtRecvFax.Text = ""
            txtRecvComp.Text = ""
            txtSubject.Text = ""
        Else
            txtSender.Enabled = True
            txtSendComp.Enabled = True
            txtRecvier.Enabled = True
            txtRecvFax.Enabled = True
            txtRecvComp.Enabled = True
            txtSubject.Enabled = True
            If tsbFaxNumber.Checked Then
                txtRecvFax.Text = txtFaxNum.Text
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the contact, group and import lists for the current user from three tables. Quotes in
    ''' the user id are doubled so that an apostrophe stays part of the literal. Items are appended
    ''' without clearing the lists; only Load calls this.
    ''' </summary>
    Private Sub InitAddr()
        Dim myds As DataSet
        myds = DbCls.GetDataSetbySql(Gv.dbConn, "addrs", "select CONTACTOR_ID from addrs where user_id='" & Replace(Gv.UserId, "'", "''") & "'")
        For i As Integer = 0 To myds.Tables(0).Rows.Count - 1
            cbRecvier.Items.Add(myds.Tables(0).Rows(i).Item("CONTACTOR_ID"))
        Next i
        ' The rows have already been copied into the combo box, so the DataSet can be emptied.
        myds.Clear()

        Dim myds1 As DataSet
        myds1 = DbCls.GetDataSetbySql(Gv.dbConn, "addrs_group", "select TROOP_ID from addrs_GRouP where user_id='" & Replace(Gv.UserId, "'", "''") & "'")
        For i As Integer = 0 To myds1.Tables(0).Rows.Count - 1
            cbGroup.Items.Add(myds1.Tables(0).Rows(i).Item("TROOP_ID"))
        Next i
        myds1.Clear()
        Dim myds2 As DataSet
        myds2 = DbCls.GetDataSetbySql(Gv.dbConn, "Fax_Multi_Addrs", "select TITLE from Fax_Multi_Addrs where user_id='" & Replace(Gv.UserId, "'", "''") & "'")
        For i As Integer = 0 To myds2.Tables(0).Rows.Count - 1
            lbImportGroup.Items.Add(myds2.Tables(0).Rows(i).Item("title"))
        Next i
        myds2.Clear()
    End Sub

    ''' <summary>
    ''' Reuses the send button's handler, so the same checks and flow apply.
    ''' </summary>
    Private Sub tsbSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSend.Click
        btnSend_Click(Me, New EventArgs())
    End Sub

    ''' <summary>
    ''' Creates the folder only when it is missing, and swallows any exception so that Load carries
    ''' on.
    ''' </summary>
    Private Sub CreateDir(ByVal name As String)
        Try
            If Not System.IO.Directory.Exists(name) Then
                System.IO.Directory.CreateDirectory(name)
            End If
        Catch ex As Exception

        End Try

    End Sub

End Class

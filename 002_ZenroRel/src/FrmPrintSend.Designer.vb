<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPrintSend
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPrintSend))
        Me.gbSend = New System.Windows.Forms.GroupBox
        Me.gbCoverPage = New System.Windows.Forms.GroupBox
        Me.cbCoverPage = New System.Windows.Forms.CheckBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtRecvComp = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtSubject = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtRecvFax = New System.Windows.Forms.TextBox
        Me.txtRecvier = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtSender = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtSendComp = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtFooter = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtHeader = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.dtpDate = New System.Windows.Forms.DateTimePicker
        Me.rbNow = New System.Windows.Forms.RadioButton
        Me.rbDelay = New System.Windows.Forms.RadioButton
        Me.Labhead = New System.Windows.Forms.Label
        Me.TextBoxLocalCsid = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.btnReset = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtFaxFile = New System.Windows.Forms.TextBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsbSend = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbFaxNumber = New System.Windows.Forms.ToolStripButton
        Me.tsbRecvier = New System.Windows.Forms.ToolStripButton
        Me.tsbRecvGroup = New System.Windows.Forms.ToolStripButton
        Me.tsbImportGroup = New System.Windows.Forms.ToolStripButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cbGroup = New System.Windows.Forms.ComboBox
        Me.cbRecvier = New System.Windows.Forms.ComboBox
        Me.lbImportGroup = New System.Windows.Forms.ListBox
        Me.btnAdd = New System.Windows.Forms.Button
        Me.lblNumberRules = New System.Windows.Forms.Label
        Me.txtFaxNum = New System.Windows.Forms.TextBox
        Me.LabelFaxTarget = New System.Windows.Forms.Label
        Me.btnSend = New System.Windows.Forms.Button
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.gbSend.SuspendLayout()
        Me.gbCoverPage.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbSend
        '
        Me.gbSend.Controls.Add(Me.gbCoverPage)
        Me.gbSend.Controls.Add(Me.GroupBox4)
        Me.gbSend.Controls.Add(Me.GroupBox3)
        Me.gbSend.Controls.Add(Me.Labhead)
        Me.gbSend.Controls.Add(Me.TextBoxLocalCsid)
        Me.gbSend.Controls.Add(Me.Label3)
        Me.gbSend.Controls.Add(Me.Label2)
        Me.gbSend.Controls.Add(Me.Label19)
        Me.gbSend.Location = New System.Drawing.Point(3, 190)
        Me.gbSend.Name = "gbSend"
        Me.gbSend.Size = New System.Drawing.Size(519, 299)
        Me.gbSend.TabIndex = 43
        Me.gbSend.TabStop = False
        Me.gbSend.Text = "发送选项"
        '
        'gbCoverPage
        '
        Me.gbCoverPage.Controls.Add(Me.cbCoverPage)
        Me.gbCoverPage.Controls.Add(Me.Label12)
        Me.gbCoverPage.Controls.Add(Me.txtRecvComp)
        Me.gbCoverPage.Controls.Add(Me.Label7)
        Me.gbCoverPage.Controls.Add(Me.Label10)
        Me.gbCoverPage.Controls.Add(Me.txtSubject)
        Me.gbCoverPage.Controls.Add(Me.Label5)
        Me.gbCoverPage.Controls.Add(Me.Label8)
        Me.gbCoverPage.Controls.Add(Me.Label13)
        Me.gbCoverPage.Controls.Add(Me.txtRecvFax)
        Me.gbCoverPage.Controls.Add(Me.txtRecvier)
        Me.gbCoverPage.Controls.Add(Me.Label16)
        Me.gbCoverPage.Controls.Add(Me.txtSender)
        Me.gbCoverPage.Controls.Add(Me.Label15)
        Me.gbCoverPage.Controls.Add(Me.Label9)
        Me.gbCoverPage.Controls.Add(Me.txtSendComp)
        Me.gbCoverPage.Controls.Add(Me.Label11)
        Me.gbCoverPage.Controls.Add(Me.Label4)
        Me.gbCoverPage.Controls.Add(Me.Label6)
        Me.gbCoverPage.Location = New System.Drawing.Point(9, 116)
        Me.gbCoverPage.Name = "gbCoverPage"
        Me.gbCoverPage.Size = New System.Drawing.Size(504, 176)
        Me.gbCoverPage.TabIndex = 19
        Me.gbCoverPage.TabStop = False
        '
        'cbCoverPage
        '
        Me.cbCoverPage.AutoSize = True
        Me.cbCoverPage.Location = New System.Drawing.Point(10, 13)
        Me.cbCoverPage.Name = "cbCoverPage"
        Me.cbCoverPage.Size = New System.Drawing.Size(72, 16)
        Me.cbCoverPage.TabIndex = 23
        Me.cbCoverPage.Text = "添加封页"
        Me.cbCoverPage.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(333, 152)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(149, 12)
        Me.Label12.TabIndex = 37
        Me.Label12.Text = "(30个字符或者15个汉字内)"
        '
        'txtRecvComp
        '
        Me.txtRecvComp.Enabled = False
        Me.txtRecvComp.Location = New System.Drawing.Point(145, 146)
        Me.txtRecvComp.MaxLength = 30
        Me.txtRecvComp.Name = "txtRecvComp"
        Me.txtRecvComp.Size = New System.Drawing.Size(182, 21)
        Me.txtRecvComp.TabIndex = 29
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 155)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(125, 12)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "接收人单位(Company):"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(333, 130)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(149, 12)
        Me.Label10.TabIndex = 34
        Me.Label10.Text = "(30个字符或者15个汉字内)"
        '
        'txtSubject
        '
        Me.txtSubject.Enabled = False
        Me.txtSubject.Location = New System.Drawing.Point(145, 79)
        Me.txtSubject.MaxLength = 30
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(182, 21)
        Me.txtSubject.TabIndex = 26
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 133)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 12)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "传真号(Fax):"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(333, 106)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(149, 12)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "(30个字符或者15个汉字内)"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(16, 88)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(95, 12)
        Me.Label13.TabIndex = 35
        Me.Label13.Text = "主题(Subject): "
        '
        'txtRecvFax
        '
        Me.txtRecvFax.Enabled = False
        Me.txtRecvFax.Location = New System.Drawing.Point(145, 124)
        Me.txtRecvFax.MaxLength = 30
        Me.txtRecvFax.Name = "txtRecvFax"
        Me.txtRecvFax.Size = New System.Drawing.Size(182, 21)
        Me.txtRecvFax.TabIndex = 28
        '
        'txtRecvier
        '
        Me.txtRecvier.Enabled = False
        Me.txtRecvier.Location = New System.Drawing.Point(145, 102)
        Me.txtRecvier.MaxLength = 30
        Me.txtRecvier.Name = "txtRecvier"
        Me.txtRecvier.Size = New System.Drawing.Size(182, 21)
        Me.txtRecvier.TabIndex = 27
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(16, 111)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(77, 12)
        Me.Label16.TabIndex = 19
        Me.Label16.Text = "接收人(To): "
        '
        'txtSender
        '
        Me.txtSender.Enabled = False
        Me.txtSender.Location = New System.Drawing.Point(145, 34)
        Me.txtSender.MaxLength = 30
        Me.txtSender.Name = "txtSender"
        Me.txtSender.Size = New System.Drawing.Size(182, 21)
        Me.txtSender.TabIndex = 24
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(333, 40)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(149, 12)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "(30个字符或者15个汉字内)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(16, 43)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(89, 12)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "发件人(From): "
        '
        'txtSendComp
        '
        Me.txtSendComp.Enabled = False
        Me.txtSendComp.Location = New System.Drawing.Point(145, 57)
        Me.txtSendComp.MaxLength = 30
        Me.txtSendComp.Name = "txtSendComp"
        Me.txtSendComp.Size = New System.Drawing.Size(182, 21)
        Me.txtSendComp.TabIndex = 25
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(16, 66)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(125, 12)
        Me.Label11.TabIndex = 32
        Me.Label11.Text = "发件人单位(Company):"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(333, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(149, 12)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "(30个字符或者15个汉字内)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(333, 83)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(149, 12)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "(30个字符或者15个汉字内)"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.txtFooter)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.txtHeader)
        Me.GroupBox4.Location = New System.Drawing.Point(9, 38)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(504, 38)
        Me.GroupBox4.TabIndex = 18
        Me.GroupBox4.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(349, 17)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(149, 12)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "(30个字符或者15个汉字内)"
        '
        'txtFooter
        '
        Me.txtFooter.BackColor = System.Drawing.SystemColors.Window
        Me.txtFooter.Location = New System.Drawing.Point(226, 11)
        Me.txtFooter.MaxLength = 30
        Me.txtFooter.Name = "txtFooter"
        Me.txtFooter.Size = New System.Drawing.Size(117, 21)
        Me.txtFooter.TabIndex = 19
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(187, 17)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(35, 12)
        Me.Label22.TabIndex = 14
        Me.Label22.Text = "页脚:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(8, 17)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(35, 12)
        Me.Label20.TabIndex = 11
        Me.Label20.Text = "页眉:"
        '
        'txtHeader
        '
        Me.txtHeader.BackColor = System.Drawing.SystemColors.Window
        Me.txtHeader.Location = New System.Drawing.Point(46, 11)
        Me.txtHeader.MaxLength = 30
        Me.txtHeader.Name = "txtHeader"
        Me.txtHeader.Size = New System.Drawing.Size(116, 21)
        Me.txtHeader.TabIndex = 18
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.dtpDate)
        Me.GroupBox3.Controls.Add(Me.rbNow)
        Me.GroupBox3.Controls.Add(Me.rbDelay)
        Me.GroupBox3.Location = New System.Drawing.Point(9, 74)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(504, 36)
        Me.GroupBox3.TabIndex = 18
        Me.GroupBox3.TabStop = False
        '
        'dtpDate
        '
        Me.dtpDate.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate.Location = New System.Drawing.Point(179, 12)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(148, 21)
        Me.dtpDate.TabIndex = 22
        Me.dtpDate.Visible = False
        '
        'rbNow
        '
        Me.rbNow.AutoSize = True
        Me.rbNow.Checked = True
        Me.rbNow.Location = New System.Drawing.Point(10, 15)
        Me.rbNow.Name = "rbNow"
        Me.rbNow.Size = New System.Drawing.Size(71, 16)
        Me.rbNow.TabIndex = 20
        Me.rbNow.TabStop = True
        Me.rbNow.Text = "立即发送"
        Me.rbNow.UseVisualStyleBackColor = True
        '
        'rbDelay
        '
        Me.rbDelay.AutoSize = True
        Me.rbDelay.Location = New System.Drawing.Point(103, 14)
        Me.rbDelay.Name = "rbDelay"
        Me.rbDelay.Size = New System.Drawing.Size(71, 16)
        Me.rbDelay.TabIndex = 21
        Me.rbDelay.Text = "定时发送"
        Me.rbDelay.UseVisualStyleBackColor = True
        '
        'Labhead
        '
        Me.Labhead.AutoSize = True
        Me.Labhead.Location = New System.Drawing.Point(95, 73)
        Me.Labhead.Name = "Labhead"
        Me.Labhead.Size = New System.Drawing.Size(0, 12)
        Me.Labhead.TabIndex = 17
        Me.Labhead.Visible = False
        '
        'TextBoxLocalCsid
        '
        Me.TextBoxLocalCsid.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxLocalCsid.Location = New System.Drawing.Point(100, 20)
        Me.TextBoxLocalCsid.Name = "TextBoxLocalCsid"
        Me.TextBoxLocalCsid.Size = New System.Drawing.Size(168, 21)
        Me.TextBoxLocalCsid.TabIndex = 17
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(274, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(209, 12)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "(此信息显示在对方的传真机的屏幕上)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 12)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "本地传真号码:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(501, -158)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(431, 12)
        Me.Label19.TabIndex = 11
        Me.Label19.Text = "To:传真号码 收件公司 收件人 From:发件人 本地ID Date:xxxx-xx-xx xx:xx:xx"
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(292, 495)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(74, 23)
        Me.btnReset.TabIndex = 31
        Me.btnReset.Text = "重　置"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.txtFaxFile)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 134)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(519, 50)
        Me.GroupBox2.TabIndex = 39
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "传真文件"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "传真文件:"
        '
        'txtFaxFile
        '
        Me.txtFaxFile.BackColor = System.Drawing.SystemColors.Window
        Me.txtFaxFile.Location = New System.Drawing.Point(81, 17)
        Me.txtFaxFile.Name = "txtFaxFile"
        Me.txtFaxFile.ReadOnly = True
        Me.txtFaxFile.Size = New System.Drawing.Size(282, 21)
        Me.txtFaxFile.TabIndex = 16
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSend, Me.ToolStripSeparator9, Me.tsbFaxNumber, Me.tsbRecvier, Me.tsbRecvGroup, Me.tsbImportGroup})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(529, 35)
        Me.ToolStrip1.TabIndex = 37
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbSend
        '
        Me.tsbSend.Image = CType(resources.GetObject("tsbSend.Image"), System.Drawing.Image)
        Me.tsbSend.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSend.Name = "tsbSend"
        Me.tsbSend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tsbSend.Size = New System.Drawing.Size(57, 32)
        Me.tsbSend.Text = "发送传真"
        Me.tsbSend.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.tsbSend.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 35)
        '
        'tsbFaxNumber
        '
        Me.tsbFaxNumber.Checked = True
        Me.tsbFaxNumber.CheckOnClick = True
        Me.tsbFaxNumber.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbFaxNumber.Image = CType(resources.GetObject("tsbFaxNumber.Image"), System.Drawing.Image)
        Me.tsbFaxNumber.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFaxNumber.Name = "tsbFaxNumber"
        Me.tsbFaxNumber.Size = New System.Drawing.Size(57, 32)
        Me.tsbFaxNumber.Text = "传真号码"
        Me.tsbFaxNumber.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbRecvier
        '
        Me.tsbRecvier.CheckOnClick = True
        Me.tsbRecvier.Image = CType(resources.GetObject("tsbRecvier.Image"), System.Drawing.Image)
        Me.tsbRecvier.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRecvier.Name = "tsbRecvier"
        Me.tsbRecvier.Size = New System.Drawing.Size(45, 32)
        Me.tsbRecvier.Text = "收件人"
        Me.tsbRecvier.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbRecvGroup
        '
        Me.tsbRecvGroup.CheckOnClick = True
        Me.tsbRecvGroup.Image = CType(resources.GetObject("tsbRecvGroup.Image"), System.Drawing.Image)
        Me.tsbRecvGroup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRecvGroup.Name = "tsbRecvGroup"
        Me.tsbRecvGroup.Size = New System.Drawing.Size(45, 32)
        Me.tsbRecvGroup.Text = "收件组"
        Me.tsbRecvGroup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbImportGroup
        '
        Me.tsbImportGroup.CheckOnClick = True
        Me.tsbImportGroup.Image = CType(resources.GetObject("tsbImportGroup.Image"), System.Drawing.Image)
        Me.tsbImportGroup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbImportGroup.Name = "tsbImportGroup"
        Me.tsbImportGroup.Size = New System.Drawing.Size(57, 32)
        Me.tsbImportGroup.Text = "群发导入"
        Me.tsbImportGroup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cbGroup)
        Me.GroupBox1.Controls.Add(Me.cbRecvier)
        Me.GroupBox1.Controls.Add(Me.lbImportGroup)
        Me.GroupBox1.Controls.Add(Me.btnAdd)
        Me.GroupBox1.Controls.Add(Me.lblNumberRules)
        Me.GroupBox1.Controls.Add(Me.txtFaxNum)
        Me.GroupBox1.Controls.Add(Me.LabelFaxTarget)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 37)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(519, 94)
        Me.GroupBox1.TabIndex = 38
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "发送目标"
        '
        'cbGroup
        '
        Me.cbGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbGroup.FormattingEnabled = True
        Me.cbGroup.Location = New System.Drawing.Point(70, 16)
        Me.cbGroup.Name = "cbGroup"
        Me.cbGroup.Size = New System.Drawing.Size(285, 20)
        Me.cbGroup.TabIndex = 13
        Me.cbGroup.Visible = False
        '
        'cbRecvier
        '
        Me.cbRecvier.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbRecvier.FormattingEnabled = True
        Me.cbRecvier.Location = New System.Drawing.Point(72, 17)
        Me.cbRecvier.Name = "cbRecvier"
        Me.cbRecvier.Size = New System.Drawing.Size(285, 20)
        Me.cbRecvier.TabIndex = 12
        Me.cbRecvier.Visible = False
        '
        'lbImportGroup
        '
        Me.lbImportGroup.FormattingEnabled = True
        Me.lbImportGroup.HorizontalScrollbar = True
        Me.lbImportGroup.ItemHeight = 12
        Me.lbImportGroup.Location = New System.Drawing.Point(402, 14)
        Me.lbImportGroup.Name = "lbImportGroup"
        Me.lbImportGroup.Size = New System.Drawing.Size(111, 76)
        Me.lbImportGroup.TabIndex = 15
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(364, 14)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(36, 23)
        Me.btnAdd.TabIndex = 12
        Me.btnAdd.Text = "<<"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'lblNumberRules
        '
        Me.lblNumberRules.AutoSize = True
        Me.lblNumberRules.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNumberRules.Location = New System.Drawing.Point(70, 40)
        Me.lblNumberRules.Name = "lblNumberRules"
        Me.lblNumberRules.Size = New System.Drawing.Size(359, 36)
        Me.lblNumberRules.TabIndex = 7
        Me.lblNumberRules.Text = "号码输入规则:区号+传真号码(任何地区都加区号),如:01088888888" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "国际传真：00+国家代码+区号+号码，如：00117" & _
            "9188888" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "发送到分机号码时,请在总机号和分机号之间加英文的逗号"","""
        '
        'txtFaxNum
        '
        Me.txtFaxNum.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtFaxNum.ForeColor = System.Drawing.Color.Black
        Me.txtFaxNum.Location = New System.Drawing.Point(72, 16)
        Me.txtFaxNum.Name = "txtFaxNum"
        Me.txtFaxNum.Size = New System.Drawing.Size(291, 21)
        Me.txtFaxNum.TabIndex = 14
        '
        'LabelFaxTarget
        '
        Me.LabelFaxTarget.AutoSize = True
        Me.LabelFaxTarget.Location = New System.Drawing.Point(12, 20)
        Me.LabelFaxTarget.Name = "LabelFaxTarget"
        Me.LabelFaxTarget.Size = New System.Drawing.Size(59, 12)
        Me.LabelFaxTarget.TabIndex = 0
        Me.LabelFaxTarget.Text = "传真号码:"
        '
        'btnSend
        '
        Me.btnSend.Location = New System.Drawing.Point(148, 495)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(74, 23)
        Me.btnSend.TabIndex = 30
        Me.btnSend.Text = "发 送"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "Text.ico")
        Me.ImageList2.Images.SetKeyName(1, "word.ico")
        Me.ImageList2.Images.SetKeyName(2, "excel.ico")
        Me.ImageList2.Images.SetKeyName(3, "ppt.ico")
        Me.ImageList2.Images.SetKeyName(4, "pdf.ico")
        Me.ImageList2.Images.SetKeyName(5, "graph.ico")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Text.ico")
        Me.ImageList1.Images.SetKeyName(1, "word.ico")
        Me.ImageList1.Images.SetKeyName(2, "excel.ico")
        Me.ImageList1.Images.SetKeyName(3, "ppt.ico")
        Me.ImageList1.Images.SetKeyName(4, "pdf.ico")
        Me.ImageList1.Images.SetKeyName(5, "graph.ico")
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'FrmPrintSend
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(529, 522)
        Me.Controls.Add(Me.gbSend)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnSend)
        Me.Name = "FrmPrintSend"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "电子传真"
        Me.gbSend.ResumeLayout(False)
        Me.gbSend.PerformLayout()
        Me.gbCoverPage.ResumeLayout(False)
        Me.gbCoverPage.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbSend As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents rbDelay As System.Windows.Forms.RadioButton
    Friend WithEvents rbNow As System.Windows.Forms.RadioButton
    Friend WithEvents txtFooter As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtHeader As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Labhead As System.Windows.Forms.Label
    Friend WithEvents TextBoxLocalCsid As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtSendComp As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtRecvier As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtSender As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtRecvComp As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtRecvFax As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFaxFile As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSend As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbFaxNumber As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRecvier As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRecvGroup As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbImportGroup As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cbGroup As System.Windows.Forms.ComboBox
    Friend WithEvents cbRecvier As System.Windows.Forms.ComboBox
    Friend WithEvents lbImportGroup As System.Windows.Forms.ListBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents lblNumberRules As System.Windows.Forms.Label
    Friend WithEvents txtFaxNum As System.Windows.Forms.TextBox
    Friend WithEvents LabelFaxTarget As System.Windows.Forms.Label
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox

    Friend WithEvents gbCoverPage As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cbCoverPage As System.Windows.Forms.CheckBox
End Class

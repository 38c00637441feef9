<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmForwardFax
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForwardFax))
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmdReset = New System.Windows.Forms.Button
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.PanelPageHead = New System.Windows.Forms.Panel
        Me.Label16 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtForWardFile = New System.Windows.Forms.TextBox
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.CombGroup = New System.Windows.Forms.ComboBox
        Me.CombAddr = New System.Windows.Forms.ComboBox
        Me.ListBoxGroupExcel = New System.Windows.Forms.ListBox
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.ButtonAddTarget = New System.Windows.Forms.Button
        Me.ToolStripButtonImportGroup = New System.Windows.Forms.ToolStripButton
        Me.LabelNumberRules = New System.Windows.Forms.Label
        Me.ToolStripButtonRecvGroup = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonSendFax = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButtonFaxNumber = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonReceiver = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TextBoxTarget = New System.Windows.Forms.TextBox
        Me.LabelFaxTarget = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.CmdSend = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.DateTimePickerTime = New System.Windows.Forms.DateTimePicker
        Me.DateTimePickerDay = New System.Windows.Forms.DateTimePicker
        Me.RadioButtonScheduleTime = New System.Windows.Forms.RadioButton
        Me.RadioButtonRightnow = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TxtRecv = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.TxtSend = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Labhead = New System.Windows.Forms.Label
        Me.TextBoxLocalCsid = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.cbHead = New System.Windows.Forms.CheckBox
        Me.PanelPageHead.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(30, 83)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(95, 12)
        Me.Label13.TabIndex = 35
        Me.Label13.Text = "主题(Subject): "
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(364, 135)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(149, 12)
        Me.Label10.TabIndex = 34
        Me.Label10.Text = "(30个字符或者15个汉字内)"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(159, 47)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(182, 21)
        Me.TextBox5.TabIndex = 13
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(30, 56)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(125, 12)
        Me.Label11.TabIndex = 32
        Me.Label11.Text = "发件人单位(Company):"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(364, 162)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(149, 12)
        Me.Label12.TabIndex = 37
        Me.Label12.Text = "(30个字符或者15个汉字内)"
        '
        'cmdReset
        '
        Me.cmdReset.Location = New System.Drawing.Point(292, 407)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.Size = New System.Drawing.Size(74, 23)
        Me.cmdReset.TabIndex = 19
        Me.cmdReset.Text = "重　置"
        Me.cmdReset.UseVisualStyleBackColor = True
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(159, 74)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(182, 21)
        Me.TextBox6.TabIndex = 14
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(364, 108)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(149, 12)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "(30个字符或者15个汉字内)"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(159, 20)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(182, 21)
        Me.TextBox4.TabIndex = 12
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(30, 29)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(89, 12)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "发件人(From): "
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(364, 81)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(149, 12)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "(30个字符或者15个汉字内)"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(159, 153)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(182, 21)
        Me.TextBox3.TabIndex = 17
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(30, 162)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(125, 12)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "接收人单位(Company):"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(364, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(149, 12)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "(30个字符或者15个汉字内)"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(159, 126)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(182, 21)
        Me.TextBox2.TabIndex = 16
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(30, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 12)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "传真号(Fax):"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 2)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(149, 12)
        Me.Label14.TabIndex = 22
        Me.Label14.Text = "传真封页(Fax CoverPage) "
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(364, 29)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(149, 12)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "(30个字符或者15个汉字内)"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(159, 101)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(182, 21)
        Me.TextBox1.TabIndex = 15
        '
        'PanelPageHead
        '
        Me.PanelPageHead.Controls.Add(Me.Label12)
        Me.PanelPageHead.Controls.Add(Me.TextBox6)
        Me.PanelPageHead.Controls.Add(Me.Label13)
        Me.PanelPageHead.Controls.Add(Me.Label10)
        Me.PanelPageHead.Controls.Add(Me.TextBox5)
        Me.PanelPageHead.Controls.Add(Me.Label11)
        Me.PanelPageHead.Controls.Add(Me.Label8)
        Me.PanelPageHead.Controls.Add(Me.TextBox1)
        Me.PanelPageHead.Controls.Add(Me.Label16)
        Me.PanelPageHead.Controls.Add(Me.TextBox4)
        Me.PanelPageHead.Controls.Add(Me.Label5)
        Me.PanelPageHead.Controls.Add(Me.Label9)
        Me.PanelPageHead.Controls.Add(Me.TextBox3)
        Me.PanelPageHead.Controls.Add(Me.Label6)
        Me.PanelPageHead.Controls.Add(Me.TextBox2)
        Me.PanelPageHead.Controls.Add(Me.Label4)
        Me.PanelPageHead.Controls.Add(Me.Label7)
        Me.PanelPageHead.Controls.Add(Me.Label14)
        Me.PanelPageHead.Controls.Add(Me.Label15)
        Me.PanelPageHead.Location = New System.Drawing.Point(3, 436)
        Me.PanelPageHead.Name = "PanelPageHead"
        Me.PanelPageHead.Size = New System.Drawing.Size(519, 182)
        Me.PanelPageHead.TabIndex = 12
        Me.PanelPageHead.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(30, 110)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(77, 12)
        Me.Label16.TabIndex = 19
        Me.Label16.Text = "接收人(To): "
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.TxtForWardFile)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 138)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(519, 50)
        Me.GroupBox2.TabIndex = 25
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
        'TxtForWardFile
        '
        Me.TxtForWardFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TxtForWardFile.Enabled = False
        Me.TxtForWardFile.Location = New System.Drawing.Point(81, 20)
        Me.TxtForWardFile.Name = "TxtForWardFile"
        Me.TxtForWardFile.Size = New System.Drawing.Size(168, 21)
        Me.TxtForWardFile.TabIndex = 3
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
        'CombGroup
        '
        Me.CombGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CombGroup.FormattingEnabled = True
        Me.CombGroup.Location = New System.Drawing.Point(70, 16)
        Me.CombGroup.Name = "CombGroup"
        Me.CombGroup.Size = New System.Drawing.Size(285, 20)
        Me.CombGroup.TabIndex = 1
        Me.CombGroup.Visible = False
        '
        'CombAddr
        '
        Me.CombAddr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CombAddr.FormattingEnabled = True
        Me.CombAddr.Location = New System.Drawing.Point(72, 17)
        Me.CombAddr.Name = "CombAddr"
        Me.CombAddr.Size = New System.Drawing.Size(285, 20)
        Me.CombAddr.TabIndex = 1
        Me.CombAddr.Visible = False
        '
        'ListBoxGroupExcel
        '
        Me.ListBoxGroupExcel.FormattingEnabled = True
        Me.ListBoxGroupExcel.HorizontalScrollbar = True
        Me.ListBoxGroupExcel.ItemHeight = 12
        Me.ListBoxGroupExcel.Location = New System.Drawing.Point(402, 14)
        Me.ListBoxGroupExcel.Name = "ListBoxGroupExcel"
        Me.ListBoxGroupExcel.Size = New System.Drawing.Size(111, 76)
        Me.ListBoxGroupExcel.TabIndex = 2
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 35)
        '
        'ButtonAddTarget
        '
        Me.ButtonAddTarget.Location = New System.Drawing.Point(364, 14)
        Me.ButtonAddTarget.Name = "ButtonAddTarget"
        Me.ButtonAddTarget.Size = New System.Drawing.Size(36, 23)
        Me.ButtonAddTarget.TabIndex = 12
        Me.ButtonAddTarget.Text = "<<"
        Me.ButtonAddTarget.UseVisualStyleBackColor = True
        '
        'ToolStripButtonImportGroup
        '
        Me.ToolStripButtonImportGroup.CheckOnClick = True
        Me.ToolStripButtonImportGroup.Image = CType(resources.GetObject("ToolStripButtonImportGroup.Image"), System.Drawing.Image)
        Me.ToolStripButtonImportGroup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonImportGroup.Name = "ToolStripButtonImportGroup"
        Me.ToolStripButtonImportGroup.Size = New System.Drawing.Size(57, 32)
        Me.ToolStripButtonImportGroup.Text = "群发导入"
        Me.ToolStripButtonImportGroup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'LabelNumberRules
        '
        Me.LabelNumberRules.AutoSize = True
        Me.LabelNumberRules.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelNumberRules.Location = New System.Drawing.Point(70, 40)
        Me.LabelNumberRules.Name = "LabelNumberRules"
        Me.LabelNumberRules.Size = New System.Drawing.Size(359, 36)
        Me.LabelNumberRules.TabIndex = 7
        Me.LabelNumberRules.Text = "号码输入规则:区号+传真号码(任何地区都加区号),如:01088888888" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "国际传真：00+国家代码+区号+号码，如：001179188888" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "发送到分机号码时,请在总机号和分机号之间加英文的逗号"","""
        '
        'ToolStripButtonRecvGroup
        '
        Me.ToolStripButtonRecvGroup.CheckOnClick = True
        Me.ToolStripButtonRecvGroup.Image = CType(resources.GetObject("ToolStripButtonRecvGroup.Image"), System.Drawing.Image)
        Me.ToolStripButtonRecvGroup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonRecvGroup.Name = "ToolStripButtonRecvGroup"
        Me.ToolStripButtonRecvGroup.Size = New System.Drawing.Size(45, 32)
        Me.ToolStripButtonRecvGroup.Text = "收件组"
        Me.ToolStripButtonRecvGroup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButtonSendFax
        '
        Me.ToolStripButtonSendFax.Image = CType(resources.GetObject("ToolStripButtonSendFax.Image"), System.Drawing.Image)
        Me.ToolStripButtonSendFax.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonSendFax.Name = "ToolStripButtonSendFax"
        Me.ToolStripButtonSendFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripButtonSendFax.Size = New System.Drawing.Size(57, 32)
        Me.ToolStripButtonSendFax.Text = "发送传真"
        Me.ToolStripButtonSendFax.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.ToolStripButtonSendFax.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonSendFax, Me.ToolStripSeparator9, Me.ToolStripButtonFaxNumber, Me.ToolStripButtonReceiver, Me.ToolStripSeparator10, Me.ToolStripButtonRecvGroup, Me.ToolStripSeparator11, Me.ToolStripButtonImportGroup})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(533, 35)
        Me.ToolStrip1.TabIndex = 23
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButtonFaxNumber
        '
        Me.ToolStripButtonFaxNumber.Checked = True
        Me.ToolStripButtonFaxNumber.CheckOnClick = True
        Me.ToolStripButtonFaxNumber.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripButtonFaxNumber.Image = CType(resources.GetObject("ToolStripButtonFaxNumber.Image"), System.Drawing.Image)
        Me.ToolStripButtonFaxNumber.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonFaxNumber.Name = "ToolStripButtonFaxNumber"
        Me.ToolStripButtonFaxNumber.Size = New System.Drawing.Size(57, 32)
        Me.ToolStripButtonFaxNumber.Text = "传真号码"
        Me.ToolStripButtonFaxNumber.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButtonReceiver
        '
        Me.ToolStripButtonReceiver.CheckOnClick = True
        Me.ToolStripButtonReceiver.Image = CType(resources.GetObject("ToolStripButtonReceiver.Image"), System.Drawing.Image)
        Me.ToolStripButtonReceiver.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonReceiver.Name = "ToolStripButtonReceiver"
        Me.ToolStripButtonReceiver.Size = New System.Drawing.Size(45, 32)
        Me.ToolStripButtonReceiver.Text = "收件人"
        Me.ToolStripButtonReceiver.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 35)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CombGroup)
        Me.GroupBox1.Controls.Add(Me.CombAddr)
        Me.GroupBox1.Controls.Add(Me.ListBoxGroupExcel)
        Me.GroupBox1.Controls.Add(Me.ButtonAddTarget)
        Me.GroupBox1.Controls.Add(Me.LabelNumberRules)
        Me.GroupBox1.Controls.Add(Me.TextBoxTarget)
        Me.GroupBox1.Controls.Add(Me.LabelFaxTarget)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 38)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(519, 94)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "发送目标"
        '
        'TextBoxTarget
        '
        Me.TextBoxTarget.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextBoxTarget.ForeColor = System.Drawing.Color.Black
        Me.TextBoxTarget.Location = New System.Drawing.Point(72, 16)
        Me.TextBoxTarget.Name = "TextBoxTarget"
        Me.TextBoxTarget.Size = New System.Drawing.Size(291, 21)
        Me.TextBoxTarget.TabIndex = 1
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
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'CmdSend
        '
        Me.CmdSend.Location = New System.Drawing.Point(129, 407)
        Me.CmdSend.Name = "CmdSend"
        Me.CmdSend.Size = New System.Drawing.Size(74, 23)
        Me.CmdSend.TabIndex = 18
        Me.CmdSend.Text = "发 送"
        Me.CmdSend.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Panel2)
        Me.GroupBox3.Controls.Add(Me.Panel1)
        Me.GroupBox3.Controls.Add(Me.Labhead)
        Me.GroupBox3.Controls.Add(Me.TextBoxLocalCsid)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.cbHead)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 194)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(519, 200)
        Me.GroupBox3.TabIndex = 36
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "发送选项"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.CheckBox1)
        Me.Panel2.Controls.Add(Me.DateTimePickerTime)
        Me.Panel2.Controls.Add(Me.DateTimePickerDay)
        Me.Panel2.Controls.Add(Me.RadioButtonScheduleTime)
        Me.Panel2.Controls.Add(Me.RadioButtonRightnow)
        Me.Panel2.Location = New System.Drawing.Point(9, 113)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(504, 81)
        Me.Panel2.TabIndex = 8
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(10, 62)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(48, 16)
        Me.CheckBox1.TabIndex = 11
        Me.CheckBox1.Text = "封页"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'DateTimePickerTime
        '
        Me.DateTimePickerTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePickerTime.Location = New System.Drawing.Point(308, 30)
        Me.DateTimePickerTime.Name = "DateTimePickerTime"
        Me.DateTimePickerTime.Size = New System.Drawing.Size(104, 21)
        Me.DateTimePickerTime.TabIndex = 10
        Me.DateTimePickerTime.Visible = False
        '
        'DateTimePickerDay
        '
        Me.DateTimePickerDay.Location = New System.Drawing.Point(178, 30)
        Me.DateTimePickerDay.Name = "DateTimePickerDay"
        Me.DateTimePickerDay.Size = New System.Drawing.Size(123, 21)
        Me.DateTimePickerDay.TabIndex = 9
        Me.DateTimePickerDay.Visible = False
        '
        'RadioButtonScheduleTime
        '
        Me.RadioButtonScheduleTime.AutoSize = True
        Me.RadioButtonScheduleTime.Location = New System.Drawing.Point(102, 35)
        Me.RadioButtonScheduleTime.Name = "RadioButtonScheduleTime"
        Me.RadioButtonScheduleTime.Size = New System.Drawing.Size(71, 16)
        Me.RadioButtonScheduleTime.TabIndex = 8
        Me.RadioButtonScheduleTime.Text = "定时发送"
        Me.RadioButtonScheduleTime.UseVisualStyleBackColor = True
        '
        'RadioButtonRightnow
        '
        Me.RadioButtonRightnow.AutoSize = True
        Me.RadioButtonRightnow.Checked = True
        Me.RadioButtonRightnow.Location = New System.Drawing.Point(9, 35)
        Me.RadioButtonRightnow.Name = "RadioButtonRightnow"
        Me.RadioButtonRightnow.Size = New System.Drawing.Size(71, 16)
        Me.RadioButtonRightnow.TabIndex = 8
        Me.RadioButtonRightnow.TabStop = True
        Me.RadioButtonRightnow.Text = "立即发送"
        Me.RadioButtonRightnow.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TxtRecv)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.TxtSend)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Location = New System.Drawing.Point(9, 73)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(504, 34)
        Me.Panel1.TabIndex = 6
        '
        'TxtRecv
        '
        Me.TxtRecv.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TxtRecv.Location = New System.Drawing.Point(231, 7)
        Me.TxtRecv.MaxLength = 30
        Me.TxtRecv.Name = "TxtRecv"
        Me.TxtRecv.Size = New System.Drawing.Size(112, 21)
        Me.TxtRecv.TabIndex = 7
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(180, 7)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(35, 12)
        Me.Label22.TabIndex = 14
        Me.Label22.Text = "页脚:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(350, 7)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(149, 12)
        Me.Label21.TabIndex = 13
        Me.Label21.Text = "(30个字符或者15个汉字内)"
        '
        'TxtSend
        '
        Me.TxtSend.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TxtSend.Location = New System.Drawing.Point(54, 7)
        Me.TxtSend.MaxLength = 30
        Me.TxtSend.Name = "TxtSend"
        Me.TxtSend.Size = New System.Drawing.Size(112, 21)
        Me.TxtSend.TabIndex = 6
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(8, 10)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(35, 12)
        Me.Label20.TabIndex = 11
        Me.Label20.Text = "页眉:"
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
        Me.TextBoxLocalCsid.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextBoxLocalCsid.Location = New System.Drawing.Point(100, 20)
        Me.TextBoxLocalCsid.Name = "TextBoxLocalCsid"
        Me.TextBoxLocalCsid.Size = New System.Drawing.Size(168, 21)
        Me.TextBoxLocalCsid.TabIndex = 4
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
        'cbHead
        '
        Me.cbHead.AutoSize = True
        Me.cbHead.Location = New System.Drawing.Point(14, 47)
        Me.cbHead.Name = "cbHead"
        Me.cbHead.Size = New System.Drawing.Size(402, 16)
        Me.cbHead.TabIndex = 5
        Me.cbHead.Text = "需要页眉信息 (如果选中，则在每页传真的最上方添加一行如下文字：)"
        Me.cbHead.UseVisualStyleBackColor = True
        '
        'frmForwardFax
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(533, 435)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.cmdReset)
        Me.Controls.Add(Me.PanelPageHead)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CmdSend)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmForwardFax"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "转发传真"
        Me.PanelPageHead.ResumeLayout(False)
        Me.PanelPageHead.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmdReset As System.Windows.Forms.Button
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents PanelPageHead As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents CombGroup As System.Windows.Forms.ComboBox
    Friend WithEvents CombAddr As System.Windows.Forms.ComboBox
    Friend WithEvents ListBoxGroupExcel As System.Windows.Forms.ListBox
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ButtonAddTarget As System.Windows.Forms.Button
    Friend WithEvents ToolStripButtonImportGroup As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabelNumberRules As System.Windows.Forms.Label
    Friend WithEvents ToolStripButtonRecvGroup As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonSendFax As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonFaxNumber As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonReceiver As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxTarget As System.Windows.Forms.TextBox
    Friend WithEvents LabelFaxTarget As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CmdSend As System.Windows.Forms.Button
    Friend WithEvents TxtForWardFile As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents DateTimePickerTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePickerDay As System.Windows.Forms.DateTimePicker
    Friend WithEvents RadioButtonScheduleTime As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonRightnow As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TxtRecv As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TxtSend As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Labhead As System.Windows.Forms.Label
    Friend WithEvents TextBoxLocalCsid As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cbHead As System.Windows.Forms.CheckBox
End Class

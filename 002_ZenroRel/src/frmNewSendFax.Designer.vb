<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewSendFax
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewSendFax))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButtonSendFax = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButtonFaxNumber = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonReceiver = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButtonRecvGroup = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButtonImportGroup = New System.Windows.Forms.ToolStripButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.clbGroupExcel = New System.Windows.Forms.CheckedListBox
        Me.lblNum2 = New System.Windows.Forms.Label
        Me.lblNum3 = New System.Windows.Forms.Label
        Me.lblNum4 = New System.Windows.Forms.Label
        Me.llblMore = New System.Windows.Forms.LinkLabel
        Me.txtNum2 = New System.Windows.Forms.TextBox
        Me.txtNum4 = New System.Windows.Forms.TextBox
        Me.txtNum3 = New System.Windows.Forms.TextBox
        Me.CombGroup = New System.Windows.Forms.ComboBox
        Me.CombAddr = New System.Windows.Forms.ComboBox
        Me.LabelNumberRules = New System.Windows.Forms.Label
        Me.txtNum1 = New System.Windows.Forms.TextBox
        Me.LabelFaxTarget = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CheckBoxFileList = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ButtonDelFiles = New System.Windows.Forms.Button
        Me.ListViewFaxFile = New System.Windows.Forms.ListView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ButtonAddFiles = New System.Windows.Forms.Button
        Me.cmdReset = New System.Windows.Forms.Button
        Me.CmdSend = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ChkHead = New System.Windows.Forms.CheckBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.DateTimePickerTime = New System.Windows.Forms.DateTimePicker
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckTran = New System.Windows.Forms.CheckBox
        Me.DateTimePickerDay = New System.Windows.Forms.DateTimePicker
        Me.RadioButtonScheduleTime = New System.Windows.Forms.RadioButton
        Me.RadioButtonRightnow = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtFooter = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtHeader = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Labhead = New System.Windows.Forms.Label
        Me.TextBoxLocalCsid = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.PanelPageHead = New System.Windows.Forms.Panel
        Me.Label12 = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelPageHead.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonSendFax, Me.ToolStripSeparator9, Me.ToolStripButtonFaxNumber, Me.ToolStripButtonReceiver, Me.ToolStripSeparator10, Me.ToolStripButtonRecvGroup, Me.ToolStripSeparator11, Me.ToolStripButtonImportGroup})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(522, 35)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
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
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 35)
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.clbGroupExcel)
        Me.GroupBox1.Controls.Add(Me.lblNum2)
        Me.GroupBox1.Controls.Add(Me.lblNum3)
        Me.GroupBox1.Controls.Add(Me.lblNum4)
        Me.GroupBox1.Controls.Add(Me.llblMore)
        Me.GroupBox1.Controls.Add(Me.txtNum2)
        Me.GroupBox1.Controls.Add(Me.txtNum4)
        Me.GroupBox1.Controls.Add(Me.txtNum3)
        Me.GroupBox1.Controls.Add(Me.CombGroup)
        Me.GroupBox1.Controls.Add(Me.CombAddr)
        Me.GroupBox1.Controls.Add(Me.LabelNumberRules)
        Me.GroupBox1.Controls.Add(Me.txtNum1)
        Me.GroupBox1.Controls.Add(Me.LabelFaxTarget)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 38)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(519, 108)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "发送目标"
        '
        'clbGroupExcel
        '
        Me.clbGroupExcel.CheckOnClick = True
        Me.clbGroupExcel.FormattingEnabled = True
        Me.clbGroupExcel.Location = New System.Drawing.Point(81, 16)
        Me.clbGroupExcel.Name = "clbGroupExcel"
        Me.clbGroupExcel.Size = New System.Drawing.Size(184, 84)
        Me.clbGroupExcel.TabIndex = 61
        '
        'lblNum2
        '
        Me.lblNum2.AutoSize = True
        Me.lblNum2.Location = New System.Drawing.Point(12, 42)
        Me.lblNum2.Name = "lblNum2"
        Me.lblNum2.Size = New System.Drawing.Size(65, 12)
        Me.lblNum2.TabIndex = 69
        Me.lblNum2.Text = "传真号码2:"
        '
        'lblNum3
        '
        Me.lblNum3.AutoSize = True
        Me.lblNum3.Location = New System.Drawing.Point(12, 64)
        Me.lblNum3.Name = "lblNum3"
        Me.lblNum3.Size = New System.Drawing.Size(65, 12)
        Me.lblNum3.TabIndex = 68
        Me.lblNum3.Text = "传真号码3:"
        '
        'lblNum4
        '
        Me.lblNum4.AutoSize = True
        Me.lblNum4.Location = New System.Drawing.Point(12, 86)
        Me.lblNum4.Name = "lblNum4"
        Me.lblNum4.Size = New System.Drawing.Size(65, 12)
        Me.lblNum4.TabIndex = 67
        Me.lblNum4.Text = "传真号码4:"
        '
        'llblMore
        '
        Me.llblMore.AutoSize = True
        Me.llblMore.Location = New System.Drawing.Point(322, 20)
        Me.llblMore.Name = "llblMore"
        Me.llblMore.Size = New System.Drawing.Size(53, 12)
        Me.llblMore.TabIndex = 66
        Me.llblMore.TabStop = True
        Me.llblMore.Text = "更多号码"
        '
        'txtNum2
        '
        Me.txtNum2.Location = New System.Drawing.Point(81, 37)
        Me.txtNum2.Name = "txtNum2"
        Me.txtNum2.Size = New System.Drawing.Size(200, 21)
        Me.txtNum2.TabIndex = 2
        Me.txtNum2.Visible = False
        '
        'txtNum4
        '
        Me.txtNum4.Location = New System.Drawing.Point(81, 80)
        Me.txtNum4.Name = "txtNum4"
        Me.txtNum4.Size = New System.Drawing.Size(200, 21)
        Me.txtNum4.TabIndex = 4
        Me.txtNum4.Visible = False
        '
        'txtNum3
        '
        Me.txtNum3.Location = New System.Drawing.Point(81, 58)
        Me.txtNum3.Name = "txtNum3"
        Me.txtNum3.Size = New System.Drawing.Size(200, 21)
        Me.txtNum3.TabIndex = 3
        Me.txtNum3.Visible = False
        '
        'CombGroup
        '
        Me.CombGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CombGroup.FormattingEnabled = True
        Me.CombGroup.Location = New System.Drawing.Point(81, 16)
        Me.CombGroup.Name = "CombGroup"
        Me.CombGroup.Size = New System.Drawing.Size(239, 20)
        Me.CombGroup.TabIndex = 60
        Me.CombGroup.Visible = False
        '
        'CombAddr
        '
        Me.CombAddr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CombAddr.FormattingEnabled = True
        Me.CombAddr.Location = New System.Drawing.Point(81, 16)
        Me.CombAddr.Name = "CombAddr"
        Me.CombAddr.Size = New System.Drawing.Size(237, 20)
        Me.CombAddr.TabIndex = 14
        Me.CombAddr.Visible = False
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
        'txtNum1
        '
        Me.txtNum1.BackColor = System.Drawing.Color.White
        Me.txtNum1.ForeColor = System.Drawing.Color.Black
        Me.txtNum1.Location = New System.Drawing.Point(81, 16)
        Me.txtNum1.MaxLength = 30
        Me.txtNum1.Name = "txtNum1"
        Me.txtNum1.Size = New System.Drawing.Size(200, 21)
        Me.txtNum1.TabIndex = 1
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBoxFileList)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.ButtonDelFiles)
        Me.GroupBox2.Controls.Add(Me.ListViewFaxFile)
        Me.GroupBox2.Controls.Add(Me.ButtonAddFiles)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 140)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(519, 112)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "传真文件"
        '
        'CheckBoxFileList
        '
        Me.CheckBoxFileList.AutoSize = True
        Me.CheckBoxFileList.Location = New System.Drawing.Point(261, 17)
        Me.CheckBoxFileList.Name = "CheckBoxFileList"
        Me.CheckBoxFileList.Size = New System.Drawing.Size(48, 16)
        Me.CheckBoxFileList.TabIndex = 64
        Me.CheckBoxFileList.Text = "列表"
        Me.CheckBoxFileList.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(274, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(239, 59)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "目前支持*.txt, *.doc, *.xls, *.pdf, *.tif, *.ppt, *.bmp, *.jpg, *.gif, *.png, *.ti" & _
            "ff, *.rtf等格式," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "文件页面设置纸型必须为A4!" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(系统不支持加密文件！)"
        '
        'ButtonDelFiles
        '
        Me.ButtonDelFiles.Enabled = False
        Me.ButtonDelFiles.Location = New System.Drawing.Point(104, 12)
        Me.ButtonDelFiles.Name = "ButtonDelFiles"
        Me.ButtonDelFiles.Size = New System.Drawing.Size(78, 23)
        Me.ButtonDelFiles.TabIndex = 63
        Me.ButtonDelFiles.Text = "删除文件"
        Me.ButtonDelFiles.UseVisualStyleBackColor = True
        '
        'ListViewFaxFile
        '
        Me.ListViewFaxFile.LargeImageList = Me.ImageList1
        Me.ListViewFaxFile.Location = New System.Drawing.Point(12, 39)
        Me.ListViewFaxFile.Name = "ListViewFaxFile"
        Me.ListViewFaxFile.Size = New System.Drawing.Size(254, 61)
        Me.ListViewFaxFile.SmallImageList = Me.ImageList2
        Me.ListViewFaxFile.TabIndex = 65
        Me.ListViewFaxFile.UseCompatibleStateImageBehavior = False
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
        'ButtonAddFiles
        '
        Me.ButtonAddFiles.Location = New System.Drawing.Point(14, 12)
        Me.ButtonAddFiles.Name = "ButtonAddFiles"
        Me.ButtonAddFiles.Size = New System.Drawing.Size(78, 23)
        Me.ButtonAddFiles.TabIndex = 62
        Me.ButtonAddFiles.Text = "添加文件"
        Me.ButtonAddFiles.UseVisualStyleBackColor = True
        '
        'cmdReset
        '
        Me.cmdReset.Location = New System.Drawing.Point(290, 464)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.Size = New System.Drawing.Size(74, 23)
        Me.cmdReset.TabIndex = 83
        Me.cmdReset.Text = "重　置"
        Me.cmdReset.UseVisualStyleBackColor = True
        '
        'CmdSend
        '
        Me.CmdSend.Location = New System.Drawing.Point(84, 464)
        Me.CmdSend.Name = "CmdSend"
        Me.CmdSend.Size = New System.Drawing.Size(74, 23)
        Me.CmdSend.TabIndex = 82
        Me.CmdSend.Text = "发 送"
        Me.CmdSend.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ChkHead
        '
        Me.ChkHead.AutoSize = True
        Me.ChkHead.Location = New System.Drawing.Point(14, 47)
        Me.ChkHead.Name = "ChkHead"
        Me.ChkHead.Size = New System.Drawing.Size(402, 16)
        Me.ChkHead.TabIndex = 67
        Me.ChkHead.Text = "需要页眉信息 (如果选中，则在每页传真的最上方添加一行如下文字：)"
        Me.ChkHead.UseVisualStyleBackColor = True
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
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Panel2)
        Me.GroupBox3.Controls.Add(Me.Panel1)
        Me.GroupBox3.Controls.Add(Me.Labhead)
        Me.GroupBox3.Controls.Add(Me.TextBoxLocalCsid)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.ChkHead)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 258)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(519, 200)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "发送选项"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.DateTimePickerTime)
        Me.Panel2.Controls.Add(Me.CheckBox1)
        Me.Panel2.Controls.Add(Me.CheckTran)
        Me.Panel2.Controls.Add(Me.DateTimePickerDay)
        Me.Panel2.Controls.Add(Me.RadioButtonScheduleTime)
        Me.Panel2.Controls.Add(Me.RadioButtonRightnow)
        Me.Panel2.Location = New System.Drawing.Point(9, 113)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(504, 81)
        Me.Panel2.TabIndex = 25
        '
        'DateTimePickerTime
        '
        Me.DateTimePickerTime.CustomFormat = "HH:mm:ss"
        Me.DateTimePickerTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePickerTime.Location = New System.Drawing.Point(285, 30)
        Me.DateTimePickerTime.Name = "DateTimePickerTime"
        Me.DateTimePickerTime.ShowUpDown = True
        Me.DateTimePickerTime.Size = New System.Drawing.Size(104, 21)
        Me.DateTimePickerTime.TabIndex = 74
        Me.DateTimePickerTime.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(10, 62)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(48, 16)
        Me.CheckBox1.TabIndex = 75
        Me.CheckBox1.Text = "封页"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckTran
        '
        Me.CheckTran.AutoSize = True
        Me.CheckTran.Checked = True
        Me.CheckTran.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckTran.Location = New System.Drawing.Point(10, 3)
        Me.CheckTran.Name = "CheckTran"
        Me.CheckTran.Size = New System.Drawing.Size(120, 16)
        Me.CheckTran.TabIndex = 70
        Me.CheckTran.Text = "转换为ｔｉｆ文件"
        Me.CheckTran.UseVisualStyleBackColor = True
        '
        'DateTimePickerDay
        '
        Me.DateTimePickerDay.CustomFormat = "yyyy-MM-dd"
        Me.DateTimePickerDay.Location = New System.Drawing.Point(178, 30)
        Me.DateTimePickerDay.Name = "DateTimePickerDay"
        Me.DateTimePickerDay.Size = New System.Drawing.Size(109, 21)
        Me.DateTimePickerDay.TabIndex = 73
        Me.DateTimePickerDay.Visible = False
        '
        'RadioButtonScheduleTime
        '
        Me.RadioButtonScheduleTime.AutoSize = True
        Me.RadioButtonScheduleTime.Location = New System.Drawing.Point(102, 35)
        Me.RadioButtonScheduleTime.Name = "RadioButtonScheduleTime"
        Me.RadioButtonScheduleTime.Size = New System.Drawing.Size(71, 16)
        Me.RadioButtonScheduleTime.TabIndex = 72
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
        Me.RadioButtonRightnow.TabIndex = 71
        Me.RadioButtonRightnow.TabStop = True
        Me.RadioButtonRightnow.Text = "立即发送"
        Me.RadioButtonRightnow.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtFooter)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.txtHeader)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Location = New System.Drawing.Point(9, 73)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(504, 34)
        Me.Panel1.TabIndex = 24
        '
        'txtFooter
        '
        Me.txtFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtFooter.Location = New System.Drawing.Point(231, 7)
        Me.txtFooter.MaxLength = 30
        Me.txtFooter.Name = "txtFooter"
        Me.txtFooter.Size = New System.Drawing.Size(112, 21)
        Me.txtFooter.TabIndex = 69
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
        Me.Label21.Location = New System.Drawing.Point(350, 15)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(149, 12)
        Me.Label21.TabIndex = 13
        Me.Label21.Text = "(30个字符或者15个汉字内)"
        '
        'txtHeader
        '
        Me.txtHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtHeader.Location = New System.Drawing.Point(54, 7)
        Me.txtHeader.MaxLength = 30
        Me.txtHeader.Name = "txtHeader"
        Me.txtHeader.Size = New System.Drawing.Size(112, 21)
        Me.txtHeader.TabIndex = 68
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
        Me.TextBoxLocalCsid.TabIndex = 66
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
        'PanelPageHead
        '
        Me.PanelPageHead.Controls.Add(Me.Label12)
        Me.PanelPageHead.Controls.Add(Me.TextBox6)
        Me.PanelPageHead.Controls.Add(Me.Label13)
        Me.PanelPageHead.Controls.Add(Me.Label10)
        Me.PanelPageHead.Controls.Add(Me.Label6)
        Me.PanelPageHead.Controls.Add(Me.TextBox3)
        Me.PanelPageHead.Controls.Add(Me.TextBox5)
        Me.PanelPageHead.Controls.Add(Me.Label7)
        Me.PanelPageHead.Controls.Add(Me.Label11)
        Me.PanelPageHead.Controls.Add(Me.Label4)
        Me.PanelPageHead.Controls.Add(Me.TextBox2)
        Me.PanelPageHead.Controls.Add(Me.Label8)
        Me.PanelPageHead.Controls.Add(Me.Label5)
        Me.PanelPageHead.Controls.Add(Me.Label14)
        Me.PanelPageHead.Controls.Add(Me.TextBox4)
        Me.PanelPageHead.Controls.Add(Me.Label15)
        Me.PanelPageHead.Controls.Add(Me.Label9)
        Me.PanelPageHead.Controls.Add(Me.TextBox1)
        Me.PanelPageHead.Controls.Add(Me.Label16)
        Me.PanelPageHead.Location = New System.Drawing.Point(3, 493)
        Me.PanelPageHead.Name = "PanelPageHead"
        Me.PanelPageHead.Size = New System.Drawing.Size(519, 178)
        Me.PanelPageHead.TabIndex = 22
        Me.PanelPageHead.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(355, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(149, 12)
        Me.Label12.TabIndex = 37
        Me.Label12.Text = "(30个字符或者15个汉字内)"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(150, 14)
        Me.TextBox6.MaxLength = 30
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(182, 21)
        Me.TextBox6.TabIndex = 76
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(21, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(95, 12)
        Me.Label13.TabIndex = 35
        Me.Label13.Text = "主题(Subject): "
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(355, 77)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(149, 12)
        Me.Label10.TabIndex = 34
        Me.Label10.Text = "(30个字符或者15个汉字内)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(355, 157)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(149, 12)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "(30个字符或者15个汉字内)"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(150, 148)
        Me.TextBox3.MaxLength = 30
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(182, 21)
        Me.TextBox3.TabIndex = 81
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(150, 68)
        Me.TextBox5.MaxLength = 30
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(182, 21)
        Me.TextBox5.TabIndex = 78
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(21, 157)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(125, 12)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "接收人单位(Company):"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(21, 77)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(125, 12)
        Me.Label11.TabIndex = 32
        Me.Label11.Text = "发件人单位(Company):"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(355, 130)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(149, 12)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "(30个字符或者15个汉字内)"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(150, 121)
        Me.TextBox2.MaxLength = 30
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(182, 21)
        Me.TextBox2.TabIndex = 80
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(355, 50)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(149, 12)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "(30个字符或者15个汉字内)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(21, 130)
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
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(150, 41)
        Me.TextBox4.MaxLength = 30
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(182, 21)
        Me.TextBox4.TabIndex = 77
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(355, 105)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(149, 12)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "(30个字符或者15个汉字内)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(21, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(89, 12)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "发件人(From): "
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(150, 96)
        Me.TextBox1.MaxLength = 30
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(182, 21)
        Me.TextBox1.TabIndex = 79
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(21, 105)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(77, 12)
        Me.Label16.TabIndex = 19
        Me.Label16.Text = "接收人(To): "
        '
        'frmNewSendFax
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(522, 493)
        Me.Controls.Add(Me.PanelPageHead)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdReset)
        Me.Controls.Add(Me.CmdSend)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewSendFax"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "发送传真"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PanelPageHead.ResumeLayout(False)
        Me.PanelPageHead.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonReceiver As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonRecvGroup As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonImportGroup As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtNum1 As System.Windows.Forms.TextBox
    Friend WithEvents LabelFaxTarget As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CmdSend As System.Windows.Forms.Button
    Friend WithEvents cmdReset As System.Windows.Forms.Button
    Friend WithEvents ToolStripButtonSendFax As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ButtonAddFiles As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ChkHead As System.Windows.Forms.CheckBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStripButtonFaxNumber As System.Windows.Forms.ToolStripButton
    Friend WithEvents ListViewFaxFile As System.Windows.Forms.ListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ButtonDelFiles As System.Windows.Forms.Button
    Friend WithEvents LabelNumberRules As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxFileList As System.Windows.Forms.CheckBox
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents TextBoxLocalCsid As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CombGroup As System.Windows.Forms.ComboBox
    Friend WithEvents CombAddr As System.Windows.Forms.ComboBox
    Friend WithEvents Labhead As System.Windows.Forms.Label
    Friend WithEvents PanelPageHead As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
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
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtFooter As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtHeader As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckTran As System.Windows.Forms.CheckBox
    Friend WithEvents DateTimePickerDay As System.Windows.Forms.DateTimePicker
    Friend WithEvents RadioButtonScheduleTime As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonRightnow As System.Windows.Forms.RadioButton
    Friend WithEvents DateTimePickerTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents clbGroupExcel As System.Windows.Forms.CheckedListBox
    Friend WithEvents txtNum3 As System.Windows.Forms.TextBox
    Friend WithEvents txtNum2 As System.Windows.Forms.TextBox
    Friend WithEvents txtNum4 As System.Windows.Forms.TextBox
    Friend WithEvents llblMore As System.Windows.Forms.LinkLabel
    Friend WithEvents lblNum2 As System.Windows.Forms.Label
    Friend WithEvents lblNum3 As System.Windows.Forms.Label
    Friend WithEvents lblNum4 As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSendWav
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSendWav))
        Me.cmdReset = New System.Windows.Forms.Button
        Me.CmdSend = New System.Windows.Forms.Button
        Me.Labhead = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.ButtonDelFiles = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.ListViewFaxFile = New System.Windows.Forms.ListView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ButtonAddFiles = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CombGroup = New System.Windows.Forms.ComboBox
        Me.CombAddr = New System.Windows.Forms.ComboBox
        Me.ListBoxGroupExcel = New System.Windows.Forms.ListBox
        Me.TextBoxTarget = New System.Windows.Forms.TextBox
        Me.LabelFaxTarget = New System.Windows.Forms.Label
        Me.ToolStripButtonImportGroup = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButtonSendFax = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButtonFaxNumber = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonReceiver = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButtonRecvGroup = New System.Windows.Forms.ToolStripButton
        Me.DateTimePickerDay = New System.Windows.Forms.DateTimePicker
        Me.RadioButtonScheduleTime = New System.Windows.Forms.RadioButton
        Me.RadioButtonRightnow = New System.Windows.Forms.RadioButton
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Label19 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.DateTimePickerTime = New System.Windows.Forms.DateTimePicker
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.TxtContent = New System.Windows.Forms.TextBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.GroupBox2.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdReset
        '
        Me.cmdReset.Location = New System.Drawing.Point(284, 359)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.Size = New System.Drawing.Size(74, 23)
        Me.cmdReset.TabIndex = 33
        Me.cmdReset.Text = "重　置"
        Me.cmdReset.UseVisualStyleBackColor = True
        '
        'CmdSend
        '
        Me.CmdSend.Location = New System.Drawing.Point(100, 359)
        Me.CmdSend.Name = "CmdSend"
        Me.CmdSend.Size = New System.Drawing.Size(74, 23)
        Me.CmdSend.TabIndex = 31
        Me.CmdSend.Text = "发 送"
        Me.CmdSend.UseVisualStyleBackColor = True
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox2.Controls.Add(Me.ButtonDelFiles)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.ListViewFaxFile)
        Me.GroupBox2.Controls.Add(Me.ButtonAddFiles)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 168)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(519, 117)
        Me.GroupBox2.TabIndex = 25
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "传真文件"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(308, 79)
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(120, 21)
        Me.NumericUpDown1.TabIndex = 14
        '
        'ButtonDelFiles
        '
        Me.ButtonDelFiles.Location = New System.Drawing.Point(131, 12)
        Me.ButtonDelFiles.Name = "ButtonDelFiles"
        Me.ButtonDelFiles.Size = New System.Drawing.Size(78, 23)
        Me.ButtonDelFiles.TabIndex = 13
        Me.ButtonDelFiles.Text = "删除文件"
        Me.ButtonDelFiles.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(274, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(239, 59)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "目前支持*.wav 文件"
        '
        'ListViewFaxFile
        '
        Me.ListViewFaxFile.LargeImageList = Me.ImageList1
        Me.ListViewFaxFile.Location = New System.Drawing.Point(12, 39)
        Me.ListViewFaxFile.Name = "ListViewFaxFile"
        Me.ListViewFaxFile.Size = New System.Drawing.Size(254, 61)
        Me.ListViewFaxFile.SmallImageList = Me.ImageList2
        Me.ListViewFaxFile.TabIndex = 10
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
        Me.ButtonAddFiles.TabIndex = 7
        Me.ButtonAddFiles.Text = "添加文件"
        Me.ButtonAddFiles.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CombGroup)
        Me.GroupBox1.Controls.Add(Me.CombAddr)
        Me.GroupBox1.Controls.Add(Me.ListBoxGroupExcel)
        Me.GroupBox1.Controls.Add(Me.TextBoxTarget)
        Me.GroupBox1.Controls.Add(Me.LabelFaxTarget)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 38)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(519, 93)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "发送目标"
        '
        'CombGroup
        '
        Me.CombGroup.FormattingEnabled = True
        Me.CombGroup.Location = New System.Drawing.Point(70, 16)
        Me.CombGroup.Name = "CombGroup"
        Me.CombGroup.Size = New System.Drawing.Size(285, 20)
        Me.CombGroup.TabIndex = 15
        Me.CombGroup.Visible = False
        '
        'CombAddr
        '
        Me.CombAddr.FormattingEnabled = True
        Me.CombAddr.Location = New System.Drawing.Point(72, 17)
        Me.CombAddr.Name = "CombAddr"
        Me.CombAddr.Size = New System.Drawing.Size(285, 20)
        Me.CombAddr.TabIndex = 14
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
        Me.ListBoxGroupExcel.TabIndex = 13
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
        Me.LabelFaxTarget.Size = New System.Drawing.Size(35, 12)
        Me.LabelFaxTarget.TabIndex = 0
        Me.LabelFaxTarget.Text = "号码:"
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
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButtonSendFax
        '
        Me.ToolStripButtonSendFax.Image = CType(resources.GetObject("ToolStripButtonSendFax.Image"), System.Drawing.Image)
        Me.ToolStripButtonSendFax.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonSendFax.Name = "ToolStripButtonSendFax"
        Me.ToolStripButtonSendFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripButtonSendFax.Size = New System.Drawing.Size(57, 32)
        Me.ToolStripButtonSendFax.Text = "发送语音"
        Me.ToolStripButtonSendFax.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.ToolStripButtonSendFax.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonSendFax, Me.ToolStripSeparator9, Me.ToolStripButtonFaxNumber, Me.ToolStripButtonReceiver, Me.ToolStripSeparator10, Me.ToolStripButtonRecvGroup, Me.ToolStripSeparator11, Me.ToolStripButtonImportGroup})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(527, 35)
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
        Me.ToolStripButtonFaxNumber.Text = "被叫号码"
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
        'DateTimePickerDay
        '
        Me.DateTimePickerDay.Location = New System.Drawing.Point(209, 15)
        Me.DateTimePickerDay.Name = "DateTimePickerDay"
        Me.DateTimePickerDay.Size = New System.Drawing.Size(123, 21)
        Me.DateTimePickerDay.TabIndex = 12
        Me.DateTimePickerDay.Visible = False
        '
        'RadioButtonScheduleTime
        '
        Me.RadioButtonScheduleTime.AutoSize = True
        Me.RadioButtonScheduleTime.Location = New System.Drawing.Point(108, 20)
        Me.RadioButtonScheduleTime.Name = "RadioButtonScheduleTime"
        Me.RadioButtonScheduleTime.Size = New System.Drawing.Size(71, 16)
        Me.RadioButtonScheduleTime.TabIndex = 7
        Me.RadioButtonScheduleTime.Text = "定时发送"
        Me.RadioButtonScheduleTime.UseVisualStyleBackColor = True
        '
        'RadioButtonRightnow
        '
        Me.RadioButtonRightnow.AutoSize = True
        Me.RadioButtonRightnow.Checked = True
        Me.RadioButtonRightnow.Location = New System.Drawing.Point(14, 20)
        Me.RadioButtonRightnow.Name = "RadioButtonRightnow"
        Me.RadioButtonRightnow.Size = New System.Drawing.Size(71, 16)
        Me.RadioButtonRightnow.TabIndex = 6
        Me.RadioButtonRightnow.TabStop = True
        Me.RadioButtonRightnow.Text = "立即发送"
        Me.RadioButtonRightnow.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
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
        Me.GroupBox3.Controls.Add(Me.Labhead)
        Me.GroupBox3.Controls.Add(Me.DateTimePickerTime)
        Me.GroupBox3.Controls.Add(Me.DateTimePickerDay)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.RadioButtonScheduleTime)
        Me.GroupBox3.Controls.Add(Me.RadioButtonRightnow)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 291)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(519, 54)
        Me.GroupBox3.TabIndex = 26
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "发送选项"
        '
        'DateTimePickerTime
        '
        Me.DateTimePickerTime.CustomFormat = "HH:mm:ss"
        Me.DateTimePickerTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerTime.Location = New System.Drawing.Point(338, 15)
        Me.DateTimePickerTime.Name = "DateTimePickerTime"
        Me.DateTimePickerTime.ShowUpDown = True
        Me.DateTimePickerTime.Size = New System.Drawing.Size(104, 21)
        Me.DateTimePickerTime.TabIndex = 13
        Me.DateTimePickerTime.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TxtContent)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 402)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(519, 134)
        Me.GroupBox4.TabIndex = 34
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "文字内容"
        '
        'TxtContent
        '
        Me.TxtContent.Location = New System.Drawing.Point(4, 17)
        Me.TxtContent.Multiline = True
        Me.TxtContent.Name = "TxtContent"
        Me.TxtContent.Size = New System.Drawing.Size(511, 100)
        Me.TxtContent.TabIndex = 30
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(12, 137)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton1.TabIndex = 35
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "上传文字"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(134, 137)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton2.TabIndex = 36
        Me.RadioButton2.Text = "上传文件"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'FrmSendWav
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(527, 391)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.cmdReset)
        Me.Controls.Add(Me.CmdSend)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmSendWav"
        Me.Text = "语音通知"
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdReset As System.Windows.Forms.Button
    Friend WithEvents CmdSend As System.Windows.Forms.Button
    Friend WithEvents Labhead As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ListViewFaxFile As System.Windows.Forms.ListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ButtonAddFiles As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CombGroup As System.Windows.Forms.ComboBox
    Friend WithEvents CombAddr As System.Windows.Forms.ComboBox
    Friend WithEvents ListBoxGroupExcel As System.Windows.Forms.ListBox
    Friend WithEvents TextBoxTarget As System.Windows.Forms.TextBox
    Friend WithEvents LabelFaxTarget As System.Windows.Forms.Label
    Friend WithEvents ToolStripButtonImportGroup As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonSendFax As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonFaxNumber As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonReceiver As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonRecvGroup As System.Windows.Forms.ToolStripButton
    Friend WithEvents DateTimePickerDay As System.Windows.Forms.DateTimePicker
    Friend WithEvents RadioButtonScheduleTime As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonRightnow As System.Windows.Forms.RadioButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents DateTimePickerTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonDelFiles As System.Windows.Forms.Button
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents TxtContent As System.Windows.Forms.TextBox
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSendMsg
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSendMsg))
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
        Me.Label2 = New System.Windows.Forms.Label
        Me.CombGroup = New System.Windows.Forms.ComboBox
        Me.CombAddr = New System.Windows.Forms.ComboBox
        Me.ListBoxGroupExcel = New System.Windows.Forms.ListBox
        Me.TextBoxTarget = New System.Windows.Forms.TextBox
        Me.LabelFaxTarget = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TxtContent = New System.Windows.Forms.TextBox
        Me.LabelNumberRules = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Labhead = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.RadioButtonScheduleTime = New System.Windows.Forms.RadioButton
        Me.RadioButtonRightnow = New System.Windows.Forms.RadioButton
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonSendFax, Me.ToolStripSeparator9, Me.ToolStripButtonFaxNumber, Me.ToolStripButtonReceiver, Me.ToolStripSeparator10, Me.ToolStripButtonRecvGroup, Me.ToolStripSeparator11, Me.ToolStripButtonImportGroup})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(523, 35)
        Me.ToolStrip1.TabIndex = 24
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButtonSendFax
        '
        Me.ToolStripButtonSendFax.Image = CType(resources.GetObject("ToolStripButtonSendFax.Image"), System.Drawing.Image)
        Me.ToolStripButtonSendFax.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonSendFax.Name = "ToolStripButtonSendFax"
        Me.ToolStripButtonSendFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripButtonSendFax.Size = New System.Drawing.Size(57, 32)
        Me.ToolStripButtonSendFax.Text = "发送短信"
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
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.CombGroup)
        Me.GroupBox1.Controls.Add(Me.CombAddr)
        Me.GroupBox1.Controls.Add(Me.ListBoxGroupExcel)
        Me.GroupBox1.Controls.Add(Me.TextBoxTarget)
        Me.GroupBox1.Controls.Add(Me.LabelFaxTarget)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 50)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(519, 93)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "发送目标"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(70, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(257, 24)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = vbCrLf & "要输入多个号码或是传真号码请用英语的；隔开"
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
        Me.TextBoxTarget.Location = New System.Drawing.Point(70, 16)
        Me.TextBoxTarget.Multiline = True
        Me.TextBoxTarget.Name = "TextBoxTarget"
        Me.TextBoxTarget.Size = New System.Drawing.Size(288, 36)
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TxtContent)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 209)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(523, 127)
        Me.GroupBox2.TabIndex = 29
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "信息内容"
        '
        'TxtContent
        '
        Me.TxtContent.Location = New System.Drawing.Point(4, 14)
        Me.TxtContent.Multiline = True
        Me.TxtContent.Name = "TxtContent"
        Me.TxtContent.Size = New System.Drawing.Size(511, 100)
        Me.TxtContent.TabIndex = 29
        '
        'LabelNumberRules
        '
        Me.LabelNumberRules.AutoSize = True
        Me.LabelNumberRules.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelNumberRules.Location = New System.Drawing.Point(16, 339)
        Me.LabelNumberRules.Name = "LabelNumberRules"
        Me.LabelNumberRules.Size = New System.Drawing.Size(449, 72)
        Me.LabelNumberRules.TabIndex = 30
        Me.LabelNumberRules.Text = "说明： " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 1、优先通道短信每条收费0.1元." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   普通通道短信每条收费0.08元.  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 2、优先通道正常情况下在2小时内发送成功(正常5分钟),一次提交条数不超过50条." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   普通通道正常情况下在24小时内发送成功,一次提交条数无限制. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 3、如果您的短信内容超过70个汉字或70个字符,我们的系统将自动切成多条发送 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(-2, 411)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(455, 36)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "    4、请不要发布非法、色情、恐怖、教唆犯罪、诽谤他人、危害国家安全及SP业务" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "       宣传广告的信息。否则，由此产生的一切后果由发送当事人承担.此账户的金" & Global.Microsoft.VisualBasic.ChrW(13) & _
    Global.Microsoft.VisualBasic.ChrW(10) & "       额我司将会无条件取消，账户将无条件的永久冻结。  "
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(175, 462)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(91, 32)
        Me.Button1.TabIndex = 32
        Me.Button1.Text = "发送"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Labhead)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.RadioButtonScheduleTime)
        Me.GroupBox3.Controls.Add(Me.RadioButtonRightnow)
        Me.GroupBox3.Location = New System.Drawing.Point(4, 149)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(519, 54)
        Me.GroupBox3.TabIndex = 33
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "发送选项"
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
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(501, -158)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(431, 12)
        Me.Label19.TabIndex = 11
        Me.Label19.Text = "To:传真号码 收件公司 收件人 From:发件人 本地ID Date:xxxx-xx-xx xx:xx:xx"
        '
        'RadioButtonScheduleTime
        '
        Me.RadioButtonScheduleTime.AutoSize = True
        Me.RadioButtonScheduleTime.Location = New System.Drawing.Point(108, 20)
        Me.RadioButtonScheduleTime.Name = "RadioButtonScheduleTime"
        Me.RadioButtonScheduleTime.Size = New System.Drawing.Size(71, 16)
        Me.RadioButtonScheduleTime.TabIndex = 7
        Me.RadioButtonScheduleTime.Text = "优先发送"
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
        Me.RadioButtonRightnow.Text = "普通发送"
        Me.RadioButtonRightnow.UseVisualStyleBackColor = True
        '
        'FrmSendMsg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(523, 497)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabelNumberRules)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmSendMsg"
        Me.Text = "发送短信"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonSendFax As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonReceiver As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonRecvGroup As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonImportGroup As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CombGroup As System.Windows.Forms.ComboBox
    Friend WithEvents CombAddr As System.Windows.Forms.ComboBox
    Friend WithEvents ListBoxGroupExcel As System.Windows.Forms.ListBox
    Friend WithEvents TextBoxTarget As System.Windows.Forms.TextBox
    Friend WithEvents LabelFaxTarget As System.Windows.Forms.Label
    Friend WithEvents ToolStripButtonFaxNumber As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtContent As System.Windows.Forms.TextBox
    Friend WithEvents LabelNumberRules As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Labhead As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents RadioButtonScheduleTime As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonRightnow As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class

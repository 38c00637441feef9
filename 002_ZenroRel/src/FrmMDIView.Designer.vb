<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMDIView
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMDIView))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmExit = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiResend = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiForwardsend = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiNote = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnFit = New System.Windows.Forms.Button
        Me.btnNormal = New System.Windows.Forms.Button
        Me.btnOpenImage = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.cboFrameNo = New System.Windows.Forms.ComboBox
        Me.btnZoomOut = New System.Windows.Forms.Button
        Me.btnZoomIn = New System.Windows.Forms.Button
        Me.btnPrevious = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.lblNoImage = New System.Windows.Forms.Label
        Me.picImage = New System.Windows.Forms.PictureBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.listView1 = New System.Windows.Forms.ListView
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbResend = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbForwardSend = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbDetail = New System.Windows.Forms.ToolStripButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.MenuStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.ToolsMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(632, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmDelete, Me.tsmExit})
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(59, 20)
        Me.FileMenu.Text = "文件(&F)"
        '
        'tsmDelete
        '
        Me.tsmDelete.Name = "tsmDelete"
        Me.tsmDelete.Size = New System.Drawing.Size(112, 22)
        Me.tsmDelete.Text = "删除(&D)"
        '
        'tsmExit
        '
        Me.tsmExit.Name = "tsmExit"
        Me.tsmExit.Size = New System.Drawing.Size(112, 22)
        Me.tsmExit.Text = "退出(&X)"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiResend, Me.tsmiForwardsend, Me.tsmiNote})
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Size = New System.Drawing.Size(59, 20)
        Me.ToolsMenu.Text = "工具(&T)"
        '
        'tsmiResend
        '
        Me.tsmiResend.Name = "tsmiResend"
        Me.tsmiResend.Size = New System.Drawing.Size(142, 22)
        Me.tsmiResend.Text = "重发"
        '
        'tsmiForwardsend
        '
        Me.tsmiForwardsend.Name = "tsmiForwardsend"
        Me.tsmiForwardsend.Size = New System.Drawing.Size(142, 22)
        Me.tsmiForwardsend.Text = "转发"
        '
        'tsmiNote
        '
        Me.tsmiNote.Name = "tsmiNote"
        Me.tsmiNote.Size = New System.Drawing.Size(142, 22)
        Me.tsmiNote.Text = "添加到通讯录"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 396)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(632, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(29, 17)
        Me.ToolStripStatusLabel.Text = "状态"
        '
        'btnFit
        '
        Me.btnFit.Image = My.Resources.Resources.DOC
        Me.btnFit.Location = New System.Drawing.Point(213, 3)
        Me.btnFit.Name = "btnFit"
        Me.btnFit.Size = New System.Drawing.Size(24, 24)
        Me.btnFit.TabIndex = 53
        Me.ToolTip.SetToolTip(Me.btnFit, "View Mode")
        '
        'btnNormal
        '
        Me.btnNormal.Image = CType(resources.GetObject("btnNormal.Image"), System.Drawing.Image)
        Me.btnNormal.Location = New System.Drawing.Point(243, 3)
        Me.btnNormal.Name = "btnNormal"
        Me.btnNormal.Size = New System.Drawing.Size(24, 24)
        Me.btnNormal.TabIndex = 52
        Me.ToolTip.SetToolTip(Me.btnNormal, "View Mode")
        '
        'btnOpenImage
        '
        Me.btnOpenImage.Image = CType(resources.GetObject("btnOpenImage.Image"), System.Drawing.Image)
        Me.btnOpenImage.Location = New System.Drawing.Point(275, 3)
        Me.btnOpenImage.Name = "btnOpenImage"
        Me.btnOpenImage.Size = New System.Drawing.Size(24, 24)
        Me.btnOpenImage.TabIndex = 51
        Me.ToolTip.SetToolTip(Me.btnOpenImage, "Edit Mode")
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.btnFit)
        Me.Panel3.Controls.Add(Me.btnNormal)
        Me.Panel3.Controls.Add(Me.btnOpenImage)
        Me.Panel3.Controls.Add(Me.cboFrameNo)
        Me.Panel3.Controls.Add(Me.btnZoomOut)
        Me.Panel3.Controls.Add(Me.btnZoomIn)
        Me.Panel3.Controls.Add(Me.btnPrevious)
        Me.Panel3.Controls.Add(Me.btnNext)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 192)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(632, 32)
        Me.Panel3.TabIndex = 43
        '
        'cboFrameNo
        '
        Me.cboFrameNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cboFrameNo.Location = New System.Drawing.Point(33, 5)
        Me.cboFrameNo.Name = "cboFrameNo"
        Me.cboFrameNo.Size = New System.Drawing.Size(56, 20)
        Me.cboFrameNo.TabIndex = 48
        '
        'btnZoomOut
        '
        Me.btnZoomOut.Image = CType(resources.GetObject("btnZoomOut.Image"), System.Drawing.Image)
        Me.btnZoomOut.Location = New System.Drawing.Point(148, 3)
        Me.btnZoomOut.Name = "btnZoomOut"
        Me.btnZoomOut.Size = New System.Drawing.Size(24, 24)
        Me.btnZoomOut.TabIndex = 43
        '
        'btnZoomIn
        '
        Me.btnZoomIn.Image = CType(resources.GetObject("btnZoomIn.Image"), System.Drawing.Image)
        Me.btnZoomIn.Location = New System.Drawing.Point(181, 3)
        Me.btnZoomIn.Name = "btnZoomIn"
        Me.btnZoomIn.Size = New System.Drawing.Size(24, 24)
        Me.btnZoomIn.TabIndex = 42
        '
        'btnPrevious
        '
        Me.btnPrevious.Image = CType(resources.GetObject("btnPrevious.Image"), System.Drawing.Image)
        Me.btnPrevious.Location = New System.Drawing.Point(5, 3)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(24, 24)
        Me.btnPrevious.TabIndex = 41
        '
        'btnNext
        '
        Me.btnNext.Image = CType(resources.GetObject("btnNext.Image"), System.Drawing.Image)
        Me.btnNext.Location = New System.Drawing.Point(93, 3)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(24, 24)
        Me.btnNext.TabIndex = 40
        '
        'Panel4
        '
        Me.Panel4.AutoScroll = True
        Me.Panel4.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.lblNoImage)
        Me.Panel4.Controls.Add(Me.picImage)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 224)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(3)
        Me.Panel4.Size = New System.Drawing.Size(632, 172)
        Me.Panel4.TabIndex = 44
        '
        'lblNoImage
        '
        Me.lblNoImage.AutoSize = True
        Me.lblNoImage.ForeColor = System.Drawing.Color.Red
        Me.lblNoImage.Location = New System.Drawing.Point(5, 5)
        Me.lblNoImage.Name = "lblNoImage"
        Me.lblNoImage.Size = New System.Drawing.Size(113, 12)
        Me.lblNoImage.TabIndex = 36
        Me.lblNoImage.Text = "未找到指定的图像！"
        '
        'picImage
        '
        Me.picImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picImage.Location = New System.Drawing.Point(3, 3)
        Me.picImage.Name = "picImage"
        Me.picImage.Size = New System.Drawing.Size(474, 120)
        Me.picImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picImage.TabIndex = 34
        Me.picImage.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel2.Controls.Add(Me.listView1)
        Me.Panel2.Controls.Add(Me.ToolStrip1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 24)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(632, 168)
        Me.Panel2.TabIndex = 42
        '
        'listView1
        '
        Me.listView1.BackColor = System.Drawing.Color.White
        Me.listView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listView1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.listView1.FullRowSelect = True
        Me.listView1.GridLines = True
        Me.listView1.Location = New System.Drawing.Point(0, 35)
        Me.listView1.Name = "listView1"
        Me.listView1.ShowItemToolTips = True
        Me.listView1.Size = New System.Drawing.Size(632, 133)
        Me.listView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.listView1.TabIndex = 5
        Me.listView1.UseCompatibleStateImageBehavior = False
        Me.listView1.View = System.Windows.Forms.View.Details
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbDelete, Me.ToolStripSeparator12, Me.tsbResend, Me.ToolStripSeparator13, Me.tsbForwardSend, Me.ToolStripSeparator14, Me.tsbDetail})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(632, 35)
        Me.ToolStrip1.TabIndex = 4
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbDelete
        '
        Me.tsbDelete.Image = CType(resources.GetObject("tsbDelete.Image"), System.Drawing.Image)
        Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(33, 32)
        Me.tsbDelete.Text = "删除"
        Me.tsbDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 35)
        '
        'tsbResend
        '
        Me.tsbResend.Image = CType(resources.GetObject("tsbResend.Image"), System.Drawing.Image)
        Me.tsbResend.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbResend.Name = "tsbResend"
        Me.tsbResend.Size = New System.Drawing.Size(33, 32)
        Me.tsbResend.Text = "重发"
        Me.tsbResend.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 35)
        '
        'tsbForwardSend
        '
        Me.tsbForwardSend.Image = CType(resources.GetObject("tsbForwardSend.Image"), System.Drawing.Image)
        Me.tsbForwardSend.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbForwardSend.Name = "tsbForwardSend"
        Me.tsbForwardSend.Size = New System.Drawing.Size(33, 32)
        Me.tsbForwardSend.Text = "转发"
        Me.tsbForwardSend.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 35)
        '
        'tsbDetail
        '
        Me.tsbDetail.Image = CType(resources.GetObject("tsbDetail.Image"), System.Drawing.Image)
        Me.tsbDetail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDetail.Name = "tsbDetail"
        Me.tsbDetail.Size = New System.Drawing.Size(57, 32)
        Me.tsbDetail.Text = "详细信息"
        Me.tsbDetail.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "My Uploads XP.ico")
        Me.ImageList1.Images.SetKeyName(1, "My Logon Files XP.ico")
        Me.ImageList1.Images.SetKeyName(2, "Folder Star.ico")
        Me.ImageList1.Images.SetKeyName(3, "My Frontpage XP.ico")
        Me.ImageList1.Images.SetKeyName(4, "N xp.ico")
        Me.ImageList1.Images.SetKeyName(5, "14.ICO")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "My Downloads XP.ico")
        Me.ImageList1.Images.SetKeyName(8, "5.ICO")
        Me.ImageList1.Images.SetKeyName(9, "In Box.ico")
        '
        'FrmMDIView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 418)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "FrmMDIView"
        Me.Text = "传真浏览"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents tsmExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnFit As System.Windows.Forms.Button
    Friend WithEvents btnNormal As System.Windows.Forms.Button
    Friend WithEvents btnOpenImage As System.Windows.Forms.Button
    Friend WithEvents cboFrameNo As System.Windows.Forms.ComboBox
    Friend WithEvents btnZoomOut As System.Windows.Forms.Button
    Friend WithEvents btnZoomIn As System.Windows.Forms.Button
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lblNoImage As System.Windows.Forms.Label
    Friend WithEvents picImage As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbResend As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbForwardSend As System.Windows.Forms.ToolStripButton
    Private WithEvents listView1 As System.Windows.Forms.ListView
    Friend WithEvents tsmiResend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiForwardsend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiNote As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents tsbDetail As System.Windows.Forms.ToolStripButton

End Class

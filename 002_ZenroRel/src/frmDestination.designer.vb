<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDestination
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
        Dim tvwDestination_Node_sendfax_4_Node As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("等待发送")
        Dim tvwDestination_Node_sendfax_5_Node As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("正在发送")
        Dim tvwDestination_Node_sendfax_6_Node As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("发送成功")
        Dim tvwDestination_Node_sendfax_7_Node As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("发送失败")
        Dim tvwDestination_Node_sendfax_8_Node As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("草稿")
        Dim tvwDestination_Node_sendfax_9_Node As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("垃圾箱")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("发件箱", New System.Windows.Forms.TreeNode() {tvwDestination_Node_sendfax_4_Node, tvwDestination_Node_sendfax_5_Node, tvwDestination_Node_sendfax_6_Node, tvwDestination_Node_sendfax_7_Node, tvwDestination_Node_sendfax_8_Node, tvwDestination_Node_sendfax_9_Node})
        Dim tvwDestination_Node_recvfax_24_Node As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("接收传真")
        Dim tvwDestination_Node_recvfax_24 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("垃圾箱")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("收件箱", New System.Windows.Forms.TreeNode() {tvwDestination_Node_recvfax_24_Node, tvwDestination_Node_recvfax_24})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDestination))
        Me.tvwDestination = New System.Windows.Forms.TreeView
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'tvwDestination
        '
        Me.tvwDestination.Location = New System.Drawing.Point(8, 8)
        Me.tvwDestination.Name = "tvwDestination"
        tvwDestination_Node_sendfax_4_Node.Name = "sendfax-09"
        tvwDestination_Node_sendfax_4_Node.Text = "等待发送"
        tvwDestination_Node_sendfax_5_Node.Name = "sendfax-11"
        tvwDestination_Node_sendfax_5_Node.Text = "正在发送"
        tvwDestination_Node_sendfax_6_Node.Name = "sendfax-12"
        tvwDestination_Node_sendfax_6_Node.Text = "发送成功"
        tvwDestination_Node_sendfax_7_Node.Name = "sendfax-13"
        tvwDestination_Node_sendfax_7_Node.Text = "发送失败"
        tvwDestination_Node_sendfax_8_Node.Name = "sendfax-55"
        tvwDestination_Node_sendfax_8_Node.Text = "草稿"
        tvwDestination_Node_sendfax_9_Node.Name = "sendfax-44"
        tvwDestination_Node_sendfax_9_Node.Text = "垃圾箱"
        TreeNode5.Name = "sendfax"
        TreeNode5.Text = "发件箱"
        tvwDestination_Node_recvfax_24_Node.Name = "recvfax-1"
        tvwDestination_Node_recvfax_24_Node.Text = "接收传真"
        tvwDestination_Node_recvfax_24.Name = "recvfax-2"
        tvwDestination_Node_recvfax_24.Text = "垃圾箱"
        TreeNode3.Name = "recvdax"
        TreeNode3.Text = "收件箱"
        Me.tvwDestination.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode5, TreeNode3})
        Me.tvwDestination.ShowNodeToolTips = True
        Me.tvwDestination.Size = New System.Drawing.Size(272, 183)
        Me.tvwDestination.TabIndex = 21
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(49, 197)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(79, 24)
        Me.cmdOK.TabIndex = 22
        Me.cmdOK.Text = "确定"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(161, 197)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(79, 24)
        Me.cmdCancel.TabIndex = 22
        Me.cmdCancel.Text = "取消"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'frmDestination
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(288, 228)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.tvwDestination)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDestination"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "选择文件夹"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tvwDestination As System.Windows.Forms.TreeView
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class

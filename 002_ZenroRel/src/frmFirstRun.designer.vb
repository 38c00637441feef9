<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFirstRun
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFirstRun))
        Me.ButNewPrg = New System.Windows.Forms.Button
        Me.ButExit = New System.Windows.Forms.Button
        Me.LabelNewVersion = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ButSMPRINT = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ButNewPrg
        '
        Me.ButNewPrg.Location = New System.Drawing.Point(468, 206)
        Me.ButNewPrg.Name = "ButNewPrg"
        Me.ButNewPrg.Size = New System.Drawing.Size(135, 36)
        Me.ButNewPrg.TabIndex = 2
        Me.ButNewPrg.Text = "更新程序"
        Me.ButNewPrg.UseVisualStyleBackColor = True
        '
        'ButExit
        '
        Me.ButExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButExit.Location = New System.Drawing.Point(468, 302)
        Me.ButExit.Name = "ButExit"
        Me.ButExit.Size = New System.Drawing.Size(135, 36)
        Me.ButExit.TabIndex = 9
        Me.ButExit.Text = "退出"
        Me.ButExit.UseVisualStyleBackColor = True
        '
        'LabelNewVersion
        '
        Me.LabelNewVersion.AutoSize = True
        Me.LabelNewVersion.Font = New System.Drawing.Font("楷体_GB2312", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelNewVersion.ForeColor = System.Drawing.Color.Blue
        Me.LabelNewVersion.Location = New System.Drawing.Point(49, 43)
        Me.LabelNewVersion.Name = "LabelNewVersion"
        Me.LabelNewVersion.Size = New System.Drawing.Size(510, 80)
        Me.LabelNewVersion.TabIndex = 11
        Me.LabelNewVersion.Text = "　　程序检测到有新的版本， 如要更新请按更新程序下载新版本。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "更新需要会占用您几分钟时间，更新时程序将自动关闭，下载完毕" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "后自动运行。"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("楷体_GB2312", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(49, 155)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(510, 48)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "　　程序检测到您没有安装虚拟打印， 安装虚拟打印可以实现本地" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "文件转换，　提高发送效率。"
        '
        'ButSMPRINT
        '
        Me.ButSMPRINT.Location = New System.Drawing.Point(468, 248)
        Me.ButSMPRINT.Name = "ButSMPRINT"
        Me.ButSMPRINT.Size = New System.Drawing.Size(135, 36)
        Me.ButSMPRINT.TabIndex = 13
        Me.ButSMPRINT.Text = "安装虚拟打印机"
        Me.ButSMPRINT.UseVisualStyleBackColor = True
        '
        'FrmFirstRun
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(625, 370)
        Me.Controls.Add(Me.ButSMPRINT)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabelNewVersion)
        Me.Controls.Add(Me.ButExit)
        Me.Controls.Add(Me.ButNewPrg)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmFirstRun"
        Me.Text = "更新程序"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButNewPrg As System.Windows.Forms.Button
    Friend WithEvents ButExit As System.Windows.Forms.Button
    Friend WithEvents LabelNewVersion As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButSMPRINT As System.Windows.Forms.Button
End Class

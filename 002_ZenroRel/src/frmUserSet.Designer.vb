<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserSet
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblAddr = New System.Windows.Forms.Label
        Me.txtAddr = New System.Windows.Forms.TextBox
        Me.chkFlag1 = New System.Windows.Forms.CheckBox
        Me.chkFlag2 = New System.Windows.Forms.CheckBox
        Me.chkFlag3 = New System.Windows.Forms.CheckBox
        Me.chkFlag4 = New System.Windows.Forms.CheckBox
        Me.chkFlag5 = New System.Windows.Forms.CheckBox
        Me.lblClsID = New System.Windows.Forms.Label
        Me.cboClsID = New System.Windows.Forms.ComboBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblAddr
        '
        Me.lblAddr.Location = New System.Drawing.Point(12, 16)
        Me.lblAddr.Size = New System.Drawing.Size(80, 20)
        Me.lblAddr.Text = "手机号码:"
        Me.lblAddr.Name = "lblAddr"
        Me.Controls.Add(Me.lblAddr)
        '
        'txtAddr
        '
        Me.txtAddr.Location = New System.Drawing.Point(98, 12)
        Me.txtAddr.Size = New System.Drawing.Size(248, 21)
        Me.txtAddr.Name = "txtAddr"
        Me.Controls.Add(Me.txtAddr)
        '
        'chkFlag1
        '
        Me.chkFlag1.Location = New System.Drawing.Point(98, 44)
        Me.chkFlag1.Size = New System.Drawing.Size(240, 20)
        Me.chkFlag1.Text = "收到传真时通知"
        Me.chkFlag1.Name = "chkFlag1"
        Me.Controls.Add(Me.chkFlag1)
        '
        'chkFlag2
        '
        Me.chkFlag2.Location = New System.Drawing.Point(98, 68)
        Me.chkFlag2.Size = New System.Drawing.Size(240, 20)
        Me.chkFlag2.Text = "发送成功时通知"
        Me.chkFlag2.Name = "chkFlag2"
        Me.Controls.Add(Me.chkFlag2)
        '
        'chkFlag3
        '
        Me.chkFlag3.Location = New System.Drawing.Point(98, 92)
        Me.chkFlag3.Size = New System.Drawing.Size(240, 20)
        Me.chkFlag3.Text = "发送失败时通知"
        Me.chkFlag3.Name = "chkFlag3"
        Me.Controls.Add(Me.chkFlag3)
        '
        'chkFlag4
        '
        Me.chkFlag4.Location = New System.Drawing.Point(98, 116)
        Me.chkFlag4.Size = New System.Drawing.Size(240, 20)
        Me.chkFlag4.Text = "余额不足时通知"
        Me.chkFlag4.Name = "chkFlag4"
        Me.Controls.Add(Me.chkFlag4)
        '
        'chkFlag5
        '
        Me.chkFlag5.Location = New System.Drawing.Point(98, 140)
        Me.chkFlag5.Size = New System.Drawing.Size(240, 20)
        Me.chkFlag5.Text = "其他通知"
        Me.chkFlag5.Name = "chkFlag5"
        Me.Controls.Add(Me.chkFlag5)
        '
        'lblClsID
        '
        Me.lblClsID.Location = New System.Drawing.Point(12, 48)
        Me.lblClsID.Size = New System.Drawing.Size(80, 20)
        Me.lblClsID.Text = "邮箱用途:"
        Me.lblClsID.Name = "lblClsID"
        Me.Controls.Add(Me.lblClsID)
        '
        'cboClsID
        '
        Me.cboClsID.Location = New System.Drawing.Point(98, 44)
        Me.cboClsID.Size = New System.Drawing.Size(248, 20)
        Me.cboClsID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboClsID.Name = "cboClsID"
        Me.Controls.Add(Me.cboClsID)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(190, 192)
        Me.btnOK.Size = New System.Drawing.Size(75, 25)
        Me.btnOK.Text = "保存"
        Me.btnOK.Name = "btnOK"
        Me.Controls.Add(Me.btnOK)
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(271, 192)
        Me.btnClose.Size = New System.Drawing.Size(75, 25)
        Me.btnClose.Text = "关闭"
        Me.btnClose.Name = "btnClose"
        Me.Controls.Add(Me.btnClose)
        '
        'frmUserSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 230)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.CancelButton = Me.btnClose
        Me.Name = "frmUserSet"
        Me.Text = "用户设置"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAddr As System.Windows.Forms.Label
    Friend WithEvents txtAddr As System.Windows.Forms.TextBox
    Friend WithEvents chkFlag1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFlag2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFlag3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFlag4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFlag5 As System.Windows.Forms.CheckBox
    Friend WithEvents lblClsID As System.Windows.Forms.Label
    Friend WithEvents cboClsID As System.Windows.Forms.ComboBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button

End Class

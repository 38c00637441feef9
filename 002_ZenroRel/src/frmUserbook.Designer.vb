<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserbook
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
        Me.dgvAddr = New System.Windows.Forms.DataGridView
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtFaxNum = New System.Windows.Forms.TextBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'dgvAddr
        '
        Me.dgvAddr.Location = New System.Drawing.Point(12, 12)
        Me.dgvAddr.Size = New System.Drawing.Size(496, 290)
        Me.dgvAddr.ReadOnly = True
        Me.dgvAddr.AllowUserToAddRows = False
        Me.dgvAddr.Name = "dgvAddr"
        Me.Controls.Add(Me.dgvAddr)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 318)
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "传真号码:"
        Me.Controls.Add(Me.Label1)
        '
        'txtFaxNum
        '
        Me.txtFaxNum.Location = New System.Drawing.Point(78, 314)
        Me.txtFaxNum.Size = New System.Drawing.Size(160, 21)
        Me.txtFaxNum.Name = "txtFaxNum"
        Me.Controls.Add(Me.txtFaxNum)
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(433, 312)
        Me.btnClose.Size = New System.Drawing.Size(75, 25)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Text = "关闭"
        Me.Controls.Add(Me.btnClose)
        '
        'frmUserbook
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 380)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.CancelButton = Me.btnClose
        Me.Name = "frmUserbook"
        Me.Text = "通讯录"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvAddr As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFaxNum As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutBox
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
        Me.LabelProductName = New System.Windows.Forms.Label
        Me.LabelVersion = New System.Windows.Forms.Label
        Me.LabelCopyright = New System.Windows.Forms.Label
        Me.OKButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LabelProductName
        '
        Me.LabelProductName.Location = New System.Drawing.Point(16, 16)
        Me.LabelProductName.Size = New System.Drawing.Size(328, 20)
        Me.LabelProductName.Name = "LabelProductName"
        Me.Controls.Add(Me.LabelProductName)
        '
        'LabelVersion
        '
        Me.LabelVersion.Location = New System.Drawing.Point(16, 44)
        Me.LabelVersion.Size = New System.Drawing.Size(328, 20)
        Me.LabelVersion.Name = "LabelVersion"
        Me.Controls.Add(Me.LabelVersion)
        '
        'LabelCopyright
        '
        Me.LabelCopyright.Location = New System.Drawing.Point(16, 72)
        Me.LabelCopyright.Size = New System.Drawing.Size(328, 20)
        Me.LabelCopyright.Name = "LabelCopyright"
        Me.Controls.Add(Me.LabelCopyright)
        '
        'OKButton
        '
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.Location = New System.Drawing.Point(268, 120)
        Me.OKButton.Size = New System.Drawing.Size(75, 25)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Text = "确定"
        Me.Controls.Add(Me.OKButton)
        '
        'AboutBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 160)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.CancelButton = Me.OKButton
        Me.Name = "AboutBox"
        Me.Text = "关于"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelProductName As System.Windows.Forms.Label
    Friend WithEvents LabelVersion As System.Windows.Forms.Label
    Friend WithEvents LabelCopyright As System.Windows.Forms.Label
    Friend WithEvents OKButton As System.Windows.Forms.Button

End Class

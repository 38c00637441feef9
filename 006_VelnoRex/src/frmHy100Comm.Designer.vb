<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHy100Comm
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents CmdClose As System.Windows.Forms.Button
    Public WithEvents CmdOpen As System.Windows.Forms.Button
    Public WithEvents ComboCommSpeed As System.Windows.Forms.ComboBox
    Public WithEvents ComboCommPort As System.Windows.Forms.ComboBox
    Public WithEvents lblComm As System.Windows.Forms.Label
    Public WithEvents ShapeComm As System.Windows.Forms.Label
    Public WithEvents FrameComm As System.Windows.Forms.GroupBox
    Public WithEvents TimerComm As System.Windows.Forms.Timer
    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdClose = New System.Windows.Forms.Button
        Me.CmdOpen = New System.Windows.Forms.Button
        Me.FrameComm = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboCommSpeed = New System.Windows.Forms.ComboBox
        Me.ComboCommPort = New System.Windows.Forms.ComboBox
        Me.lblComm = New System.Windows.Forms.Label
        Me.ShapeComm = New System.Windows.Forms.Label
        Me.TimerComm = New System.Windows.Forms.Timer(Me.components)
        Me.FrameComm.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdClose
        '
        Me.CmdClose.Location = New System.Drawing.Point(93, 144)
        Me.CmdClose.Name = "CmdClose"
        Me.CmdClose.Size = New System.Drawing.Size(75, 23)
        Me.CmdClose.TabIndex = 0
        Me.CmdClose.Text = "关闭"
        '
        'CmdOpen
        '
        Me.CmdOpen.Location = New System.Drawing.Point(12, 144)
        Me.CmdOpen.Name = "CmdOpen"
        Me.CmdOpen.Size = New System.Drawing.Size(75, 23)
        Me.CmdOpen.TabIndex = 1
        Me.CmdOpen.Text = "打开"
        '
        'FrameComm
        '
        Me.FrameComm.BackColor = System.Drawing.SystemColors.Control
        Me.FrameComm.Controls.Add(Me.Label2)
        Me.FrameComm.Controls.Add(Me.Label1)
        Me.FrameComm.Controls.Add(Me.ComboCommSpeed)
        Me.FrameComm.Controls.Add(Me.ComboCommPort)
        Me.FrameComm.Controls.Add(Me.lblComm)
        Me.FrameComm.Controls.Add(Me.ShapeComm)
        Me.FrameComm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameComm.Location = New System.Drawing.Point(24, 16)
        Me.FrameComm.Name = "FrameComm"
        Me.FrameComm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameComm.Size = New System.Drawing.Size(145, 113)
        Me.FrameComm.TabIndex = 0
        Me.FrameComm.TabStop = False
        Me.FrameComm.Text = "端口设置"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "波特率"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "端口"
        '
        'ComboCommSpeed
        '
        Me.ComboCommSpeed.BackColor = System.Drawing.SystemColors.Window
        Me.ComboCommSpeed.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboCommSpeed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCommSpeed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboCommSpeed.Location = New System.Drawing.Point(56, 48)
        Me.ComboCommSpeed.Name = "ComboCommSpeed"
        Me.ComboCommSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboCommSpeed.Size = New System.Drawing.Size(81, 20)
        Me.ComboCommSpeed.TabIndex = 2
        '
        'ComboCommPort
        '
        Me.ComboCommPort.BackColor = System.Drawing.SystemColors.Window
        Me.ComboCommPort.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboCommPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCommPort.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboCommPort.Location = New System.Drawing.Point(56, 24)
        Me.ComboCommPort.Name = "ComboCommPort"
        Me.ComboCommPort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboCommPort.Size = New System.Drawing.Size(81, 20)
        Me.ComboCommPort.TabIndex = 1
        '
        'lblComm
        '
        Me.lblComm.BackColor = System.Drawing.SystemColors.Control
        Me.lblComm.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblComm.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblComm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComm.Location = New System.Drawing.Point(56, 80)
        Me.lblComm.Name = "lblComm"
        Me.lblComm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblComm.Size = New System.Drawing.Size(79, 15)
        Me.lblComm.TabIndex = 5
        Me.lblComm.Text = "端口关闭"
        '
        'ShapeComm
        '
        Me.ShapeComm.BackColor = System.Drawing.Color.Red
        Me.ShapeComm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ShapeComm.ForeColor = System.Drawing.Color.Black
        Me.ShapeComm.Location = New System.Drawing.Point(8, 72)
        Me.ShapeComm.Name = "ShapeComm"
        Me.ShapeComm.Size = New System.Drawing.Size(41, 33)
        Me.ShapeComm.TabIndex = 6
        Me.ShapeComm.Text = "ShapeComm"
        '
        'TimerComm
        '
        Me.TimerComm.Enabled = True
        Me.TimerComm.Interval = 10
        '
        'Hy100Comm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(190, 193)
        Me.Controls.Add(Me.CmdClose)
        Me.Controls.Add(Me.CmdOpen)
        Me.Controls.Add(Me.FrameComm)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(393, 270)
        Me.Name = "Hy100Comm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "串口通信设置"
        Me.FrameComm.ResumeLayout(False)
        Me.FrameComm.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class

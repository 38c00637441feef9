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
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.dgvAddr = New System.Windows.Forms.DataGridView
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtFaxNum = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboGroup = New System.Windows.Forms.ComboBox
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnDel = New System.Windows.Forms.Button
        Me.lstGroup = New System.Windows.Forms.ListBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtGroup = New System.Windows.Forms.TextBox
        Me.btnAddGroup = New System.Windows.Forms.Button
        Me.btnDelGroup = New System.Windows.Forms.Button
        Me.lstMulti = New System.Windows.Forms.ListBox
        Me.dgvDetail = New System.Windows.Forms.DataGridView
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.btnImport = New System.Windows.Forms.Button
        Me.btnDelMulti = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Size = New System.Drawing.Size(536, 360)
        Me.TabControl1.Name = "TabControl1"
        Me.Controls.Add(Me.TabControl1)
        '
        'TabPage1
        '
        Me.TabPage1.Text = "联系人"
        Me.TabPage1.Name = "TabPage1"
        Me.TabControl1.Controls.Add(Me.TabPage1)
        '
        'TabPage2
        '
        Me.TabPage2.Text = "分组"
        Me.TabPage2.Name = "TabPage2"
        Me.TabControl1.Controls.Add(Me.TabPage2)
        '
        'TabPage3
        '
        Me.TabPage3.Text = "群发列表"
        Me.TabPage3.Name = "TabPage3"
        Me.TabControl1.Controls.Add(Me.TabPage3)
        '
        'dgvAddr
        '
        Me.dgvAddr.Location = New System.Drawing.Point(6, 6)
        Me.dgvAddr.Size = New System.Drawing.Size(516, 220)
        Me.dgvAddr.ReadOnly = True
        Me.dgvAddr.AllowUserToAddRows = False
        Me.dgvAddr.AllowUserToDeleteRows = False
        Me.dgvAddr.MultiSelect = False
        Me.dgvAddr.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAddr.Name = "dgvAddr"
        Me.TabPage1.Controls.Add(Me.dgvAddr)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 240)
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.Text = "联系人:"
        Me.Label1.Name = "Label1"
        Me.TabPage1.Controls.Add(Me.Label1)
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(70, 236)
        Me.txtName.Size = New System.Drawing.Size(150, 21)
        Me.txtName.Name = "txtName"
        Me.TabPage1.Controls.Add(Me.txtName)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(236, 240)
        Me.Label2.Size = New System.Drawing.Size(60, 20)
        Me.Label2.Text = "传真号码:"
        Me.Label2.Name = "Label2"
        Me.TabPage1.Controls.Add(Me.Label2)
        '
        'txtFaxNum
        '
        Me.txtFaxNum.Location = New System.Drawing.Point(300, 236)
        Me.txtFaxNum.Size = New System.Drawing.Size(150, 21)
        Me.txtFaxNum.Name = "txtFaxNum"
        Me.TabPage1.Controls.Add(Me.txtFaxNum)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 270)
        Me.Label3.Size = New System.Drawing.Size(60, 20)
        Me.Label3.Text = "组名:"
        Me.Label3.Name = "Label3"
        Me.TabPage1.Controls.Add(Me.Label3)
        '
        'cboGroup
        '
        Me.cboGroup.Location = New System.Drawing.Point(70, 266)
        Me.cboGroup.Size = New System.Drawing.Size(150, 20)
        Me.cboGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGroup.Name = "cboGroup"
        Me.TabPage1.Controls.Add(Me.cboGroup)
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(366, 296)
        Me.btnAdd.Size = New System.Drawing.Size(75, 25)
        Me.btnAdd.Text = "添加"
        Me.btnAdd.Name = "btnAdd"
        Me.TabPage1.Controls.Add(Me.btnAdd)
        '
        'btnDel
        '
        Me.btnDel.Location = New System.Drawing.Point(447, 296)
        Me.btnDel.Size = New System.Drawing.Size(75, 25)
        Me.btnDel.Text = "删除"
        Me.btnDel.Name = "btnDel"
        Me.TabPage1.Controls.Add(Me.btnDel)
        '
        'lstGroup
        '
        Me.lstGroup.Location = New System.Drawing.Point(6, 6)
        Me.lstGroup.Size = New System.Drawing.Size(250, 316)
        Me.lstGroup.Name = "lstGroup"
        Me.TabPage2.Controls.Add(Me.lstGroup)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(270, 10)
        Me.Label4.Size = New System.Drawing.Size(60, 20)
        Me.Label4.Text = "组名:"
        Me.Label4.Name = "Label4"
        Me.TabPage2.Controls.Add(Me.Label4)
        '
        'txtGroup
        '
        Me.txtGroup.Location = New System.Drawing.Point(270, 32)
        Me.txtGroup.Size = New System.Drawing.Size(160, 21)
        Me.txtGroup.Name = "txtGroup"
        Me.TabPage2.Controls.Add(Me.txtGroup)
        '
        'btnAddGroup
        '
        Me.btnAddGroup.Location = New System.Drawing.Point(270, 62)
        Me.btnAddGroup.Size = New System.Drawing.Size(75, 25)
        Me.btnAddGroup.Text = "添加"
        Me.btnAddGroup.Name = "btnAddGroup"
        Me.TabPage2.Controls.Add(Me.btnAddGroup)
        '
        'btnDelGroup
        '
        Me.btnDelGroup.Location = New System.Drawing.Point(355, 62)
        Me.btnDelGroup.Size = New System.Drawing.Size(75, 25)
        Me.btnDelGroup.Text = "删除"
        Me.btnDelGroup.Name = "btnDelGroup"
        Me.TabPage2.Controls.Add(Me.btnDelGroup)
        '
        'lstMulti
        '
        Me.lstMulti.Location = New System.Drawing.Point(6, 6)
        Me.lstMulti.Size = New System.Drawing.Size(160, 316)
        Me.lstMulti.Name = "lstMulti"
        Me.TabPage3.Controls.Add(Me.lstMulti)
        '
        'dgvDetail
        '
        Me.dgvDetail.Location = New System.Drawing.Point(176, 6)
        Me.dgvDetail.Size = New System.Drawing.Size(346, 220)
        Me.dgvDetail.ReadOnly = True
        Me.dgvDetail.AllowUserToAddRows = False
        Me.dgvDetail.AllowUserToDeleteRows = False
        Me.dgvDetail.Name = "dgvDetail"
        Me.TabPage3.Controls.Add(Me.dgvDetail)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(176, 234)
        Me.Label6.Size = New System.Drawing.Size(346, 20)
        Me.Label6.Text = "Excel 文件的 Sheet1：第一行为标题，第一列传真号码，第二列联系人"
        Me.Label6.Name = "Label6"
        Me.TabPage3.Controls.Add(Me.Label6)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(176, 270)
        Me.Label5.Size = New System.Drawing.Size(60, 20)
        Me.Label5.Text = "列表名:"
        Me.Label5.Name = "Label5"
        Me.TabPage3.Controls.Add(Me.Label5)
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(240, 266)
        Me.txtTitle.Size = New System.Drawing.Size(200, 21)
        Me.txtTitle.Name = "txtTitle"
        Me.TabPage3.Controls.Add(Me.txtTitle)
        '
        'btnImport
        '
        Me.btnImport.Location = New System.Drawing.Point(366, 296)
        Me.btnImport.Size = New System.Drawing.Size(75, 25)
        Me.btnImport.Text = "导入Excel"
        Me.btnImport.Name = "btnImport"
        Me.TabPage3.Controls.Add(Me.btnImport)
        '
        'btnDelMulti
        '
        Me.btnDelMulti.Location = New System.Drawing.Point(447, 296)
        Me.btnDelMulti.Size = New System.Drawing.Size(75, 25)
        Me.btnDelMulti.Text = "删除"
        Me.btnDelMulti.Name = "btnDelMulti"
        Me.TabPage3.Controls.Add(Me.btnDelMulti)
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(473, 384)
        Me.btnClose.Size = New System.Drawing.Size(75, 25)
        Me.btnClose.Text = "关闭"
        Me.btnClose.Name = "btnClose"
        Me.Controls.Add(Me.btnClose)
        '
        'frmUserbook
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 420)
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
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents dgvAddr As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtFaxNum As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboGroup As System.Windows.Forms.ComboBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents lstGroup As System.Windows.Forms.ListBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtGroup As System.Windows.Forms.TextBox
    Friend WithEvents btnAddGroup As System.Windows.Forms.Button
    Friend WithEvents btnDelGroup As System.Windows.Forms.Button
    Friend WithEvents lstMulti As System.Windows.Forms.ListBox
    Friend WithEvents dgvDetail As System.Windows.Forms.DataGridView
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents btnDelMulti As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button

End Class

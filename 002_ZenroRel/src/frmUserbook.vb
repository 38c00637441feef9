Imports System.Data.OleDb
Imports System.IO

Public Class frmUserbook
    ''' <summary>
    ''' The user's contacts (addrs: CONTACTOR_ID, COMPANY_ID the group name, FAX_NUM), groups
    ''' (addrs_GRouP: TROOP_ID) and bulk lists (Fax_Multi_Addrs: CODE, TITLE with the numbers in
    ''' Fax_MultiAddress_Detail), the tables the send forms' pickers read. Gv.NewNum, the number
    ''' the caller passes, is offered for a new contact.
    ''' </summary>
    Private Sub frmUserbook_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FaxCls.InitBackColor(Me)
        txtName.Text = ""
        txtFaxNum.Text = Gv.NewNum
        ' The number is offered once; the menu opens the book without one.
        Gv.NewNum = ""
        RefAddr()
        RefGroup()
        RefMulti()
    End Sub

    ''' <summary>
    ''' Runs a query whose values are given as parameters, in the order of the ? marks.
    ''' </summary>
    Private Function GetTable(ByVal aSql As String, ByVal ParamArray aValues() As Object) As DataTable
        Dim cmd As New OleDbCommand(aSql, Gv.dbConn)
        For Each v As Object In aValues
            cmd.Parameters.AddWithValue("?", v)
        Next
        Dim dt As New DataTable
        Dim adp As New OleDbDataAdapter(cmd)
        adp.Fill(dt)
        Return dt
    End Function

    Private Sub RefAddr()
        dgvAddr.DataSource = GetTable("select CONTACTOR_ID as 联系人, COMPANY_ID as 组名, FAX_NUM as 传真号码 from addrs where user_id=?", Gv.UserId)
    End Sub

    Private Sub RefGroup()
        lstGroup.Items.Clear()
        cboGroup.Items.Clear()
        cboGroup.Items.Add("")
        For Each row As DataRow In GetTable("select TROOP_ID from addrs_GRouP where user_id=?", Gv.UserId).Rows
            lstGroup.Items.Add(row.Item("TROOP_ID").ToString)
            cboGroup.Items.Add(row.Item("TROOP_ID").ToString)
        Next
        cboGroup.SelectedIndex = 0
    End Sub

    Private Sub RefMulti()
        lstMulti.Items.Clear()
        For Each row As DataRow In GetTable("select TITLE from Fax_Multi_Addrs where user_id=?", Gv.UserId).Rows
            lstMulti.Items.Add(row.Item("TITLE").ToString)
        Next
        dgvDetail.DataSource = Nothing
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim faxNum As String = ClsCommon.ToFaxNum(txtFaxNum.Text)
        If Trim(txtName.Text) = "" Then
            MessageBox.Show("请输入联系人！", MSGBOXTITLE, MessageBoxButtons.OK)
        ElseIf faxNum = "" Then
            MessageBox.Show("传真号码不正确！", MSGBOXTITLE, MessageBoxButtons.OK)
        ElseIf DbCls.OperateBySQL(Gv.dbConn, "insert into addrs (user_id, CONTACTOR_ID, COMPANY_ID, FAX_NUM) values (?,?,?,?)", Gv.UserId, Trim(txtName.Text), cboGroup.Text, faxNum) Then
            txtName.Text = ""
            txtFaxNum.Text = ""
            RefAddr()
        End If
    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        If dgvAddr.CurrentRow Is Nothing Then Exit Sub
        Dim row As DataRowView = dgvAddr.CurrentRow.DataBoundItem
        DbCls.OperateBySQL(Gv.dbConn, "delete from addrs where user_id=? and CONTACTOR_ID=? and FAX_NUM=?", Gv.UserId, row.Item(0).ToString, row.Item(2).ToString)
        RefAddr()
    End Sub

    Private Sub btnAddGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddGroup.Click
        Dim name As String = Trim(txtGroup.Text)
        If name = "" Or lstGroup.Items.Contains(name) Then Exit Sub
        DbCls.OperateBySQL(Gv.dbConn, "insert into addrs_GRouP (user_id, TROOP_ID) values (?,?)", Gv.UserId, name)
        txtGroup.Text = ""
        RefGroup()
    End Sub

    ''' <summary>
    ''' Removes the group; its contacts stay, with the group name they had.
    ''' </summary>
    Private Sub btnDelGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelGroup.Click
        If lstGroup.SelectedIndex < 0 Then Exit Sub
        DbCls.OperateBySQL(Gv.dbConn, "delete from addrs_GRouP where user_id=? and TROOP_ID=?", Gv.UserId, lstGroup.Text)
        RefGroup()
    End Sub

    Private Sub lstMulti_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstMulti.SelectedIndexChanged
        If lstMulti.SelectedIndex < 0 Then Exit Sub
        dgvDetail.DataSource = GetTable("select B.FAX_NUMBER as 传真号码, B.contactor as 联系人 from Fax_Multi_Addrs AS A,Fax_MultiAddress_Detail AS B where A.CODE=B.CODE and A.TITLE=? and A.user_id=?", lstMulti.Text, Gv.UserId)
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = "Excel 文件 (*.xls)|*.xls"
        If dlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        Dim title As String = Trim(txtTitle.Text)
        If title = "" Then title = Path.GetFileNameWithoutExtension(dlg.FileName)
        Try
            Dim count As Integer = ImportExcel(dlg.FileName, title)
            MessageBox.Show("导入" & count & "个传真号码。", MSGBOXTITLE, MessageBoxButtons.OK)
            txtTitle.Text = ""
            RefMulti()
            lstMulti.SelectedItem = title
        Catch ex As Exception
            MessageBox.Show("导入Excel文件失败！" & ex.Message, MSGBOXTITLE, MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps a copy of the sheet in the excel folder and makes a bulk list of it: Sheet1's first
    ''' row names the columns, the first column is the fax number and the second, if any, the
    ''' contact. Rows without a number are skipped. Returns the count of numbers.
    ''' </summary>
    Public Function ImportExcel(ByVal aFile As String, ByVal aTitle As String) As Integer
        Dim copy As String = Gv.SysFilePath & "\excel\" & Path.GetFileName(aFile)
        If Path.GetFullPath(copy) <> Path.GetFullPath(aFile) Then File.Copy(aFile, copy, True)
        Dim ds As DataSet = DbCls.ExcelToDataset(copy)
        Dim count As Integer = 0
        ' CODE is the list's AutoNumber, which its numbers carry.
        DbCls.OperateBySQL(Gv.dbConn, "insert into Fax_Multi_Addrs (TITLE, user_id) values (?,?)", aTitle, Gv.UserId)
        Dim code As Object = GetTable("select max(CODE) as CODE from Fax_Multi_Addrs where TITLE=? and user_id=?", aTitle, Gv.UserId).Rows(0).Item("CODE")
        For Each row As DataRow In ds.Tables(0).Rows
            Dim faxNum As String = Trim(row.Item(0).ToString)
            Dim contactor As String = ""
            If ds.Tables(0).Columns.Count > 1 Then contactor = Trim(row.Item(1).ToString)
            If faxNum <> "" Then
                DbCls.OperateBySQL(Gv.dbConn, "insert into Fax_MultiAddress_Detail (CODE, FAX_NUMBER, contactor) values (?,?,?)", code, faxNum, contactor)
                count = count + 1
            End If
        Next
        Return count
    End Function

    Private Sub btnDelMulti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelMulti.Click
        If lstMulti.SelectedIndex < 0 Then Exit Sub
        For Each row As DataRow In GetTable("select CODE from Fax_Multi_Addrs where TITLE=? and user_id=?", lstMulti.Text, Gv.UserId).Rows
            DbCls.OperateBySQL(Gv.dbConn, "delete from Fax_MultiAddress_Detail where CODE=?", row.Item("CODE"))
            DbCls.OperateBySQL(Gv.dbConn, "delete from Fax_Multi_Addrs where CODE=?", row.Item("CODE"))
        Next
        RefMulti()
    End Sub
End Class

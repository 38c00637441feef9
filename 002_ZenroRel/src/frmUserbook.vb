Public Class frmUserbook
    ''' <summary>
    ''' Lists the contacts (addrs) and offers Gv.NewNum, the number the caller passes, for a new one.
    ''' </summary>
    Private Sub frmUserbook_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FaxCls.InitBackColor(Me)
        txtFaxNum.Text = Gv.NewNum
        Dim ds As DataSet = DbCls.GetDataSetbySql(Gv.dbConn, "addrs", "select CONTACTOR_ID as 联系人, COMPANY_ID as 组名, FAX_NUM as 传真号码 from addrs")
        If ds IsNot Nothing Then dgvAddr.DataSource = ds.Tables(0)
    End Sub
End Class

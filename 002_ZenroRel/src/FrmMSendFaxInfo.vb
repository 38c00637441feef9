''' <summary>
''' Loads the sendfax rows for the fax file in SRec.SelFaxFile into a grid under Chinese column
''' headings, and the button closes the form.
''' </summary>
Public Class FrmMSendFaxInfo

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub FrmMSendFaxInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ds As DataSet
        ' Single quotes in the file name are doubled so it stays inside the SQL string literal.
        ds = DbCls.GetDataSetbySql(Gv.dbConn, "sendfax", "select id as 编号 , fax_num as 传真号,statusstr as 发送状态,failedstr as 详细结果,used_value as [费用(分)], sent_pages as 发送页数,seconds as 发送时长, fax_pages as 页数, submit_time as 提交时间,send_time as 发送时间 from sendfax where fax_file ='" & Replace(SRec.SelFaxFile, "'", "''") & "'")
        DataGridView1.DataSource = ds.Tables(0)

        DataGridView1.Enabled = True

        ' Any error from setting the back color is swallowed, so the grid still shows.
        Try
            FaxCls.InitBackColor(Me)
        Catch ex As Exception

        End Try

    End Sub
End Class

Imports VelnoRex

' VelnoRex.clsDBOperation's database helpers on a fresh Access file (.mdb).
Public Class DbOperationTests
    Private ReadOnly db As New clsDBOperation

    Private Shared Function FreshMdb() As String
        Dim f As String = Path.Combine(Path.GetTempPath(), "dbop_" & Guid.NewGuid().ToString("N") & ".mdb")
        File.WriteAllBytes(f, New Byte() {})
        Return f
    End Function

    <Fact>
    Public Sub OleDbHelpersWriteQueryAndUpdateAnAccessFile()
        Dim f As String = FreshMdb()
        Dim conn = db.GetADOConnection(f)
        Assert.True(db.Open_AccessDb(f, conn))
        Assert.True(db.Execute_SQLCommand("create table faxpara (pname varchar(50) primary key, pvalue varchar(255))", conn))
        Assert.True(db.Execute_SQLCommand("insert into faxpara (pname, pvalue) values ('connserver', '300')", conn))
        Assert.True(db.Execute_SQLCommand("insert into faxpara (pname, pvalue) values ('smprint', '0')", conn))
        Dim ds As DataSet = db.GetDataSetbySql(conn, "faxpara", "select top 1 pvalue from faxpara order by pname desc")
        Assert.Equal("0", ds.Tables("faxpara").Rows(0)("pvalue"))

        Dim adapter = db.GetDataAdapterbysql(conn, "select * from faxpara")
        Assert.True(db.OpenDataSet2(ds, adapter, f, "faxpara"))
        ds.Tables("faxpara").Rows(0)("pvalue") = "60"
        db.UpdateDataSet(ds, adapter, "faxpara")
        Dim reader = db.OpenDataReaderBySQL(conn, "select pvalue from faxpara where pname = 'connserver'")
        Assert.True(reader.Read())
        Assert.Equal("60", reader.GetString(0))
        reader.Close()
        Assert.True(db.Close_DbConnection(conn))
        ' A command that fails leaves the connection closed for the next one.
        Dim cmd = conn.CreateCommand()
        cmd.CommandText = "insert into nosuch values (1)"
        Assert.False(db.OperateByCMD(conn, cmd))
        cmd.CommandText = "delete from faxpara"
        Assert.True(db.OperateByCMD(conn, cmd))
        File.Delete(f)
    End Sub

    <Fact>
    Public Sub ExcelToDatasetReadsSheet1WithItsHeaderRow()
        Dim ds As DataSet = db.ExcelToDataset(Path.Combine(AppContext.BaseDirectory, "data", "numbers.xls"))
        Assert.Equal(2, ds.Tables(0).Rows.Count)
        Assert.Equal("01065001234", ds.Tables(0).Rows(0)("FAX_NUMBER"))
        Assert.Equal("李四", ds.Tables(0).Rows(1)("contactor"))
    End Sub

    <Fact>
    Public Sub AdodbHelpersOpenAnAccessFileAndRunSql()
        Dim f As String = FreshMdb()
        Dim conn = db.GetADOConnection(f)
        Assert.True(db.OperateBySQL(conn, "create table sendfax (id integer primary key, fax_num varchar(30))"))
        Assert.True(db.OperateBySQL(conn, "insert into sendfax (fax_num) values ('01065001234')"))
        Dim cn As ADODB.Connection = Nothing
        Assert.True(db.GeOpenDbbyAccess(f, cn, 1S))
        Assert.Equal(ADODB.ObjectStateEnum.adStateOpen, cn.State)
        Dim rs As ADODB.Recordset = Nothing
        Assert.Equal(0S, db.GESetRec("select * from sendfax", rs, cn, 1S, 1S))
        Assert.False(rs.EOF)
        Assert.Equal(1S, db.GESetRec("select * from sendfax where fax_num = '0'", rs, cn, 1S, 0S))   ' 0: no "empty" message box
        Assert.True(rs.EOF)
        Assert.True(db.GeConnClose(cn))
        File.Delete(f)
    End Sub
End Class

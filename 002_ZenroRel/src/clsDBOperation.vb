' Wraps OLE DB access to Jet databases, Excel sheets and other providers. It opens connections,
' runs queries into readers or DataSets, executes non-query commands and writes DataSet changes
' back. Callers usually pass in an OleDbConnection they hold, created by Open_AccessDb,
' Open_ByLinkString or GetADOConnection and released with Close_DbConnection. OpenDataSet2 and
' OpenDataSetBySQL2 return their adapter together with the DataSet, so UpdateDataSet can later
' write edits back through that same adapter. Failures are handled per method: a message box and
' False, a silent False or Nothing, or a report through ErrCls.
Imports System.Data.Oledb
Public Class clsDBOperation
#Region "declaration"
#Region "数据库变量"
    Private m_CommitString As String

    Private m_DBError As Boolean
    Private m_DBRestoring As Boolean

    Private m_ConnectionStr As String
#End Region

#Region "认定字段值"
    ''' <summary>
    ''' GetDBValue stores these values when a field is null and no default is given. Callers can
    ''' tell a missing value apart only if -999 never occurs as real data.
    ''' </summary>
    Public Const g_dDBNull As Double = -999
    Public Const g_nDBNull As Integer = -999
#End Region

    Private Declare Function GetTickCount Lib "kernel32" () As Integer

    ''' <summary>
    ''' Codes that Get_DbType_ByConnString returns and GetDatabaseTimeString switches on to choose a
    ''' date literal syntax.
    ''' </summary>
    Public Enum DBModeType As Integer
        DBMODE_NONE = 0
        DBMODE_MSACCESS = 1
        DBMODE_MSSQLSERVER = 2
        DBMODE_ORACLE = 3
    End Enum
#End Region

#Region "数据库操作"

    ''' <summary>
    ''' SyDB is replaced by a new connection before opening. If Open throws, the message is shown,
    ''' False is returned, and SyDB holds a connection that is not open.
    ''' </summary>
    Public Function Open_AccessDb(ByVal DbName As String, ByRef SyDB As OleDbConnection) As Boolean
        Try
            SyDB = New Oledb.OleDbConnection
            With SyDB
                .ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;Data Source=" & DbName
                .Open()
            End With
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, MSGBOXTITLE, MessageBoxButtons.OK)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The constructor does not touch the connection. If it throws, the function ends without a
    ''' Return, so the caller gets Nothing.
    ''' </summary>
    Public Function GetDataAdapterbysql(ByRef conn As OleDbConnection, ByVal sqlstr As String) As OleDb.OleDbDataAdapter
        Try
            Dim dsqlstr As String = sqlstr
            Dim adapter As New OleDb.OleDbDataAdapter(dsqlstr, conn)
            Return (adapter)
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' The result table is named TableName. Fill opens and closes conn itself if it is closed. Any
    ''' failure returns Nothing. aValues fill the query's ? marks in order.
    ''' </summary>
    Public Function GetDataSetbySql(ByRef conn As OleDbConnection, ByVal TableName As String, ByVal sqlstr As String, ByVal ParamArray aValues() As Object) As DataSet
        Try
            Dim dsqlstr As String = sqlstr 'in form:select * from table1
            Dim adapter As New OleDb.OleDbDataAdapter(dsqlstr, conn)
            ' OLE DB parameters are positional and the "?" name is ignored, so aValues must follow
            ' the order of the ? marks. A count mismatch makes Fill throw, which leads to Nothing.
            For Each v As Object In aValues
                adapter.SelectCommand.Parameters.AddWithValue("?", v)
            Next
            Dim myds As New DataSet
            adapter.Fill(myds, TableName)
            Return (myds)
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Same as Open_AccessDb, but the caller supplies the whole connection string.
    ''' </summary>
    Public Function Open_ByLinkString(ByVal LinkString As String, ByRef conReturn As OleDbConnection) As Boolean
        Try
            conReturn = New Oledb.OleDbConnection
            With conReturn
                .ConnectionString = LinkString
                .Open()
            End With
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, MSGBOXTITLE, MessageBoxButtons.OK)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' ExecuteReader needs conn already open. The caller owns the returned reader and must close
    ''' it.
    ''' </summary>
    Public Function Get_OleDbDataReader(ByVal strSql As String, ByVal conn As OleDbConnection, ByRef odrReturn As OleDbDataReader) As Boolean
        Try
            Dim cmdget As New OleDbCommand
            cmdget = conn.CreateCommand
            cmdget.CommandText = strSql
            odrReturn = cmdget.ExecuteReader
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, MSGBOXTITLE, MessageBoxButtons.OK)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' dsReturn must already be a DataSet, because Fill into Nothing throws and shows the message.
    ''' Rows are added to any existing table named sTableName. Fill opens and closes conn itself if
    ''' it is closed.
    ''' </summary>
    Public Function Get_DataSet(ByVal strSql As String, ByVal sTableName As String, ByVal conn As OleDbConnection, ByRef dsReturn As DataSet) As Boolean
        Try
            Dim cmdget As New OleDbCommand
            Dim adpget As New OleDbDataAdapter
            cmdget = conn.CreateCommand
            cmdget.CommandText = strSql
            adpget.SelectCommand = cmdget
            adpget.Fill(dsReturn, sTableName)
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, MSGBOXTITLE, MessageBoxButtons.OK)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Opens dbCon only when it is Closed and leaves it open afterwards. Any error returns False
    ''' without a message.
    ''' </summary>
    Public Function Execute_SQLCommand(ByVal SQL As String, ByRef dbCon As OleDbConnection) As Boolean
        Dim dbcmdND As New OleDbCommand
        Try
            If dbCon.State = ConnectionState.Closed Then dbCon.Open()
            dbcmdND.Connection = dbCon
            dbcmdND.CommandText = SQL
            dbcmdND.CommandType = CommandType.Text
            dbcmdND.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' If conInput is Nothing, the Close call throws, the message is shown and False is returned.
    ''' </summary>
    Public Function Close_DbConnection(ByRef conInput As OleDbConnection) As Boolean
        Dim dbconn As OleDbConnection
        Try
            dbconn = conInput
            dbconn.Close()
            dbconn.Dispose()
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, MSGBOXTITLE, MessageBoxButtons.OK)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Case-insensitive substring tests run in order: Oracle, then SQL Server, then Jet. For
    ''' example, "Provider=SQLOLEDB;..." gives 2, and a string matching none of them gives 0
    ''' (DBMODE_NONE).
    ''' </summary>
    Public Function Get_DbType_ByConnString(ByVal connStr As String) As Integer
        Get_DbType_ByConnString = 0
        If InStr(UCase(connStr), "MSDAORA") > 0 Then
            Get_DbType_ByConnString = DBModeType.DBMODE_ORACLE
        ElseIf InStr(UCase(connStr), "SQLOLEDB") > 0 Then
            Get_DbType_ByConnString = DBModeType.DBMODE_MSSQLSERVER
        ElseIf InStr(UCase(connStr), UCase("Microsoft.Jet")) > 0 Then
            Get_DbType_ByConnString = DBModeType.DBMODE_MSACCESS
        End If
        Exit Function
    End Function

    ''' <summary>
    ''' Returns a date literal padded with spaces so it can be joined straight into SQL text: #
    ''' delimiters for Access, quotes for SQL Server, and to_date with a 14-digit compact form for
    ''' Oracle. DBMODE_NONE yields "".
    ''' </summary>
    Public Function GetDatabaseTimeString(ByRef DbType As DBModeType, ByRef aTime As Object) As String
        On Error GoTo L0
        GetDatabaseTimeString = ""
        Select Case DbType
            Case DBModeType.DBMODE_MSACCESS
                GetDatabaseTimeString = " #" & Format(aTime, "yyyy-MM-dd HH:mm:ss") & "# "
            Case DBModeType.DBMODE_MSSQLSERVER
                GetDatabaseTimeString = " '" & Format(aTime, "yyyy-MM-dd HH:mm:ss") & "' "
            Case DBModeType.DBMODE_ORACLE
                GetDatabaseTimeString = " to_date('" & Format(aTime, "yyyyMMddHHmmss") & "', 'YYYYMMDDHH24MISS') "
        End Select
        Exit Function

' A formatting error is passed to ErrCls.ErrorMsgSet with code -1, and the function returns "".
L0:
        ErrCls.ErrorMsgSet(-1, "DasDbCls.GetDatabaseTimeString(" & Format(DbType) & "," & Format(aTime) & ") : " & Err.Description)
        Exit Function
    End Function

    ''' <summary>
    ''' True shows the wait cursor and False restores the default; only Cursor.Current is set.
    ''' </summary>
    Public Sub FuncStartEndWait(ByRef waitFlag As Boolean)
        If waitFlag Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Exit Sub
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Mode=Share Deny None lets other connections open the same file at the same time.
    ''' </summary>
    Public Function GetConnectionString(ByVal FileName As String) As String
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & FileName & _
                ";Mode=Share Deny None;Persist Security Info=False"
    End Function

    ''' <summary>
    ''' The connection is returned unopened; the caller opens and closes it.
    ''' </summary>
    Public Function GetADOConnection(ByVal FileName As String) As OleDbConnection
        Dim strConn As String
        strConn = GetConnectionString(FileName)
        Return New OleDbConnection(strConn)
    End Function

    ''' <summary>
    ''' TableName is joined directly into the SQL, so a name containing spaces must arrive already
    ''' bracketed. conn must be open, or ExecuteReader throws to the caller.
    ''' </summary>
    Public Function OpenDataReader(ByRef conn As Oledb.OleDbConnection, ByVal TableName As String) As OleDbDataReader
        Dim strRead As String
        Dim aCmd As OleDbCommand
        Dim aReader As OleDbDataReader
        strRead = "SELECT * FROM " & TableName
        aCmd = New OleDbCommand(strRead, conn)
        aReader = aCmd.ExecuteReader()
        Return aReader
    End Function

    ''' <summary>
    ''' Any failure, including a closed connection or bad SQL, returns Nothing instead of throwing.
    ''' </summary>
    Public Function OpenDataReaderBySQL(ByRef conn As Oledb.OleDbConnection, ByVal sQuery As String) As OleDbDataReader
        Dim aCmd As New OleDbCommand(sQuery, conn)
        Try
            Dim aReader As OleDbDataReader
            aReader = aCmd.ExecuteReader()
            Return aReader
        Catch
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' On success the connection is always closed, even if it was open on entry. On failure it is
    ''' left as is, and the message and SQL are written through FaxCls.TesDebug. aValues fill the
    ''' query's ? marks in order.
    ''' </summary>
    Public Function OperateBySQL(ByRef conn As Oledb.OleDbConnection, ByVal sQuery As String, ByVal ParamArray aValues() As Object) As Boolean
        Try
            Dim cmdOpt As New Oledb.OleDbCommand
            cmdOpt.CommandType = CommandType.Text
            cmdOpt.CommandText = sQuery
            cmdOpt.Connection = conn
            ' Positional parameters, as in GetDataSetbySql: their order must match the ? marks.
            For Each v As Object In aValues
                cmdOpt.Parameters.AddWithValue("?", v)
            Next
            If conn.State = ConnectionState.Closed Then conn.Open()
            cmdOpt.ExecuteNonQuery()
            conn.Close()
            Return True
        Catch ex As Exception
            '写文件，记录错误数据,代码分析中发现。
            FaxCls.TesDebug(ex.Message.ToString & " " & sQuery)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Open is called unconditionally, so a connection that is already open throws and the result
    ''' is False. The message is kept only in strError.
    ''' </summary>
    Public Function OperateByCMD(ByRef conn As OleDbConnection, ByRef cmd As OleDbCommand) As Boolean
        Dim strError As String
        Try
            cmd.CommandType = CommandType.Text
            cmd.Connection = conn
            conn.Open()
            cmd.ExecuteNonQuery()
            conn.Close()
            Return True
        Catch ex As Exception
            strError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The adapter gets a connection string, so Fill opens and closes its own connection. With no
    ''' table name given, the result table is named "Table".
    ''' </summary>
    Public Function OpenDataSet(ByVal FileName As String, ByVal TableName As String) As DataSet
        Dim strRead As String
        Dim strConn As String
        Dim aAdapter As OleDbDataAdapter
        Dim aDataSet As DataSet
        strConn = GetConnectionString(FileName)
        strRead = "SELECT * FROM " & TableName
        aAdapter = New OleDbDataAdapter(strRead, strConn)
        aDataSet = New DataSet()
        aAdapter.Fill(aDataSet)
        Return aDataSet
    End Function

    ''' <summary>
    ''' Fill opens conn and closes it again if it was closed, and leaves it open if it was already
    ''' open.
    ''' </summary>
    Public Function OpenDataSet(ByRef conn As OleDbConnection, ByVal TableName As String) As DataSet
        Dim strRead As String
        Dim aAdapter As OleDbDataAdapter
        Dim aDataSet As DataSet
        strRead = "SELECT * FROM " & TableName
        aAdapter = New OleDbDataAdapter(strRead, conn)
        aDataSet = New DataSet()
        aAdapter.Fill(aDataSet)
        Return aDataSet
    End Function

    ''' <summary>
    ''' The adapter is returned for UpdateDataSet, and the table is named TableName, which
    ''' UpdateDataSet must be given again. On failure ds and adapter may already be reassigned.
    ''' </summary>
    Public Function OpenDataSet2(ByRef ds As DataSet, ByRef adapter As Oledb.OleDbDataAdapter, _
                                 ByVal FileName As String, ByVal TableName As String) As Boolean
        Dim strconn As String
        Dim strRead As String
        strconn = GetConnectionString(FileName)
        strRead = "SELECT * FROM " & TableName
        Try
            adapter = New OleDbDataAdapter(strRead, strconn)
            ds = New DataSet
            adapter.Fill(ds, TableName)
        Catch
            Return False
        End Try
        Return True
    End Function

    Public Function OpenDataSet2(ByRef ds As DataSet, ByRef adapter As Oledb.OleDbDataAdapter, _
                                 ByRef conn As OleDbConnection, ByVal TableName As String) As Boolean
        Dim strRead As String
        strRead = "SELECT * FROM " & TableName
        Try
            adapter = New OleDbDataAdapter(strRead, conn)
            ds = New DataSet
            adapter.Fill(ds, TableName)
        Catch
            Return False
        End Try
        Return True
    End Function


    ''' <summary>
    ''' TableName only names the result table; sQuery decides what is read.
    ''' </summary>
    Public Function OpenDataSetBySQL2(ByRef ds As DataSet, ByRef adapter As Oledb.OleDbDataAdapter, _
                                 ByVal FileName As String, ByVal TableName As String, ByVal sQuery As String) As Boolean
        Dim strconn As String
        strconn = GetConnectionString(FileName)
        Try
            adapter = New OleDbDataAdapter(sQuery, strconn)
            ds = New DataSet
            adapter.Fill(ds, TableName)
        Catch
            Return False
        End Try
        Return True
    End Function

    Public Function OpenDataSetBySQL2(ByRef ds As DataSet, ByRef adapter As Oledb.OleDbDataAdapter, _
                                 ByRef conn As OleDbConnection, ByVal TableName As String, ByVal sQuery As String) As Boolean
        Try
            adapter = New OleDbDataAdapter(sQuery, conn)
            ds = New DataSet
            adapter.Fill(ds, TableName)
        Catch
            Return False
        End Try
        Return True
    End Function


    ''' <summary>
    ''' Does nothing when there are no pending changes. Errors are shown in a message box and not
    ''' raised.
    ''' </summary>
    Public Sub UpdateDataSet(ByRef ds As DataSet, ByRef adapter As Oledb.OleDbDataAdapter, _
                             ByVal TableName As String)
        If ds.HasChanges = False Then
            Exit Sub
        End If
        Try
            Dim Cmdbuilder As OleDb.OleDbCommandBuilder
            ' Creating the builder attaches it to the adapter, which then generates INSERT, UPDATE
            ' and DELETE from the SelectCommand. Without this line, Update has no commands for
            ' changed rows. Generated update and delete commands need a single-table select with a
            ' key column.
            Cmdbuilder = New OleDb.OleDbCommandBuilder(adapter)
            adapter.Update(ds, TableName)
        Catch ex As Exception
            MsgBox("数据库写入错误！数据表 [" & TableName & "] 未能更新。" & vbCrLf & vbCrLf & "错误信息：" & ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "发生异常")
        End Try
    End Sub

    ''' <summary>
    ''' A null field gives DefaultValue, or -999 if it is omitted. Otherwise CDbl converts the
    ''' value, so non-numeric text throws, and an unknown field name throws.
    ''' </summary>
    Public Sub GetDBValue(ByRef dVal As Double, ByRef row As DataRow, ByRef sField As String, _
                      Optional ByVal DefaultValue As Double = g_dDBNull)
        If row.IsNull(sField) Then
            dVal = DefaultValue
        Else
            dVal = CDbl(row(sField))
        End If
    End Sub

    Public Sub GetDBValue(ByRef nVal As Integer, ByRef row As DataRow, ByRef sField As String, _
                          Optional ByVal DefaultValue As Integer = g_nDBNull)
        If row.IsNull(sField) Then
            nVal = DefaultValue
        Else
            ' CInt rounds to even, so 2.5 becomes 2 and 3.5 becomes 4.
            nVal = CInt(row(sField))
        End If
    End Sub

    ''' <summary>
    ''' Reads the sheet named Sheet1 of an Excel 8.0 workbook through Jet, and Fill opens and closes
    ''' the connection. There is no Try, so errors reach the caller.
    ''' </summary>
    Public Function ExcelToDataset(ByVal FileName As String) As DataSet
        Dim MyDs As New DataSet
        Dim cmd As OleDb.OleDbCommand
        Dim adp As OleDb.OleDbDataAdapter

        Dim ConnectionStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                                      FileName & _
                                      ";Extended Properties=Excel 8.0;"

        '设置连接字符串
        Dim conn As New OleDb.OleDbConnection(ConnectionStr)

        '设置命令对象
        cmd = New OleDb.OleDbCommand("SELECT * FROM [Sheet1$]", conn)

        '建立数据适配器
        adp = New OleDb.OleDbDataAdapter(cmd)
        adp.Fill(MyDs)
        Return MyDs

    End Function

#End Region

End Class

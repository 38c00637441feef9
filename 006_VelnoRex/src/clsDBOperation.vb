' Wraps database access on two stacks: ADO.NET OleDb connections, adapters, readers and DataSets,
' and COM ADODB connections and recordsets for Jet, SQL Server and Oracle providers. Most OleDb
' helpers work on a connection the caller owns and report failure through a Boolean result or
' Nothing, often after a message box. The three GeOpenDb openers first close any passed
' connection, build a provider-specific connection string, set a 1200-second command timeout and
' bracket the work with FuncStartEndWait to show and clear the wait cursor.
' Get_DbType_ByConnString and GetDatabaseTimeString let callers choose provider-specific SQL from
' the DBModeType values. OpenDataSet2 and OpenDataSetBySQL2 return an adapter that is later handed
' to UpdateDataSet to write edits back.
Option Strict Off
Option Explicit On
Imports ADODB
Imports System.Data.SqlClient
Imports System.Data.OleDb
Public Class clsDBOperation
    ''' <summary>
    ''' Values run 0 to 3 in declaration order. Get_DbType_ByConnString returns them as Integer and
    ''' GeConnDatabase compares its Short DbType against them, so 1 selects Jet, 2 SQL Server, 3
    ''' Oracle, and 0 means no database.
    ''' </summary>
    Public Enum DBModeType
        DBMODE_NONE      '不带数据库
        DBMODE_MSACCESS  ' Access数据库
        DBMODE_MSSQLSERVER ' SQL Server
        DBMODE_ORACLE    ' Oracle
    End Enum

    Private Declare Function GetTickCount Lib "kernel32" () As Integer
    Private m_CommitString As String '放操作中的连接字符串
    Private m_DBError As Boolean '放数据库访问是否发生错误，正常情况下为FALSE，发生错误为TRUE
    Private m_DBRestoring As Boolean '是否正在恢复数据库的标志，如果正在恢复，为TRUE，不再继续做后面的事情。
    Private m_ConnectionStr As String '连接字符串
    ''' <summary>
    ''' Sentinel that GetDBValue stores in place of a database null when the caller passes no
    ''' default, so callers compare against -999 rather than testing for Nothing.
    ''' </summary>
    Public Const g_dDBNull As Double = -999
    Public Const g_nDBNull As Integer = -999 '数据库为空的值
    ''' <summary>
    ''' Always replaces SyDB with a new OleDbConnection, so a connection passed in is not closed
    ''' here. On failure SyDB still holds the new, unopened connection and a message box shows the
    ''' error.
    ''' </summary>
    Public Function Open_AccessDb(ByVal DbName As String, ByRef SyDB As OleDb.OleDbConnection) As Boolean
        Try
            SyDB = New OleDb.OleDbConnection
            With SyDB
                Open_AccessDb = False
                .ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;;Jet OLEDB:Database Password=<DB_PASSWORD>;Data Source=" & DbName
                .Open()
            End With
            Open_AccessDb = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, MSGBOXTITLE, MessageBoxButtons.OK)
            Open_AccessDb = False
        End Try
    End Function
    '得到DataAdapter
    Public Function GetDataAdapterbysql(ByRef conn As OleDb.OleDbConnection, ByVal sqlstr As String) As OleDb.OleDbDataAdapter
        ' The adapter only stores the query and connection, and nothing runs until Fill. If
        ' construction throws, the function returns Nothing.
        Dim da As OleDb.OleDbDataAdapter
        Try
            da = New OleDb.OleDbDataAdapter(sqlstr, conn)
            GetDataAdapterbysql = da
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Opens conn if it is closed and leaves it open afterwards, then fills a new DataSet under
    ''' TableName. Any exception is swallowed and the function returns Nothing, so callers must test
    ''' the result before use.
    ''' </summary>
    Public Function GetDataSetbySql(ByRef conn As OleDb.OleDbConnection, ByVal TableName As String, ByVal sqlstr As String) As DataSet
        Dim str As String
        Dim ds As DataSet
        Dim da As OleDb.OleDbDataAdapter
        Try
            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If
            da = New OleDb.OleDbDataAdapter(sqlstr, conn)
            ds = New DataSet
            da.Fill(ds, TableName)
            GetDataSetbySql = ds
        Catch ex As Exception
            str = ex.Message
        End Try
    End Function
    ''' <summary>
    ''' Follows the pattern of Open_AccessDb but takes a caller-supplied OLE DB connection string.
    ''' The opened connection belongs to the caller, who can release it with Close_DbConnection.
    ''' </summary>
    Public Function Open_ByLinkString(ByVal LinkString As String, ByRef conReturn As OleDb.OleDbConnection) As Boolean
        Try
            conReturn = New OleDb.OleDbConnection
            With conReturn
                .ConnectionString = LinkString
                .Open()
            End With
            Open_ByLinkString = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, MSGBOXTITLE, MessageBoxButtons.OK)
            Open_ByLinkString = False
        End Try
    End Function
    ''' <summary>
    ''' conn must already be open, because CreateCommand does not open it and ExecuteReader fails on
    ''' a closed connection, which ends in a message box and False. The reader keeps conn busy until
    ''' the caller closes it.
    ''' </summary>
    Public Function Get_OleDbDataReader(ByVal strSql As String, ByVal conn As OleDb.OleDbConnection, ByRef odrReturn As OleDb.OleDbDataReader) As Boolean
        Try
            Dim OleCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand()
            OleCmd = conn.CreateCommand
            OleCmd.CommandText = strSql
            odrReturn = OleCmd.ExecuteReader
            Get_OleDbDataReader = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, MSGBOXTITLE, MessageBoxButtons.OK)
            Get_OleDbDataReader = False
        End Try
    End Function
    ''' <summary>
    ''' dsReturn must be an existing DataSet, since Fill adds rows to it under sTableName. Unlike
    ''' Get_OleDbDataReader, Fill opens a closed conn itself and closes it again.
    ''' </summary>
    Public Function Get_DataSet(ByVal strSql As String, ByVal sTableName As String, ByVal conn As OleDb.OleDbConnection, ByRef dsReturn As DataSet) As Boolean
        Try
            Dim OleCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand()
            Dim dadapt As New OleDb.OleDbDataAdapter()
            OleCmd = conn.CreateCommand
            OleCmd.CommandText = strSql
            dadapt.SelectCommand = OleCmd
            dadapt.Fill(dsReturn, sTableName)
            Get_DataSet = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, MSGBOXTITLE, MessageBoxButtons.OK)
            Get_DataSet = False
        End Try
    End Function
    ''' <summary>
    ''' Opens dbCon only when it is closed and leaves it open afterwards. Every error, including a
    ''' failed open, is swallowed and reported only as False, with no message box.
    ''' </summary>
    Public Function Execute_SQLCommand(ByVal SQL As String, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        ' 执行不返回记录集的Insert,Delete,Update
        Dim sqlcmd As New OleDb.OleDbCommand
        Try
            If (dbCon.State = System.Data.ConnectionState.Closed) Then
                dbCon.Open()
            End If
            sqlcmd.Connection = dbCon
            sqlcmd.CommandText = SQL
            sqlcmd.CommandType = CommandType.Text
            sqlcmd.ExecuteNonQuery()
            Execute_SQLCommand = True
        Catch ex As Exception
            Execute_SQLCommand = False
        End Try
    End Function
    ''' <summary>
    ''' Close is followed by Dispose, so the caller should build a new connection for further work.
    ''' A Nothing argument or a failing close ends in a message box and False.
    ''' </summary>
    Public Function Close_DbConnection(ByRef conInput As OleDb.OleDbConnection) As Boolean
        Try
            conInput.Close()
            conInput.Dispose()
            Close_DbConnection = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, MSGBOXTITLE, MessageBoxButtons.OK)
            Close_DbConnection = False
        End Try
    End Function
    '根据ConnectString判断数据库类型
    Public Function Get_DbType_ByConnString(ByVal connStr As String) As Integer
        ' Matching is case-insensitive, and the first marker found wins in the order Oracle, SQL
        ' Server, Jet. A string with none of them returns 0, the DBMODE_NONE value. For example
        ' "Provider=SQLOLEDB.1;Data Source=srv" contains SQLOLEDB after upper-casing and yields 2.
        Get_DbType_ByConnString = 0
        '选择 ORACLE数据库
        If InStr(UCase(connStr), "MSDAORA") > 0 Then
            Get_DbType_ByConnString = CInt(DBModeType.DBMODE_ORACLE)
        ElseIf InStr(UCase(connStr), "SQLOLEDB") > 0 Then
            '选择SQL SERVER数据库
            Get_DbType_ByConnString = CInt(DBModeType.DBMODE_MSSQLSERVER)
        ElseIf InStr(UCase(connStr), UCase("Microsoft.Jet")) > 0 Then
            '选择ACCESS数据库
            Get_DbType_ByConnString = CInt(DBModeType.DBMODE_MSACCESS)
        End If
    End Function
    '------------------------------------------
    '
    '函数名称：GeOpenDbbyAccess
    '
    '功能描述：打开Access数据库
    '
    '输入要求：DBname:数据库完整的文件名。
    '          Disptype:可缺省，缺省或等于0则正常显示。非零则不显示任意信息。
    '
    '输出结果：SyDB：数据库连接。
    '
    '返 回 值：TRUE成功，FALSE失败
    '
    '------------------------------------------
    Public Function GeOpenDbbyAccess(ByRef DBname As String, ByRef SyDB As ADODB.Connection, _
    Optional ByRef Disptype As Short = 0) As Boolean
        ' Closing under Resume Next lets a Nothing or already closed SyDB pass silently before it
        ' is replaced.
        On Error Resume Next    '忽略所有错误
        SyDB.Close()
        ' From here every error jumps to L0, which also resets the cursor so the wait cursor is
        ' not left showing.
        On Error GoTo L0                '连接时发生错误转移
        SyDB = New ADODB.Connection  '连接实例化
        FuncStartEndWait(True) '开始等待
        With SyDB
            .ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;Data Source=" & DBname
            .Open()
            ' The timeout is set after Open and applies to commands run later on this connection.
            .CommandTimeout = 1200
        End With
        GeOpenDbbyAccess = True
        FuncStartEndWait(False) '结束等待
        Exit Function
L0:
        ' Only this error number is treated as a missing database, and only this branch sets SyDB
        ' to Nothing. Any other error leaves SyDB holding the failed connection, whose
        ' ConnectionString the message then shows. A nonzero Disptype suppresses both messages.
        If Err.Number = &H80004005 Then '数据库不存在
            If Disptype = 0 Then MsgBox("数据库不存在!" & DBname)
            SyDB = Nothing
            GeOpenDbbyAccess = False
        Else  '连接时发生错误
            If Disptype = 0 Then MsgBox("数据库打开时错误,请检查或重试。" & vbCrLf & vbCrLf & Err.Description & vbCrLf & vbCrLf & SyDB.ConnectionString)
            GeOpenDbbyAccess = False
        End If
        FuncStartEndWait(False) '结束等待
    End Function
    '------------------------------------------
    '
    '函数名称：GeOpenDbbySQLSERVER
    '
    '功能描述：打开SQL SERVER数据库
    '
    '输入要求：ServerName:服务器名称
    '          Username：       用户名
    '          Password：密码
    '          DBname:数据库名称。
    '          Disptype:可缺省，缺省或等于0则正常显示。非零则不显示任意信息。
    '
    '输出结果：SyDB：数据库连接。
    '
    '返 回 值：TRUE成功，FALSE失败
    '
    '------------------------------------------
    Public Function GeOpenDbbySQLSERVER(ByRef ServerName As String, ByRef Username As String, ByRef Password As String, ByRef DBname As String, ByRef SyDB As ADODB.Connection, Optional ByRef Disptype As Short = 0) As Boolean
        On Error Resume Next    '忽略所有错误
        SyDB.Close()
        On Error GoTo L0                '连接时发生错误转移
        SyDB = New ADODB.Connection  '连接实例化
        FuncStartEndWait(True) '开始等待
        With SyDB
            ' The four values are concatenated unquoted, so none of them may contain a semicolon,
            ' or the string would split into extra keywords.
            .ConnectionString = "Provider=SQLOLEDB.1;Persist Security Info=False;User ID=" & Username & ";Password=" & Password & ";Initial Catalog=" & DBname & ";Data Source=" & ServerName
            .Open()
            .CommandTimeout = 1200
        End With
        GeOpenDbbySQLSERVER = True
        FuncStartEndWait(False) '结束等待
        Exit Function
L0:
        If Err.Number = &H80004005 Then '数据库不存在
            ' This branch names the server rather than the database in its message. Otherwise L0
            ' behaves as in GeOpenDbbyAccess.
            If Disptype = 0 Then MsgBox("数据库不存在!" & ServerName)
            SyDB = Nothing
            GeOpenDbbySQLSERVER = False
        Else  '连接时发生错误
            If Disptype = 0 Then MsgBox("数据库打开时错误,请检查或重试。" & vbCrLf & vbCrLf & Err.Description & vbCrLf & vbCrLf & SyDB.ConnectionString)
            GeOpenDbbySQLSERVER = False
        End If
        FuncStartEndWait(False) '结束等待
    End Function
    '********************************************************************
    '*
    '* 函数名称:
    '*     GeOpenDBbyOracle
    '* 功能描述:
    '*     打开ORACLE数据库
    '* 参数表:
    '*     UserID：ORACLE账号
    '*     Pwd:    ORACLE密码
    '*     DataSID: Datasource或者数据库对应的SID
    '*     SyDB: ADODB:Connection的连接
    '* 返 回 值:
    '*      成功打开ORACLE数据库，返回 TRUE，失败返回 FALSE
    '*
    '********************************************************************
    Public Function GeOpenDBbyOracle(ByRef UserID As String, ByRef Pwd As String, ByRef DataSID As String, ByRef SyDB As ADODB.Connection, Optional ByRef Disptype As Short = 0) As Boolean
        On Error Resume Next    '忽略所有错误
        SyDB.Close()
        On Error GoTo L0                '连接时发生错误转移
        SyDB = New ADODB.Connection  '连接实例化
        FuncStartEndWait(True) '开始等待
        With SyDB
            ' Persist Security Info is True here, while the Jet and SQL Server openers set it
            ' False.
            .ConnectionString = "Provider=MSDAORA.1;Password=" & Pwd & ";User ID=" & UserID & ";Data Source=" & DataSID & ";Persist Security Info=True"
            ' Set before Open, so recordsets later opened on this connection default to
            ' client-side cursors. GeConnDatabase and GeConnByLinkString make the same choice for
            ' Oracle.
            .CursorLocation = CursorLocationEnum.adUseClient
            .Open()
            .CommandTimeout = 1200
        End With
        GeOpenDBbyOracle = True
        FuncStartEndWait(False) '结束等待
        Exit Function
L0:
        If Err.Number = &H80004005 Then '数据库不存在
            If Disptype = 0 Then MsgBox("数据库不存在!" & DataSID)
            SyDB = Nothing
            GeOpenDBbyOracle = False
        Else  '连接时发生错误
            If Disptype = 0 Then MsgBox("数据库打开时错误,请检查或重试。" & vbCrLf & vbCrLf & Err.Description & vbCrLf & vbCrLf & SyDB.ConnectionString)
            GeOpenDBbyOracle = False
        End If
        FuncStartEndWait(False) '结束等待
    End Function
    '********************************************************************
    '*
    '* 函数名称:
    '*     GESetRec
    '* 功能:
    '*     查询数据库
    '* 返 回 值:
    '*     成功返回0;记录为空返回1;失败返回-1
    '*
    '* 效率要求：高
    '********************************************************************
    Public Function GESetRec(ByRef sql As String, ByRef rec As ADODB.Recordset, ByRef DB As ADODB.Connection, Optional ByRef opType As Short = 0, Optional ByRef Disptype As Short = 0) As Short
        ' Returns 0 when at least one row came back, 1 when the result is empty and -1 on any
        ' error. rec is always replaced by a new Recordset, so callers should test the code before
        ' reading from it.
        On Error GoTo L0
        rec = New ADODB.Recordset
        FuncStartEndWait(True) '开始等待
        ' opType 0 selects optimistic locking and any other value read-only. The choice is stored
        ' on rec before it opens.
        If opType = 0 Then
            rec.LockType = LockTypeEnum.adLockOptimistic
        Else
            rec.LockType = LockTypeEnum.adLockReadOnly
        End If
        With rec
            .Open(sql, DB, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified, CommandTypeEnum.adCmdText)
            ' The empty branch resets the cursor directly, with the same effect as
            ' FuncStartEndWait(False). Its message appears only when Disptype is nonzero, the
            ' opposite of the error message at L0.
            If .EOF Then
                GESetRec = 1 '提示用户:记录为空
                If Disptype <> 0 Then MsgBox("记录为空!")
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Exit Function
            End If
        End With
        ' 检查结果
        GESetRec = 0 '没有经过定义的错误发生。
        FuncStartEndWait(False) '结束等待
        Exit Function
L0:
        ' rec is left as the new, unopened Recordset, and the message includes the failing SQL
        ' text.
        If Disptype = 0 Then MsgBox("数据库访问错误，请检查或重试！" & vbCrLf & vbCrLf & Err.Description & vbCrLf & vbCrLf & sql)
        GESetRec = -1 '错误 
        FuncStartEndWait(False) '结束等待
    End Function
    '*
    '* 函数名称:
    '*     GeConnDatabase
    '* 功能:
    '*     连接数据库(Access\Oracle)
    '* 参数表:
    '*     DbType:表示连接的数据库类型(1:Access ,2:Sql Server, 3:Oracle)
    '*     DbSource:所连接的数据库名称
    '* 返 回 值:
    '*     成功返回TRUE;失败返回FALSE
    '*
    '* 效率要求：高
    '********************************************************************
    Public Function GeConnDatabase(ByRef DbType As Short, ByRef DbSource As String, _
                ByRef conReturn As ADODB.Connection, _
                Optional ByRef UserID As String = "", Optional ByRef Passwd As String = "") As Boolean
        ' connParts holds up to five fragments. An empty optional fragment is skipped together
        ' with its separator, so no doubled semicolons appear.
        Dim connStr As String = ""
        Dim connParts(4) As String
        ' This runs before On Error is set, so a Nothing conReturn raises an exception to the
        ' caller instead of reaching L0.
        If conReturn.State = ADODB.ObjectStateEnum.adStateOpen Then conReturn.Close()
        On Error GoTo L0
        Select Case DbType
            Case DBModeType.DBMODE_MSACCESS '连接Access数据库
                connParts(0) = "Provider=Microsoft.Jet.OLEDB.3.51"
                connParts(1) = CStr(IIf(Passwd = "", "", "Jet OLEDB:Database Password=" & Passwd))
                connParts(2) = CStr(IIf(Passwd = "", "Persist Security Info=false", "Persist Security Info=True"))
                connParts(3) = "Data Source=" & DbSource
                ' With DbSource "a.mdb" and no password this gives
                ' "Provider=Microsoft.Jet.OLEDB.3.51;Persist Security Info=false;Data
                ' Source=a.mdb". With a password, ";Jet OLEDB:Database Password=..." follows the provider and Persist
                ' Security Info becomes True.
                connStr = connParts(0) & _
                    CStr(IIf(connParts(1) = "", "", ";")) & connParts(1) & _
                    ";" & connParts(2) & ";" & connParts(3)
                '游标定位于服务器端
                conReturn.CursorLocation = CursorLocationEnum.adUseServer
            Case DBModeType.DBMODE_MSSQLSERVER '连接SQLSERVER数据库
            Case DBModeType.DBMODE_ORACLE '连接ORACLE数据库
                ' With UserID "u", no password and DbSource "orcl", this yields
                ' "Provider=MSDAORA.1;User ID=u;Data Source=orcl;Persist Security Info=False",
                ' because the empty password fragment and its separator drop out.
                connParts(0) = "Provider=MSDAORA.1"
                connParts(1) = CStr(IIf(Passwd = "", "", "Password=" & Passwd))
                connParts(2) = CStr(IIf(UserID = "", "", "User ID=" & UserID))
                connParts(3) = "Data Source=" & DbSource
                connParts(4) = CStr(IIf(Passwd = "", "Persist Security Info=False", "Persist Security Info=True"))
                connStr = connParts(0) & _
                        CStr(IIf(connParts(1) = "", "", ";")) & connParts(1) & _
                        CStr(IIf(connParts(2) = "", "", ";")) & connParts(2) & _
                        ";" & connParts(3) & _
                        ";" & connParts(4)

                '游标定位于客户端
                conReturn.CursorLocation = CursorLocationEnum.adUseClient
        End Select
        ' The timeout and cursor location are set on the closed connection, and the string goes to
        ' Open rather than being stored first.
        conReturn.CommandTimeout = 1200
        conReturn.Open(connStr)
        GeConnDatabase = True
        Exit Function
L0:
        GeConnDatabase = False
        ' No Disptype parameter exists here, so both messages always appear, and the function has
        ' already been set to False.
        If Err.Number = &H80004005 Then
            '数据库不存在
            MsgBox("数据库" & DbSource & "不存在!")
            Exit Function
        Else
            MsgBox("数据库打开时错误,请检查或重试。" & vbCrLf & vbCrLf & _
                    Err.Description & vbCrLf & vbCrLf & connStr)
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Provider detection here is case-sensitive, unlike Get_DbType_ByConnString. A lower-case
    ''' "sqloledb" therefore matches nothing and leaves the connection's current cursor location.
    ''' </summary>
    Public Function GeConnByLinkString(ByRef LinkString As String, ByRef conReturn As ADODB.Connection) As Boolean
        ' A Nothing conReturn passes the close step silently, then fails at its next use and
        ' returns False through L0.
        On Error Resume Next    '忽略所有错误
        If conReturn.State = ADODB.ObjectStateEnum.adStateOpen Then conReturn.Close()
        On Error GoTo L0                '连接时发生错误转移
        If InStr(LinkString, "Microsoft.Jet.OLEDB", vbBinaryCompare) > 0 Then
            conReturn.CursorLocation = CursorLocationEnum.adUseServer
        ElseIf InStr(LinkString, "SQLOLEDB", vbBinaryCompare) > 0 Then
            conReturn.CursorLocation = CursorLocationEnum.adUseServer
        ElseIf InStr(LinkString, "MSDAORA", vbBinaryCompare) > 0 Then
            conReturn.CursorLocation = CursorLocationEnum.adUseClient
        End If
        conReturn.Open(LinkString)
        ' Unlike GeConnDatabase, the timeout is applied after the connection opens.
        conReturn.CommandTimeout = 1200 '20分钟。
        GeConnByLinkString = True
        Exit Function
L0: '连接时发生错误
        GeConnByLinkString = False
        MsgBox("数据库打开时错误,请检查或重试。" & vbCrLf & vbCrLf & _
                Err.Description & vbCrLf, vbOKOnly)
    End Function
    '********************************************************************
    '*
    '* 函数名称:
    '*     GeConnClose
    '* 功能:
    '*     关闭连接数据库
    '* 参数表:
    '*     conInput:所连接的数据库
    '* 返 回 值:
    '*     成功返回TRUE;失败返回FALSE
    '*
    '* 效率要求：高
    '********************************************************************
    Public Function GeConnClose(ByRef conInput As ADODB.Connection) As Boolean
        ' A connection that is not open counts as success. Only an error during Close, or a
        ' Nothing argument, returns False.
        On Error GoTo L0
        If conInput.State = ADODB.ObjectStateEnum.adStateOpen Then
            conInput.Close()
        End If
        Return True
L0:
        GeConnClose = False
    End Function

    '********************************************************************
    '*
    '* 函数名称:
    '*     GetDatabaseTimeString
    '* 功能:
    '*     取SQL语法的时间字符串
    '* 参数表:
    '*     DbType:数据库类型
    '*     aTime:时间
    '* 返 回 值:
    '*     对应数据库语法的时间字符串
    '*
    '* 效率要求：高
    '********************************************************************
    Public Function GetDatabaseTimeString(ByRef DbType As clsDBOperation.DBModeType, ByRef aTime As Object) As String
        ' Wraps aTime as a date literal padded with spaces, so it can be concatenated straight
        ' into SQL. DBMODE_NONE or any unlisted value gives an empty string. Access uses #
        ' delimiters and SQL Server quotes, both formatted with DATETIME_STRING. Oracle gets
        ' to_date with a fixed 14-digit pattern whose 24-hour HH matches HH24, so an afternoon
        ' hour appears as 14, not 02.
        On Error GoTo L0
        GetDatabaseTimeString = ""
        Select Case DbType
            Case DBModeType.DBMODE_MSACCESS
                GetDatabaseTimeString = " #" & Format(aTime, DATETIME_STRING) & "# "
            Case DBModeType.DBMODE_MSSQLSERVER
                GetDatabaseTimeString = " '" & Format(aTime, DATETIME_STRING) & "' "
            Case DBModeType.DBMODE_ORACLE
                GetDatabaseTimeString = " to_date('" & Format(aTime, "yyyyMMddHHmmss") & "', 'YYYYMMDDHH24MISS') "
        End Select
        Exit Function
L0:
        ' The error is passed to ErrCls.ErrorMsgSet with code -1, and the caller receives the
        ' empty string set at the start.
        ErrCls.ErrorMsgSet(-1, "DasDbCls.GetDatabaseTimeString(" & Format(DbType, "") & "," & Format(aTime, "") & ") : " & Err.Description)
    End Function

    '------------------------------------------
    '
    '函数名称：FuncStartEndWait
    '
    '功能描述：在RPC过程中，如果Windows不显示沙漏，则显示Windows沙漏(WAITCURSOR)，此过程结束时无论是否出错均应该恢复Windows的原有沙漏。连续调用时应注意只有最外层的过程负责显示，内层过程不得显示，也不得恢复。
    '            可单独使用，但主要用在每个数据访问过程中，包括局部函数中的RPC、部分共享变量的RPC、全局函数中的数据库访问、本文件中的数据库访问
    '
    '输入要求：WaitFlag：True为开始，False表示结束
    '
    '返 回 值：无
    '
    '------------------------------------------
    Public Sub FuncStartEndWait(ByRef waitFlag As Boolean)
        ' Only Cursor.Current is set and no call count is kept. A False from any caller therefore
        ' restores the default cursor, even while an outer operation is still running.
        If waitFlag = True Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Else
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Builds a Jet 4.0 string with no database password and Share Deny None, so other processes
    ''' may open the same file while it is in use. GetADOConnection and the file-name overloads of
    ''' OpenDataSet, OpenDataSet2 and OpenDataSetBySQL2 build their connections from it.
    ''' </summary>
    Public Function GetConnectionString(ByVal FileName As String) As String
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & FileName _
            & ";Mode=Share Deny None;Persist Security Info=False"
    End Function
    ''' <summary>
    ''' Returns an unopened OleDbConnection that the caller must open and close.
    ''' </summary>
    Public Function GetADOConnection(ByVal FileName As String) As OleDb.OleDbConnection
        Return New OleDb.OleDbConnection(GetConnectionString(FileName))
    End Function
    Public Function OpenDataReader(ByRef Conn As OleDb.OleDbConnection, ByVal TableName As String) As OleDb.OleDbDataReader
        ' TableName goes into the query unquoted, so a name with spaces must arrive already
        ' bracketed. Conn must be open, and errors propagate to the caller.
        Dim sQuery As String = "SELECT * FROM " & TableName
        Dim Cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(sQuery, Conn)
        OpenDataReader = Cmd.ExecuteReader()
    End Function
    ''' <summary>
    ''' Works like OpenDataReader for arbitrary SQL, but an error returns Nothing instead of
    ''' throwing.
    ''' </summary>
    Public Function OpenDataReaderBySQL(ByRef Conn As OleDb.OleDbConnection, ByVal sQuery As String) As OleDb.OleDbDataReader
        Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(sQuery, Conn)
        Try
            Return cmd.ExecuteReader()
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Opens Conn if needed and always closes it after success, even when the caller had it open
    ''' beforehand. On failure the connection is left in whatever state it had reached.
    ''' </summary>
    Public Function OperateBySQL(ByRef Conn As OleDb.OleDbConnection, ByVal sQuery As String) As Boolean
        Try
            Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sQuery
            cmd.Connection = Conn
            If Conn.State = ConnectionState.Closed Then Conn.Open()
            cmd.ExecuteNonQuery()
            Conn.Close()
            OperateBySQL = True
        Catch ex As Exception
            OperateBySQL = False
        End Try
    End Function
    ''' <summary>
    ''' The caller builds cmd, including any parameters. This method binds it to Conn, forces the
    ''' text command type and runs it.
    ''' </summary>
    Public Function OperateByCMD(ByRef Conn As OleDb.OleDbConnection, ByRef cmd As OleDb.OleDbCommand) As Boolean
        Try
            cmd.CommandType = CommandType.Text
            cmd.Connection = Conn
            ' Open is unconditional, so Conn must be closed on entry. An already open connection
            ' makes this return False. Any failure closes Conn, so the next call can open it.
            Conn.Open()
            cmd.ExecuteNonQuery()
            Conn.Close()
            OperateByCMD = True
        Catch ex As Exception
            Conn.Close()
            Dim ss As String
            ss = ex.Message
            OperateByCMD = False
        End Try
    End Function
    ''' <summary>
    ''' The adapter receives a connection string, so it creates, opens and closes its own
    ''' connection. The rows land under the default table name Table, not TableName, and errors
    ''' propagate to the caller.
    ''' </summary>
    Public Function OpenDataSet(ByVal FileName As String, ByVal TableName As String) As DataSet
        Dim ConnString As String = GetConnectionString(FileName)
        Dim sQuery As String = "SELECT * FROM " & TableName
        Dim adapter As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(sQuery, ConnString)
        Dim ds As DataSet = New DataSet
        adapter.Fill(ds)
        OpenDataSet = ds
    End Function
    ''' <summary>
    ''' Fill opens Conn only if it starts closed and then closes it again, so an already open Conn
    ''' stays open. The table is again named Table.
    ''' </summary>
    Public Function OpenDataSet(ByRef Conn As OleDb.OleDbConnection, ByVal TableName As String) As DataSet
        Dim sQuery As String = "SELECT * FROM " & TableName
        Dim adapter As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(sQuery, Conn)
        Dim ds As DataSet = New DataSet
        adapter.Fill(ds)
        OpenDataSet = ds
    End Function
    ''' <summary>
    ''' Returns both the DataSet and the adapter that filled it, so UpdateDataSet can later write
    ''' changes back under the same TableName. On error it returns False, and ds and adapter may be
    ''' left unchanged or newly created.
    ''' </summary>
    Public Function OpenDataSet2(ByRef ds As DataSet, ByRef adapter As OleDb.OleDbDataAdapter, _
                ByVal FileName As String, ByVal TableName As String) As Boolean
        Dim ConnString As String = GetConnectionString(FileName)
        Dim sQuery As String = "SELECT * FROM " & TableName
        Try
            adapter = New OleDb.OleDbDataAdapter(sQuery, ConnString)
            ds = New DataSet
            adapter.Fill(ds, TableName)
        Catch
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Uses the caller's conn, which Fill opens and closes only if it starts closed.
    ''' </summary>
    Public Function OpenDataSet2(ByRef ds As DataSet, ByRef adapter As OleDb.OleDbDataAdapter, _
            ByRef conn As OleDbConnection, ByVal TableName As String) As Boolean
        Dim sQuery As String = "SELECT * FROM " & TableName
        Try
            adapter = New OleDb.OleDbDataAdapter(sQuery, conn)
            ds = New DataSet
            adapter.Fill(ds, TableName)
        Catch
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Works like OpenDataSet2 but fills from an arbitrary query stored under TableName. For
    ''' UpdateDataSet to build write commands, the query must select from a single table with a
    ''' primary key.
    ''' </summary>
    Public Function OpenDataSetBySQL2(ByRef ds As DataSet, ByRef adapter As OleDb.OleDbDataAdapter, _
                ByVal FileName As String, ByVal TableName As String, ByVal sQuery As String) As Boolean
        Dim ConnString As String = GetConnectionString(FileName)
        Try
            adapter = New OleDb.OleDbDataAdapter(sQuery, ConnString)
            ds = New DataSet
            adapter.Fill(ds, TableName)
        Catch
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Uses the caller's conn instead of a file name, with the same result contract as the overload
    ''' above.
    ''' </summary>
    Public Function OpenDataSetBySQL2(ByRef ds As DataSet, ByRef adapter As OleDb.OleDbDataAdapter, _
                ByRef conn As OleDbConnection, ByVal TableName As String, ByVal sQuery As String) As Boolean
        Try
            adapter = New OleDb.OleDbDataAdapter(sQuery, conn)
            ds = New DataSet
            adapter.Fill(ds, TableName)
        Catch
            Return False
        End Try
        Return True
    End Function
    Public Sub UpdateDataSet(ByRef ds As DataSet, ByRef adapter As OleDb.OleDbDataAdapter, _
    ByVal TableName As String)
        ' Does nothing when ds has no pending changes. The OleDbCommandBuilder attaches to the
        ' adapter and derives INSERT, UPDATE and DELETE commands from its SelectCommand, which is
        ' why it is created even though cb is not read afterwards. On failure only a message
        ' reports the table, since the Sub returns no result.
        If ds.HasChanges Then
            Try
                Dim cb As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(adapter)
                '更新数据库
                adapter.Update(ds, TableName)
            Catch ex As Exception
                '更新失败
                MsgBox("数据库写入错误！数据表 [" & TableName & "] 未能更新。" _
                        & vbCrLf & vbCrLf & "错误信息：" & ex.Message, MsgBoxStyle.Critical, "发生异常")
                Return
            End Try
        End If
    End Sub
    Public Sub GetDBValue(ByRef dVal As Double, ByRef row As DataRow, _
                ByRef sField As String, Optional ByVal DefaultValue As Double = g_dDBNull)
        ' A null field becomes DefaultValue, which is -999 when omitted. Otherwise the value is
        ' converted implicitly under Option Strict Off, so a non-numeric field throws, and so does
        ' a field name not in the row.
        If row.IsNull(sField) Then
            dVal = DefaultValue
        Else
            dVal = row.Item(sField)
        End If
    End Sub
    Public Sub GetDBValue(ByRef nVal As Integer, ByRef row As DataRow, _
            ByRef sField As String, Optional ByVal DefaultValue As Integer = g_nDBNull)
        ' The Integer conversion rounds fractions to even, so a stored 2.5 becomes 2 and 3.5
        ' becomes 4.
        If row.IsNull(sField) Then
            nVal = DefaultValue
        Else
            nVal = row.Item(sField)
        End If
    End Sub
    ''' <summary>
    ''' Reads only the worksheet named Sheet1 of an Excel 8.0 workbook through the Jet provider. The
    ''' first row is treated as column names by the provider's default, the adapter opens and closes
    ''' Conn itself, and the rows land under the table name Table. A missing file or sheet throws to
    ''' the caller.
    ''' </summary>
    Public Function ExcelToDataset(ByVal FileName As String) As DataSet
        Dim ds As DataSet = New DataSet
        Dim Conn As OleDb.OleDbConnection = _
                New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" _
                & FileName & ";Extended Properties=Excel 8.0;")
        Dim Cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("SELECT * FROM [Sheet1$]", Conn)
        Dim adapter As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(Cmd)
        adapter.Fill(ds)
        ExcelToDataset = ds
    End Function
End Class

' Stand-in for the ADODB COM library (Microsoft ActiveX Data Objects), which does not exist here.
' It holds only the members that VelnoRex.clsDBOperation calls; it is compiled into 006 as linked source.
' An Access connection (Provider=Microsoft.Jet.OLEDB...) is handed on to the OleDb stand-in (stubs/OleDb),
' whose .mdb files hold SQLite; SQL Server and Oracle hosts are not here, so those connections fail.
Imports System.Runtime.InteropServices

Namespace Global.ADODB

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Enum CursorLocationEnum
        adUseServer = 2
        adUseClient = 3
    End Enum

    Public Enum LockTypeEnum
        adLockUnspecified = -1
        adLockReadOnly = 1
        adLockOptimistic = 3
    End Enum

    Public Enum CursorTypeEnum
        adOpenKeyset = 1
    End Enum

    Public Enum CommandTypeEnum
        adCmdText = 1
    End Enum

    Public Class Connection
        Public Property ConnectionString As String = ""
        Public Property CommandTimeout As Integer = 30
        Public Property CursorLocation As CursorLocationEnum = CursorLocationEnum.adUseServer
        Public Property State As ObjectStateEnum = ObjectStateEnum.adStateClosed
        Friend Jet As System.Data.OleDb.OleDbConnection

        ' Errors carry E_FAIL (&H80004005), the code ADO gives when a provider cannot reach its database.
        Public Sub Open(Optional ByVal connStr As String = Nothing)
            If connStr IsNot Nothing Then ConnectionString = connStr
            Dim provider As String = ConnectionString.ToUpperInvariant()
            If provider.Contains("SQLOLEDB") Then Throw New COMException("SQL Server cannot be reached: no SQL Server host is here (" & ConnectionString & ")", &H80004005)
            If provider.Contains("MSDAORA") Then Throw New COMException("Oracle cannot be reached: no Oracle host is here (" & ConnectionString & ")", &H80004005)
            If Not provider.Contains("MICROSOFT.JET.OLEDB") Then Throw New COMException("No provider for this connection is here: " & ConnectionString, &H80004005)
            Dim conn As New System.Data.OleDb.OleDbConnection(ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                Throw New COMException(ex.Message, &H80004005)
            End Try
            Jet = conn
            State = ObjectStateEnum.adStateOpen
        End Sub

        Public Sub Close()
            If Jet IsNot Nothing Then Jet.Close()
            Jet = Nothing
            State = ObjectStateEnum.adStateClosed
        End Sub
    End Class

    Public Class Recordset
        Public Property LockType As LockTypeEnum = LockTypeEnum.adLockReadOnly
        Private m_Rows As System.Data.DataTable

        Public ReadOnly Property EOF As Boolean
            Get
                If m_Rows Is Nothing Then Throw New COMException("Operation is not allowed when the object is closed.", &H800A0E78)
                Return m_Rows.Rows.Count = 0   ' the cursor stands on the first row until a move, which nothing calls
            End Get
        End Property

        ' Runs the SQL on the connection's Access file and stands on the first row.
        Public Sub Open(ByVal Source As Object, ByVal ActiveConnection As Object, ByVal CursorType As CursorTypeEnum, ByVal LockType As LockTypeEnum, ByVal Options As Integer)
            Dim conn As Connection = TryCast(ActiveConnection, Connection)
            If conn Is Nothing OrElse conn.State <> ObjectStateEnum.adStateOpen Then Throw New COMException("Operation is not allowed when the object is closed.", &H800A0E78)
            Dim rows As New System.Data.DataTable()
            Using adapter As New System.Data.OleDb.OleDbDataAdapter(CStr(Source), conn.Jet)
                adapter.Fill(rows)
            End Using
            m_Rows = rows
        End Sub
    End Class

End Namespace

' Stand-in for System.Data.OleDb.OleDbCommand (Jet provider): runs the command on the SQLite database
' behind an OleDbConnection, with the Jet syntax that the project's SQL uses translated, or reads a
' sheet of a workbook. Only the members that 002_ZenroRel and 006_VelnoRex call, and
' Parameters.AddWithValue for the new SQL that takes its values as parameters.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbCommand
        Inherits DbCommand

        Private m_CommandText As String = ""
        Private m_Connection As OleDbConnection
        Private ReadOnly m_Sqlite As New SqliteCommand()   ' holds the parameters and runs the SQL

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String)
            m_CommandText = cmdText
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            m_CommandText = cmdText
            m_Connection = connection
        End Sub

        Public Overrides Property CommandText As String
            Get
                Return m_CommandText
            End Get
            Set(ByVal value As String)
                m_CommandText = If(value, "")
            End Set
        End Property

        Public Overrides Property CommandTimeout As Integer = 30

        Public Overrides Property CommandType As CommandType = CommandType.Text

        Public Shadows Property Connection As OleDbConnection
            Get
                Return m_Connection
            End Get
            Set(ByVal value As OleDbConnection)
                m_Connection = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return m_Connection
            End Get
            Set(ByVal value As DbConnection)
                m_Connection = CType(value, OleDbConnection)
            End Set
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return m_Sqlite.Parameters
            End Get
        End Property

        ' The values that new SQL takes (Parameters.AddWithValue).
        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return New OleDbParameterCollection(m_Sqlite.Parameters)
            End Get
        End Property

        Protected Overrides Property DbTransaction As DbTransaction

        Public Overrides Property DesignTimeVisible As Boolean

        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.Both

        Public Overrides Sub Cancel()
            m_Sqlite.Cancel()
        End Sub

        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New SqliteParameter()
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        Public Shadows Function ExecuteReader(ByVal behavior As CommandBehavior) As OleDbDataReader
            If OpenConnection().ExcelFile IsNot Nothing Then Return New OleDbDataReader(m_Connection.ReadSheet(m_CommandText).CreateDataReader())
            Return New OleDbDataReader(Prepared().ExecuteReader(behavior))
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Return ExecuteReader(behavior)
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            If OpenConnection().ExcelFile IsNot Nothing Then Throw New NotSupportedException("A workbook is read only here.")
            Return Prepared().ExecuteNonQuery()
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using r As OleDbDataReader = ExecuteReader()
                If r.Read() AndAlso r.FieldCount > 0 Then Return r.GetValue(0)
                Return Nothing
            End Using
        End Function

        Private Function OpenConnection() As OleDbConnection
            If m_Connection Is Nothing OrElse m_Connection.State <> ConnectionState.Open Then
                Throw New InvalidOperationException("The command needs an open and available Connection.")
            End If
            Return m_Connection
        End Function

        Private Function Prepared() As SqliteCommand
            If CommandType <> CommandType.Text Then Throw New NotSupportedException("Only text commands run here.")
            m_Sqlite.Connection = m_Connection.Sqlite
            m_Sqlite.Transaction = CType(DbTransaction, SqliteTransaction)
            m_Sqlite.CommandText = OleDbConnection.JetToSqlite(m_CommandText)
            m_Sqlite.CommandTimeout = CommandTimeout
            Return m_Sqlite
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then m_Sqlite.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public NotInheritable Class OleDbParameterCollection
        Private ReadOnly m_Sqlite As SqliteParameterCollection

        Friend Sub New(ByVal parameters As SqliteParameterCollection)
            m_Sqlite = parameters
        End Sub

        ' Jet binds its ? placeholders by position: a parameter named "?" stays unnamed, and SQLite's ?
        ' placeholders take the unnamed parameters in order.
        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As SqliteParameter
            Dim p As New SqliteParameter(If(parameterName = "?", Nothing, parameterName), value)
            m_Sqlite.Add(p)
            Return p
        End Function
    End Class

End Namespace

' Stand-in for System.Data.OleDb.OleDbConnection with the Jet (Access) provider and Jet's Excel driver,
' which Mono does not have. An Access file (.mdb) here holds an SQLite database and is opened through
' Mono.Data.Sqlite; "Extended Properties=Excel ..." reads the workbook with ExcelDataReader.
' Only the members that 002_ZenroRel and 006_VelnoRex call; compiled into both as linked source.
Imports System.Collections.Generic
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbConnection
        Inherits DbConnection

        Private m_ConnectionString As String = ""
        Private m_Sqlite As SqliteConnection
        Private m_ExcelFile As String   ' the workbook, when the string names Jet's Excel driver
        Private m_ExcelOpen As Boolean

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            m_ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return m_ConnectionString
            End Get
            Set(ByVal value As String)
                m_ConnectionString = If(value, "")
            End Set
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return FilePath(Part("Data Source"))
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return SqliteConnection.SQLiteVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                If m_Sqlite IsNot Nothing Then Return m_Sqlite.State
                Return If(m_ExcelOpen, ConnectionState.Open, ConnectionState.Closed)
            End Get
        End Property

        Friend ReadOnly Property ExcelFile As String
            Get
                Return m_ExcelFile
            End Get
        End Property

        Friend ReadOnly Property Sqlite As SqliteConnection
            Get
                Return m_Sqlite
            End Get
        End Property

        Public Overrides Sub Open()
            If State = ConnectionState.Open Then Throw New InvalidOperationException("The connection is already open.")
            If Part("Provider").IndexOf("Microsoft.Jet.OLEDB", StringComparison.OrdinalIgnoreCase) < 0 Then
                Throw New NotSupportedException("Only the Jet provider (Access files) is reachable here: " & m_ConnectionString)
            End If
            Close()
            Dim file As String = DataSource
            If Not IO.File.Exists(file) Then Throw New IO.FileNotFoundException("Could not find file '" & file & "'.", file)
            If Part("Extended Properties").IndexOf("Excel", StringComparison.OrdinalIgnoreCase) >= 0 Then
                m_ExcelFile = file
                m_ExcelOpen = True
                Return
            End If
            ' The Jet password (Jet OLEDB:Database Password) is not handed on: the file holds plain SQLite.
            Dim csb As New SqliteConnectionStringBuilder()
            csb.DataSource = file
            m_Sqlite = New SqliteConnection(csb.ConnectionString)
            m_Sqlite.Open()
        End Sub

        Public Overrides Sub Close()
            m_ExcelOpen = False
            If m_Sqlite IsNot Nothing Then
                m_Sqlite.Dispose()
                m_Sqlite = Nothing
            End If
        End Sub

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Throw New NotSupportedException("An Access file has one database.")
        End Sub

        Public Shadows Function CreateCommand() As OleDbCommand
            Return New OleDbCommand("", Me)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return CreateCommand()
        End Function

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            Return m_Sqlite.BeginTransaction(isolationLevel)
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        ' One keyword of the connection string, "" when absent.
        Private Function Part(ByVal key As String) As String
            Dim csb As New DbConnectionStringBuilder()
            csb.ConnectionString = m_ConnectionString
            Dim value As Object = Nothing
            If csb.TryGetValue(key, value) Then Return CStr(value)
            Return ""
        End Function

        ' Windows paths from the code are handed to SQLite with this system's separator.
        Private Shared Function FilePath(ByVal file As String) As String
            If IO.Path.DirectorySeparatorChar = "/"c Then Return file.Replace("\"c, "/"c)
            Return file
        End Function

        ' Jet's SQL that the project's code writes, in SQLite's: "select top n ..." and #date# literals.
        Friend Shared Function JetToSqlite(ByVal sql As String) As String
            Dim m As Match = Regex.Match(sql, "^(\s*select\s+)top\s+(\d+)\s+(.*?)[\s;]*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If m.Success Then sql = m.Groups(1).Value & m.Groups(3).Value & " limit " & m.Groups(2).Value
            Return Regex.Replace(sql, "'(?:[^']|'')*'|#(\d{4}-\d{1,2}-\d{1,2}(?: \d{1,2}:\d{2}(?::\d{2})?)?)#",
                                 Function(d As Match) If(d.Groups(1).Success, "'" & d.Groups(1).Value & "'", d.Value))
        End Function

        ' Jet's Excel driver for "SELECT * FROM [Sheet$]": the first row names the columns (HDR=Yes).
        Friend Function ReadSheet(ByVal sql As String) As DataTable
            Dim m As Match = Regex.Match(sql, "^\s*select\s+\*\s+from\s+\[([^\]]*)\$\]\s*$", RegexOptions.IgnoreCase)
            If Not m.Success Then Throw New NotSupportedException("Only SELECT * FROM [Sheet$] reads a workbook here: " & sql)
            Using s As IO.Stream = IO.File.Open(m_ExcelFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                Using r As ExcelDataReader.IExcelDataReader = ExcelDataReader.ExcelReaderFactory.CreateReader(s)
                    Do
                        If String.Equals(r.Name, m.Groups(1).Value, StringComparison.OrdinalIgnoreCase) Then Return SheetTable(r)
                    Loop While r.NextResult()
                End Using
            End Using
            Throw New InvalidOperationException("The Microsoft Jet database engine could not find the object '" & m.Groups(1).Value & "$'.")
        End Function

        Private Shared Function SheetTable(ByVal r As ExcelDataReader.IExcelDataReader) As DataTable
            Dim rows As New List(Of Object())
            While r.Read()
                Dim values(r.FieldCount - 1) As Object
                r.GetValues(values)
                If Array.Exists(values, Function(v) v IsNot Nothing AndAlso Not TypeOf v Is DBNull) Then rows.Add(values)
            End While
            Dim t As New DataTable(r.Name & "$")
            If rows.Count = 0 Then Return t
            For c As Integer = 0 To rows(0).Length - 1
                ' A column takes the type its cells share, as Jet's driver guesses it; mixed cells read as text.
                Dim colType As Type = Nothing
                For i As Integer = 1 To rows.Count - 1
                    Dim v As Object = rows(i)(c)
                    If v Is Nothing OrElse TypeOf v Is DBNull Then Continue For
                    If colType Is Nothing Then colType = v.GetType() Else If colType IsNot v.GetType() Then colType = GetType(String)
                Next
                Dim name As String = Convert.ToString(rows(0)(c))
                t.Columns.Add(If(name = "", "F" & (c + 1), name), If(colType, GetType(String)))
            Next
            For i As Integer = 1 To rows.Count - 1
                Dim dr As DataRow = t.NewRow()
                For c As Integer = 0 To t.Columns.Count - 1
                    Dim v As Object = rows(i)(c)
                    If v IsNot Nothing AndAlso Not TypeOf v Is DBNull Then dr(c) = If(t.Columns(c).DataType Is GetType(String), Convert.ToString(v), v)
                Next
                t.Rows.Add(dr)
            Next
            Return t
        End Function
    End Class

End Namespace

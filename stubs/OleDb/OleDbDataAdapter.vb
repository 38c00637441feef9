' Stand-in for System.Data.OleDb.OleDbDataAdapter and OleDbCommandBuilder (Jet provider): the data
' adapter and command builder of System.Data.Common over the OleDb stand-in's commands, so Fill and
' Update run on the SQLite database behind the connection. Only what 002_ZenroRel and 006_VelnoRex call.
Imports System.Data.Common

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbDataAdapter
        Inherits DbDataAdapter

        Public Event RowUpdating(ByVal sender As Object, ByVal e As RowUpdatingEventArgs)

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            Me.SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnectionString As String)
            Me.SelectCommand = New OleDbCommand(selectCommandText, New OleDbConnection(selectConnectionString))
        End Sub

        Public Shadows Property SelectCommand As OleDbCommand
            Get
                Return CType(MyBase.SelectCommand, OleDbCommand)
            End Get
            Set(ByVal value As OleDbCommand)
                MyBase.SelectCommand = value
            End Set
        End Property

        Public Shadows Property InsertCommand As OleDbCommand
            Get
                Return CType(MyBase.InsertCommand, OleDbCommand)
            End Get
            Set(ByVal value As OleDbCommand)
                MyBase.InsertCommand = value
            End Set
        End Property

        Public Shadows Property UpdateCommand As OleDbCommand
            Get
                Return CType(MyBase.UpdateCommand, OleDbCommand)
            End Get
            Set(ByVal value As OleDbCommand)
                MyBase.UpdateCommand = value
            End Set
        End Property

        Protected Overrides Sub OnRowUpdating(ByVal value As RowUpdatingEventArgs)
            RaiseEvent RowUpdating(Me, value)
        End Sub
    End Class

    Public NotInheritable Class OleDbCommandBuilder
        Inherits DbCommandBuilder

        Public Sub New(ByVal adapter As OleDbDataAdapter)
            QuotePrefix = "["
            QuoteSuffix = "]"
            ' Rows are found by their key alone: SQLite's parameters do not keep SourceColumnNullMapping,
            ' which the comparison of every original value needs.
            ConflictOption = ConflictOption.OverwriteChanges
            DataAdapter = adapter
        End Sub

        Public Shadows Function GetInsertCommand() As OleDbCommand
            Return CType(MyBase.GetInsertCommand(), OleDbCommand)
        End Function

        Public Shadows Function GetUpdateCommand() As OleDbCommand
            Return CType(MyBase.GetUpdateCommand(), OleDbCommand)
        End Function

        Protected Overrides Sub ApplyParameterInfo(ByVal parameter As DbParameter, ByVal row As DataRow, ByVal statementType As StatementType, ByVal whereClause As Boolean)
        End Sub

        Protected Overrides Function GetParameterName(ByVal parameterOrdinal As Integer) As String
            Return "@p" & parameterOrdinal
        End Function

        Protected Overrides Function GetParameterName(ByVal parameterName As String) As String
            Return "@" & parameterName
        End Function

        Protected Overrides Function GetParameterPlaceholder(ByVal parameterOrdinal As Integer) As String
            Return "@p" & parameterOrdinal
        End Function

        Protected Overrides Sub SetRowUpdatingHandler(ByVal adapter As DbDataAdapter)
            ' The base calls this for the adapter it lets go (still its DataAdapter) and then for the new one.
            If adapter Is DataAdapter Then
                RemoveHandler CType(adapter, OleDbDataAdapter).RowUpdating, AddressOf Builder_RowUpdating
            Else
                AddHandler CType(adapter, OleDbDataAdapter).RowUpdating, AddressOf Builder_RowUpdating
            End If
        End Sub

        Private Sub Builder_RowUpdating(ByVal sender As Object, ByVal e As RowUpdatingEventArgs)
            RowUpdatingHandler(e)
        End Sub
    End Class

End Namespace

' Stand-in for System.Data.OleDb.OleDbDataReader (Jet provider): hands every call on to the reader of
' the SQLite database or of the workbook sheet behind the command. Only what 002_ZenroRel and
' 006_VelnoRex call, and what DbDataAdapter.Fill and DbCommandBuilder read.
Imports System.Collections
Imports System.Data.Common

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbDataReader
        Inherits DbDataReader

        Private ReadOnly m_Inner As DbDataReader

        Friend Sub New(ByVal inner As DbDataReader)
            m_Inner = inner
        End Sub

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return m_Inner.Depth
            End Get
        End Property

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return m_Inner.FieldCount
            End Get
        End Property

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return m_Inner.HasRows
            End Get
        End Property

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return m_Inner.IsClosed
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return m_Inner.RecordsAffected
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return m_Inner(ordinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return m_Inner(name)
            End Get
        End Property

        Public Overrides Sub Close()
            m_Inner.Close()
        End Sub

        Public Overrides Function Read() As Boolean
            Return m_Inner.Read()
        End Function

        Public Overrides Function NextResult() As Boolean
            Return m_Inner.NextResult()
        End Function

        Public Overrides Function GetSchemaTable() As DataTable
            Return m_Inner.GetSchemaTable()
        End Function

        Public Overrides Function GetName(ByVal ordinal As Integer) As String
            Return m_Inner.GetName(ordinal)
        End Function

        Public Overrides Function GetOrdinal(ByVal name As String) As Integer
            Return m_Inner.GetOrdinal(name)
        End Function

        Public Overrides Function GetDataTypeName(ByVal ordinal As Integer) As String
            Return m_Inner.GetDataTypeName(ordinal)
        End Function

        Public Overrides Function GetFieldType(ByVal ordinal As Integer) As Type
            Return m_Inner.GetFieldType(ordinal)
        End Function

        Public Overrides Function GetValue(ByVal ordinal As Integer) As Object
            Return m_Inner.GetValue(ordinal)
        End Function

        Public Overrides Function GetValues(ByVal values() As Object) As Integer
            Return m_Inner.GetValues(values)
        End Function

        Public Overrides Function IsDBNull(ByVal ordinal As Integer) As Boolean
            Return m_Inner.IsDBNull(ordinal)
        End Function

        Public Overrides Function GetBoolean(ByVal ordinal As Integer) As Boolean
            Return m_Inner.GetBoolean(ordinal)
        End Function

        Public Overrides Function GetByte(ByVal ordinal As Integer) As Byte
            Return m_Inner.GetByte(ordinal)
        End Function

        Public Overrides Function GetBytes(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Byte, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return m_Inner.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetChar(ByVal ordinal As Integer) As Char
            Return m_Inner.GetChar(ordinal)
        End Function

        Public Overrides Function GetChars(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Char, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return m_Inner.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetDateTime(ByVal ordinal As Integer) As Date
            Return m_Inner.GetDateTime(ordinal)
        End Function

        Public Overrides Function GetDecimal(ByVal ordinal As Integer) As Decimal
            Return m_Inner.GetDecimal(ordinal)
        End Function

        Public Overrides Function GetDouble(ByVal ordinal As Integer) As Double
            Return m_Inner.GetDouble(ordinal)
        End Function

        Public Overrides Function GetFloat(ByVal ordinal As Integer) As Single
            Return m_Inner.GetFloat(ordinal)
        End Function

        Public Overrides Function GetGuid(ByVal ordinal As Integer) As Guid
            Return m_Inner.GetGuid(ordinal)
        End Function

        Public Overrides Function GetInt16(ByVal ordinal As Integer) As Short
            Return m_Inner.GetInt16(ordinal)
        End Function

        Public Overrides Function GetInt32(ByVal ordinal As Integer) As Integer
            Return m_Inner.GetInt32(ordinal)
        End Function

        Public Overrides Function GetInt64(ByVal ordinal As Integer) As Long
            Return m_Inner.GetInt64(ordinal)
        End Function

        Public Overrides Function GetString(ByVal ordinal As Integer) As String
            Return m_Inner.GetString(ordinal)
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function
    End Class

End Namespace

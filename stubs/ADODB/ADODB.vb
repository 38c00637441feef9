' Stand-in for the ADODB COM library (Microsoft ActiveX Data Objects), which does not exist here.
' It holds only the members that VelnoRex.clsDBOperation calls; it is compiled into 006 as linked source.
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

        Public Sub Open(Optional ByVal connStr As String = Nothing)
            If connStr IsNot Nothing Then ConnectionString = connStr
            Throw New NotSupportedException("ADODB is not available on this machine: " & ConnectionString)
        End Sub

        Public Sub Close()
            State = ObjectStateEnum.adStateClosed
        End Sub
    End Class

    Public Class Recordset
        Public Property LockType As LockTypeEnum = LockTypeEnum.adLockReadOnly
        Public ReadOnly Property EOF As Boolean
            Get
                Return True
            End Get
        End Property

        Public Sub Open(ByVal Source As Object, ByVal ActiveConnection As Object, ByVal CursorType As CursorTypeEnum, ByVal LockType As LockTypeEnum, ByVal Options As Integer)
            Throw New NotSupportedException("ADODB is not available on this machine")
        End Sub
    End Class

End Namespace

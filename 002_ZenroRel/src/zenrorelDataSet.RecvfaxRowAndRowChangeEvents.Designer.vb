Partial Public Class zenrorelDataSet
    Inherits Global.System.Data.DataSet
    
    Public Delegate Sub SENDMSGMRowChangeEventHandler(ByVal sender As Object, ByVal e As SENDMSGMRowChangeEvent)
    
    Public Delegate Sub addrsRowChangeEventHandler(ByVal sender As Object, ByVal e As addrsRowChangeEvent)
    
    Public Delegate Sub sendfaxRowChangeEventHandler(ByVal sender As Object, ByVal e As sendfaxRowChangeEvent)
    
    Public Delegate Sub recvfaxRowChangeEventHandler(ByVal sender As Object, ByVal e As recvfaxRowChangeEvent)
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class recvfaxRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property REMOTE_CSID() As String
            Get
                Try 
                    Return CType(Me(Me.tablerecvfax.REMOTE_CSIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""recvfax""中列""REMOTE_CSID""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablerecvfax.REMOTE_CSIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FAX_DESCRIBE() As String
            Get
                Try 
                    Return CType(Me(Me.tablerecvfax.FAX_DESCRIBEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""recvfax""中列""FAX_DESCRIBE""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablerecvfax.FAX_DESCRIBEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VIEW_MARK() As Short
            Get
                Try 
                    Return CType(Me(Me.tablerecvfax.VIEW_MARKColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""recvfax""中列""VIEW_MARK""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablerecvfax.VIEW_MARKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRINT_NEED() As Short
            Get
                Try 
                    Return CType(Me(Me.tablerecvfax.PRINT_NEEDColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""recvfax""中列""PRINT_NEED""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablerecvfax.PRINT_NEEDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRINT_MARK() As Short
            Get
                Try 
                    Return CType(Me(Me.tablerecvfax.PRINT_MARKColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""recvfax""中列""PRINT_MARK""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablerecvfax.PRINT_MARKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EMAIL_NEED() As Short
            Get
                Try 
                    Return CType(Me(Me.tablerecvfax.EMAIL_NEEDColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""recvfax""中列""EMAIL_NEED""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablerecvfax.EMAIL_NEEDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EMAIL_MARK() As Short
            Get
                Try 
                    Return CType(Me(Me.tablerecvfax.EMAIL_MARKColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""recvfax""中列""EMAIL_MARK""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablerecvfax.EMAIL_MARKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SMS_NEED() As Short
            Get
                Try 
                    Return CType(Me(Me.tablerecvfax.SMS_NEEDColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""recvfax""中列""SMS_NEED""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablerecvfax.SMS_NEEDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SMS_MARK() As Short
            Get
                Try 
                    Return CType(Me(Me.tablerecvfax.SMS_MARKColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""recvfax""中列""SMS_MARK""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablerecvfax.SMS_MARKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CALLER_ID() As String
            Get
                Try 
                    Return CType(Me(Me.tablerecvfax.CALLER_IDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""recvfax""中列""CALLER_ID""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablerecvfax.CALLER_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FOLDER_ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablerecvfax.FOLDER_IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""recvfax""中列""FOLDER_ID""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablerecvfax.FOLDER_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VIEW_STATUS() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablerecvfax.VIEW_STATUSColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""recvfax""中列""VIEW_STATUS""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablerecvfax.VIEW_STATUSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIBE() As String
            Get
                Try 
                    Return CType(Me(Me.tablerecvfax.DESCRIBEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""recvfax""中列""DESCRIBE""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablerecvfax.DESCRIBEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DELETE_MARK() As Byte
            Get
                Try 
                    Return CType(Me(Me.tablerecvfax.DELETE_MARKColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""recvfax""中列""DELETE_MARK""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablerecvfax.DELETE_MARKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RECV_MARK() As Byte
            Get
                Try 
                    Return CType(Me(Me.tablerecvfax.RECV_MARKColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""recvfax""中列""RECV_MARK""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablerecvfax.RECV_MARKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FAX_IMAGE() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tablerecvfax.FAX_IMAGEColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""recvfax""中列""FAX_IMAGE""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablerecvfax.FAX_IMAGEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SERVER_IP() As String
            Get
                Try 
                    Return CType(Me(Me.tablerecvfax.SERVER_IPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""recvfax""中列""SERVER_IP""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablerecvfax.SERVER_IPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property flag() As Short
            Get
                Try 
                    Return CType(Me(Me.tablerecvfax.flagColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""recvfax""中列""flag""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablerecvfax.flagColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDNull() As Boolean
            Return Me.IsNull(Me.tablerecvfax.IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDNull()
            Me(Me.tablerecvfax.IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUSER_IDNull() As Boolean
            Return Me.IsNull(Me.tablerecvfax.USER_IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUSER_IDNull()
            Me(Me.tablerecvfax.USER_IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFAX_FILENull() As Boolean
            Return Me.IsNull(Me.tablerecvfax.FAX_FILEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFAX_FILENull()
            Me(Me.tablerecvfax.FAX_FILEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRECV_TIMENull() As Boolean
            Return Me.IsNull(Me.tablerecvfax.RECV_TIMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRECV_TIMENull()
            Me(Me.tablerecvfax.RECV_TIMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLINE_NUMNull() As Boolean
            Return Me.IsNull(Me.tablerecvfax.LINE_NUMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLINE_NUMNull()
            Me(Me.tablerecvfax.LINE_NUMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEXTENSIONNull() As Boolean
            Return Me.IsNull(Me.tablerecvfax.EXTENSIONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEXTENSIONNull()
            Me(Me.tablerecvfax.EXTENSIONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRECV_PAGESNull() As Boolean
            Return Me.IsNull(Me.tablerecvfax.RECV_PAGESColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRECV_PAGESNull()
            Me(Me.tablerecvfax.RECV_PAGESColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsREMOTE_CSIDNull() As Boolean
            Return Me.IsNull(Me.tablerecvfax.REMOTE_CSIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetREMOTE_CSIDNull()
            Me(Me.tablerecvfax.REMOTE_CSIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFAX_DESCRIBENull() As Boolean
            Return Me.IsNull(Me.tablerecvfax.FAX_DESCRIBEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFAX_DESCRIBENull()
            Me(Me.tablerecvfax.FAX_DESCRIBEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVIEW_MARKNull() As Boolean
            Return Me.IsNull(Me.tablerecvfax.VIEW_MARKColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVIEW_MARKNull()
            Me(Me.tablerecvfax.VIEW_MARKColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRINT_NEEDNull() As Boolean
            Return Me.IsNull(Me.tablerecvfax.PRINT_NEEDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRINT_NEEDNull()
            Me(Me.tablerecvfax.PRINT_NEEDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRINT_MARKNull() As Boolean
            Return Me.IsNull(Me.tablerecvfax.PRINT_MARKColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRINT_MARKNull()
            Me(Me.tablerecvfax.PRINT_MARKColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEMAIL_NEEDNull() As Boolean
            Return Me.IsNull(Me.tablerecvfax.EMAIL_NEEDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEMAIL_NEEDNull()
            Me(Me.tablerecvfax.EMAIL_NEEDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEMAIL_MARKNull() As Boolean
            Return Me.IsNull(Me.tablerecvfax.EMAIL_MARKColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEMAIL_MARKNull()
            Me(Me.tablerecvfax.EMAIL_MARKColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSMS_NEEDNull() As Boolean
            Return Me.IsNull(Me.tablerecvfax.SMS_NEEDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSMS_NEEDNull()
            Me(Me.tablerecvfax.SMS_NEEDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSMS_MARKNull() As Boolean
            Return Me.IsNull(Me.tablerecvfax.SMS_MARKColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSMS_MARKNull()
            Me(Me.tablerecvfax.SMS_MARKColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCALLER_IDNull() As Boolean
            Return Me.IsNull(Me.tablerecvfax.CALLER_IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCALLER_IDNull()
            Me(Me.tablerecvfax.CALLER_IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFOLDER_IDNull() As Boolean
            Return Me.IsNull(Me.tablerecvfax.FOLDER_IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFOLDER_IDNull()
            Me(Me.tablerecvfax.FOLDER_IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVIEW_STATUSNull() As Boolean
            Return Me.IsNull(Me.tablerecvfax.VIEW_STATUSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVIEW_STATUSNull()
            Me(Me.tablerecvfax.VIEW_STATUSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIBENull() As Boolean
            Return Me.IsNull(Me.tablerecvfax.DESCRIBEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIBENull()
            Me(Me.tablerecvfax.DESCRIBEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDELETE_MARKNull() As Boolean
            Return Me.IsNull(Me.tablerecvfax.DELETE_MARKColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDELETE_MARKNull()
            Me(Me.tablerecvfax.DELETE_MARKColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRECV_MARKNull() As Boolean
            Return Me.IsNull(Me.tablerecvfax.RECV_MARKColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRECV_MARKNull()
            Me(Me.tablerecvfax.RECV_MARKColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFAX_IMAGENull() As Boolean
            Return Me.IsNull(Me.tablerecvfax.FAX_IMAGEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFAX_IMAGENull()
            Me(Me.tablerecvfax.FAX_IMAGEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSERVER_IPNull() As Boolean
            Return Me.IsNull(Me.tablerecvfax.SERVER_IPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSERVER_IPNull()
            Me(Me.tablerecvfax.SERVER_IPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsflagNull() As Boolean
            Return Me.IsNull(Me.tablerecvfax.flagColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetflagNull()
            Me(Me.tablerecvfax.flagColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class recvfaxRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As recvfaxRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As recvfaxRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As recvfaxRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class sendfaxRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As sendfaxRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As sendfaxRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As sendfaxRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class addrsRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As addrsRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As addrsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As addrsRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SENDMSGMRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SENDMSGMRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SENDMSGMRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SENDMSGMRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class

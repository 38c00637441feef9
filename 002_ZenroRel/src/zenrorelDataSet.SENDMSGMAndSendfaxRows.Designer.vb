Option Strict Off
Option Explicit On

Partial Public Class zenrorelDataSet
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''表示一个强类型行的 SENDMSGMRow。
    '''</summary>
    Partial Public Class SENDMSGMRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TYPE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSENDMSGM.TYPEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""SENDMSGM""中列""TYPE""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSENDMSGM.TYPEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COUNT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSENDMSGM.COUNTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""SENDMSGM""中列""COUNT""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSENDMSGM.COUNTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MOBILENUM() As String
            Get
                Try 
                    Return CType(Me(Me.tableSENDMSGM.MOBILENUMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""SENDMSGM""中列""MOBILENUM""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSENDMSGM.MOBILENUMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MSGCONTENT() As String
            Get
                Try 
                    Return CType(Me(Me.tableSENDMSGM.MSGCONTENTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""SENDMSGM""中列""MSGCONTENT""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSENDMSGM.MSGCONTENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SEND_TIME() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSENDMSGM.SEND_TIMEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""SENDMSGM""中列""SEND_TIME""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSENDMSGM.SEND_TIMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FLAG() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSENDMSGM.FLAGColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""SENDMSGM""中列""FLAG""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSENDMSGM.FLAGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SendType() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSENDMSGM.SendTypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""SENDMSGM""中列""SendType""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSENDMSGM.SendTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUSER_IDNull() As Boolean
            Return Me.IsNull(Me.tableSENDMSGM.USER_IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUSER_IDNull()
            Me(Me.tableSENDMSGM.USER_IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTYPENull() As Boolean
            Return Me.IsNull(Me.tableSENDMSGM.TYPEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTYPENull()
            Me(Me.tableSENDMSGM.TYPEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOUNTNull() As Boolean
            Return Me.IsNull(Me.tableSENDMSGM.COUNTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOUNTNull()
            Me(Me.tableSENDMSGM.COUNTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMOBILENUMNull() As Boolean
            Return Me.IsNull(Me.tableSENDMSGM.MOBILENUMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMOBILENUMNull()
            Me(Me.tableSENDMSGM.MOBILENUMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMSGCONTENTNull() As Boolean
            Return Me.IsNull(Me.tableSENDMSGM.MSGCONTENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMSGCONTENTNull()
            Me(Me.tableSENDMSGM.MSGCONTENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSEND_TIMENull() As Boolean
            Return Me.IsNull(Me.tableSENDMSGM.SEND_TIMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSEND_TIMENull()
            Me(Me.tableSENDMSGM.SEND_TIMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFLAGNull() As Boolean
            Return Me.IsNull(Me.tableSENDMSGM.FLAGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFLAGNull()
            Me(Me.tableSENDMSGM.FLAGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSendTypeNull() As Boolean
            Return Me.IsNull(Me.tableSENDMSGM.SendTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSendTypeNull()
            Me(Me.tableSENDMSGM.SendTypeColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''表示一个强类型行的 sendfaxRow。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class sendfaxRow
        Inherits Global.System.Data.DataRow
        
        Private tablesendfax As sendfaxDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablesendfax = CType(Me.Table,sendfaxDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ID() As Integer
            Get
                Return CType(Me(Me.tablesendfax.IDColumn),Integer)
            End Get
            Set
                Me(Me.tablesendfax.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SEND_ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.SEND_IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""SEND_ID""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.SEND_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property USER_ID() As String
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.USER_IDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""USER_ID""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.USER_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FAX_FILE() As String
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.FAX_FILEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""FAX_FILE""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.FAX_FILEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property USER_FILE() As String
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.USER_FILEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""USER_FILE""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.USER_FILEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FAX_NUM() As String
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.FAX_NUMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""FAX_NUM""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.FAX_NUMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CALLER_NUM() As String
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.CALLER_NUMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""CALLER_NUM""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.CALLER_NUMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SEND_STATUS() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.SEND_STATUSColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""SEND_STATUS""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.SEND_STATUSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FAILED_REASON() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.FAILED_REASONColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""FAILED_REASON""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.FAILED_REASONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FREEZE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.FREEZEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""FREEZE""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.FREEZEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property REMOTE_CSID() As String
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.REMOTE_CSIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""REMOTE_CSID""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.REMOTE_CSIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property REMOTE_FILE() As String
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.REMOTE_FILEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""REMOTE_FILE""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.REMOTE_FILEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SUBMIT_TIME() As String
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.SUBMIT_TIMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""SUBMIT_TIME""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.SUBMIT_TIMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SEND_TIME() As String
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.SEND_TIMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""SEND_TIME""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.SEND_TIMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SENDER() As String
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.SENDERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""SENDER""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.SENDERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RECEIVER() As String
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.RECEIVERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""RECEIVER""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.RECEIVERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FROM_COMPANY() As String
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.FROM_COMPANYColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""FROM_COMPANY""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.FROM_COMPANYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TO_COMPANY() As String
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.TO_COMPANYColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""TO_COMPANY""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.TO_COMPANYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RESEND_TIMES() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.RESEND_TIMESColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""RESEND_TIMES""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.RESEND_TIMESColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RESEND_DELAY() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.RESEND_DELAYColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""RESEND_DELAY""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.RESEND_DELAYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LOCAL_CSID() As String
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.LOCAL_CSIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""LOCAL_CSID""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.LOCAL_CSIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VIEW_STATUS() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.VIEW_STATUSColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""VIEW_STATUS""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.VIEW_STATUSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property APPROVAL() As Byte
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.APPROVALColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""APPROVAL""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.APPROVALColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DELETE_MARK() As Byte
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.DELETE_MARKColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""DELETE_MARK""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.DELETE_MARKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FAX_PAGES() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.FAX_PAGESColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""FAX_PAGES""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.FAX_PAGESColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SENT_PAGES() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.SENT_PAGESColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""SENT_PAGES""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.SENT_PAGESColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SECONDS() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.SECONDSColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""SECONDS""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.SECONDSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MINUTES() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.MINUTESColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""MINUTES""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.MINUTESColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RATE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.RATEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""RATE""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.RATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property USED_VALUE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.USED_VALUEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""USED_VALUE""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.USED_VALUEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property STATUS_CHANGE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.STATUS_CHANGEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""STATUS_CHANGE""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.STATUS_CHANGEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRIORITY() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.PRIORITYColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""PRIORITY""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.PRIORITYColumn) = value
            End Set
        End Property
        
    End Class
    
End Class

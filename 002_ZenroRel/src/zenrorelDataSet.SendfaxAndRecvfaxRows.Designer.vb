Partial Public Class zenrorelDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class sendfaxRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MULTI_SEND() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.MULTI_SENDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""MULTI_SEND""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.MULTI_SENDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PAGE_HEAD() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.PAGE_HEADColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""PAGE_HEAD""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.PAGE_HEADColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SEND_VOICE() As String
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.SEND_VOICEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""SEND_VOICE""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.SEND_VOICEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SEND_REMOTE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.SEND_REMOTEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""SEND_REMOTE""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.SEND_REMOTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SENDSERVERNAME() As String
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.SENDSERVERNAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""SENDSERVERNAME""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.SENDSERVERNAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AGENT_MARK() As Byte
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.AGENT_MARKColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""AGENT_MARK""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.AGENT_MARKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property REMARK1() As String
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.REMARK1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""REMARK1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.REMARK1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property REMARK2() As String
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.REMARK2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""REMARK2""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.REMARK2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BATCHNO() As String
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.BATCHNOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""BATCHNO""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.BATCHNOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FLAG() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.FLAGColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""FLAG""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.FLAGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property addflag() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablesendfax.addflagColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""sendfax""中列""addflag""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablesendfax.addflagColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSEND_IDNull() As Boolean
            Return Me.IsNull(Me.tablesendfax.SEND_IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSEND_IDNull()
            Me(Me.tablesendfax.SEND_IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUSER_IDNull() As Boolean
            Return Me.IsNull(Me.tablesendfax.USER_IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUSER_IDNull()
            Me(Me.tablesendfax.USER_IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFAX_FILENull() As Boolean
            Return Me.IsNull(Me.tablesendfax.FAX_FILEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFAX_FILENull()
            Me(Me.tablesendfax.FAX_FILEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUSER_FILENull() As Boolean
            Return Me.IsNull(Me.tablesendfax.USER_FILEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUSER_FILENull()
            Me(Me.tablesendfax.USER_FILEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFAX_NUMNull() As Boolean
            Return Me.IsNull(Me.tablesendfax.FAX_NUMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFAX_NUMNull()
            Me(Me.tablesendfax.FAX_NUMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCALLER_NUMNull() As Boolean
            Return Me.IsNull(Me.tablesendfax.CALLER_NUMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCALLER_NUMNull()
            Me(Me.tablesendfax.CALLER_NUMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSEND_STATUSNull() As Boolean
            Return Me.IsNull(Me.tablesendfax.SEND_STATUSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSEND_STATUSNull()
            Me(Me.tablesendfax.SEND_STATUSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFAILED_REASONNull() As Boolean
            Return Me.IsNull(Me.tablesendfax.FAILED_REASONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFAILED_REASONNull()
            Me(Me.tablesendfax.FAILED_REASONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFREEZENull() As Boolean
            Return Me.IsNull(Me.tablesendfax.FREEZEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFREEZENull()
            Me(Me.tablesendfax.FREEZEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsREMOTE_CSIDNull() As Boolean
            Return Me.IsNull(Me.tablesendfax.REMOTE_CSIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetREMOTE_CSIDNull()
            Me(Me.tablesendfax.REMOTE_CSIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsREMOTE_FILENull() As Boolean
            Return Me.IsNull(Me.tablesendfax.REMOTE_FILEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetREMOTE_FILENull()
            Me(Me.tablesendfax.REMOTE_FILEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSUBMIT_TIMENull() As Boolean
            Return Me.IsNull(Me.tablesendfax.SUBMIT_TIMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSUBMIT_TIMENull()
            Me(Me.tablesendfax.SUBMIT_TIMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSEND_TIMENull() As Boolean
            Return Me.IsNull(Me.tablesendfax.SEND_TIMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSEND_TIMENull()
            Me(Me.tablesendfax.SEND_TIMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSENDERNull() As Boolean
            Return Me.IsNull(Me.tablesendfax.SENDERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSENDERNull()
            Me(Me.tablesendfax.SENDERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRECEIVERNull() As Boolean
            Return Me.IsNull(Me.tablesendfax.RECEIVERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRECEIVERNull()
            Me(Me.tablesendfax.RECEIVERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFROM_COMPANYNull() As Boolean
            Return Me.IsNull(Me.tablesendfax.FROM_COMPANYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFROM_COMPANYNull()
            Me(Me.tablesendfax.FROM_COMPANYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTO_COMPANYNull() As Boolean
            Return Me.IsNull(Me.tablesendfax.TO_COMPANYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTO_COMPANYNull()
            Me(Me.tablesendfax.TO_COMPANYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRESEND_TIMESNull() As Boolean
            Return Me.IsNull(Me.tablesendfax.RESEND_TIMESColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRESEND_TIMESNull()
            Me(Me.tablesendfax.RESEND_TIMESColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRESEND_DELAYNull() As Boolean
            Return Me.IsNull(Me.tablesendfax.RESEND_DELAYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRESEND_DELAYNull()
            Me(Me.tablesendfax.RESEND_DELAYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLOCAL_CSIDNull() As Boolean
            Return Me.IsNull(Me.tablesendfax.LOCAL_CSIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLOCAL_CSIDNull()
            Me(Me.tablesendfax.LOCAL_CSIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVIEW_STATUSNull() As Boolean
            Return Me.IsNull(Me.tablesendfax.VIEW_STATUSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVIEW_STATUSNull()
            Me(Me.tablesendfax.VIEW_STATUSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAPPROVALNull() As Boolean
            Return Me.IsNull(Me.tablesendfax.APPROVALColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAPPROVALNull()
            Me(Me.tablesendfax.APPROVALColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDELETE_MARKNull() As Boolean
            Return Me.IsNull(Me.tablesendfax.DELETE_MARKColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDELETE_MARKNull()
            Me(Me.tablesendfax.DELETE_MARKColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFAX_PAGESNull() As Boolean
            Return Me.IsNull(Me.tablesendfax.FAX_PAGESColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFAX_PAGESNull()
            Me(Me.tablesendfax.FAX_PAGESColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSENT_PAGESNull() As Boolean
            Return Me.IsNull(Me.tablesendfax.SENT_PAGESColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSENT_PAGESNull()
            Me(Me.tablesendfax.SENT_PAGESColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSECONDSNull() As Boolean
            Return Me.IsNull(Me.tablesendfax.SECONDSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSECONDSNull()
            Me(Me.tablesendfax.SECONDSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMINUTESNull() As Boolean
            Return Me.IsNull(Me.tablesendfax.MINUTESColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMINUTESNull()
            Me(Me.tablesendfax.MINUTESColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRATENull() As Boolean
            Return Me.IsNull(Me.tablesendfax.RATEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRATENull()
            Me(Me.tablesendfax.RATEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUSED_VALUENull() As Boolean
            Return Me.IsNull(Me.tablesendfax.USED_VALUEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUSED_VALUENull()
            Me(Me.tablesendfax.USED_VALUEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSTATUS_CHANGENull() As Boolean
            Return Me.IsNull(Me.tablesendfax.STATUS_CHANGEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSTATUS_CHANGENull()
            Me(Me.tablesendfax.STATUS_CHANGEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRIORITYNull() As Boolean
            Return Me.IsNull(Me.tablesendfax.PRIORITYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRIORITYNull()
            Me(Me.tablesendfax.PRIORITYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMULTI_SENDNull() As Boolean
            Return Me.IsNull(Me.tablesendfax.MULTI_SENDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMULTI_SENDNull()
            Me(Me.tablesendfax.MULTI_SENDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPAGE_HEADNull() As Boolean
            Return Me.IsNull(Me.tablesendfax.PAGE_HEADColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPAGE_HEADNull()
            Me(Me.tablesendfax.PAGE_HEADColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSEND_VOICENull() As Boolean
            Return Me.IsNull(Me.tablesendfax.SEND_VOICEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSEND_VOICENull()
            Me(Me.tablesendfax.SEND_VOICEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSEND_REMOTENull() As Boolean
            Return Me.IsNull(Me.tablesendfax.SEND_REMOTEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSEND_REMOTENull()
            Me(Me.tablesendfax.SEND_REMOTEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSENDSERVERNAMENull() As Boolean
            Return Me.IsNull(Me.tablesendfax.SENDSERVERNAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSENDSERVERNAMENull()
            Me(Me.tablesendfax.SENDSERVERNAMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAGENT_MARKNull() As Boolean
            Return Me.IsNull(Me.tablesendfax.AGENT_MARKColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAGENT_MARKNull()
            Me(Me.tablesendfax.AGENT_MARKColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsREMARK1Null() As Boolean
            Return Me.IsNull(Me.tablesendfax.REMARK1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetREMARK1Null()
            Me(Me.tablesendfax.REMARK1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsREMARK2Null() As Boolean
            Return Me.IsNull(Me.tablesendfax.REMARK2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetREMARK2Null()
            Me(Me.tablesendfax.REMARK2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBATCHNONull() As Boolean
            Return Me.IsNull(Me.tablesendfax.BATCHNOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBATCHNONull()
            Me(Me.tablesendfax.BATCHNOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFLAGNull() As Boolean
            Return Me.IsNull(Me.tablesendfax.FLAGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFLAGNull()
            Me(Me.tablesendfax.FLAGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsaddflagNull() As Boolean
            Return Me.IsNull(Me.tablesendfax.addflagColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetaddflagNull()
            Me(Me.tablesendfax.addflagColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''表示 recvfax 表中的强类型 DataRow。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class recvfaxRow
        Inherits Global.System.Data.DataRow
        
        Private tablerecvfax As recvfaxDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablerecvfax = CType(Me.Table,recvfaxDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablerecvfax.IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""recvfax""中列""ID""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablerecvfax.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property USER_ID() As String
            Get
                Try 
                    Return CType(Me(Me.tablerecvfax.USER_IDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""recvfax""中列""USER_ID""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablerecvfax.USER_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FAX_FILE() As String
            Get
                Try 
                    Return CType(Me(Me.tablerecvfax.FAX_FILEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""recvfax""中列""FAX_FILE""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablerecvfax.FAX_FILEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RECV_TIME() As String
            Get
                Try 
                    Return CType(Me(Me.tablerecvfax.RECV_TIMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""recvfax""中列""RECV_TIME""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablerecvfax.RECV_TIMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LINE_NUM() As String
            Get
                Try 
                    Return CType(Me(Me.tablerecvfax.LINE_NUMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""recvfax""中列""LINE_NUM""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablerecvfax.LINE_NUMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EXTENSION() As String
            Get
                Try 
                    Return CType(Me(Me.tablerecvfax.EXTENSIONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""recvfax""中列""EXTENSION""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablerecvfax.EXTENSIONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RECV_PAGES() As Short
            Get
                Try 
                    Return CType(Me(Me.tablerecvfax.RECV_PAGESColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""recvfax""中列""RECV_PAGES""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tablerecvfax.RECV_PAGESColumn) = value
            End Set
        End Property
        
    End Class
    
End Class

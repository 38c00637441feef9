Partial Public Class zenrorelDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class recvfaxDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Public Event recvfaxRowDeleted As recvfaxRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddrecvfaxRow(ByVal row As recvfaxRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddrecvfaxRow( _
                    ByVal USER_ID As String,  _
                    ByVal FAX_FILE As String,  _
                    ByVal RECV_TIME As String,  _
                    ByVal LINE_NUM As String,  _
                    ByVal EXTENSION As String,  _
                    ByVal RECV_PAGES As Short,  _
                    ByVal REMOTE_CSID As String,  _
                    ByVal FAX_DESCRIBE As String,  _
                    ByVal VIEW_MARK As Short,  _
                    ByVal PRINT_NEED As Short,  _
                    ByVal PRINT_MARK As Short,  _
                    ByVal EMAIL_NEED As Short,  _
                    ByVal EMAIL_MARK As Short,  _
                    ByVal SMS_NEED As Short,  _
                    ByVal SMS_MARK As Short,  _
                    ByVal CALLER_ID As String,  _
                    ByVal FOLDER_ID As Integer,  _
                    ByVal VIEW_STATUS As Integer,  _
                    ByVal DESCRIBE As String,  _
                    ByVal DELETE_MARK As Byte,  _
                    ByVal RECV_MARK As Byte,  _
                    ByVal FAX_IMAGE() As Byte,  _
                    ByVal SERVER_IP As String,  _
                    ByVal flag As Short) As recvfaxRow
            Dim rowrecvfaxRow As recvfaxRow = CType(Me.NewRow,recvfaxRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, USER_ID, FAX_FILE, RECV_TIME, LINE_NUM, EXTENSION, RECV_PAGES, REMOTE_CSID, FAX_DESCRIBE, VIEW_MARK, PRINT_NEED, PRINT_MARK, EMAIL_NEED, EMAIL_MARK, SMS_NEED, SMS_MARK, CALLER_ID, FOLDER_ID, VIEW_STATUS, DESCRIBE, DELETE_MARK, RECV_MARK, FAX_IMAGE, SERVER_IP, flag}
            rowrecvfaxRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowrecvfaxRow)
            Return rowrecvfaxRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As recvfaxDataTable = CType(MyBase.Clone,recvfaxDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New recvfaxDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnUSER_ID = MyBase.Columns("USER_ID")
            Me.columnFAX_FILE = MyBase.Columns("FAX_FILE")
            Me.columnRECV_TIME = MyBase.Columns("RECV_TIME")
            Me.columnLINE_NUM = MyBase.Columns("LINE_NUM")
            Me.columnEXTENSION = MyBase.Columns("EXTENSION")
            Me.columnRECV_PAGES = MyBase.Columns("RECV_PAGES")
            Me.columnREMOTE_CSID = MyBase.Columns("REMOTE_CSID")
            Me.columnFAX_DESCRIBE = MyBase.Columns("FAX_DESCRIBE")
            Me.columnVIEW_MARK = MyBase.Columns("VIEW_MARK")
            Me.columnPRINT_NEED = MyBase.Columns("PRINT_NEED")
            Me.columnPRINT_MARK = MyBase.Columns("PRINT_MARK")
            Me.columnEMAIL_NEED = MyBase.Columns("EMAIL_NEED")
            Me.columnEMAIL_MARK = MyBase.Columns("EMAIL_MARK")
            Me.columnSMS_NEED = MyBase.Columns("SMS_NEED")
            Me.columnSMS_MARK = MyBase.Columns("SMS_MARK")
            Me.columnCALLER_ID = MyBase.Columns("CALLER_ID")
            Me.columnFOLDER_ID = MyBase.Columns("FOLDER_ID")
            Me.columnVIEW_STATUS = MyBase.Columns("VIEW_STATUS")
            Me.columnDESCRIBE = MyBase.Columns("DESCRIBE")
            Me.columnDELETE_MARK = MyBase.Columns("DELETE_MARK")
            Me.columnRECV_MARK = MyBase.Columns("RECV_MARK")
            Me.columnFAX_IMAGE = MyBase.Columns("FAX_IMAGE")
            Me.columnSERVER_IP = MyBase.Columns("SERVER_IP")
            Me.columnflag = MyBase.Columns("flag")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnUSER_ID = New Global.System.Data.DataColumn("USER_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSER_ID)
            Me.columnFAX_FILE = New Global.System.Data.DataColumn("FAX_FILE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFAX_FILE)
            Me.columnRECV_TIME = New Global.System.Data.DataColumn("RECV_TIME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRECV_TIME)
            Me.columnLINE_NUM = New Global.System.Data.DataColumn("LINE_NUM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLINE_NUM)
            Me.columnEXTENSION = New Global.System.Data.DataColumn("EXTENSION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEXTENSION)
            Me.columnRECV_PAGES = New Global.System.Data.DataColumn("RECV_PAGES", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRECV_PAGES)
            Me.columnREMOTE_CSID = New Global.System.Data.DataColumn("REMOTE_CSID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMOTE_CSID)
            Me.columnFAX_DESCRIBE = New Global.System.Data.DataColumn("FAX_DESCRIBE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFAX_DESCRIBE)
            Me.columnVIEW_MARK = New Global.System.Data.DataColumn("VIEW_MARK", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVIEW_MARK)
            Me.columnPRINT_NEED = New Global.System.Data.DataColumn("PRINT_NEED", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRINT_NEED)
            Me.columnPRINT_MARK = New Global.System.Data.DataColumn("PRINT_MARK", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRINT_MARK)
            Me.columnEMAIL_NEED = New Global.System.Data.DataColumn("EMAIL_NEED", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEMAIL_NEED)
            Me.columnEMAIL_MARK = New Global.System.Data.DataColumn("EMAIL_MARK", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEMAIL_MARK)
            Me.columnSMS_NEED = New Global.System.Data.DataColumn("SMS_NEED", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSMS_NEED)
            Me.columnSMS_MARK = New Global.System.Data.DataColumn("SMS_MARK", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSMS_MARK)
            Me.columnCALLER_ID = New Global.System.Data.DataColumn("CALLER_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCALLER_ID)
            Me.columnFOLDER_ID = New Global.System.Data.DataColumn("FOLDER_ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFOLDER_ID)
            Me.columnVIEW_STATUS = New Global.System.Data.DataColumn("VIEW_STATUS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVIEW_STATUS)
            Me.columnDESCRIBE = New Global.System.Data.DataColumn("DESCRIBE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIBE)
            Me.columnDELETE_MARK = New Global.System.Data.DataColumn("DELETE_MARK", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDELETE_MARK)
            Me.columnRECV_MARK = New Global.System.Data.DataColumn("RECV_MARK", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRECV_MARK)
            Me.columnFAX_IMAGE = New Global.System.Data.DataColumn("FAX_IMAGE", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFAX_IMAGE)
            Me.columnSERVER_IP = New Global.System.Data.DataColumn("SERVER_IP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSERVER_IP)
            Me.columnflag = New Global.System.Data.DataColumn("flag", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnflag)
            Me.columnID.AutoIncrement = true
            Me.columnUSER_ID.MaxLength = 30
            Me.columnFAX_FILE.MaxLength = 30
            Me.columnRECV_TIME.MaxLength = 20
            Me.columnLINE_NUM.MaxLength = 24
            Me.columnEXTENSION.MaxLength = 10
            Me.columnREMOTE_CSID.MaxLength = 21
            Me.columnFAX_DESCRIBE.MaxLength = 255
            Me.columnCALLER_ID.MaxLength = 20
            Me.columnDESCRIBE.MaxLength = 100
            Me.columnSERVER_IP.MaxLength = 30
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewrecvfaxRow() As recvfaxRow
            Return CType(Me.NewRow,recvfaxRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New recvfaxRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(recvfaxRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.recvfaxRowChangedEvent) Is Nothing) Then
                RaiseEvent recvfaxRowChanged(Me, New recvfaxRowChangeEvent(CType(e.Row,recvfaxRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.recvfaxRowChangingEvent) Is Nothing) Then
                RaiseEvent recvfaxRowChanging(Me, New recvfaxRowChangeEvent(CType(e.Row,recvfaxRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.recvfaxRowDeletedEvent) Is Nothing) Then
                RaiseEvent recvfaxRowDeleted(Me, New recvfaxRowChangeEvent(CType(e.Row,recvfaxRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.recvfaxRowDeletingEvent) Is Nothing) Then
                RaiseEvent recvfaxRowDeleting(Me, New recvfaxRowChangeEvent(CType(e.Row,recvfaxRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoverecvfaxRow(ByVal row As recvfaxRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As zenrorelDataSet = New zenrorelDataSet
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "recvfaxDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class addrsRow
        Inherits Global.System.Data.DataRow
        
        Private tableaddrs As addrsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableaddrs = CType(Me.Table,addrsDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableaddrs.IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""addrs""中列""ID""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableaddrs.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property USER_ID() As String
            Get
                Try 
                    Return CType(Me(Me.tableaddrs.USER_IDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""addrs""中列""USER_ID""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableaddrs.USER_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CONTACTOR_ID() As String
            Get
                Try 
                    Return CType(Me(Me.tableaddrs.CONTACTOR_IDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""addrs""中列""CONTACTOR_ID""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableaddrs.CONTACTOR_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COMPANY_ID() As String
            Get
                Try 
                    Return CType(Me(Me.tableaddrs.COMPANY_IDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""addrs""中列""COMPANY_ID""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableaddrs.COMPANY_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FAX_NUM() As String
            Get
                Try 
                    Return CType(Me(Me.tableaddrs.FAX_NUMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""addrs""中列""FAX_NUM""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableaddrs.FAX_NUMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EMAIL() As String
            Get
                Try 
                    Return CType(Me(Me.tableaddrs.EMAILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""addrs""中列""EMAIL""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableaddrs.EMAILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ADDRS() As String
            Get
                Try 
                    Return CType(Me(Me.tableaddrs.ADDRSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""addrs""中列""ADDRS""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableaddrs.ADDRSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AREA_CODE() As String
            Get
                Try 
                    Return CType(Me(Me.tableaddrs.AREA_CODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""addrs""中列""AREA_CODE""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableaddrs.AREA_CODEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TRUE_NAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableaddrs.TRUE_NAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""addrs""中列""TRUE_NAME""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableaddrs.TRUE_NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TELEPHONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableaddrs.TELEPHONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""addrs""中列""TELEPHONE""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableaddrs.TELEPHONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MOBIL_NUM() As String
            Get
                Try 
                    Return CType(Me(Me.tableaddrs.MOBIL_NUMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""addrs""中列""MOBIL_NUM""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableaddrs.MOBIL_NUMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WEB_SITE() As String
            Get
                Try 
                    Return CType(Me(Me.tableaddrs.WEB_SITEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""addrs""中列""WEB_SITE""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableaddrs.WEB_SITEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDNull() As Boolean
            Return Me.IsNull(Me.tableaddrs.IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDNull()
            Me(Me.tableaddrs.IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUSER_IDNull() As Boolean
            Return Me.IsNull(Me.tableaddrs.USER_IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUSER_IDNull()
            Me(Me.tableaddrs.USER_IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCONTACTOR_IDNull() As Boolean
            Return Me.IsNull(Me.tableaddrs.CONTACTOR_IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCONTACTOR_IDNull()
            Me(Me.tableaddrs.CONTACTOR_IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOMPANY_IDNull() As Boolean
            Return Me.IsNull(Me.tableaddrs.COMPANY_IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOMPANY_IDNull()
            Me(Me.tableaddrs.COMPANY_IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFAX_NUMNull() As Boolean
            Return Me.IsNull(Me.tableaddrs.FAX_NUMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFAX_NUMNull()
            Me(Me.tableaddrs.FAX_NUMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEMAILNull() As Boolean
            Return Me.IsNull(Me.tableaddrs.EMAILColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEMAILNull()
            Me(Me.tableaddrs.EMAILColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsADDRSNull() As Boolean
            Return Me.IsNull(Me.tableaddrs.ADDRSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetADDRSNull()
            Me(Me.tableaddrs.ADDRSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAREA_CODENull() As Boolean
            Return Me.IsNull(Me.tableaddrs.AREA_CODEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAREA_CODENull()
            Me(Me.tableaddrs.AREA_CODEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTRUE_NAMENull() As Boolean
            Return Me.IsNull(Me.tableaddrs.TRUE_NAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTRUE_NAMENull()
            Me(Me.tableaddrs.TRUE_NAMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTELEPHONENull() As Boolean
            Return Me.IsNull(Me.tableaddrs.TELEPHONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTELEPHONENull()
            Me(Me.tableaddrs.TELEPHONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMOBIL_NUMNull() As Boolean
            Return Me.IsNull(Me.tableaddrs.MOBIL_NUMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMOBIL_NUMNull()
            Me(Me.tableaddrs.MOBIL_NUMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWEB_SITENull() As Boolean
            Return Me.IsNull(Me.tableaddrs.WEB_SITEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWEB_SITENull()
            Me(Me.tableaddrs.WEB_SITEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SENDMSGMRow
        Inherits Global.System.Data.DataRow
        
        Private tableSENDMSGM As SENDMSGMDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSENDMSGM = CType(Me.Table,SENDMSGMDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id() As Integer
            Get
                Return CType(Me(Me.tableSENDMSGM.idColumn),Integer)
            End Get
            Set
                Me(Me.tableSENDMSGM.idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property USER_ID() As String
            Get
                Try 
                    Return CType(Me(Me.tableSENDMSGM.USER_IDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""SENDMSGM""中列""USER_ID""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSENDMSGM.USER_IDColumn) = value
            End Set
        End Property
        
    End Class
    
End Class

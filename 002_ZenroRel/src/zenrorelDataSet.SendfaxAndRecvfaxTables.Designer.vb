Option Strict Off
Option Explicit On


Partial Public Class zenrorelDataSet
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class sendfaxDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddsendfaxRow(ByVal SEND_ID As Integer, ByVal USER_ID As String, ByVal FAX_FILE As String, ByVal USER_FILE As String, ByVal FAX_NUM As String, ByVal CALLER_NUM As String, ByVal SEND_STATUS As Integer, ByVal FAILED_REASON As Integer, ByVal FREEZE As Integer, ByVal REMOTE_CSID As String, ByVal REMOTE_FILE As String, ByVal SUBMIT_TIME As String, ByVal SEND_TIME As String, ByVal SENDER As String, ByVal RECEIVER As String, ByVal FROM_COMPANY As String, ByVal TO_COMPANY As String, ByVal RESEND_TIMES As Integer, ByVal RESEND_DELAY As Integer, ByVal LOCAL_CSID As String, ByVal VIEW_STATUS As Integer, ByVal APPROVAL As Byte, ByVal DELETE_MARK As Byte, ByVal FAX_PAGES As Integer, ByVal SENT_PAGES As Integer, ByVal SECONDS As Integer, ByVal MINUTES As Integer, ByVal RATE As Integer, ByVal USED_VALUE As Integer, ByVal STATUS_CHANGE As Integer, ByVal PRIORITY As Integer, ByVal MULTI_SEND As Integer, ByVal PAGE_HEAD As Integer, ByVal SEND_VOICE As String, ByVal SEND_REMOTE As Integer, ByVal SENDSERVERNAME As String, ByVal AGENT_MARK As Byte, ByVal REMARK1 As String, ByVal REMARK2 As String, ByVal BATCHNO As String, ByVal FLAG As Integer, ByVal addflag As Integer) As sendfaxRow
            Dim rowsendfaxRow As sendfaxRow = CType(Me.NewRow,sendfaxRow)
            rowsendfaxRow.ItemArray = New Object() {Nothing, SEND_ID, USER_ID, FAX_FILE, USER_FILE, FAX_NUM, CALLER_NUM, SEND_STATUS, FAILED_REASON, FREEZE, REMOTE_CSID, REMOTE_FILE, SUBMIT_TIME, SEND_TIME, SENDER, RECEIVER, FROM_COMPANY, TO_COMPANY, RESEND_TIMES, RESEND_DELAY, LOCAL_CSID, VIEW_STATUS, APPROVAL, DELETE_MARK, FAX_PAGES, SENT_PAGES, SECONDS, MINUTES, RATE, USED_VALUE, STATUS_CHANGE, PRIORITY, MULTI_SEND, PAGE_HEAD, SEND_VOICE, SEND_REMOTE, SENDSERVERNAME, AGENT_MARK, REMARK1, REMARK2, BATCHNO, FLAG, addflag}
            Me.Rows.Add(rowsendfaxRow)
            Return rowsendfaxRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByID(ByVal ID As Integer) As sendfaxRow
            Return CType(Me.Rows.Find(New Object() {ID}),sendfaxRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As sendfaxDataTable = CType(MyBase.Clone,sendfaxDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New sendfaxDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnSEND_ID = MyBase.Columns("SEND_ID")
            Me.columnUSER_ID = MyBase.Columns("USER_ID")
            Me.columnFAX_FILE = MyBase.Columns("FAX_FILE")
            Me.columnUSER_FILE = MyBase.Columns("USER_FILE")
            Me.columnFAX_NUM = MyBase.Columns("FAX_NUM")
            Me.columnCALLER_NUM = MyBase.Columns("CALLER_NUM")
            Me.columnSEND_STATUS = MyBase.Columns("SEND_STATUS")
            Me.columnFAILED_REASON = MyBase.Columns("FAILED_REASON")
            Me.columnFREEZE = MyBase.Columns("FREEZE")
            Me.columnREMOTE_CSID = MyBase.Columns("REMOTE_CSID")
            Me.columnREMOTE_FILE = MyBase.Columns("REMOTE_FILE")
            Me.columnSUBMIT_TIME = MyBase.Columns("SUBMIT_TIME")
            Me.columnSEND_TIME = MyBase.Columns("SEND_TIME")
            Me.columnSENDER = MyBase.Columns("SENDER")
            Me.columnRECEIVER = MyBase.Columns("RECEIVER")
            Me.columnFROM_COMPANY = MyBase.Columns("FROM_COMPANY")
            Me.columnTO_COMPANY = MyBase.Columns("TO_COMPANY")
            Me.columnRESEND_TIMES = MyBase.Columns("RESEND_TIMES")
            Me.columnRESEND_DELAY = MyBase.Columns("RESEND_DELAY")
            Me.columnLOCAL_CSID = MyBase.Columns("LOCAL_CSID")
            Me.columnVIEW_STATUS = MyBase.Columns("VIEW_STATUS")
            Me.columnAPPROVAL = MyBase.Columns("APPROVAL")
            Me.columnDELETE_MARK = MyBase.Columns("DELETE_MARK")
            Me.columnFAX_PAGES = MyBase.Columns("FAX_PAGES")
            Me.columnSENT_PAGES = MyBase.Columns("SENT_PAGES")
            Me.columnSECONDS = MyBase.Columns("SECONDS")
            Me.columnMINUTES = MyBase.Columns("MINUTES")
            Me.columnRATE = MyBase.Columns("RATE")
            Me.columnUSED_VALUE = MyBase.Columns("USED_VALUE")
            Me.columnSTATUS_CHANGE = MyBase.Columns("STATUS_CHANGE")
            Me.columnPRIORITY = MyBase.Columns("PRIORITY")
            Me.columnMULTI_SEND = MyBase.Columns("MULTI_SEND")
            Me.columnPAGE_HEAD = MyBase.Columns("PAGE_HEAD")
            Me.columnSEND_VOICE = MyBase.Columns("SEND_VOICE")
            Me.columnSEND_REMOTE = MyBase.Columns("SEND_REMOTE")
            Me.columnSENDSERVERNAME = MyBase.Columns("SENDSERVERNAME")
            Me.columnAGENT_MARK = MyBase.Columns("AGENT_MARK")
            Me.columnREMARK1 = MyBase.Columns("REMARK1")
            Me.columnREMARK2 = MyBase.Columns("REMARK2")
            Me.columnBATCHNO = MyBase.Columns("BATCHNO")
            Me.columnFLAG = MyBase.Columns("FLAG")
            Me.columnaddflag = MyBase.Columns("addflag")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnSEND_ID = New Global.System.Data.DataColumn("SEND_ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSEND_ID)
            Me.columnUSER_ID = New Global.System.Data.DataColumn("USER_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSER_ID)
            Me.columnFAX_FILE = New Global.System.Data.DataColumn("FAX_FILE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFAX_FILE)
            Me.columnUSER_FILE = New Global.System.Data.DataColumn("USER_FILE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSER_FILE)
            Me.columnFAX_NUM = New Global.System.Data.DataColumn("FAX_NUM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFAX_NUM)
            Me.columnCALLER_NUM = New Global.System.Data.DataColumn("CALLER_NUM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCALLER_NUM)
            Me.columnSEND_STATUS = New Global.System.Data.DataColumn("SEND_STATUS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSEND_STATUS)
            Me.columnFAILED_REASON = New Global.System.Data.DataColumn("FAILED_REASON", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFAILED_REASON)
            Me.columnFREEZE = New Global.System.Data.DataColumn("FREEZE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREEZE)
            Me.columnREMOTE_CSID = New Global.System.Data.DataColumn("REMOTE_CSID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMOTE_CSID)
            Me.columnREMOTE_FILE = New Global.System.Data.DataColumn("REMOTE_FILE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMOTE_FILE)
            Me.columnSUBMIT_TIME = New Global.System.Data.DataColumn("SUBMIT_TIME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUBMIT_TIME)
            Me.columnSEND_TIME = New Global.System.Data.DataColumn("SEND_TIME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSEND_TIME)
            Me.columnSENDER = New Global.System.Data.DataColumn("SENDER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSENDER)
            Me.columnRECEIVER = New Global.System.Data.DataColumn("RECEIVER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRECEIVER)
            Me.columnFROM_COMPANY = New Global.System.Data.DataColumn("FROM_COMPANY", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFROM_COMPANY)
            Me.columnTO_COMPANY = New Global.System.Data.DataColumn("TO_COMPANY", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTO_COMPANY)
            Me.columnRESEND_TIMES = New Global.System.Data.DataColumn("RESEND_TIMES", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRESEND_TIMES)
            Me.columnRESEND_DELAY = New Global.System.Data.DataColumn("RESEND_DELAY", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRESEND_DELAY)
            Me.columnLOCAL_CSID = New Global.System.Data.DataColumn("LOCAL_CSID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLOCAL_CSID)
            Me.columnVIEW_STATUS = New Global.System.Data.DataColumn("VIEW_STATUS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVIEW_STATUS)
            Me.columnAPPROVAL = New Global.System.Data.DataColumn("APPROVAL", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAPPROVAL)
            Me.columnDELETE_MARK = New Global.System.Data.DataColumn("DELETE_MARK", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDELETE_MARK)
            Me.columnFAX_PAGES = New Global.System.Data.DataColumn("FAX_PAGES", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFAX_PAGES)
            Me.columnSENT_PAGES = New Global.System.Data.DataColumn("SENT_PAGES", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSENT_PAGES)
            Me.columnSECONDS = New Global.System.Data.DataColumn("SECONDS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSECONDS)
            Me.columnMINUTES = New Global.System.Data.DataColumn("MINUTES", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMINUTES)
            Me.columnRATE = New Global.System.Data.DataColumn("RATE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRATE)
            Me.columnUSED_VALUE = New Global.System.Data.DataColumn("USED_VALUE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSED_VALUE)
            Me.columnSTATUS_CHANGE = New Global.System.Data.DataColumn("STATUS_CHANGE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTATUS_CHANGE)
            Me.columnPRIORITY = New Global.System.Data.DataColumn("PRIORITY", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRIORITY)
            Me.columnMULTI_SEND = New Global.System.Data.DataColumn("MULTI_SEND", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMULTI_SEND)
            Me.columnPAGE_HEAD = New Global.System.Data.DataColumn("PAGE_HEAD", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPAGE_HEAD)
            Me.columnSEND_VOICE = New Global.System.Data.DataColumn("SEND_VOICE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSEND_VOICE)
            Me.columnSEND_REMOTE = New Global.System.Data.DataColumn("SEND_REMOTE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSEND_REMOTE)
            Me.columnSENDSERVERNAME = New Global.System.Data.DataColumn("SENDSERVERNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSENDSERVERNAME)
            Me.columnAGENT_MARK = New Global.System.Data.DataColumn("AGENT_MARK", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAGENT_MARK)
            Me.columnREMARK1 = New Global.System.Data.DataColumn("REMARK1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMARK1)
            Me.columnREMARK2 = New Global.System.Data.DataColumn("REMARK2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMARK2)
            Me.columnBATCHNO = New Global.System.Data.DataColumn("BATCHNO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBATCHNO)
            Me.columnFLAG = New Global.System.Data.DataColumn("FLAG", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFLAG)
            Me.columnaddflag = New Global.System.Data.DataColumn("addflag", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaddflag)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnID.AutoIncrement = true
            Me.columnID.AllowDBNull = false
            Me.columnID.Unique = true
            Me.columnUSER_ID.MaxLength = 30
            Me.columnFAX_FILE.MaxLength = 50
            Me.columnUSER_FILE.MaxLength = 80
            Me.columnFAX_NUM.MaxLength = 30
            Me.columnCALLER_NUM.MaxLength = 50
            Me.columnREMOTE_CSID.MaxLength = 21
            Me.columnREMOTE_FILE.MaxLength = 30
            Me.columnSUBMIT_TIME.MaxLength = 20
            Me.columnSEND_TIME.MaxLength = 20
            Me.columnSENDER.MaxLength = 30
            Me.columnRECEIVER.MaxLength = 30
            Me.columnFROM_COMPANY.MaxLength = 30
            Me.columnTO_COMPANY.MaxLength = 30
            Me.columnLOCAL_CSID.MaxLength = 21
            Me.columnSEND_VOICE.MaxLength = 30
            Me.columnSENDSERVERNAME.MaxLength = 30
            Me.columnREMARK1.MaxLength = 200
            Me.columnREMARK2.MaxLength = 200
            Me.columnBATCHNO.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewsendfaxRow() As sendfaxRow
            Return CType(Me.NewRow,sendfaxRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New sendfaxRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(sendfaxRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.sendfaxRowChangedEvent) Is Nothing) Then
                RaiseEvent sendfaxRowChanged(Me, New sendfaxRowChangeEvent(CType(e.Row,sendfaxRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.sendfaxRowChangingEvent) Is Nothing) Then
                RaiseEvent sendfaxRowChanging(Me, New sendfaxRowChangeEvent(CType(e.Row,sendfaxRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.sendfaxRowDeletedEvent) Is Nothing) Then
                RaiseEvent sendfaxRowDeleted(Me, New sendfaxRowChangeEvent(CType(e.Row,sendfaxRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.sendfaxRowDeletingEvent) Is Nothing) Then
                RaiseEvent sendfaxRowDeleting(Me, New sendfaxRowChangeEvent(CType(e.Row,sendfaxRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovesendfaxRow(ByVal row As sendfaxRow)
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
            attribute2.FixedValue = "sendfaxDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class recvfaxDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnUSER_ID As Global.System.Data.DataColumn
        
        Private columnFAX_FILE As Global.System.Data.DataColumn
        
        Private columnRECV_TIME As Global.System.Data.DataColumn
        
        Private columnLINE_NUM As Global.System.Data.DataColumn
        
        Private columnEXTENSION As Global.System.Data.DataColumn
        
        Private columnRECV_PAGES As Global.System.Data.DataColumn
        
        Private columnREMOTE_CSID As Global.System.Data.DataColumn
        
        Private columnFAX_DESCRIBE As Global.System.Data.DataColumn
        
        Private columnVIEW_MARK As Global.System.Data.DataColumn
        
        Private columnPRINT_NEED As Global.System.Data.DataColumn
        
        Private columnPRINT_MARK As Global.System.Data.DataColumn
        
        Private columnEMAIL_NEED As Global.System.Data.DataColumn
        
        Private columnEMAIL_MARK As Global.System.Data.DataColumn
        
        Private columnSMS_NEED As Global.System.Data.DataColumn
        
        Private columnSMS_MARK As Global.System.Data.DataColumn
        
        Private columnCALLER_ID As Global.System.Data.DataColumn
        
        Private columnFOLDER_ID As Global.System.Data.DataColumn
        
        Private columnVIEW_STATUS As Global.System.Data.DataColumn
        
        Private columnDESCRIBE As Global.System.Data.DataColumn
        
        Private columnDELETE_MARK As Global.System.Data.DataColumn
        
        Private columnRECV_MARK As Global.System.Data.DataColumn
        
        Private columnFAX_IMAGE As Global.System.Data.DataColumn
        
        Private columnSERVER_IP As Global.System.Data.DataColumn
        
        Private columnflag As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "recvfax"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property USER_IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSER_ID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAX_FILEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAX_FILE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RECV_TIMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRECV_TIME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LINE_NUMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLINE_NUM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EXTENSIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEXTENSION
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RECV_PAGESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRECV_PAGES
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property REMOTE_CSIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMOTE_CSID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAX_DESCRIBEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAX_DESCRIBE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VIEW_MARKColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVIEW_MARK
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRINT_NEEDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRINT_NEED
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRINT_MARKColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRINT_MARK
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EMAIL_NEEDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEMAIL_NEED
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EMAIL_MARKColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEMAIL_MARK
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SMS_NEEDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSMS_NEED
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SMS_MARKColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSMS_MARK
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CALLER_IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCALLER_ID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FOLDER_IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFOLDER_ID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VIEW_STATUSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVIEW_STATUS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DESCRIBEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIBE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DELETE_MARKColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDELETE_MARK
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RECV_MARKColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRECV_MARK
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAX_IMAGEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAX_IMAGE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SERVER_IPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSERVER_IP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property flagColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnflag
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As recvfaxRow
            Get
                Return CType(Me.Rows(index),recvfaxRow)
            End Get
        End Property
        
        Public Event recvfaxRowChanging As recvfaxRowChangeEventHandler
        
        Public Event recvfaxRowChanged As recvfaxRowChangeEventHandler
        
        Public Event recvfaxRowDeleting As recvfaxRowChangeEventHandler
        
    End Class
    
    
End Class

Option Strict Off
Option Explicit On

Partial Public Class zenrorelDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SENDMSGMDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SENDMSGM"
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
        Public ReadOnly Property idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property USER_IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSER_ID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TYPEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTYPE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COUNTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOUNT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MOBILENUMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMOBILENUM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MSGCONTENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMSGCONTENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SEND_TIMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSEND_TIME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FLAGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFLAG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SendTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSendType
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SENDMSGMRow
            Get
                Return CType(Me.Rows(index),SENDMSGMRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSENDMSGMRow(ByVal row As SENDMSGMRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSENDMSGMRow( _
                    ByVal USER_ID As String,  _
                    ByVal TYPE As Integer,  _
                    ByVal COUNT As Integer,  _
                    ByVal MOBILENUM As String,  _
                    ByVal MSGCONTENT As String,  _
                    ByVal SEND_TIME As Date,  _
                    ByVal FLAG As Integer,  _
                    ByVal SendType As Integer) As SENDMSGMRow
            Dim rowSENDMSGMRow As SENDMSGMRow = CType(Me.NewRow,SENDMSGMRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, USER_ID, TYPE, COUNT, MOBILENUM, MSGCONTENT, SEND_TIME, FLAG, SendType}
            rowSENDMSGMRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSENDMSGMRow)
            Return rowSENDMSGMRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid(ByVal id As Integer) As SENDMSGMRow
            Return CType(Me.Rows.Find(New Object() {id}),SENDMSGMRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SENDMSGMDataTable = CType(MyBase.Clone,SENDMSGMDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SENDMSGMDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid = MyBase.Columns("id")
            Me.columnUSER_ID = MyBase.Columns("USER_ID")
            Me.columnTYPE = MyBase.Columns("TYPE")
            Me.columnCOUNT = MyBase.Columns("COUNT")
            Me.columnMOBILENUM = MyBase.Columns("MOBILENUM")
            Me.columnMSGCONTENT = MyBase.Columns("MSGCONTENT")
            Me.columnSEND_TIME = MyBase.Columns("SEND_TIME")
            Me.columnFLAG = MyBase.Columns("FLAG")
            Me.columnSendType = MyBase.Columns("SendType")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid = New Global.System.Data.DataColumn("id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid)
            Me.columnUSER_ID = New Global.System.Data.DataColumn("USER_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSER_ID)
            Me.columnTYPE = New Global.System.Data.DataColumn("TYPE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTYPE)
            Me.columnCOUNT = New Global.System.Data.DataColumn("COUNT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOUNT)
            Me.columnMOBILENUM = New Global.System.Data.DataColumn("MOBILENUM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMOBILENUM)
            Me.columnMSGCONTENT = New Global.System.Data.DataColumn("MSGCONTENT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMSGCONTENT)
            Me.columnSEND_TIME = New Global.System.Data.DataColumn("SEND_TIME", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSEND_TIME)
            Me.columnFLAG = New Global.System.Data.DataColumn("FLAG", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFLAG)
            Me.columnSendType = New Global.System.Data.DataColumn("SendType", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSendType)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnid}, true))
            Me.columnid.AutoIncrement = true
            Me.columnid.AllowDBNull = false
            Me.columnid.Unique = true
            Me.columnUSER_ID.MaxLength = 50
            Me.columnMOBILENUM.MaxLength = 536870910
            Me.columnMSGCONTENT.MaxLength = 100
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSENDMSGMRow() As SENDMSGMRow
            Return CType(Me.NewRow,SENDMSGMRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SENDMSGMRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SENDMSGMRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SENDMSGMRowChangedEvent) Is Nothing) Then
                RaiseEvent SENDMSGMRowChanged(Me, New SENDMSGMRowChangeEvent(CType(e.Row,SENDMSGMRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SENDMSGMRowChangingEvent) Is Nothing) Then
                RaiseEvent SENDMSGMRowChanging(Me, New SENDMSGMRowChangeEvent(CType(e.Row,SENDMSGMRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SENDMSGMRowDeletedEvent) Is Nothing) Then
                RaiseEvent SENDMSGMRowDeleted(Me, New SENDMSGMRowChangeEvent(CType(e.Row,SENDMSGMRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SENDMSGMRowDeletingEvent) Is Nothing) Then
                RaiseEvent SENDMSGMRowDeleting(Me, New SENDMSGMRowChangeEvent(CType(e.Row,SENDMSGMRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSENDMSGMRow(ByVal row As SENDMSGMRow)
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
            attribute2.FixedValue = "SENDMSGMDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class sendfaxDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnSEND_ID As Global.System.Data.DataColumn
        
        Private columnUSER_ID As Global.System.Data.DataColumn
        
        Private columnFAX_FILE As Global.System.Data.DataColumn
        
        Private columnUSER_FILE As Global.System.Data.DataColumn
        
        Private columnFAX_NUM As Global.System.Data.DataColumn
        
        Private columnCALLER_NUM As Global.System.Data.DataColumn
        
        Private columnSEND_STATUS As Global.System.Data.DataColumn
        
        Private columnFAILED_REASON As Global.System.Data.DataColumn
        
        Private columnFREEZE As Global.System.Data.DataColumn
        
        Private columnREMOTE_CSID As Global.System.Data.DataColumn
        
        Private columnREMOTE_FILE As Global.System.Data.DataColumn
        
        Private columnSUBMIT_TIME As Global.System.Data.DataColumn
        
        Private columnSEND_TIME As Global.System.Data.DataColumn
        
        Private columnSENDER As Global.System.Data.DataColumn
        
        Private columnRECEIVER As Global.System.Data.DataColumn
        
        Private columnFROM_COMPANY As Global.System.Data.DataColumn
        
        Private columnTO_COMPANY As Global.System.Data.DataColumn
        
        Private columnRESEND_TIMES As Global.System.Data.DataColumn
        
        Private columnRESEND_DELAY As Global.System.Data.DataColumn
        
        Private columnLOCAL_CSID As Global.System.Data.DataColumn
        
        Private columnVIEW_STATUS As Global.System.Data.DataColumn
        
        Private columnAPPROVAL As Global.System.Data.DataColumn
        
        Private columnDELETE_MARK As Global.System.Data.DataColumn
        
        Private columnFAX_PAGES As Global.System.Data.DataColumn
        
        Private columnSENT_PAGES As Global.System.Data.DataColumn
        
        Private columnSECONDS As Global.System.Data.DataColumn
        
        Private columnMINUTES As Global.System.Data.DataColumn
        
        Private columnRATE As Global.System.Data.DataColumn
        
        Private columnUSED_VALUE As Global.System.Data.DataColumn
        
        Private columnSTATUS_CHANGE As Global.System.Data.DataColumn
        
        Private columnPRIORITY As Global.System.Data.DataColumn
        
        Private columnMULTI_SEND As Global.System.Data.DataColumn
        
        Private columnPAGE_HEAD As Global.System.Data.DataColumn
        
        Private columnSEND_VOICE As Global.System.Data.DataColumn
        
        Private columnSEND_REMOTE As Global.System.Data.DataColumn
        
        Private columnSENDSERVERNAME As Global.System.Data.DataColumn
        
        Private columnAGENT_MARK As Global.System.Data.DataColumn
        
        Private columnREMARK1 As Global.System.Data.DataColumn
        
        Private columnREMARK2 As Global.System.Data.DataColumn
        
        Private columnBATCHNO As Global.System.Data.DataColumn
        
        Private columnFLAG As Global.System.Data.DataColumn
        
        Private columnaddflag As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "sendfax"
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
        Public ReadOnly Property SEND_IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSEND_ID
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
        Public ReadOnly Property USER_FILEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSER_FILE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAX_NUMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAX_NUM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CALLER_NUMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCALLER_NUM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SEND_STATUSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSEND_STATUS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAILED_REASONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAILED_REASON
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FREEZEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFREEZE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property REMOTE_CSIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMOTE_CSID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property REMOTE_FILEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMOTE_FILE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SUBMIT_TIMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSUBMIT_TIME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SEND_TIMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSEND_TIME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SENDERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSENDER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RECEIVERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRECEIVER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FROM_COMPANYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFROM_COMPANY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TO_COMPANYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTO_COMPANY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RESEND_TIMESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRESEND_TIMES
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RESEND_DELAYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRESEND_DELAY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LOCAL_CSIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLOCAL_CSID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VIEW_STATUSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVIEW_STATUS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property APPROVALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAPPROVAL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DELETE_MARKColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDELETE_MARK
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAX_PAGESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAX_PAGES
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SENT_PAGESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSENT_PAGES
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SECONDSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSECONDS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MINUTESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMINUTES
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRATE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property USED_VALUEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSED_VALUE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property STATUS_CHANGEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTATUS_CHANGE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRIORITYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRIORITY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MULTI_SENDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMULTI_SEND
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PAGE_HEADColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPAGE_HEAD
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SEND_VOICEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSEND_VOICE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SEND_REMOTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSEND_REMOTE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SENDSERVERNAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSENDSERVERNAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AGENT_MARKColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAGENT_MARK
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property REMARK1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMARK1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property REMARK2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMARK2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BATCHNOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBATCHNO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FLAGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFLAG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property addflagColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnaddflag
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As sendfaxRow
            Get
                Return CType(Me.Rows(index),sendfaxRow)
            End Get
        End Property
        
        Public Event sendfaxRowChanging As sendfaxRowChangeEventHandler
        
        Public Event sendfaxRowChanged As sendfaxRowChangeEventHandler
        
        Public Event sendfaxRowDeleting As sendfaxRowChangeEventHandler
        
        Public Event sendfaxRowDeleted As sendfaxRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddsendfaxRow(ByVal row As sendfaxRow)
            Me.Rows.Add(row)
        End Sub
        
    End Class
    
End Class

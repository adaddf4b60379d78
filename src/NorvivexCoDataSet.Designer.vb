'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class NorvivexCoDataSet
    Inherits Global.System.Data.DataSet
    
    Private tableUsageLog As UsageLogDataTable
    
    Private tableOfflineCallInfo As OfflineCallInfoDataTable
    
    Private tableCallCenterMessage As CallCenterMessageDataTable
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property UsageLog() As UsageLogDataTable
        Get
            Return Me.tableUsageLog
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property OfflineCallInfo() As OfflineCallInfoDataTable
        Get
            Return Me.tableOfflineCallInfo
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property CallCenterMessage() As CallCenterMessageDataTable
        Get
            Return Me.tableCallCenterMessage
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As NorvivexCoDataSet = CType(MyBase.Clone,NorvivexCoDataSet)
        cln.InitVars
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableUsageLog = CType(MyBase.Tables("UsageLog"),UsageLogDataTable)
        If (initTable = true) Then
            If (Not (Me.tableUsageLog) Is Nothing) Then
                Me.tableUsageLog.InitVars
            End If
        End If
        Me.tableOfflineCallInfo = CType(MyBase.Tables("OfflineCallInfo"),OfflineCallInfoDataTable)
        If (initTable = true) Then
            If (Not (Me.tableOfflineCallInfo) Is Nothing) Then
                Me.tableOfflineCallInfo.InitVars
            End If
        End If
        Me.tableCallCenterMessage = CType(MyBase.Tables("CallCenterMessage"),CallCenterMessageDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCallCenterMessage) Is Nothing) Then
                Me.tableCallCenterMessage.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "NorvivexCoDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/NorvivexCoDataSet.xsd"
        Me.EnforceConstraints = true
        Me.tableUsageLog = New UsageLogDataTable()
        MyBase.Tables.Add(Me.tableUsageLog)
        Me.tableOfflineCallInfo = New OfflineCallInfoDataTable()
        MyBase.Tables.Add(Me.tableOfflineCallInfo)
        Me.tableCallCenterMessage = New CallCenterMessageDataTable()
        MyBase.Tables.Add(Me.tableCallCenterMessage)
    End Sub
    
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class UsageLogDataTable
        Inherits Global.System.Data.TypedTableBase(Of UsageLogRow)
        
        Private columnCallId As Global.System.Data.DataColumn
        
        Private columnIID As Global.System.Data.DataColumn
        
        Private columnICPID As Global.System.Data.DataColumn
        
        Private columnCHSYSTEMUSERNAME As Global.System.Data.DataColumn
        
        Private columnCHUSERNAME As Global.System.Data.DataColumn
        
        Private columnIUSERID As Global.System.Data.DataColumn
        
        Private columnCHIP As Global.System.Data.DataColumn
        
        Private columnCHDATEP As Global.System.Data.DataColumn
        
        Private columnCHDATEG As Global.System.Data.DataColumn
        
        Private columnCHTIME As Global.System.Data.DataColumn
        
        Private columnBPROFPLAY As Global.System.Data.DataColumn
        
        Private columnIPROJECTCD As Global.System.Data.DataColumn
        
        Private columnITYPE As Global.System.Data.DataColumn
        
        Private columnCHCOMMET As Global.System.Data.DataColumn
        
        Private columnCHCOMMENT As Global.System.Data.DataColumn
        
        Private columnLOCK As Global.System.Data.DataColumn
        
        Private columnPLAYED As Global.System.Data.DataColumn
        
        Private columnPHONEBOOKNAME As Global.System.Data.DataColumn
        
        Private columnSERVERNAME As Global.System.Data.DataColumn
        
        Private columnCARDID As Global.System.Data.DataColumn
        
        Private columnCHANNELID As Global.System.Data.DataColumn
        
        Private columnCHANNELNAME As Global.System.Data.DataColumn
        
        Private columnCID As Global.System.Data.DataColumn
        
        Private columnCIDTYPE As Global.System.Data.DataColumn
        
        Private columnCALLTYPE As Global.System.Data.DataColumn
        
        Private columnHWCALL As Global.System.Data.DataColumn
        
        Private columnDURATION As Global.System.Data.DataColumn
        
        Private columnSUBSCRIBERS As Global.System.Data.DataColumn
        
        Private columnRINGCOUNT As Global.System.Data.DataColumn
        
        Private columnSTARTSAVEMODE As Global.System.Data.DataColumn
        
        Private columnENDSAVEMODE As Global.System.Data.DataColumn
        
        Private columnSWCALL As Global.System.Data.DataColumn
        
        Private columnSWCID As Global.System.Data.DataColumn
        
        Private columnGREGORIANSAVEDATE As Global.System.Data.DataColumn
        
        Private columnPERSIANSAVEDATE As Global.System.Data.DataColumn
        
        Private columnSAVETIME As Global.System.Data.DataColumn
        
        Private columnDAYOFWEEK As Global.System.Data.DataColumn
        
        Private columnCOMMENT As Global.System.Data.DataColumn
        
        Private columnMDC As Global.System.Data.DataColumn
        
        Private columnPRICALLERID As Global.System.Data.DataColumn
        
        Private columnPRISUBSCRIBER As Global.System.Data.DataColumn
        
        Private columnCARTABLID As Global.System.Data.DataColumn
        
        Private columnFAXID As Global.System.Data.DataColumn
        
        Private columnPALSNUMBER As Global.System.Data.DataColumn
        
        Private columnPHONEBOOKID As Global.System.Data.DataColumn
        
        Private columnSECURITYCARTABLID As Global.System.Data.DataColumn
        
        Private columnpath As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "UsageLog"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CallIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCallId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ICPIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnICPID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CHSYSTEMUSERNAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCHSYSTEMUSERNAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CHUSERNAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCHUSERNAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IUSERIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIUSERID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CHIPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCHIP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CHDATEPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCHDATEP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CHDATEGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCHDATEG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CHTIMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCHTIME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property BPROFPLAYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBPROFPLAY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IPROJECTCDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIPROJECTCD
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ITYPEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnITYPE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CHCOMMETColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCHCOMMET
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CHCOMMENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCHCOMMENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property LOCKColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLOCK
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PLAYEDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPLAYED
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PHONEBOOKNAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPHONEBOOKNAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SERVERNAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSERVERNAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CARDIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCARDID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CHANNELIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCHANNELID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CHANNELNAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCHANNELNAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CIDTYPEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCIDTYPE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CALLTYPEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCALLTYPE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property HWCALLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHWCALL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DURATIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDURATION
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SUBSCRIBERSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSUBSCRIBERS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property RINGCOUNTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRINGCOUNT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property STARTSAVEMODEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTARTSAVEMODE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ENDSAVEMODEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnENDSAVEMODE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SWCALLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSWCALL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SWCIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSWCID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property GREGORIANSAVEDATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGREGORIANSAVEDATE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PERSIANSAVEDATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPERSIANSAVEDATE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SAVETIMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSAVETIME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DAYOFWEEKColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDAYOFWEEK
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property COMMENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMMENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property MDCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMDC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PRICALLERIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRICALLERID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PRISUBSCRIBERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRISUBSCRIBER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CARTABLIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCARTABLID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property FAXIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAXID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PALSNUMBERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPALSNUMBER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PHONEBOOKIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPHONEBOOKID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SECURITYCARTABLIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSECURITYCARTABLID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property pathColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpath
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As UsageLogRow
            Get
                Return CType(Me.Rows(index),UsageLogRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event UsageLogRowChanging As UsageLogRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event UsageLogRowChanged As UsageLogRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event UsageLogRowDeleting As UsageLogRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event UsageLogRowDeleted As UsageLogRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AddUsageLogRow(ByVal row As UsageLogRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddUsageLogRow( _
                    ByVal CallId As System.Guid,  _
                    ByVal ICPID As Integer,  _
                    ByVal CHSYSTEMUSERNAME As String,  _
                    ByVal CHUSERNAME As String,  _
                    ByVal IUSERID As Integer,  _
                    ByVal CHIP As String,  _
                    ByVal CHDATEP As String,  _
                    ByVal CHDATEG As String,  _
                    ByVal CHTIME As String,  _
                    ByVal BPROFPLAY As Boolean,  _
                    ByVal IPROJECTCD As Integer,  _
                    ByVal ITYPE As Integer,  _
                    ByVal CHCOMMET As String,  _
                    ByVal CHCOMMENT As String,  _
                    ByVal LOCK As Short,  _
                    ByVal PLAYED As Short,  _
                    ByVal PHONEBOOKNAME As String,  _
                    ByVal SERVERNAME As String,  _
                    ByVal CARDID As Integer,  _
                    ByVal CHANNELID As Integer,  _
                    ByVal CHANNELNAME As String,  _
                    ByVal CID As String,  _
                    ByVal CIDTYPE As Short,  _
                    ByVal CALLTYPE As Integer,  _
                    ByVal HWCALL As String,  _
                    ByVal DURATION As Integer,  _
                    ByVal SUBSCRIBERS As String,  _
                    ByVal RINGCOUNT As Short,  _
                    ByVal STARTSAVEMODE As Short,  _
                    ByVal ENDSAVEMODE As Short,  _
                    ByVal SWCALL As String,  _
                    ByVal SWCID As String,  _
                    ByVal GREGORIANSAVEDATE As Integer,  _
                    ByVal PERSIANSAVEDATE As Integer,  _
                    ByVal SAVETIME As Integer,  _
                    ByVal DAYOFWEEK As String,  _
                    ByVal COMMENT As String,  _
                    ByVal MDC As String,  _
                    ByVal PRICALLERID As String,  _
                    ByVal PRISUBSCRIBER As String,  _
                    ByVal CARTABLID As Integer,  _
                    ByVal FAXID As System.Guid,  _
                    ByVal PALSNUMBER As String,  _
                    ByVal PHONEBOOKID As Integer,  _
                    ByVal SECURITYCARTABLID As String,  _
                    ByVal path As String) As UsageLogRow
            Dim rowUsageLogRow As UsageLogRow = CType(Me.NewRow,UsageLogRow)
            Dim columnValuesArray() As Object = New Object() {CallId, Nothing, ICPID, CHSYSTEMUSERNAME, CHUSERNAME, IUSERID, CHIP, CHDATEP, CHDATEG, CHTIME, BPROFPLAY, IPROJECTCD, ITYPE, CHCOMMET, CHCOMMENT, LOCK, PLAYED, PHONEBOOKNAME, SERVERNAME, CARDID, CHANNELID, CHANNELNAME, CID, CIDTYPE, CALLTYPE, HWCALL, DURATION, SUBSCRIBERS, RINGCOUNT, STARTSAVEMODE, ENDSAVEMODE, SWCALL, SWCID, GREGORIANSAVEDATE, PERSIANSAVEDATE, SAVETIME, DAYOFWEEK, COMMENT, MDC, PRICALLERID, PRISUBSCRIBER, CARTABLID, FAXID, PALSNUMBER, PHONEBOOKID, SECURITYCARTABLID, path}
            rowUsageLogRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowUsageLogRow)
            Return rowUsageLogRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As UsageLogDataTable = CType(MyBase.Clone,UsageLogDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New UsageLogDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnCallId = MyBase.Columns("CallId")
            Me.columnIID = MyBase.Columns("IID")
            Me.columnICPID = MyBase.Columns("ICPID")
            Me.columnCHSYSTEMUSERNAME = MyBase.Columns("CHSYSTEMUSERNAME")
            Me.columnCHUSERNAME = MyBase.Columns("CHUSERNAME")
            Me.columnIUSERID = MyBase.Columns("IUSERID")
            Me.columnCHIP = MyBase.Columns("CHIP")
            Me.columnCHDATEP = MyBase.Columns("CHDATEP")
            Me.columnCHDATEG = MyBase.Columns("CHDATEG")
            Me.columnCHTIME = MyBase.Columns("CHTIME")
            Me.columnBPROFPLAY = MyBase.Columns("BPROFPLAY")
            Me.columnIPROJECTCD = MyBase.Columns("IPROJECTCD")
            Me.columnITYPE = MyBase.Columns("ITYPE")
            Me.columnCHCOMMET = MyBase.Columns("CHCOMMET")
            Me.columnCHCOMMENT = MyBase.Columns("CHCOMMENT")
            Me.columnLOCK = MyBase.Columns("LOCK")
            Me.columnPLAYED = MyBase.Columns("PLAYED")
            Me.columnPHONEBOOKNAME = MyBase.Columns("PHONEBOOKNAME")
            Me.columnSERVERNAME = MyBase.Columns("SERVERNAME")
            Me.columnCARDID = MyBase.Columns("CARDID")
            Me.columnCHANNELID = MyBase.Columns("CHANNELID")
            Me.columnCHANNELNAME = MyBase.Columns("CHANNELNAME")
            Me.columnCID = MyBase.Columns("CID")
            Me.columnCIDTYPE = MyBase.Columns("CIDTYPE")
            Me.columnCALLTYPE = MyBase.Columns("CALLTYPE")
            Me.columnHWCALL = MyBase.Columns("HWCALL")
            Me.columnDURATION = MyBase.Columns("DURATION")
            Me.columnSUBSCRIBERS = MyBase.Columns("SUBSCRIBERS")
            Me.columnRINGCOUNT = MyBase.Columns("RINGCOUNT")
            Me.columnSTARTSAVEMODE = MyBase.Columns("STARTSAVEMODE")
            Me.columnENDSAVEMODE = MyBase.Columns("ENDSAVEMODE")
            Me.columnSWCALL = MyBase.Columns("SWCALL")
            Me.columnSWCID = MyBase.Columns("SWCID")
            Me.columnGREGORIANSAVEDATE = MyBase.Columns("GREGORIANSAVEDATE")
            Me.columnPERSIANSAVEDATE = MyBase.Columns("PERSIANSAVEDATE")
            Me.columnSAVETIME = MyBase.Columns("SAVETIME")
            Me.columnDAYOFWEEK = MyBase.Columns("DAYOFWEEK")
            Me.columnCOMMENT = MyBase.Columns("COMMENT")
            Me.columnMDC = MyBase.Columns("MDC")
            Me.columnPRICALLERID = MyBase.Columns("PRICALLERID")
            Me.columnPRISUBSCRIBER = MyBase.Columns("PRISUBSCRIBER")
            Me.columnCARTABLID = MyBase.Columns("CARTABLID")
            Me.columnFAXID = MyBase.Columns("FAXID")
            Me.columnPALSNUMBER = MyBase.Columns("PALSNUMBER")
            Me.columnPHONEBOOKID = MyBase.Columns("PHONEBOOKID")
            Me.columnSECURITYCARTABLID = MyBase.Columns("SECURITYCARTABLID")
            Me.columnpath = MyBase.Columns("path")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnCallId = New Global.System.Data.DataColumn("CallId", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCallId)
            Me.columnIID = New Global.System.Data.DataColumn("IID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIID)
            Me.columnICPID = New Global.System.Data.DataColumn("ICPID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnICPID)
            Me.columnCHSYSTEMUSERNAME = New Global.System.Data.DataColumn("CHSYSTEMUSERNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCHSYSTEMUSERNAME)
            Me.columnCHUSERNAME = New Global.System.Data.DataColumn("CHUSERNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCHUSERNAME)
            Me.columnIUSERID = New Global.System.Data.DataColumn("IUSERID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIUSERID)
            Me.columnCHIP = New Global.System.Data.DataColumn("CHIP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCHIP)
            Me.columnCHDATEP = New Global.System.Data.DataColumn("CHDATEP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCHDATEP)
            Me.columnCHDATEG = New Global.System.Data.DataColumn("CHDATEG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCHDATEG)
            Me.columnCHTIME = New Global.System.Data.DataColumn("CHTIME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCHTIME)
            Me.columnBPROFPLAY = New Global.System.Data.DataColumn("BPROFPLAY", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBPROFPLAY)
            Me.columnIPROJECTCD = New Global.System.Data.DataColumn("IPROJECTCD", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIPROJECTCD)
            Me.columnITYPE = New Global.System.Data.DataColumn("ITYPE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnITYPE)
            Me.columnCHCOMMET = New Global.System.Data.DataColumn("CHCOMMET", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCHCOMMET)
            Me.columnCHCOMMENT = New Global.System.Data.DataColumn("CHCOMMENT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCHCOMMENT)
            Me.columnLOCK = New Global.System.Data.DataColumn("LOCK", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLOCK)
            Me.columnPLAYED = New Global.System.Data.DataColumn("PLAYED", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPLAYED)
            Me.columnPHONEBOOKNAME = New Global.System.Data.DataColumn("PHONEBOOKNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPHONEBOOKNAME)
            Me.columnSERVERNAME = New Global.System.Data.DataColumn("SERVERNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSERVERNAME)
            Me.columnCARDID = New Global.System.Data.DataColumn("CARDID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCARDID)
            Me.columnCHANNELID = New Global.System.Data.DataColumn("CHANNELID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCHANNELID)
            Me.columnCHANNELNAME = New Global.System.Data.DataColumn("CHANNELNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCHANNELNAME)
            Me.columnCID = New Global.System.Data.DataColumn("CID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCID)
            Me.columnCIDTYPE = New Global.System.Data.DataColumn("CIDTYPE", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCIDTYPE)
            Me.columnCALLTYPE = New Global.System.Data.DataColumn("CALLTYPE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCALLTYPE)
            Me.columnHWCALL = New Global.System.Data.DataColumn("HWCALL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHWCALL)
            Me.columnDURATION = New Global.System.Data.DataColumn("DURATION", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDURATION)
            Me.columnSUBSCRIBERS = New Global.System.Data.DataColumn("SUBSCRIBERS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUBSCRIBERS)
            Me.columnRINGCOUNT = New Global.System.Data.DataColumn("RINGCOUNT", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRINGCOUNT)
            Me.columnSTARTSAVEMODE = New Global.System.Data.DataColumn("STARTSAVEMODE", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTARTSAVEMODE)
            Me.columnENDSAVEMODE = New Global.System.Data.DataColumn("ENDSAVEMODE", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnENDSAVEMODE)
            Me.columnSWCALL = New Global.System.Data.DataColumn("SWCALL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSWCALL)
            Me.columnSWCID = New Global.System.Data.DataColumn("SWCID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSWCID)
            Me.columnGREGORIANSAVEDATE = New Global.System.Data.DataColumn("GREGORIANSAVEDATE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGREGORIANSAVEDATE)
            Me.columnPERSIANSAVEDATE = New Global.System.Data.DataColumn("PERSIANSAVEDATE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERSIANSAVEDATE)
            Me.columnSAVETIME = New Global.System.Data.DataColumn("SAVETIME", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSAVETIME)
            Me.columnDAYOFWEEK = New Global.System.Data.DataColumn("DAYOFWEEK", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDAYOFWEEK)
            Me.columnCOMMENT = New Global.System.Data.DataColumn("COMMENT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMMENT)
            Me.columnMDC = New Global.System.Data.DataColumn("MDC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMDC)
            Me.columnPRICALLERID = New Global.System.Data.DataColumn("PRICALLERID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRICALLERID)
            Me.columnPRISUBSCRIBER = New Global.System.Data.DataColumn("PRISUBSCRIBER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRISUBSCRIBER)
            Me.columnCARTABLID = New Global.System.Data.DataColumn("CARTABLID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCARTABLID)
            Me.columnFAXID = New Global.System.Data.DataColumn("FAXID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFAXID)
            Me.columnPALSNUMBER = New Global.System.Data.DataColumn("PALSNUMBER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPALSNUMBER)
            Me.columnPHONEBOOKID = New Global.System.Data.DataColumn("PHONEBOOKID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPHONEBOOKID)
            Me.columnSECURITYCARTABLID = New Global.System.Data.DataColumn("SECURITYCARTABLID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSECURITYCARTABLID)
            Me.columnpath = New Global.System.Data.DataColumn("path", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpath)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnIID}, true))
            Me.columnCallId.AllowDBNull = false
            Me.columnIID.AutoIncrement = true
            Me.columnIID.AutoIncrementSeed = -1
            Me.columnIID.AutoIncrementStep = -1
            Me.columnIID.AllowDBNull = false
            Me.columnIID.ReadOnly = true
            Me.columnIID.Unique = true
            Me.columnLOCK.AllowDBNull = false
            Me.columnPLAYED.AllowDBNull = false
            Me.columnSERVERNAME.AllowDBNull = false
            Me.columnCARDID.AllowDBNull = false
            Me.columnCHANNELID.AllowDBNull = false
            Me.columnCHANNELNAME.AllowDBNull = false
            Me.columnCIDTYPE.AllowDBNull = false
            Me.columnCALLTYPE.AllowDBNull = false
            Me.columnDURATION.AllowDBNull = false
            Me.columnSTARTSAVEMODE.AllowDBNull = false
            Me.columnENDSAVEMODE.AllowDBNull = false
            Me.columnGREGORIANSAVEDATE.AllowDBNull = false
            Me.columnPERSIANSAVEDATE.AllowDBNull = false
            Me.columnSAVETIME.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New UsageLogRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(UsageLogRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As NorvivexCoDataSet = New NorvivexCoDataSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "UsageLogDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                    
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
        
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class OfflineCallInfoDataTable
        Inherits Global.System.Data.TypedTableBase(Of OfflineCallInfoRow)
        
        Private columnCallId As Global.System.Data.DataColumn
        
        Private columnlock As Global.System.Data.DataColumn
        
        Private columnplayed As Global.System.Data.DataColumn
        
        Private columnPhoneBookName As Global.System.Data.DataColumn
        
        Private columnServerName As Global.System.Data.DataColumn
        
        Private columnCardId As Global.System.Data.DataColumn
        
        Private columnChannelId As Global.System.Data.DataColumn
        
        Private columnChannelName As Global.System.Data.DataColumn
        
        Private columncid As Global.System.Data.DataColumn
        
        Private columnCIDType As Global.System.Data.DataColumn
        
        Private columnCallType As Global.System.Data.DataColumn
        
        Private columnHWCall As Global.System.Data.DataColumn
        
        Private columnDuration As Global.System.Data.DataColumn
        
        Private columnSubscribers As Global.System.Data.DataColumn
        
        Private columnRingCount As Global.System.Data.DataColumn
        
        Private columnStartSaveMode As Global.System.Data.DataColumn
        
        Private columnEndSaveMode As Global.System.Data.DataColumn
        
        Private columnSWCall As Global.System.Data.DataColumn
        
        Private columnSWCid As Global.System.Data.DataColumn
        
        Private columnGregorianSaveDate As Global.System.Data.DataColumn
        
        Private columnPersianSaveDate As Global.System.Data.DataColumn
        
        Private columnSaveTime As Global.System.Data.DataColumn
        
        Private columnpath As Global.System.Data.DataColumn
        
        Private columnDayOfweek As Global.System.Data.DataColumn
        
        Private columnComment As Global.System.Data.DataColumn
        
        Private columnMdc As Global.System.Data.DataColumn
        
        Private columnPRICallerId As Global.System.Data.DataColumn
        
        Private columnPRISubscriber As Global.System.Data.DataColumn
        
        Private columnCartablID As Global.System.Data.DataColumn
        
        Private columnFaxID As Global.System.Data.DataColumn
        
        Private columnPalsNumber As Global.System.Data.DataColumn
        
        Private columnPhoneBookID As Global.System.Data.DataColumn
        
        Private columnSecurityCartablId As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "OfflineCallInfo"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property lockColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlock
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property playedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnplayed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PhoneBookNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoneBookName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ServerNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnServerName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CardIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCardId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ChannelIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnChannelId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ChannelNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnChannelName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CIDTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCIDType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property HWCallColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHWCall
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SubscribersColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSubscribers
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property RingCountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRingCount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SWCallColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSWCall
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SWCidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSWCid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property GregorianSaveDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGregorianSaveDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PersianSaveDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPersianSaveDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SaveTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSaveTime
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property pathColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpath
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DayOfweekColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDayOfweek
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CommentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnComment
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property MdcColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMdc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PRICallerIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRICallerId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PRISubscriberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRISubscriber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CartablIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCartablID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property FaxIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFaxID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PalsNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPalsNumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PhoneBookIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoneBookID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SecurityCartablIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSecurityCartablId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnCallId = MyBase.Columns("CallId")
            Me.columnlock = MyBase.Columns("lock")
            Me.columnplayed = MyBase.Columns("played")
            Me.columnPhoneBookName = MyBase.Columns("PhoneBookName")
            Me.columnServerName = MyBase.Columns("ServerName")
            Me.columnCardId = MyBase.Columns("CardId")
            Me.columnChannelId = MyBase.Columns("ChannelId")
            Me.columnChannelName = MyBase.Columns("ChannelName")
            Me.columncid = MyBase.Columns("cid")
            Me.columnCIDType = MyBase.Columns("CIDType")
            Me.columnCallType = MyBase.Columns("CallType")
            Me.columnHWCall = MyBase.Columns("HWCall")
            Me.columnDuration = MyBase.Columns("Duration")
            Me.columnSubscribers = MyBase.Columns("Subscribers")
            Me.columnRingCount = MyBase.Columns("RingCount")
            Me.columnStartSaveMode = MyBase.Columns("StartSaveMode")
            Me.columnEndSaveMode = MyBase.Columns("EndSaveMode")
            Me.columnSWCall = MyBase.Columns("SWCall")
            Me.columnSWCid = MyBase.Columns("SWCid")
            Me.columnGregorianSaveDate = MyBase.Columns("GregorianSaveDate")
            Me.columnPersianSaveDate = MyBase.Columns("PersianSaveDate")
            Me.columnSaveTime = MyBase.Columns("SaveTime")
            Me.columnpath = MyBase.Columns("path")
            Me.columnDayOfweek = MyBase.Columns("DayOfweek")
            Me.columnComment = MyBase.Columns("Comment")
            Me.columnMdc = MyBase.Columns("Mdc")
            Me.columnPRICallerId = MyBase.Columns("PRICallerId")
            Me.columnPRISubscriber = MyBase.Columns("PRISubscriber")
            Me.columnCartablID = MyBase.Columns("CartablID")
            Me.columnFaxID = MyBase.Columns("FaxID")
            Me.columnPalsNumber = MyBase.Columns("PalsNumber")
            Me.columnPhoneBookID = MyBase.Columns("PhoneBookID")
            Me.columnSecurityCartablId = MyBase.Columns("SecurityCartablId")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnCallId = New Global.System.Data.DataColumn("CallId", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCallId)
            Me.columnlock = New Global.System.Data.DataColumn("lock", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlock)
            Me.columnplayed = New Global.System.Data.DataColumn("played", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnplayed)
            Me.columnPhoneBookName = New Global.System.Data.DataColumn("PhoneBookName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoneBookName)
            Me.columnServerName = New Global.System.Data.DataColumn("ServerName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnServerName)
            Me.columnCardId = New Global.System.Data.DataColumn("CardId", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCardId)
            Me.columnChannelId = New Global.System.Data.DataColumn("ChannelId", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnChannelId)
            Me.columnChannelName = New Global.System.Data.DataColumn("ChannelName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnChannelName)
            Me.columncid = New Global.System.Data.DataColumn("cid", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncid)
            Me.columnCIDType = New Global.System.Data.DataColumn("CIDType", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCIDType)
            Me.columnCallType = New Global.System.Data.DataColumn("CallType", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCallType)
            Me.columnHWCall = New Global.System.Data.DataColumn("HWCall", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHWCall)
            Me.columnDuration = New Global.System.Data.DataColumn("Duration", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration)
            Me.columnSubscribers = New Global.System.Data.DataColumn("Subscribers", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSubscribers)
            Me.columnRingCount = New Global.System.Data.DataColumn("RingCount", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRingCount)
            Me.columnStartSaveMode = New Global.System.Data.DataColumn("StartSaveMode", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStartSaveMode)
            Me.columnEndSaveMode = New Global.System.Data.DataColumn("EndSaveMode", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEndSaveMode)
            Me.columnSWCall = New Global.System.Data.DataColumn("SWCall", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSWCall)
            Me.columnSWCid = New Global.System.Data.DataColumn("SWCid", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSWCid)
            Me.columnGregorianSaveDate = New Global.System.Data.DataColumn("GregorianSaveDate", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGregorianSaveDate)
            Me.columnPersianSaveDate = New Global.System.Data.DataColumn("PersianSaveDate", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPersianSaveDate)
            Me.columnSaveTime = New Global.System.Data.DataColumn("SaveTime", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSaveTime)
            Me.columnpath = New Global.System.Data.DataColumn("path", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpath)
            Me.columnDayOfweek = New Global.System.Data.DataColumn("DayOfweek", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDayOfweek)
            Me.columnComment = New Global.System.Data.DataColumn("Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComment)
            Me.columnMdc = New Global.System.Data.DataColumn("Mdc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMdc)
            Me.columnPRICallerId = New Global.System.Data.DataColumn("PRICallerId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRICallerId)
            Me.columnPRISubscriber = New Global.System.Data.DataColumn("PRISubscriber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRISubscriber)
            Me.columnCartablID = New Global.System.Data.DataColumn("CartablID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCartablID)
            Me.columnFaxID = New Global.System.Data.DataColumn("FaxID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFaxID)
            Me.columnPalsNumber = New Global.System.Data.DataColumn("PalsNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPalsNumber)
            Me.columnPhoneBookID = New Global.System.Data.DataColumn("PhoneBookID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoneBookID)
            Me.columnSecurityCartablId = New Global.System.Data.DataColumn("SecurityCartablId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSecurityCartablId)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnCallId}, true))
            Me.columnCallId.AllowDBNull = false
            Me.columnCallId.Unique = true
            Me.columnlock.AllowDBNull = false
            Me.columnplayed.AllowDBNull = false
            Me.columnServerName.AllowDBNull = false
            Me.columnCardId.AllowDBNull = false
            Me.columnChannelId.AllowDBNull = false
            Me.columnChannelName.AllowDBNull = false
            Me.columnCIDType.AllowDBNull = false
            Me.columnCallType.AllowDBNull = false
            Me.columnDuration.AllowDBNull = false
            Me.columnStartSaveMode.AllowDBNull = false
            Me.columnEndSaveMode.AllowDBNull = false
            Me.columnGregorianSaveDate.AllowDBNull = false
            Me.columnPersianSaveDate.AllowDBNull = false
            Me.columnSaveTime.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New OfflineCallInfoRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(OfflineCallInfoRow)
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class CallCenterMessageDataTable
        Inherits Global.System.Data.TypedTableBase(Of CallCenterMessageRow)
        
        Private columnMessageID As Global.System.Data.DataColumn
        
        Private columnRawMessage As Global.System.Data.DataColumn
        
        Private columnServerName As Global.System.Data.DataColumn
        
        Private columnStartDate As Global.System.Data.DataColumn
        
        Private columnStartTime As Global.System.Data.DataColumn
        
        Private columnExt As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "CallCenterMessage"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property MessageIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMessageID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property RawMessageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRawMessage
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ServerNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnServerName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property StartDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStartDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property StartTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStartTime
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ExtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnMessageID = MyBase.Columns("MessageID")
            Me.columnRawMessage = MyBase.Columns("RawMessage")
            Me.columnServerName = MyBase.Columns("ServerName")
            Me.columnStartDate = MyBase.Columns("StartDate")
            Me.columnStartTime = MyBase.Columns("StartTime")
            Me.columnExt = MyBase.Columns("Ext")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnMessageID = New Global.System.Data.DataColumn("MessageID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMessageID)
            Me.columnRawMessage = New Global.System.Data.DataColumn("RawMessage", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRawMessage)
            Me.columnServerName = New Global.System.Data.DataColumn("ServerName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnServerName)
            Me.columnStartDate = New Global.System.Data.DataColumn("StartDate", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStartDate)
            Me.columnStartTime = New Global.System.Data.DataColumn("StartTime", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStartTime)
            Me.columnExt = New Global.System.Data.DataColumn("Ext", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExt)
            Me.columnMessageID.AllowDBNull = false
            Me.columnRawMessage.AllowDBNull = false
            Me.columnServerName.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CallCenterMessageRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CallCenterMessageRow)
        End Function
    End Class
    
End Class

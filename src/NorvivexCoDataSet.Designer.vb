Partial Public Class NorvivexCoDataSet
    Inherits Global.System.Data.DataSet
    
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
        
    End Class
    
End Class

' Declares the state of a Windows Forms user control that shows rows in a grid whose columns carry
' call and recording attributes such as caller id, duration, channel and save dates. The grid
' columns are WithEvents fields, so methods can handle their events through Handles clauses.
' ADO.NET adapter, command and connection fields, DataTables and query strings hold what is needed
' to load rows. Query text exists both as Shared fields, common to every instance, and as
' per-instance fields. Helper forms and the logging, printing and security objects stay Nothing
' until assigned.
Imports Norvivex4SFileProperties
Imports NorvivexSecurityManager
Imports NorvivexCoDataBaseManagement
Imports Norvivex4MediaPlayer
Imports Norvivex4SCallCenterInfo

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucRecordUsagesList
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each column reachable from code in the same assembly, and WithEvents means that
    ''' assigning a new column to the field moves any Handles-bound handlers from the old column to
    ''' the new one.
    ''' </summary>
    Friend WithEvents colActionType As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colAction As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CartableName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PATHDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CallIdDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ICPIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CHSYSTEMUSERNAMEDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CHUSERNAMEDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IUSERIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CHIPDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CHDATEPDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CHDATEGDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CHTIMEDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Unlike its neighbours this is a check box column, so its cells display a Boolean value as a
    ''' tick rather than as text.
    ''' </summary>
    Friend WithEvents BPROFPLAYDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents IPROJECTCDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ITYPEDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CHCOMMETDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CHCOMMENTDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LOCKDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PLAYEDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PHONEBOOKNAMEDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SERVERNAMEDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CARDIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CHANNELIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CHANNELNAMEDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CIDTYPEDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CALLTYPEDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HWCALLDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DURATIONDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SUBSCRIBERSDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RINGCOUNTDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents STARTSAVEMODEDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ENDSAVEMODEDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SWCALLDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SWCIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GREGORIANSAVEDATEDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PERSIANSAVEDATEDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SAVETIMEDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DAYOFWEEKDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COMMENTDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MDCDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PRICALLERIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PRISUBSCRIBERDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CARTABLIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FAXIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PALSNUMBERDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PHONEBOOKIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SECURITYCARTABLIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn

    Private m_sql As clsSQLConnection
    Private m_db As clsOfflineCallInfo

    ''' <summary>
    ''' Two separate DataTables keep the main rows and the cartable rows apart, and both stay
    ''' Nothing until they are created.
    ''' </summary>
    Private tb As DataTable
    Private tbCartable As DataTable
    Private oTime As String
    Private startTime As Date

    ''' <summary>
    ''' ULong counters cannot hold negative values; under VB's default overflow checking,
    ''' subtracting below zero raises an OverflowException rather than wrapping around.
    ''' </summary>
    Private nCount As ULong
    Private nCountRecord As ULong
    ''' <summary>
    ''' When SqlDataAdapter.Fill is handed a closed connection, it opens that connection for the
    ''' call and closes it again afterwards. An open connection is left open.
    ''' </summary>
    Private da As System.Data.SqlClient.SqlDataAdapter
    Private cmd As System.Data.SqlClient.SqlCommand
    Private connection As System.Data.SqlClient.SqlConnection

    Private m_properties As clsNorvivex4SFileProperties
    Private m_DBlogger As clsPlayedLog
    Public m_sc As clsSecurityCartabls
    Private m_print As clsPrint



#Region "Public Variables"

    ''' <summary>
    ''' Because these members are Shared, every instance of the control reads and writes the same
    ''' security manager and the same query text, so a change made through one control is seen by
    ''' all of them.
    ''' </summary>
    Public Shared m_uc As NorvivexSecurityManager.clsSecurityManager
    Public Shared m_sPureFillQuery As String
    Public Shared m_sPureSumQuery As String
    Public Shared m_sPureCountQuery As String
    Public Shared m_sCartableQuery As String

    ''' <summary>
    ''' Unlike the Shared strings above, these query strings belong to a single control instance, so
    ''' changing them does not affect other instances.
    ''' </summary>
    Private m_sFillQuery As String
    Private m_sSumQuery As String
    Private m_sCountQuery As String
    Private m_sCountRecord As String
    Private m_sReportQuery As String

    ''' <summary>
    ''' Defaults to False until code sets it.
    ''' </summary>
    Private m_bOnline As Boolean

    ''' <summary>
    ''' An ArrayList stores its elements as Object, so each item must be cast back to its real type
    ''' when it is read.
    ''' </summary>
    Private sMarkedCallId As ArrayList

    ''' <summary>
    ''' These public fields start at False, Nothing and 0, and any caller can change them directly
    ''' without going through a property.
    ''' </summary>
    Public bIsFarsi As Boolean
    Public bAlarmingNewRecord As Boolean
    Public strShowingElement, strColumnsWidth As String
    Public iCount As Integer

    '------------------------------------------------------------------
    Public Shared m_logger As NorvivexClientLogMgr.clsMain.clsTextLogManager
    ''' <summary>
    ''' Subscribers attach with AddHandler or a Handles clause, and the handler signature is fixed
    ''' by the FormTextChangedEventHandler and OnChangeFontEventHandler delegate types.
    ''' </summary>
    Public Event FormTextChanged As FormTextChangedEventHandler
    Private m_temDB As DataTable
    Public Event OnChangeFont As OnChangeFontEventHandler
    ''' <summary>
    ''' The array is Nothing until it is assigned, so indexing it before then throws a
    ''' NullReferenceException.
    ''' </summary>
    Private sDelimiter() As String

#End Region
    ''' <summary>
    ''' References to the helper forms stay Nothing until each form is created, so any code using
    ''' them must check for Nothing or create the form first.
    ''' </summary>
    Private m_SelOrAll As frmSelectedOrAll
    Private m_CCList As frmCallCenter
    Private m_UserReport As frmReport
    Private m_Search As frmSearch
End Class

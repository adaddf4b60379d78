' Declares the fields of a records-list user control: column menu items, archive and filter
' commands, a navigation tool strip with first, up, down and last buttons around a count box, two
' timers, a background worker, a binding source over a typed dataset, five status labels and a
' media player control. The declaration region adds ADO.NET objects, two DataTables and three
' separate query strings for filling, summing and counting.
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucRecordsList
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Declared WithEvents so Handles clauses in this class can attach to each item's events, such
    ''' as Click.
    ''' </summary>
    Friend WithEvents tsmiSubscriber As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRingCount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiStartSaveMode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEndSaveMode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSWCall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSWCid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiGregorianSaveDate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPersianSaveDate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSaveTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPath As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiWeekDay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiComment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiMDC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPalseNumber As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCartableName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnArchive As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnFilter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' A Forms timer raises Tick on the UI thread, so its handler can touch controls directly, but
    ''' a slow handler freezes the control.
    ''' </summary>
    Friend WithEvents timerLoading As System.Windows.Forms.Timer
    ''' <summary>
    ''' DoWork runs on a pool thread and must not touch controls; ProgressChanged and
    ''' RunWorkerCompleted return to the creating thread when it is the UI thread.
    ''' </summary>
    Friend WithEvents bw As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Sits between the data and bound controls, so resetting its DataSource rebinds every control
    ''' that uses it.
    ''' </summary>
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents NorvivexCoDataSet As MitaVo.NorvivexCoDataSet
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents timerOnline As System.Windows.Forms.Timer
    Friend WithEvents NorvivexMediaPlayerUC1 As Norvivex4MediaPlayer.NorvivexMediaPlayerUC
    Friend WithEvents tsbNavigator As System.Windows.Forms.ToolStrip
    Friend WithEvents btnConstantRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Holds text, so its value must be parsed before use as a number and can fail on non-numeric
    ''' input.
    ''' </summary>
    Friend WithEvents txtCount As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator

#Region "~~~~~~~~~~~~~~~~~~~~~~~~~~declaration~~~~~~~~~~~~~~~~~~~~~~~~~~~~~"
    Private m_sql As NorvivexSecurityManager.clsSQLConnection
    Private m_db As NorvivexCoDataBaseManagement.clsOfflineCallInfo

    Private tb As DataTable
    Private tbCartable As DataTable
    Private oTime As String
    Private startTime As Date
    ''' <summary>
    ''' Unsigned and checked by default in VB, so with nCount = 0 the expression nCount - 1 throws
    ''' OverflowException instead of going negative.
    ''' </summary>
    Private nCount As UInt64
    ''' <summary>
    ''' If its connection is closed, Fill opens it and closes it again. If it is already open, Fill
    ''' leaves it open.
    ''' </summary>
    Private da As SqlDataAdapter
    Private cmd As SqlCommand
    Private connection As SqlConnection
    Private m_properties As Norvivex4SFileProperties.clsNorvivex4SFileProperties

    Private m_DBlogger As NorvivexCoDataBaseManagement.clsPlayedLog
    Public m_sc As NorvivexCoDataBaseManagement.clsSecurityCartabls
    ''' <summary>
    ''' The fill, sum and count queries are separate strings, so a change to the filter in one must
    ''' be repeated in the others or the totals and list will disagree.
    ''' </summary>
    Private m_sFillQuery As String
    Private m_sSumQuery As String
    Private m_sCountQuery As String
    Private m_bOnline As Boolean
    ''' <summary>
    ''' An untyped ArrayList, so each element comes back as Object and must be converted before
    ''' comparing with a call id. New() creates it, before any use.
    ''' </summary>
    Private sMarkedCallId As ArrayList
    ''' <summary>
    ''' One As clause types both fields as Boolean, and both start False.
    ''' </summary>
    Public bIsFarsi, bAlarmingNewRecord As Boolean
    Public strShowingElement As String
    Public strColumnsWidth As String

    ''' <summary>
    ''' RaiseEvent does nothing when no handler is attached, so raising it needs no null check.
    ''' </summary>
    Public Event OnChangeFont As OnChangeFontEventHandler

    ''' <summary>
    ''' The separator of the cartable id lists ("|"), assigned in New(). Indexing it or reading
    ''' its Length before then throws.
    ''' </summary>
    Private sDelimiter() As String
    Private m_SelOrAll As frmSelectedOrAll
#End Region

End Class

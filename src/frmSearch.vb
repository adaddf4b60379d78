Imports FarsiLibrary.Win
Imports NorvivexCoDataBaseManagement
Imports Norvivex4SecurityManager

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSearch
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' DoWork runs on a thread-pool thread, so it must not touch this form's controls; results
    ''' reach the UI through ProgressChanged or RunWorkerCompleted. Calling RunWorkerAsync while
    ''' IsBusy is True throws InvalidOperationException, so a second refresh must check IsBusy or
    ''' wait for the first to finish.
    ''' </summary>
    Friend WithEvents bwRefreshContact As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' An ImageList's images are reached by index or key from controls that point at it. Inserting
    ''' or removing an image therefore shifts every later index that tree nodes or list items may be
    ''' using.
    ''' </summary>
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' A ContextMenuStrip opens on right-click only for controls whose ContextMenuStrip property
    ''' names it. Its Opening event can be cancelled, and it is the usual place to enable or hide
    ''' items for the control that was clicked.
    ''' </summary>
    Friend WithEvents cmsF As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' Because the field is declared WithEvents, each method whose Handles clause names this item's
    ''' Click runs when the item is chosen. Assigning a new object to the field moves those handlers
    ''' to the new object.
    ''' </summary>
    Friend WithEvents tmiRename As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkFOnlyFax As System.Windows.Forms.CheckBox
    Friend WithEvents gbCidType As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Radio buttons uncheck each other only when they share a parent container. CheckedChanged
    ''' fires both for the button being cleared and for the one being set, so a handler must test
    ''' Checked before it acts.
    ''' </summary>
    Friend WithEvents rbFBothCid As System.Windows.Forms.RadioButton
    Friend WithEvents rbFDTMF As System.Windows.Forms.RadioButton
    Friend WithEvents rbFFSK As System.Windows.Forms.RadioButton
    Friend WithEvents gbSaveDate As System.Windows.Forms.GroupBox
    Friend WithEvents gbContacts As System.Windows.Forms.GroupBox
    Friend WithEvents picFPchName As System.Windows.Forms.PictureBox
    Friend WithEvents btnFRefresh As System.Windows.Forms.Button
    Friend WithEvents picFchPFName As System.Windows.Forms.PictureBox
    Friend WithEvents picFCchName As System.Windows.Forms.PictureBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndex is -1 while nothing is chosen. SelectedIndexChanged also fires when code sets
    ''' the index or refills the items, not only when the user makes a choice, so a handler can run
    ''' while the form is still loading its lists.
    ''' </summary>
    Friend WithEvents cmbFCchName As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFchPFName As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFPchName As System.Windows.Forms.ComboBox
    Friend WithEvents rbFC As System.Windows.Forms.RadioButton
    Friend WithEvents rbFP As System.Windows.Forms.RadioButton
    Friend WithEvents rbFCP As System.Windows.Forms.RadioButton
    Friend WithEvents gbStartTime As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Value is a full DateTime, so a time-of-day range has to compare TimeOfDay, or the picker's
    ''' date part leaks into the comparison.
    ''' </summary>
    Friend WithEvents dFTTo As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' For a range that crosses midnight, such as From 22:00 and To 02:00, the plain test TimeOfDay
    ''' &gt;= From And TimeOfDay &lt;= To matches no time at all. Such a range needs an Or of the
    ''' two halves instead.
    ''' </summary>
    Friend WithEvents dFTFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents gbDurationAndRing As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Value is a Decimal held within Minimum and Maximum, and assigning a value outside them
    ''' throws ArgumentOutOfRangeException. Nothing in these declarations keeps a From value at or
    ''' below its To value.
    ''' </summary>
    Friend WithEvents nudFDurationTo As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudFRingTo As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudFDurationFrom As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    ''' <summary>
    ''' ValueChanged fires for values assigned by code as well as for user edits. Loading saved From
    ''' and To values one after the other can therefore run a handler while the pair is briefly out
    ''' of order.
    ''' </summary>
    Friend WithEvents nudFRingFrom As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents gbCardsAndChannels As System.Windows.Forms.GroupBox
    Friend WithEvents pnlFCard As System.Windows.Forms.Panel
    ''' <summary>
    ''' AfterCheck fires when code sets a node's Checked as well as when the user clicks. A handler
    ''' that checks child nodes re-enters itself once per child unless it tests e.Action or uses a
    ''' guard flag. Nodes must be added on the UI thread, so a worker's DoWork cannot fill this tree
    ''' directly.
    ''' </summary>
    Friend WithEvents tvFCard As System.Windows.Forms.TreeView
    Friend WithEvents gbCallType As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    ''' <summary>
    ''' Setting Checked from code raises CheckedChanged. If an "all" box's handler sets the other
    ''' boxes and their handlers set it back, the calls bounce between them unless a flag stops the
    ''' loop.
    ''' </summary>
    Friend WithEvents chkFAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkFMissed As System.Windows.Forms.CheckBox
    Friend WithEvents chkFInComming As System.Windows.Forms.CheckBox
    Friend WithEvents chkFOutComming As System.Windows.Forms.CheckBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtFPhoneNumber As System.Windows.Forms.TextBox
    Friend WithEvents gbComment As System.Windows.Forms.GroupBox
    Friend WithEvents rbFNoBlank As System.Windows.Forms.RadioButton
    Friend WithEvents rbFBlank As System.Windows.Forms.RadioButton
    Friend WithEvents txtFComment As System.Windows.Forms.TextBox
    Friend WithEvents rbFContain As System.Windows.Forms.RadioButton
    Friend WithEvents Label23 As System.Windows.Forms.Label
    ''' <summary>
    ''' One ToolTip component holds the hint text for many controls, each registered through
    ''' SetToolTip. The text is stored in this component, not in a property of the controls
    ''' themselves.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnFNewSearch As System.Windows.Forms.Button
    Friend WithEvents btnFSearch As System.Windows.Forms.Button
    Friend WithEvents rbFF As System.Windows.Forms.RadioButton
    Friend WithEvents rbFG As System.Windows.Forms.RadioButton
    Friend WithEvents pnlFF As System.Windows.Forms.Panel
    ''' <summary>
    ''' FADatePicker comes from FarsiLibrary.Win, not from System.Windows.Forms. Its members differ
    ''' from those of the DateTimePicker pair dFGDFrom and dFGDTo, so code that reads one pair
    ''' cannot simply be reused for the other.
    ''' </summary>
    Friend WithEvents dFFDTo As FarsiLibrary.Win.Controls.FADatePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents dFFDFrom As FarsiLibrary.Win.Controls.FADatePicker
    Friend WithEvents pnlFG As System.Windows.Forms.Panel
    Friend WithEvents dFGDTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dFGDFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents pnlFT As System.Windows.Forms.Panel
    Friend WithEvents gbSaveMode As System.Windows.Forms.GroupBox
    Friend WithEvents cmbFEndSaveMode As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFStartSaveMode As System.Windows.Forms.ComboBox
    Friend WithEvents lblcdStartsaveMode As System.Windows.Forms.Label
    Friend WithEvents lblcdEndSaveMode As System.Windows.Forms.Label
    Friend WithEvents gbFax As System.Windows.Forms.GroupBox
    Friend WithEvents pnlFFax As System.Windows.Forms.Panel
    Friend WithEvents nudFPageTo As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudFPageFrom As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents lblcFToOage As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbFProtocol As System.Windows.Forms.ComboBox
    Friend WithEvents gbCartabls As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Adding many ListViewItems one at a time redraws the list after each add. Wrapping the adds
    ''' in BeginUpdate and EndUpdate avoids this, and the adds must happen on the UI thread. When
    ''' CheckBoxes is on, ItemChecked also fires for items that are added already checked.
    ''' </summary>
    Friend WithEvents lvFCartables As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkFAllCartables As System.Windows.Forms.CheckBox
    Friend WithEvents chkFOnlyCartable As System.Windows.Forms.CheckBox
    Friend WithEvents chkFNoCartable As System.Windows.Forms.CheckBox
    Friend WithEvents chkFLocks As System.Windows.Forms.CheckBox
    Friend WithEvents rbFTelContains As System.Windows.Forms.RadioButton
    Friend WithEvents rbFTelPrecise As System.Windows.Forms.RadioButton
    Friend WithEvents rbFTelStartWith As System.Windows.Forms.RadioButton
    Friend WithEvents txtFSubs As System.Windows.Forms.TextBox
    Friend WithEvents lblSubs As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents txtFRef As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The same threading rule as bwRefreshContact applies: only ProgressChanged and
    ''' RunWorkerCompleted may update controls, and RunWorkerAsync must not be called while IsBusy
    ''' is True.
    ''' </summary>
    Friend WithEvents bwRefreshCards As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' The containing strip for each of these three items is set where it is added to a strip's
    ''' Items collection. Their place among these declarations says nothing about which menu holds
    ''' them.
    ''' </summary>
    Friend WithEvents SetInActiveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowInActiveCardsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetActiveCardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PicFCreator As System.Windows.Forms.PictureBox
    Friend WithEvents cmbFCreator As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFQ As System.Windows.Forms.ComboBox
    Friend WithEvents PicFQ As System.Windows.Forms.PictureBox
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    ''' <summary>
    ''' Items for a ListView must be added on the UI thread, so this worker's DoWork can only gather
    ''' data and pass it on through ReportProgress or its Result.
    ''' </summary>
    Friend WithEvents bwListView As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' Value is a Decimal, so comparing it with an Integer count needs a conversion. CInt rounds
    ''' halves to the nearest even number, so a Value of 2.5 becomes 2 and a Value of 3.5 becomes 4.
    ''' </summary>
    Friend WithEvents nudUsageSumFrom As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudUsageSumTo As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dFromUsageTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dToUsageTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblFSys As System.Windows.Forms.Label
    Friend WithEvents lblFUser As System.Windows.Forms.Label
    Friend WithEvents cmbFSys As System.Windows.Forms.ComboBox
    Friend WithEvents gbUsageType As System.Windows.Forms.GroupBox
    Friend WithEvents chkAGPlay As System.Windows.Forms.CheckBox
    Friend WithEvents chkADelete As System.Windows.Forms.CheckBox
    Friend WithEvents chkAUnLock As System.Windows.Forms.CheckBox
    Friend WithEvents chkALock As System.Windows.Forms.CheckBox
    Friend WithEvents chkAFindTarget As System.Windows.Forms.CheckBox
    Friend WithEvents chkAFax As System.Windows.Forms.CheckBox
    Friend WithEvents chkAArchive As System.Windows.Forms.CheckBox
    Friend WithEvents chkACartable As System.Windows.Forms.CheckBox
    Friend WithEvents chkASendTo As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllActionType As System.Windows.Forms.CheckBox
    Friend WithEvents chkAWPlay As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' SelectedItems and CheckedItems are separate collections. A user can check items without
    ''' selecting them, so code has to read the collection that matches how the list is meant to be
    ''' used.
    ''' </summary>
    Friend WithEvents lvFUsers As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents FromUsageDate As FarsiLibrary.Win.Controls.FADatePicker
    ''' <summary>
    ''' As with the other From and To pairs, nothing in these declarations keeps FromUsageDate at or
    ''' before ToUsageDate.
    ''' </summary>
    Friend WithEvents ToUsageDate As FarsiLibrary.Win.Controls.FADatePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkFAllUsers As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkFMarked As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Disabling a GroupBox disables every control inside it. While the box is disabled, each
    ''' child's Enabled property reads False; its own setting is kept and takes effect again once
    ''' the box is enabled.
    ''' </summary>
    Friend WithEvents gbFPlay As System.Windows.Forms.GroupBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    ''' <summary>
    ''' Starts as Nothing; code must check for that or create the form before using it.
    ''' </summary>
    Private m_resetOrsearch As frmResetOrSearch
End Class

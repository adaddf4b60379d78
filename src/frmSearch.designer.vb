Partial Class frmSearch
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearch))
        Me.bwRefreshContact = New System.ComponentModel.BackgroundWorker
        Me.gbCidType = New System.Windows.Forms.GroupBox
        Me.rbFBothCid = New System.Windows.Forms.RadioButton
        Me.rbFDTMF = New System.Windows.Forms.RadioButton
        Me.rbFFSK = New System.Windows.Forms.RadioButton
        Me.gbCartabls = New System.Windows.Forms.GroupBox
        Me.chkFLocks = New System.Windows.Forms.CheckBox
        Me.chkFNoCartable = New System.Windows.Forms.CheckBox
        Me.chkFOnlyCartable = New System.Windows.Forms.CheckBox
        Me.chkFAllCartables = New System.Windows.Forms.CheckBox
        Me.lvFCartables = New System.Windows.Forms.ListView
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.gbContacts = New System.Windows.Forms.GroupBox
        Me.rbFC = New System.Windows.Forms.RadioButton
        Me.btnFRefresh = New System.Windows.Forms.Button
        Me.picFPchName = New System.Windows.Forms.PictureBox
        Me.rbFP = New System.Windows.Forms.RadioButton
        Me.rbFCP = New System.Windows.Forms.RadioButton
        Me.picFchPFName = New System.Windows.Forms.PictureBox
        Me.PicFQ = New System.Windows.Forms.PictureBox
        Me.PicFCreator = New System.Windows.Forms.PictureBox
        Me.picFCchName = New System.Windows.Forms.PictureBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.cmbFQ = New System.Windows.Forms.ComboBox
        Me.cmbFCreator = New System.Windows.Forms.ComboBox
        Me.cmbFCchName = New System.Windows.Forms.ComboBox
        Me.cmbFchPFName = New System.Windows.Forms.ComboBox
        Me.cmbFPchName = New System.Windows.Forms.ComboBox
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.gbStartTime = New System.Windows.Forms.GroupBox
        Me.pnlFT = New System.Windows.Forms.Panel
        Me.dFTFrom = New System.Windows.Forms.DateTimePicker
        Me.Label16 = New System.Windows.Forms.Label
        Me.dFTTo = New System.Windows.Forms.DateTimePicker
        Me.Label15 = New System.Windows.Forms.Label
        Me.gbFax = New System.Windows.Forms.GroupBox
        Me.chkFOnlyFax = New System.Windows.Forms.CheckBox
        Me.pnlFFax = New System.Windows.Forms.Panel
        Me.nudFPageTo = New System.Windows.Forms.NumericUpDown
        Me.nudFPageFrom = New System.Windows.Forms.NumericUpDown
        Me.Label56 = New System.Windows.Forms.Label
        Me.lblcFToOage = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbFProtocol = New System.Windows.Forms.ComboBox
        Me.gbSaveMode = New System.Windows.Forms.GroupBox
        Me.cmbFEndSaveMode = New System.Windows.Forms.ComboBox
        Me.cmbFStartSaveMode = New System.Windows.Forms.ComboBox
        Me.lblcdStartsaveMode = New System.Windows.Forms.Label
        Me.lblcdEndSaveMode = New System.Windows.Forms.Label
        Me.btnFNewSearch = New System.Windows.Forms.Button
        Me.btnFSearch = New System.Windows.Forms.Button
        Me.gbSaveDate = New System.Windows.Forms.GroupBox
        Me.rbFG = New System.Windows.Forms.RadioButton
        Me.pnlFG = New System.Windows.Forms.Panel
        Me.dFGDTo = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.dFGDFrom = New System.Windows.Forms.DateTimePicker
        Me.rbFF = New System.Windows.Forms.RadioButton
        Me.pnlFF = New System.Windows.Forms.Panel
        Me.dFFDTo = New FarsiLibrary.Win.Controls.FADatePicker
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.dFFDFrom = New FarsiLibrary.Win.Controls.FADatePicker
        Me.gbDurationAndRing = New System.Windows.Forms.GroupBox
        Me.nudFDurationTo = New System.Windows.Forms.NumericUpDown
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.nudFRingTo = New System.Windows.Forms.NumericUpDown
        Me.nudFDurationFrom = New System.Windows.Forms.NumericUpDown
        Me.Label20 = New System.Windows.Forms.Label
        Me.nudFRingFrom = New System.Windows.Forms.NumericUpDown
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.gbCardsAndChannels = New System.Windows.Forms.GroupBox
        Me.pnlFCard = New System.Windows.Forms.Panel
        Me.tvFCard = New System.Windows.Forms.TreeView
        Me.cmsF = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tmiRename = New System.Windows.Forms.ToolStripMenuItem
        Me.SetInActiveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetActiveCardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowInActiveCardsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Label23 = New System.Windows.Forms.Label
        Me.gbCallType = New System.Windows.Forms.GroupBox
        Me.rbFTelStartWith = New System.Windows.Forms.RadioButton
        Me.rbFTelContains = New System.Windows.Forms.RadioButton
        Me.rbFTelPrecise = New System.Windows.Forms.RadioButton
        Me.Label24 = New System.Windows.Forms.Label
        Me.chkFAll = New System.Windows.Forms.CheckBox
        Me.chkFMissed = New System.Windows.Forms.CheckBox
        Me.chkFInComming = New System.Windows.Forms.CheckBox
        Me.chkFOutComming = New System.Windows.Forms.CheckBox
        Me.Label74 = New System.Windows.Forms.Label
        Me.lblSubs = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtFRef = New System.Windows.Forms.TextBox
        Me.txtFSubs = New System.Windows.Forms.TextBox
        Me.txtFPhoneNumber = New System.Windows.Forms.TextBox
        Me.gbComment = New System.Windows.Forms.GroupBox
        Me.rbFNoBlank = New System.Windows.Forms.RadioButton
        Me.rbFBlank = New System.Windows.Forms.RadioButton
        Me.txtFComment = New System.Windows.Forms.TextBox
        Me.rbFContain = New System.Windows.Forms.RadioButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.bwRefreshCards = New System.ComponentModel.BackgroundWorker
        Me.bwListView = New System.ComponentModel.BackgroundWorker
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.nudUsageSumFrom = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.nudUsageSumTo = New System.Windows.Forms.NumericUpDown
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.dFromUsageTime = New System.Windows.Forms.DateTimePicker
        Me.dToUsageTime = New System.Windows.Forms.DateTimePicker
        Me.Label26 = New System.Windows.Forms.Label
        Me.lblFSys = New System.Windows.Forms.Label
        Me.lblFUser = New System.Windows.Forms.Label
        Me.cmbFSys = New System.Windows.Forms.ComboBox
        Me.gbUsageType = New System.Windows.Forms.GroupBox
        Me.chkAGPlay = New System.Windows.Forms.CheckBox
        Me.chkADelete = New System.Windows.Forms.CheckBox
        Me.chkAUnLock = New System.Windows.Forms.CheckBox
        Me.chkALock = New System.Windows.Forms.CheckBox
        Me.chkAFindTarget = New System.Windows.Forms.CheckBox
        Me.chkAFax = New System.Windows.Forms.CheckBox
        Me.chkAArchive = New System.Windows.Forms.CheckBox
        Me.chkACartable = New System.Windows.Forms.CheckBox
        Me.chkASendTo = New System.Windows.Forms.CheckBox
        Me.chkAllActionType = New System.Windows.Forms.CheckBox
        Me.chkAWPlay = New System.Windows.Forms.CheckBox
        Me.lvFUsers = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.FromUsageDate = New FarsiLibrary.Win.Controls.FADatePicker
        Me.ToUsageDate = New FarsiLibrary.Win.Controls.FADatePicker
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkFAllUsers = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.chkFMarked = New System.Windows.Forms.CheckBox
        Me.gbFPlay = New System.Windows.Forms.GroupBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.gbCidType.SuspendLayout()
        Me.gbCartabls.SuspendLayout()
        Me.gbContacts.SuspendLayout()
        CType(Me.picFPchName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFchPFName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFQ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFCreator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFCchName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbStartTime.SuspendLayout()
        Me.pnlFT.SuspendLayout()
        Me.gbFax.SuspendLayout()
        Me.pnlFFax.SuspendLayout()
        CType(Me.nudFPageTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFPageFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSaveMode.SuspendLayout()
        Me.gbSaveDate.SuspendLayout()
        Me.pnlFG.SuspendLayout()
        Me.pnlFF.SuspendLayout()
        Me.gbDurationAndRing.SuspendLayout()
        CType(Me.nudFDurationTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFRingTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFDurationFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFRingFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbCardsAndChannels.SuspendLayout()
        Me.pnlFCard.SuspendLayout()
        Me.cmsF.SuspendLayout()
        Me.gbCallType.SuspendLayout()
        Me.gbComment.SuspendLayout()
        CType(Me.nudUsageSumFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUsageSumTo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.gbUsageType.SuspendLayout()
        Me.gbFPlay.SuspendLayout()
        Me.SuspendLayout()
        '
        'bwRefreshContact
        '
        Me.bwRefreshContact.WorkerSupportsCancellation = True
        '
        'gbCidType
        '
        Me.gbCidType.Controls.Add(Me.rbFBothCid)
        Me.gbCidType.Controls.Add(Me.rbFDTMF)
        Me.gbCidType.Controls.Add(Me.rbFFSK)
        Me.gbCidType.Location = New System.Drawing.Point(5, 451)
        Me.gbCidType.Name = "gbCidType"
        Me.gbCidType.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.gbCidType.Size = New System.Drawing.Size(218, 35)
        Me.gbCidType.TabIndex = 7
        Me.gbCidType.TabStop = False
        Me.gbCidType.Text = "نوع CID"
        '
        'rbFBothCid
        '
        Me.rbFBothCid.AutoSize = True
        Me.rbFBothCid.Checked = True
        Me.rbFBothCid.Location = New System.Drawing.Point(113, 12)
        Me.rbFBothCid.Name = "rbFBothCid"
        Me.rbFBothCid.Size = New System.Drawing.Size(51, 17)
        Me.rbFBothCid.TabIndex = 0
        Me.rbFBothCid.TabStop = True
        Me.rbFBothCid.Text = "هر دو"
        Me.rbFBothCid.UseVisualStyleBackColor = True
        '
        'rbFDTMF
        '
        Me.rbFDTMF.AutoSize = True
        Me.rbFDTMF.Location = New System.Drawing.Point(11, 12)
        Me.rbFDTMF.Name = "rbFDTMF"
        Me.rbFDTMF.Size = New System.Drawing.Size(52, 17)
        Me.rbFDTMF.TabIndex = 2
        Me.rbFDTMF.Text = "DTMF"
        Me.rbFDTMF.UseVisualStyleBackColor = True
        '
        'rbFFSK
        '
        Me.rbFFSK.AutoSize = True
        Me.rbFFSK.Location = New System.Drawing.Point(64, 12)
        Me.rbFFSK.Name = "rbFFSK"
        Me.rbFFSK.Size = New System.Drawing.Size(43, 17)
        Me.rbFFSK.TabIndex = 1
        Me.rbFFSK.Text = "FSK"
        Me.rbFFSK.UseVisualStyleBackColor = True
        '
        'gbCartabls
        '
        Me.gbCartabls.Controls.Add(Me.chkFLocks)
        Me.gbCartabls.Controls.Add(Me.chkFNoCartable)
        Me.gbCartabls.Controls.Add(Me.chkFOnlyCartable)
        Me.gbCartabls.Controls.Add(Me.chkFAllCartables)
        Me.gbCartabls.Controls.Add(Me.lvFCartables)
        Me.gbCartabls.Location = New System.Drawing.Point(490, 320)
        Me.gbCartabls.Name = "gbCartabls"
        Me.gbCartabls.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.gbCartabls.Size = New System.Drawing.Size(257, 112)
        Me.gbCartabls.TabIndex = 12
        Me.gbCartabls.TabStop = False
        Me.gbCartabls.Text = "کارتابلها"
        '
        'chkFLocks
        '
        Me.chkFLocks.AutoSize = True
        Me.chkFLocks.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkFLocks.ForeColor = System.Drawing.Color.DarkRed
        Me.chkFLocks.Location = New System.Drawing.Point(136, 90)
        Me.chkFLocks.Name = "chkFLocks"
        Me.chkFLocks.Size = New System.Drawing.Size(114, 17)
        Me.chkFLocks.TabIndex = 4
        Me.chkFLocks.Text = "فقط قفل شده ها"
        Me.chkFLocks.UseVisualStyleBackColor = True
        '
        'chkFNoCartable
        '
        Me.chkFNoCartable.AutoSize = True
        Me.chkFNoCartable.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkFNoCartable.ForeColor = System.Drawing.Color.DarkRed
        Me.chkFNoCartable.Location = New System.Drawing.Point(54, 13)
        Me.chkFNoCartable.Name = "chkFNoCartable"
        Me.chkFNoCartable.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkFNoCartable.Size = New System.Drawing.Size(102, 17)
        Me.chkFNoCartable.TabIndex = 1
        Me.chkFNoCartable.Text = "خارج از کارتابل"
        Me.chkFNoCartable.UseVisualStyleBackColor = True
        '
        'chkFOnlyCartable
        '
        Me.chkFOnlyCartable.AutoSize = True
        Me.chkFOnlyCartable.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkFOnlyCartable.ForeColor = System.Drawing.Color.DarkRed
        Me.chkFOnlyCartable.Location = New System.Drawing.Point(156, 13)
        Me.chkFOnlyCartable.Name = "chkFOnlyCartable"
        Me.chkFOnlyCartable.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkFOnlyCartable.Size = New System.Drawing.Size(91, 17)
        Me.chkFOnlyCartable.TabIndex = 0
        Me.chkFOnlyCartable.Text = "فقط کارتابلها"
        Me.chkFOnlyCartable.UseVisualStyleBackColor = True
        '
        'chkFAllCartables
        '
        Me.chkFAllCartables.AutoSize = True
        Me.chkFAllCartables.Enabled = False
        Me.chkFAllCartables.Location = New System.Drawing.Point(5, 16)
        Me.chkFAllCartables.Name = "chkFAllCartables"
        Me.chkFAllCartables.Size = New System.Drawing.Size(50, 17)
        Me.chkFAllCartables.TabIndex = 2
        Me.chkFAllCartables.Text = "همه "
        Me.chkFAllCartables.UseVisualStyleBackColor = True
        '
        'lvFCartables
        '
        Me.lvFCartables.CheckBoxes = True
        Me.lvFCartables.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.lvFCartables.Enabled = False
        Me.lvFCartables.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvFCartables.Location = New System.Drawing.Point(5, 36)
        Me.lvFCartables.Name = "lvFCartables"
        Me.lvFCartables.Size = New System.Drawing.Size(245, 50)
        Me.lvFCartables.TabIndex = 3
        Me.lvFCartables.UseCompatibleStateImageBehavior = False
        Me.lvFCartables.View = System.Windows.Forms.View.List
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Width = 150
        '
        'gbContacts
        '
        Me.gbContacts.Controls.Add(Me.rbFC)
        Me.gbContacts.Controls.Add(Me.btnFRefresh)
        Me.gbContacts.Controls.Add(Me.picFPchName)
        Me.gbContacts.Controls.Add(Me.rbFP)
        Me.gbContacts.Controls.Add(Me.rbFCP)
        Me.gbContacts.Controls.Add(Me.picFchPFName)
        Me.gbContacts.Controls.Add(Me.PicFQ)
        Me.gbContacts.Controls.Add(Me.PicFCreator)
        Me.gbContacts.Controls.Add(Me.picFCchName)
        Me.gbContacts.Controls.Add(Me.Label12)
        Me.gbContacts.Controls.Add(Me.Label78)
        Me.gbContacts.Controls.Add(Me.Label77)
        Me.gbContacts.Controls.Add(Me.Label13)
        Me.gbContacts.Controls.Add(Me.Label14)
        Me.gbContacts.Controls.Add(Me.cmbFQ)
        Me.gbContacts.Controls.Add(Me.cmbFCreator)
        Me.gbContacts.Controls.Add(Me.cmbFCchName)
        Me.gbContacts.Controls.Add(Me.cmbFchPFName)
        Me.gbContacts.Controls.Add(Me.cmbFPchName)
        Me.gbContacts.Location = New System.Drawing.Point(3, 257)
        Me.gbContacts.Margin = New System.Windows.Forms.Padding(2)
        Me.gbContacts.Name = "gbContacts"
        Me.gbContacts.Padding = New System.Windows.Forms.Padding(2)
        Me.gbContacts.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.gbContacts.Size = New System.Drawing.Size(219, 188)
        Me.gbContacts.TabIndex = 6
        Me.gbContacts.TabStop = False
        Me.gbContacts.Text = "شرکتها و افراد"
        '
        'rbFC
        '
        Me.rbFC.AutoSize = True
        Me.rbFC.Location = New System.Drawing.Point(101, 17)
        Me.rbFC.Margin = New System.Windows.Forms.Padding(2)
        Me.rbFC.Name = "rbFC"
        Me.rbFC.Size = New System.Drawing.Size(56, 17)
        Me.rbFC.TabIndex = 1
        Me.rbFC.Text = "شرکت"
        Me.rbFC.UseVisualStyleBackColor = True
        '
        'btnFRefresh
        '
        Me.btnFRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFRefresh.Location = New System.Drawing.Point(144, 35)
        Me.btnFRefresh.Name = "btnFRefresh"
        Me.btnFRefresh.Size = New System.Drawing.Size(66, 22)
        Me.btnFRefresh.TabIndex = 3
        Me.btnFRefresh.Text = "بازیابی"
        Me.btnFRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFRefresh.UseVisualStyleBackColor = True
        '
        'picFPchName
        '
        Me.picFPchName.Location = New System.Drawing.Point(6, 85)
        Me.picFPchName.Name = "picFPchName"
        Me.picFPchName.Size = New System.Drawing.Size(29, 24)
        Me.picFPchName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picFPchName.TabIndex = 22
        Me.picFPchName.TabStop = False
        Me.picFPchName.Visible = False
        '
        'rbFP
        '
        Me.rbFP.AutoSize = True
        Me.rbFP.Location = New System.Drawing.Point(46, 18)
        Me.rbFP.Margin = New System.Windows.Forms.Padding(2)
        Me.rbFP.Name = "rbFP"
        Me.rbFP.Size = New System.Drawing.Size(56, 17)
        Me.rbFP.TabIndex = 2
        Me.rbFP.Text = "شخص"
        Me.rbFP.UseVisualStyleBackColor = True
        '
        'rbFCP
        '
        Me.rbFCP.AutoSize = True
        Me.rbFCP.Checked = True
        Me.rbFCP.Location = New System.Drawing.Point(156, 17)
        Me.rbFCP.Margin = New System.Windows.Forms.Padding(2)
        Me.rbFCP.Name = "rbFCP"
        Me.rbFCP.Size = New System.Drawing.Size(51, 17)
        Me.rbFCP.TabIndex = 0
        Me.rbFCP.TabStop = True
        Me.rbFCP.Text = "هر دو"
        Me.rbFCP.UseVisualStyleBackColor = True
        '
        'picFchPFName
        '
        Me.picFchPFName.Location = New System.Drawing.Point(6, 59)
        Me.picFchPFName.Name = "picFchPFName"
        Me.picFchPFName.Size = New System.Drawing.Size(29, 24)
        Me.picFchPFName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picFchPFName.TabIndex = 21
        Me.picFchPFName.TabStop = False
        Me.picFchPFName.Visible = False
        '
        'PicFQ
        '
        Me.PicFQ.Location = New System.Drawing.Point(5, 159)
        Me.PicFQ.Name = "PicFQ"
        Me.PicFQ.Size = New System.Drawing.Size(29, 24)
        Me.PicFQ.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicFQ.TabIndex = 23
        Me.PicFQ.TabStop = False
        Me.PicFQ.Visible = False
        '
        'PicFCreator
        '
        Me.PicFCreator.Location = New System.Drawing.Point(5, 135)
        Me.PicFCreator.Name = "PicFCreator"
        Me.PicFCreator.Size = New System.Drawing.Size(29, 24)
        Me.PicFCreator.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicFCreator.TabIndex = 23
        Me.PicFCreator.TabStop = False
        Me.PicFCreator.Visible = False
        '
        'picFCchName
        '
        Me.picFCchName.Location = New System.Drawing.Point(5, 110)
        Me.picFCchName.Name = "picFCchName"
        Me.picFCchName.Size = New System.Drawing.Size(29, 24)
        Me.picFCchName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picFCchName.TabIndex = 23
        Me.picFCchName.TabStop = False
        Me.picFCchName.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(144, 87)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(69, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "نام خانوادگی:"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(130, 162)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(83, 13)
        Me.Label78.TabIndex = 12
        Me.Label78.Text = "مالکیت مشتری:"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(154, 136)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(59, 13)
        Me.Label77.TabIndex = 10
        Me.Label77.Text = "ایجاد کننده:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(155, 111)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(58, 13)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "نام شرکت:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(189, 64)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(24, 13)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "نام:"
        '
        'cmbFQ
        '
        Me.cmbFQ.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbFQ.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbFQ.DisplayMember = "NickName"
        Me.cmbFQ.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cmbFQ.FormattingEnabled = True
        Me.cmbFQ.Location = New System.Drawing.Point(6, 158)
        Me.cmbFQ.Name = "cmbFQ"
        Me.cmbFQ.Size = New System.Drawing.Size(121, 21)
        Me.cmbFQ.TabIndex = 13
        Me.cmbFQ.ValueMember = "Id"
        '
        'cmbFCreator
        '
        Me.cmbFCreator.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbFCreator.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbFCreator.DisplayMember = "NickName"
        Me.cmbFCreator.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cmbFCreator.FormattingEnabled = True
        Me.cmbFCreator.Location = New System.Drawing.Point(5, 133)
        Me.cmbFCreator.Name = "cmbFCreator"
        Me.cmbFCreator.Size = New System.Drawing.Size(121, 21)
        Me.cmbFCreator.TabIndex = 11
        Me.cmbFCreator.ValueMember = "Id"
        '
        'cmbFCchName
        '
        Me.cmbFCchName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbFCchName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbFCchName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cmbFCchName.FormattingEnabled = True
        Me.cmbFCchName.Location = New System.Drawing.Point(5, 108)
        Me.cmbFCchName.Name = "cmbFCchName"
        Me.cmbFCchName.Size = New System.Drawing.Size(121, 21)
        Me.cmbFCchName.TabIndex = 9
        '
        'cmbFchPFName
        '
        Me.cmbFchPFName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbFchPFName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbFchPFName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cmbFchPFName.FormattingEnabled = True
        Me.cmbFchPFName.Location = New System.Drawing.Point(6, 61)
        Me.cmbFchPFName.Name = "cmbFchPFName"
        Me.cmbFchPFName.Size = New System.Drawing.Size(121, 21)
        Me.cmbFchPFName.TabIndex = 5
        '
        'cmbFPchName
        '
        Me.cmbFPchName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbFPchName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbFPchName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cmbFPchName.FormattingEnabled = True
        Me.cmbFPchName.Location = New System.Drawing.Point(5, 84)
        Me.cmbFPchName.Name = "cmbFPchName"
        Me.cmbFPchName.Size = New System.Drawing.Size(121, 21)
        Me.cmbFPchName.TabIndex = 7
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "Explorer 001.ico")
        Me.ImageList2.Images.SetKeyName(1, "Shell32 009.ico")
        Me.ImageList2.Images.SetKeyName(2, "Scarddlg 004.ico")
        Me.ImageList2.Images.SetKeyName(3, "Shell32  112.ico")
        '
        'gbStartTime
        '
        Me.gbStartTime.Controls.Add(Me.pnlFT)
        Me.gbStartTime.Location = New System.Drawing.Point(545, 157)
        Me.gbStartTime.Name = "gbStartTime"
        Me.gbStartTime.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.gbStartTime.Size = New System.Drawing.Size(202, 88)
        Me.gbStartTime.TabIndex = 1
        Me.gbStartTime.TabStop = False
        Me.gbStartTime.Text = "زمان شروع ضبط"
        '
        'pnlFT
        '
        Me.pnlFT.Controls.Add(Me.dFTFrom)
        Me.pnlFT.Controls.Add(Me.Label16)
        Me.pnlFT.Controls.Add(Me.dFTTo)
        Me.pnlFT.Controls.Add(Me.Label15)
        Me.pnlFT.Location = New System.Drawing.Point(6, 15)
        Me.pnlFT.Name = "pnlFT"
        Me.pnlFT.Size = New System.Drawing.Size(182, 59)
        Me.pnlFT.TabIndex = 0
        '
        'dFTFrom
        '
        Me.dFTFrom.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dFTFrom.Location = New System.Drawing.Point(8, 4)
        Me.dFTFrom.Name = "dFTFrom"
        Me.dFTFrom.RightToLeftLayout = True
        Me.dFTFrom.ShowUpDown = True
        Me.dFTFrom.Size = New System.Drawing.Size(136, 21)
        Me.dFTFrom.TabIndex = 1
        Me.dFTFrom.Value = New Date(2008, 2, 26, 0, 0, 0, 0)
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Enabled = False
        Me.Label16.Location = New System.Drawing.Point(151, 36)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(13, 13)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "تا"
        '
        'dFTTo
        '
        Me.dFTTo.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dFTTo.Location = New System.Drawing.Point(8, 32)
        Me.dFTTo.Name = "dFTTo"
        Me.dFTTo.RightToLeftLayout = True
        Me.dFTTo.ShowUpDown = True
        Me.dFTTo.Size = New System.Drawing.Size(136, 21)
        Me.dFTTo.TabIndex = 3
        Me.dFTTo.Value = New Date(2008, 2, 26, 12, 59, 0, 0)
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Enabled = False
        Me.Label15.Location = New System.Drawing.Point(150, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(14, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "از"
        '
        'gbFax
        '
        Me.gbFax.Controls.Add(Me.chkFOnlyFax)
        Me.gbFax.Controls.Add(Me.pnlFFax)
        Me.gbFax.Location = New System.Drawing.Point(490, 244)
        Me.gbFax.Name = "gbFax"
        Me.gbFax.Size = New System.Drawing.Size(257, 77)
        Me.gbFax.TabIndex = 11
        Me.gbFax.TabStop = False
        '
        'chkFOnlyFax
        '
        Me.chkFOnlyFax.AutoSize = True
        Me.chkFOnlyFax.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkFOnlyFax.ForeColor = System.Drawing.Color.DarkRed
        Me.chkFOnlyFax.Location = New System.Drawing.Point(183, 6)
        Me.chkFOnlyFax.Name = "chkFOnlyFax"
        Me.chkFOnlyFax.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkFOnlyFax.Size = New System.Drawing.Size(95, 17)
        Me.chkFOnlyFax.TabIndex = 0
        Me.chkFOnlyFax.Text = "فقط فکس ها"
        Me.chkFOnlyFax.UseVisualStyleBackColor = True
        '
        'pnlFFax
        '
        Me.pnlFFax.Controls.Add(Me.nudFPageTo)
        Me.pnlFFax.Controls.Add(Me.nudFPageFrom)
        Me.pnlFFax.Controls.Add(Me.Label56)
        Me.pnlFFax.Controls.Add(Me.lblcFToOage)
        Me.pnlFFax.Controls.Add(Me.Label2)
        Me.pnlFFax.Controls.Add(Me.Label3)
        Me.pnlFFax.Controls.Add(Me.cmbFProtocol)
        Me.pnlFFax.Enabled = False
        Me.pnlFFax.Location = New System.Drawing.Point(2, 15)
        Me.pnlFFax.Name = "pnlFFax"
        Me.pnlFFax.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.pnlFFax.Size = New System.Drawing.Size(251, 56)
        Me.pnlFFax.TabIndex = 1
        '
        'nudFPageTo
        '
        Me.nudFPageTo.Location = New System.Drawing.Point(5, 9)
        Me.nudFPageTo.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nudFPageTo.Name = "nudFPageTo"
        Me.nudFPageTo.Size = New System.Drawing.Size(45, 21)
        Me.nudFPageTo.TabIndex = 5
        Me.nudFPageTo.Value = New Decimal(New Integer() {999, 0, 0, 0})
        '
        'nudFPageFrom
        '
        Me.nudFPageFrom.Location = New System.Drawing.Point(94, 9)
        Me.nudFPageFrom.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nudFPageFrom.Name = "nudFPageFrom"
        Me.nudFPageFrom.Size = New System.Drawing.Size(48, 21)
        Me.nudFPageFrom.TabIndex = 2
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(148, 11)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(18, 13)
        Me.Label56.TabIndex = 1
        Me.Label56.Text = "از:"
        '
        'lblcFToOage
        '
        Me.lblcFToOage.AutoSize = True
        Me.lblcFToOage.Location = New System.Drawing.Point(54, 13)
        Me.lblcFToOage.Name = "lblcFToOage"
        Me.lblcFToOage.Size = New System.Drawing.Size(17, 13)
        Me.lblcFToOage.TabIndex = 3
        Me.lblcFToOage.Text = "تا:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(152, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "پروتکل:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(173, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "تعداد صفحات :"
        '
        'cmbFProtocol
        '
        Me.cmbFProtocol.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbFProtocol.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbFProtocol.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cmbFProtocol.FormattingEnabled = True
        Me.cmbFProtocol.Items.AddRange(New Object() {"All", "V.27ter @12000", "V.17 @14400", "V.17 @7200", "V.17 @9600", "V.27 @2400", "V.27 @4800", "V.29 @7200", "V.29 @9600", "V.33 @12000", "V.33 @14400"})
        Me.cmbFProtocol.Location = New System.Drawing.Point(5, 31)
        Me.cmbFProtocol.Name = "cmbFProtocol"
        Me.cmbFProtocol.Size = New System.Drawing.Size(137, 21)
        Me.cmbFProtocol.TabIndex = 0
        '
        'gbSaveMode
        '
        Me.gbSaveMode.Controls.Add(Me.cmbFEndSaveMode)
        Me.gbSaveMode.Controls.Add(Me.cmbFStartSaveMode)
        Me.gbSaveMode.Controls.Add(Me.lblcdStartsaveMode)
        Me.gbSaveMode.Controls.Add(Me.lblcdEndSaveMode)
        Me.gbSaveMode.Location = New System.Drawing.Point(5, 492)
        Me.gbSaveMode.Name = "gbSaveMode"
        Me.gbSaveMode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.gbSaveMode.Size = New System.Drawing.Size(218, 65)
        Me.gbSaveMode.TabIndex = 8
        Me.gbSaveMode.TabStop = False
        Me.gbSaveMode.Text = "نوع ضبط"
        '
        'cmbFEndSaveMode
        '
        Me.cmbFEndSaveMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFEndSaveMode.FormattingEnabled = True
        Me.cmbFEndSaveMode.Items.AddRange(New Object() {"ManualSave", "Scheduling", "Signalling", "VOX", "Ring", "CID", "UNKNOWN", "All"})
        Me.cmbFEndSaveMode.Location = New System.Drawing.Point(6, 39)
        Me.cmbFEndSaveMode.Name = "cmbFEndSaveMode"
        Me.cmbFEndSaveMode.Size = New System.Drawing.Size(90, 21)
        Me.cmbFEndSaveMode.TabIndex = 3
        '
        'cmbFStartSaveMode
        '
        Me.cmbFStartSaveMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFStartSaveMode.FormattingEnabled = True
        Me.cmbFStartSaveMode.Items.AddRange(New Object() {"ManualSave", "Scheduling", "Signalling", "VOX", "Ring", "CID", "UNKNOWN", "All"})
        Me.cmbFStartSaveMode.Location = New System.Drawing.Point(6, 12)
        Me.cmbFStartSaveMode.Name = "cmbFStartSaveMode"
        Me.cmbFStartSaveMode.Size = New System.Drawing.Size(90, 21)
        Me.cmbFStartSaveMode.TabIndex = 1
        '
        'lblcdStartsaveMode
        '
        Me.lblcdStartsaveMode.AutoSize = True
        Me.lblcdStartsaveMode.Location = New System.Drawing.Point(100, 16)
        Me.lblcdStartsaveMode.Name = "lblcdStartsaveMode"
        Me.lblcdStartsaveMode.Size = New System.Drawing.Size(55, 13)
        Me.lblcdStartsaveMode.TabIndex = 0
        Me.lblcdStartsaveMode.Text = "آغاز:"
        '
        'lblcdEndSaveMode
        '
        Me.lblcdEndSaveMode.AutoSize = True
        Me.lblcdEndSaveMode.Location = New System.Drawing.Point(101, 43)
        Me.lblcdEndSaveMode.Name = "lblcdEndSaveMode"
        Me.lblcdEndSaveMode.Size = New System.Drawing.Size(54, 13)
        Me.lblcdEndSaveMode.TabIndex = 2
        Me.lblcdEndSaveMode.Text = "پایان ضبط:"
        '
        'btnFNewSearch
        '
        Me.btnFNewSearch.BackColor = System.Drawing.SystemColors.Control
        Me.btnFNewSearch.Location = New System.Drawing.Point(572, 534)
        Me.btnFNewSearch.Name = "btnFNewSearch"
        Me.btnFNewSearch.Size = New System.Drawing.Size(92, 23)
        Me.btnFNewSearch.TabIndex = 0
        Me.btnFNewSearch.Text = "جستجوی جدید"
        Me.btnFNewSearch.UseVisualStyleBackColor = False
        '
        'btnFSearch
        '
        Me.btnFSearch.BackColor = System.Drawing.SystemColors.Control
        Me.btnFSearch.Location = New System.Drawing.Point(670, 534)
        Me.btnFSearch.Name = "btnFSearch"
        Me.btnFSearch.Size = New System.Drawing.Size(75, 23)
        Me.btnFSearch.TabIndex = 14
        Me.btnFSearch.Text = "جستجو"
        Me.btnFSearch.UseVisualStyleBackColor = False
        '
        'gbSaveDate
        '
        Me.gbSaveDate.Controls.Add(Me.rbFG)
        Me.gbSaveDate.Controls.Add(Me.pnlFG)
        Me.gbSaveDate.Controls.Add(Me.rbFF)
        Me.gbSaveDate.Controls.Add(Me.pnlFF)
        Me.gbSaveDate.Location = New System.Drawing.Point(545, 1)
        Me.gbSaveDate.Name = "gbSaveDate"
        Me.gbSaveDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.gbSaveDate.Size = New System.Drawing.Size(202, 156)
        Me.gbSaveDate.TabIndex = 0
        Me.gbSaveDate.TabStop = False
        Me.gbSaveDate.Text = "تاریخ ضبط"
        '
        'rbFG
        '
        Me.rbFG.AutoSize = True
        Me.rbFG.Location = New System.Drawing.Point(131, 84)
        Me.rbFG.Name = "rbFG"
        Me.rbFG.Size = New System.Drawing.Size(58, 17)
        Me.rbFG.TabIndex = 2
        Me.rbFG.TabStop = True
        Me.rbFG.Text = "میلادی"
        Me.rbFG.UseVisualStyleBackColor = True
        '
        'pnlFG
        '
        Me.pnlFG.Controls.Add(Me.dFGDTo)
        Me.pnlFG.Controls.Add(Me.Label4)
        Me.pnlFG.Controls.Add(Me.Label9)
        Me.pnlFG.Controls.Add(Me.dFGDFrom)
        Me.pnlFG.Enabled = False
        Me.pnlFG.Location = New System.Drawing.Point(11, 92)
        Me.pnlFG.Name = "pnlFG"
        Me.pnlFG.Size = New System.Drawing.Size(182, 61)
        Me.pnlFG.TabIndex = 3
        '
        'dFGDTo
        '
        Me.dFGDTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dFGDTo.Location = New System.Drawing.Point(6, 33)
        Me.dFGDTo.Name = "dFGDTo"
        Me.dFGDTo.Size = New System.Drawing.Size(134, 21)
        Me.dFGDTo.TabIndex = 3
        Me.dFGDTo.Value = New Date(9998, 12, 31, 0, 0, 0, 0)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(146, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "از:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(147, 37)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(17, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "تا:"
        '
        'dFGDFrom
        '
        Me.dFGDFrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dFGDFrom.Location = New System.Drawing.Point(6, 6)
        Me.dFGDFrom.Name = "dFGDFrom"
        Me.dFGDFrom.Size = New System.Drawing.Size(134, 21)
        Me.dFGDFrom.TabIndex = 1
        Me.dFGDFrom.Value = New Date(1995, 1, 1, 0, 0, 0, 0)
        '
        'rbFF
        '
        Me.rbFF.AutoSize = True
        Me.rbFF.Checked = True
        Me.rbFF.Location = New System.Drawing.Point(90, 14)
        Me.rbFF.Name = "rbFF"
        Me.rbFF.Size = New System.Drawing.Size(99, 17)
        Me.rbFF.TabIndex = 0
        Me.rbFF.TabStop = True
        Me.rbFF.Text = "هجری شمسی"
        Me.rbFF.UseVisualStyleBackColor = True
        '
        'pnlFF
        '
        Me.pnlFF.Controls.Add(Me.dFFDTo)
        Me.pnlFF.Controls.Add(Me.Label10)
        Me.pnlFF.Controls.Add(Me.Label11)
        Me.pnlFF.Controls.Add(Me.dFFDFrom)
        Me.pnlFF.Location = New System.Drawing.Point(11, 27)
        Me.pnlFF.Name = "pnlFF"
        Me.pnlFF.Size = New System.Drawing.Size(182, 54)
        Me.pnlFF.TabIndex = 1
        '
        'dFFDTo
        '
        Me.dFFDTo.Location = New System.Drawing.Point(3, 29)
        Me.dFFDTo.Name = "dFFDTo"
        Me.dFFDTo.Size = New System.Drawing.Size(137, 22)
        Me.dFFDTo.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(147, 29)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(17, 13)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "تا:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(146, 2)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(18, 13)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "از:"
        '
        'dFFDFrom
        '
        Me.dFFDFrom.Location = New System.Drawing.Point(3, 3)
        Me.dFFDFrom.Name = "dFFDFrom"
        Me.dFFDFrom.Size = New System.Drawing.Size(137, 20)
        Me.dFFDFrom.TabIndex = 0
        '
        'gbDurationAndRing
        '
        Me.gbDurationAndRing.Controls.Add(Me.nudFDurationTo)
        Me.gbDurationAndRing.Controls.Add(Me.Label21)
        Me.gbDurationAndRing.Controls.Add(Me.Label22)
        Me.gbDurationAndRing.Controls.Add(Me.nudFRingTo)
        Me.gbDurationAndRing.Controls.Add(Me.nudFDurationFrom)
        Me.gbDurationAndRing.Controls.Add(Me.Label20)
        Me.gbDurationAndRing.Controls.Add(Me.nudFRingFrom)
        Me.gbDurationAndRing.Controls.Add(Me.Label17)
        Me.gbDurationAndRing.Controls.Add(Me.Label19)
        Me.gbDurationAndRing.Controls.Add(Me.Label18)
        Me.gbDurationAndRing.Location = New System.Drawing.Point(226, 126)
        Me.gbDurationAndRing.Name = "gbDurationAndRing"
        Me.gbDurationAndRing.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.gbDurationAndRing.Size = New System.Drawing.Size(316, 60)
        Me.gbDurationAndRing.TabIndex = 2
        Me.gbDurationAndRing.TabStop = False
        '
        'nudFDurationTo
        '
        Me.nudFDurationTo.Location = New System.Drawing.Point(11, 13)
        Me.nudFDurationTo.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.nudFDurationTo.Name = "nudFDurationTo"
        Me.nudFDurationTo.Size = New System.Drawing.Size(77, 21)
        Me.nudFDurationTo.TabIndex = 5
        Me.nudFDurationTo.Value = New Decimal(New Integer() {9999999, 0, 0, 0})
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(204, 17)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(94, 13)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "طول مکالمه: (ثانیه)"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(238, 38)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(59, 13)
        Me.Label22.TabIndex = 6
        Me.Label22.Text = "زمان زنگ:"
        '
        'nudFRingTo
        '
        Me.nudFRingTo.Location = New System.Drawing.Point(11, 36)
        Me.nudFRingTo.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.nudFRingTo.Name = "nudFRingTo"
        Me.nudFRingTo.Size = New System.Drawing.Size(77, 21)
        Me.nudFRingTo.TabIndex = 1
        Me.nudFRingTo.Value = New Decimal(New Integer() {9999999, 0, 0, 0})
        '
        'nudFDurationFrom
        '
        Me.nudFDurationFrom.Location = New System.Drawing.Point(108, 13)
        Me.nudFDurationFrom.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nudFDurationFrom.Name = "nudFDurationFrom"
        Me.nudFDurationFrom.Size = New System.Drawing.Size(76, 21)
        Me.nudFDurationFrom.TabIndex = 2
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(189, 17)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(14, 13)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "از"
        '
        'nudFRingFrom
        '
        Me.nudFRingFrom.Location = New System.Drawing.Point(108, 36)
        Me.nudFRingFrom.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFRingFrom.Name = "nudFRingFrom"
        Me.nudFRingFrom.Size = New System.Drawing.Size(76, 21)
        Me.nudFRingFrom.TabIndex = 8
        Me.nudFRingFrom.Value = New Decimal(New Integer() {1, 0, 0, -2147483648})
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(91, 38)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(13, 13)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "تا"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(189, 38)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(14, 13)
        Me.Label19.TabIndex = 7
        Me.Label19.Text = "از"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(91, 15)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(13, 13)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "تا"
        '
        'gbCardsAndChannels
        '
        Me.gbCardsAndChannels.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.gbCardsAndChannels.Controls.Add(Me.pnlFCard)
        Me.gbCardsAndChannels.Controls.Add(Me.Label23)
        Me.gbCardsAndChannels.Location = New System.Drawing.Point(5, 6)
        Me.gbCardsAndChannels.Name = "gbCardsAndChannels"
        Me.gbCardsAndChannels.Size = New System.Drawing.Size(218, 254)
        Me.gbCardsAndChannels.TabIndex = 4
        Me.gbCardsAndChannels.TabStop = False
        Me.gbCardsAndChannels.Text = "       سرور && کارت && کانال"
        '
        'pnlFCard
        '
        Me.pnlFCard.AutoScroll = True
        Me.pnlFCard.Controls.Add(Me.tvFCard)
        Me.pnlFCard.Location = New System.Drawing.Point(5, 33)
        Me.pnlFCard.Name = "pnlFCard"
        Me.pnlFCard.Size = New System.Drawing.Size(207, 215)
        Me.pnlFCard.TabIndex = 7
        '
        'tvFCard
        '
        Me.tvFCard.CheckBoxes = True
        Me.tvFCard.ContextMenuStrip = Me.cmsF
        Me.tvFCard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvFCard.FullRowSelect = True
        Me.tvFCard.ImageIndex = 0
        Me.tvFCard.ImageList = Me.ImageList2
        Me.tvFCard.LabelEdit = True
        Me.tvFCard.Location = New System.Drawing.Point(0, 0)
        Me.tvFCard.Name = "tvFCard"
        Me.tvFCard.SelectedImageIndex = 0
        Me.tvFCard.Size = New System.Drawing.Size(207, 215)
        Me.tvFCard.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.tvFCard, "تنها کانالهایی که تیک خورده باشند" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " در جستجو وارد خواهند شد")
        '
        'cmsF
        '
        Me.cmsF.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmiRename, Me.SetInActiveToolStripMenuItem, Me.SetActiveCardToolStripMenuItem, Me.ShowInActiveCardsToolStripMenuItem})
        Me.cmsF.Name = "ContextMenuStrip1"
        Me.cmsF.Size = New System.Drawing.Size(191, 92)
        '
        'tmiRename
        '
        Me.tmiRename.Name = "tmiRename"
        Me.tmiRename.Size = New System.Drawing.Size(190, 22)
        Me.tmiRename.Text = "تغییر نام"
        '
        'SetInActiveToolStripMenuItem
        '
        Me.SetInActiveToolStripMenuItem.Image = CType(resources.GetObject("SetInActiveToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SetInActiveToolStripMenuItem.Name = "SetInActiveToolStripMenuItem"
        Me.SetInActiveToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.SetInActiveToolStripMenuItem.Text = " غیر فعال سازی کارت"
        '
        'SetActiveCardToolStripMenuItem
        '
        Me.SetActiveCardToolStripMenuItem.Name = "SetActiveCardToolStripMenuItem"
        Me.SetActiveCardToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.SetActiveCardToolStripMenuItem.Text = "فعال سازی کارت"
        '
        'ShowInActiveCardsToolStripMenuItem
        '
        Me.ShowInActiveCardsToolStripMenuItem.Name = "ShowInActiveCardsToolStripMenuItem"
        Me.ShowInActiveCardsToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.ShowInActiveCardsToolStripMenuItem.Text = "نمایش کارتهای غیر فعال"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(22, 17)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label23.Size = New System.Drawing.Size(191, 13)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "لطفا کانالهای مورد جستجو را انتخاب کنید"
        '
        'gbCallType
        '
        Me.gbCallType.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.gbCallType.Controls.Add(Me.rbFTelStartWith)
        Me.gbCallType.Controls.Add(Me.rbFTelContains)
        Me.gbCallType.Controls.Add(Me.rbFTelPrecise)
        Me.gbCallType.Controls.Add(Me.Label24)
        Me.gbCallType.Controls.Add(Me.chkFAll)
        Me.gbCallType.Controls.Add(Me.chkFMissed)
        Me.gbCallType.Controls.Add(Me.chkFInComming)
        Me.gbCallType.Controls.Add(Me.chkFOutComming)
        Me.gbCallType.Controls.Add(Me.Label74)
        Me.gbCallType.Controls.Add(Me.lblSubs)
        Me.gbCallType.Controls.Add(Me.Label25)
        Me.gbCallType.Controls.Add(Me.txtFRef)
        Me.gbCallType.Controls.Add(Me.txtFSubs)
        Me.gbCallType.Controls.Add(Me.txtFPhoneNumber)
        Me.gbCallType.Location = New System.Drawing.Point(225, 1)
        Me.gbCallType.Name = "gbCallType"
        Me.gbCallType.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.gbCallType.Size = New System.Drawing.Size(316, 123)
        Me.gbCallType.TabIndex = 0
        Me.gbCallType.TabStop = False
        Me.gbCallType.Text = " اطلاعات تلفن"
        '
        'rbFTelStartWith
        '
        Me.rbFTelStartWith.AutoSize = True
        Me.rbFTelStartWith.Location = New System.Drawing.Point(149, 14)
        Me.rbFTelStartWith.Name = "rbFTelStartWith"
        Me.rbFTelStartWith.Size = New System.Drawing.Size(62, 17)
        Me.rbFTelStartWith.TabIndex = 4
        Me.rbFTelStartWith.TabStop = True
        Me.rbFTelStartWith.Text = "شروع با"
        Me.rbFTelStartWith.UseVisualStyleBackColor = True
        '
        'rbFTelContains
        '
        Me.rbFTelContains.AutoSize = True
        Me.rbFTelContains.Location = New System.Drawing.Point(90, 14)
        Me.rbFTelContains.Name = "rbFTelContains"
        Me.rbFTelContains.Size = New System.Drawing.Size(53, 17)
        Me.rbFTelContains.TabIndex = 5
        Me.rbFTelContains.TabStop = True
        Me.rbFTelContains.Text = "شامل"
        Me.rbFTelContains.UseVisualStyleBackColor = True
        '
        'rbFTelPrecise
        '
        Me.rbFTelPrecise.AutoSize = True
        Me.rbFTelPrecise.Checked = True
        Me.rbFTelPrecise.Location = New System.Drawing.Point(217, 14)
        Me.rbFTelPrecise.Name = "rbFTelPrecise"
        Me.rbFTelPrecise.Size = New System.Drawing.Size(79, 17)
        Me.rbFTelPrecise.TabIndex = 3
        Me.rbFTelPrecise.TabStop = True
        Me.rbFTelPrecise.Text = "دقیقا برابر با"
        Me.rbFTelPrecise.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(528, 35)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(74, 13)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "شماره داخلی:"
        Me.Label24.Visible = False
        '
        'chkFAll
        '
        Me.chkFAll.AutoSize = True
        Me.chkFAll.Checked = True
        Me.chkFAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFAll.Location = New System.Drawing.Point(213, 100)
        Me.chkFAll.Name = "chkFAll"
        Me.chkFAll.Size = New System.Drawing.Size(83, 17)
        Me.chkFAll.TabIndex = 6
        Me.chkFAll.Text = "همه تماسها"
        Me.chkFAll.UseVisualStyleBackColor = True
        '
        'chkFMissed
        '
        Me.chkFMissed.AutoSize = True
        Me.chkFMissed.BackColor = System.Drawing.Color.Red
        Me.chkFMissed.Checked = True
        Me.chkFMissed.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFMissed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkFMissed.Location = New System.Drawing.Point(147, 100)
        Me.chkFMissed.Name = "chkFMissed"
        Me.chkFMissed.Size = New System.Drawing.Size(66, 17)
        Me.chkFMissed.TabIndex = 7
        Me.chkFMissed.Text = " رها شده"
        Me.chkFMissed.UseVisualStyleBackColor = False
        '
        'chkFInComming
        '
        Me.chkFInComming.AutoSize = True
        Me.chkFInComming.BackColor = System.Drawing.Color.LightSkyBlue
        Me.chkFInComming.Checked = True
        Me.chkFInComming.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFInComming.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkFInComming.Location = New System.Drawing.Point(89, 100)
        Me.chkFInComming.Name = "chkFInComming"
        Me.chkFInComming.Size = New System.Drawing.Size(52, 17)
        Me.chkFInComming.TabIndex = 8
        Me.chkFInComming.Text = "ورودی"
        Me.chkFInComming.UseVisualStyleBackColor = False
        '
        'chkFOutComming
        '
        Me.chkFOutComming.AutoSize = True
        Me.chkFOutComming.BackColor = System.Drawing.Color.PaleGreen
        Me.chkFOutComming.Checked = True
        Me.chkFOutComming.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFOutComming.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkFOutComming.Location = New System.Drawing.Point(25, 100)
        Me.chkFOutComming.Name = "chkFOutComming"
        Me.chkFOutComming.Size = New System.Drawing.Size(58, 17)
        Me.chkFOutComming.TabIndex = 9
        Me.chkFOutComming.Text = "خروجی"
        Me.chkFOutComming.UseVisualStyleBackColor = False
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(234, 78)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(60, 13)
        Me.Label74.TabIndex = 1
        Me.Label74.Text = "کد ارجاعی:"
        '
        'lblSubs
        '
        Me.lblSubs.AutoSize = True
        Me.lblSubs.Location = New System.Drawing.Point(253, 60)
        Me.lblSubs.Name = "lblSubs"
        Me.lblSubs.Size = New System.Drawing.Size(41, 13)
        Me.lblSubs.TabIndex = 1
        Me.lblSubs.Text = "داخلی:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(229, 40)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(65, 13)
        Me.Label25.TabIndex = 1
        Me.Label25.Text = "شماره تلفن:"
        '
        'txtFRef
        '
        Me.txtFRef.Location = New System.Drawing.Point(12, 76)
        Me.txtFRef.Name = "txtFRef"
        Me.txtFRef.Size = New System.Drawing.Size(203, 21)
        Me.txtFRef.TabIndex = 2
        '
        'txtFSubs
        '
        Me.txtFSubs.Location = New System.Drawing.Point(12, 54)
        Me.txtFSubs.Name = "txtFSubs"
        Me.txtFSubs.Size = New System.Drawing.Size(203, 21)
        Me.txtFSubs.TabIndex = 1
        '
        'txtFPhoneNumber
        '
        Me.txtFPhoneNumber.Location = New System.Drawing.Point(12, 32)
        Me.txtFPhoneNumber.Name = "txtFPhoneNumber"
        Me.txtFPhoneNumber.Size = New System.Drawing.Size(203, 21)
        Me.txtFPhoneNumber.TabIndex = 0
        '
        'gbComment
        '
        Me.gbComment.Controls.Add(Me.rbFNoBlank)
        Me.gbComment.Controls.Add(Me.rbFBlank)
        Me.gbComment.Controls.Add(Me.txtFComment)
        Me.gbComment.Controls.Add(Me.rbFContain)
        Me.gbComment.Location = New System.Drawing.Point(227, 189)
        Me.gbComment.Name = "gbComment"
        Me.gbComment.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.gbComment.Size = New System.Drawing.Size(312, 56)
        Me.gbComment.TabIndex = 3
        Me.gbComment.TabStop = False
        Me.gbComment.Text = "توضیحات"
        '
        'rbFNoBlank
        '
        Me.rbFNoBlank.AutoSize = True
        Me.rbFNoBlank.Location = New System.Drawing.Point(120, 14)
        Me.rbFNoBlank.Name = "rbFNoBlank"
        Me.rbFNoBlank.Size = New System.Drawing.Size(93, 17)
        Me.rbFNoBlank.TabIndex = 1
        Me.rbFNoBlank.Text = "دارای توضحیات"
        Me.rbFNoBlank.UseVisualStyleBackColor = True
        '
        'rbFBlank
        '
        Me.rbFBlank.AutoSize = True
        Me.rbFBlank.Location = New System.Drawing.Point(215, 14)
        Me.rbFBlank.Name = "rbFBlank"
        Me.rbFBlank.Size = New System.Drawing.Size(87, 17)
        Me.rbFBlank.TabIndex = 0
        Me.rbFBlank.Text = "فاقد توضیحات"
        Me.rbFBlank.UseVisualStyleBackColor = True
        '
        'txtFComment
        '
        Me.txtFComment.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtFComment.Location = New System.Drawing.Point(7, 31)
        Me.txtFComment.Multiline = True
        Me.txtFComment.Name = "txtFComment"
        Me.txtFComment.Size = New System.Drawing.Size(295, 19)
        Me.txtFComment.TabIndex = 3
        '
        'rbFContain
        '
        Me.rbFContain.AutoSize = True
        Me.rbFContain.Checked = True
        Me.rbFContain.Location = New System.Drawing.Point(32, 14)
        Me.rbFContain.Name = "rbFContain"
        Me.rbFContain.Size = New System.Drawing.Size(82, 17)
        Me.rbFContain.TabIndex = 2
        Me.rbFContain.TabStop = True
        Me.rbFContain.Text = "فقط  شامل:"
        Me.rbFContain.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'bwListView
        '
        Me.bwListView.WorkerReportsProgress = True
        Me.bwListView.WorkerSupportsCancellation = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(129, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "تا"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(227, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(14, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "از"
        '
        'nudUsageSumFrom
        '
        Me.nudUsageSumFrom.Location = New System.Drawing.Point(146, 26)
        Me.nudUsageSumFrom.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nudUsageSumFrom.Name = "nudUsageSumFrom"
        Me.nudUsageSumFrom.Size = New System.Drawing.Size(76, 21)
        Me.nudUsageSumFrom.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(43, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label6.Size = New System.Drawing.Size(198, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = " جمع زمان  مکالمات استفاده  شده: (ثانیه)"
        '
        'nudUsageSumTo
        '
        Me.nudUsageSumTo.Location = New System.Drawing.Point(34, 26)
        Me.nudUsageSumTo.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.nudUsageSumTo.Name = "nudUsageSumTo"
        Me.nudUsageSumTo.Size = New System.Drawing.Size(92, 21)
        Me.nudUsageSumTo.TabIndex = 5
        Me.nudUsageSumTo.Value = New Decimal(New Integer() {9999999, 0, 0, 0})
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.nudUsageSumTo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.nudUsageSumFrom)
        Me.GroupBox1.Location = New System.Drawing.Point(492, 431)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(255, 101)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        '
        'dFromUsageTime
        '
        Me.dFromUsageTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dFromUsageTime.Location = New System.Drawing.Point(118, 277)
        Me.dFromUsageTime.Name = "dFromUsageTime"
        Me.dFromUsageTime.RightToLeftLayout = True
        Me.dFromUsageTime.ShowUpDown = True
        Me.dFromUsageTime.Size = New System.Drawing.Size(87, 21)
        Me.dFromUsageTime.TabIndex = 7
        Me.dFromUsageTime.Value = New Date(2008, 2, 26, 0, 0, 0, 0)
        '
        'dToUsageTime
        '
        Me.dToUsageTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dToUsageTime.Location = New System.Drawing.Point(9, 277)
        Me.dToUsageTime.Name = "dToUsageTime"
        Me.dToUsageTime.RightToLeftLayout = True
        Me.dToUsageTime.ShowUpDown = True
        Me.dToUsageTime.Size = New System.Drawing.Size(87, 21)
        Me.dToUsageTime.TabIndex = 0
        Me.dToUsageTime.Value = New Date(2008, 2, 26, 12, 59, 0, 0)
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Enabled = False
        Me.Label26.Location = New System.Drawing.Point(207, 281)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label26.Size = New System.Drawing.Size(52, 13)
        Me.Label26.TabIndex = 6
        Me.Label26.Text = "از ساعت:"
        '
        'lblFSys
        '
        Me.lblFSys.AutoSize = True
        Me.lblFSys.Location = New System.Drawing.Point(141, 9)
        Me.lblFSys.Name = "lblFSys"
        Me.lblFSys.Size = New System.Drawing.Size(113, 13)
        Me.lblFSys.TabIndex = 3
        Me.lblFSys.Text = "کامپیوتر استفاده کننده:"
        '
        'lblFUser
        '
        Me.lblFUser.AutoSize = True
        Me.lblFUser.Location = New System.Drawing.Point(147, 53)
        Me.lblFUser.Name = "lblFUser"
        Me.lblFUser.Size = New System.Drawing.Size(108, 13)
        Me.lblFUser.TabIndex = 5
        Me.lblFUser.Text = "کاربران استفاده کننده:"
        '
        'cmbFSys
        '
        Me.cmbFSys.FormattingEnabled = True
        Me.cmbFSys.Location = New System.Drawing.Point(6, 27)
        Me.cmbFSys.Name = "cmbFSys"
        Me.cmbFSys.Size = New System.Drawing.Size(248, 21)
        Me.cmbFSys.TabIndex = 4
        '
        'gbUsageType
        '
        Me.gbUsageType.Controls.Add(Me.chkAGPlay)
        Me.gbUsageType.Controls.Add(Me.chkADelete)
        Me.gbUsageType.Controls.Add(Me.chkAUnLock)
        Me.gbUsageType.Controls.Add(Me.chkALock)
        Me.gbUsageType.Controls.Add(Me.chkAFindTarget)
        Me.gbUsageType.Controls.Add(Me.chkAFax)
        Me.gbUsageType.Controls.Add(Me.chkAArchive)
        Me.gbUsageType.Controls.Add(Me.chkACartable)
        Me.gbUsageType.Controls.Add(Me.chkASendTo)
        Me.gbUsageType.Controls.Add(Me.chkAllActionType)
        Me.gbUsageType.Controls.Add(Me.chkAWPlay)
        Me.gbUsageType.Location = New System.Drawing.Point(4, 154)
        Me.gbUsageType.Name = "gbUsageType"
        Me.gbUsageType.Size = New System.Drawing.Size(255, 93)
        Me.gbUsageType.TabIndex = 14
        Me.gbUsageType.TabStop = False
        '
        'chkAGPlay
        '
        Me.chkAGPlay.AutoSize = True
        Me.chkAGPlay.Location = New System.Drawing.Point(87, 71)
        Me.chkAGPlay.Name = "chkAGPlay"
        Me.chkAGPlay.Size = New System.Drawing.Size(92, 17)
        Me.chkAGPlay.TabIndex = 1
        Me.chkAGPlay.Text = "پخش حرفه ای"
        Me.chkAGPlay.UseVisualStyleBackColor = True
        '
        'chkADelete
        '
        Me.chkADelete.AutoSize = True
        Me.chkADelete.Location = New System.Drawing.Point(32, 52)
        Me.chkADelete.Name = "chkADelete"
        Me.chkADelete.Size = New System.Drawing.Size(49, 17)
        Me.chkADelete.TabIndex = 10
        Me.chkADelete.Text = "حذف"
        Me.chkADelete.UseVisualStyleBackColor = True
        '
        'chkAUnLock
        '
        Me.chkAUnLock.AutoSize = True
        Me.chkAUnLock.Location = New System.Drawing.Point(9, 32)
        Me.chkAUnLock.Name = "chkAUnLock"
        Me.chkAUnLock.Size = New System.Drawing.Size(72, 17)
        Me.chkAUnLock.TabIndex = 8
        Me.chkAUnLock.Text = "آزاد سازی"
        Me.chkAUnLock.UseVisualStyleBackColor = True
        '
        'chkALock
        '
        Me.chkALock.AutoSize = True
        Me.chkALock.Location = New System.Drawing.Point(209, 32)
        Me.chkALock.Name = "chkALock"
        Me.chkALock.Size = New System.Drawing.Size(45, 17)
        Me.chkALock.TabIndex = 6
        Me.chkALock.Text = "قفل"
        Me.chkALock.UseVisualStyleBackColor = True
        '
        'chkAFindTarget
        '
        Me.chkAFindTarget.AutoSize = True
        Me.chkAFindTarget.Location = New System.Drawing.Point(183, 11)
        Me.chkAFindTarget.Name = "chkAFindTarget"
        Me.chkAFindTarget.Size = New System.Drawing.Size(71, 17)
        Me.chkAFindTarget.TabIndex = 3
        Me.chkAFindTarget.Text = "یافتن فایل"
        Me.chkAFindTarget.UseVisualStyleBackColor = True
        '
        'chkAFax
        '
        Me.chkAFax.AutoSize = True
        Me.chkAFax.Location = New System.Drawing.Point(85, 52)
        Me.chkAFax.Name = "chkAFax"
        Me.chkAFax.Size = New System.Drawing.Size(94, 17)
        Me.chkAFax.TabIndex = 9
        Me.chkAFax.Text = "مشاهده فکس"
        Me.chkAFax.UseVisualStyleBackColor = True
        '
        'chkAArchive
        '
        Me.chkAArchive.AutoSize = True
        Me.chkAArchive.Location = New System.Drawing.Point(126, 11)
        Me.chkAArchive.Name = "chkAArchive"
        Me.chkAArchive.Size = New System.Drawing.Size(53, 17)
        Me.chkAArchive.TabIndex = 4
        Me.chkAArchive.Text = "آرشیو"
        Me.chkAArchive.UseVisualStyleBackColor = True
        '
        'chkACartable
        '
        Me.chkACartable.AutoSize = True
        Me.chkACartable.Location = New System.Drawing.Point(124, 32)
        Me.chkACartable.Name = "chkACartable"
        Me.chkACartable.Size = New System.Drawing.Size(55, 17)
        Me.chkACartable.TabIndex = 7
        Me.chkACartable.Text = "کارتابل"
        Me.chkACartable.UseVisualStyleBackColor = True
        '
        'chkASendTo
        '
        Me.chkASendTo.AutoSize = True
        Me.chkASendTo.Location = New System.Drawing.Point(3, 71)
        Me.chkASendTo.Name = "chkASendTo"
        Me.chkASendTo.Size = New System.Drawing.Size(78, 17)
        Me.chkASendTo.TabIndex = 2
        Me.chkASendTo.Text = "فرستادن به"
        Me.chkASendTo.UseVisualStyleBackColor = True
        '
        'chkAllActionType
        '
        Me.chkAllActionType.AutoSize = True
        Me.chkAllActionType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkAllActionType.Location = New System.Drawing.Point(205, 71)
        Me.chkAllActionType.Name = "chkAllActionType"
        Me.chkAllActionType.Size = New System.Drawing.Size(49, 17)
        Me.chkAllActionType.TabIndex = 0
        Me.chkAllActionType.Text = "همه"
        Me.chkAllActionType.UseVisualStyleBackColor = True
        '
        'chkAWPlay
        '
        Me.chkAWPlay.AutoSize = True
        Me.chkAWPlay.Location = New System.Drawing.Point(4, 11)
        Me.chkAWPlay.Name = "chkAWPlay"
        Me.chkAWPlay.Size = New System.Drawing.Size(77, 17)
        Me.chkAWPlay.TabIndex = 5
        Me.chkAWPlay.Text = "پخش ساده"
        Me.chkAWPlay.UseVisualStyleBackColor = True
        '
        'lvFUsers
        '
        Me.lvFUsers.CheckBoxes = True
        Me.lvFUsers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvFUsers.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvFUsers.Location = New System.Drawing.Point(6, 68)
        Me.lvFUsers.Name = "lvFUsers"
        Me.lvFUsers.Size = New System.Drawing.Size(248, 66)
        Me.lvFUsers.SmallImageList = Me.ImageList2
        Me.lvFUsers.TabIndex = 7
        Me.lvFUsers.UseCompatibleStateImageBehavior = False
        Me.lvFUsers.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 200
        '
        'FromUsageDate
        '
        Me.FromUsageDate.Location = New System.Drawing.Point(118, 251)
        Me.FromUsageDate.Name = "FromUsageDate"
        Me.FromUsageDate.Size = New System.Drawing.Size(87, 21)
        Me.FromUsageDate.TabIndex = 1
        '
        'ToUsageDate
        '
        Me.ToUsageDate.Location = New System.Drawing.Point(10, 251)
        Me.ToUsageDate.Name = "ToUsageDate"
        Me.ToUsageDate.Size = New System.Drawing.Size(87, 21)
        Me.ToUsageDate.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(221, 255)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "از تاریخ"
        '
        'chkFAllUsers
        '
        Me.chkFAllUsers.AutoSize = True
        Me.chkFAllUsers.Location = New System.Drawing.Point(9, 52)
        Me.chkFAllUsers.Name = "chkFAllUsers"
        Me.chkFAllUsers.Size = New System.Drawing.Size(80, 17)
        Me.chkFAllUsers.TabIndex = 6
        Me.chkFAllUsers.Text = "همه کاربران"
        Me.chkFAllUsers.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(103, 254)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(13, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "تا"
        '
        'chkFMarked
        '
        Me.chkFMarked.AutoSize = True
        Me.chkFMarked.Location = New System.Drawing.Point(155, 138)
        Me.chkFMarked.Name = "chkFMarked"
        Me.chkFMarked.Size = New System.Drawing.Size(99, 17)
        Me.chkFMarked.TabIndex = 9
        Me.chkFMarked.Text = "علامت زده شده"
        Me.chkFMarked.UseVisualStyleBackColor = True
        '
        'gbFPlay
        '
        Me.gbFPlay.Controls.Add(Me.dFromUsageTime)
        Me.gbFPlay.Controls.Add(Me.chkFMarked)
        Me.gbFPlay.Controls.Add(Me.Label28)
        Me.gbFPlay.Controls.Add(Me.Label8)
        Me.gbFPlay.Controls.Add(Me.Label26)
        Me.gbFPlay.Controls.Add(Me.dToUsageTime)
        Me.gbFPlay.Controls.Add(Me.chkFAllUsers)
        Me.gbFPlay.Controls.Add(Me.Label7)
        Me.gbFPlay.Controls.Add(Me.ToUsageDate)
        Me.gbFPlay.Controls.Add(Me.FromUsageDate)
        Me.gbFPlay.Controls.Add(Me.lvFUsers)
        Me.gbFPlay.Controls.Add(Me.gbUsageType)
        Me.gbFPlay.Controls.Add(Me.cmbFSys)
        Me.gbFPlay.Controls.Add(Me.lblFUser)
        Me.gbFPlay.Controls.Add(Me.lblFSys)
        Me.gbFPlay.Location = New System.Drawing.Point(225, 244)
        Me.gbFPlay.Name = "gbFPlay"
        Me.gbFPlay.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.gbFPlay.Size = New System.Drawing.Size(261, 313)
        Me.gbFPlay.TabIndex = 9
        Me.gbFPlay.TabStop = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(103, 281)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(13, 13)
        Me.Label28.TabIndex = 2
        Me.Label28.Text = "تا"
        '
        'frmSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(754, 560)
        Me.Controls.Add(Me.gbComment)
        Me.Controls.Add(Me.gbCallType)
        Me.Controls.Add(Me.gbCardsAndChannels)
        Me.Controls.Add(Me.gbDurationAndRing)
        Me.Controls.Add(Me.gbSaveDate)
        Me.Controls.Add(Me.btnFSearch)
        Me.Controls.Add(Me.btnFNewSearch)
        Me.Controls.Add(Me.gbFax)
        Me.Controls.Add(Me.gbSaveMode)
        Me.Controls.Add(Me.gbStartTime)
        Me.Controls.Add(Me.gbFPlay)
        Me.Controls.Add(Me.gbContacts)
        Me.Controls.Add(Me.gbCartabls)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gbCidType)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmSearch"
        Me.Text = "جستجو"
        Me.gbCidType.ResumeLayout(False)
        Me.gbCidType.PerformLayout()
        Me.gbCartabls.ResumeLayout(False)
        Me.gbCartabls.PerformLayout()
        Me.gbContacts.ResumeLayout(False)
        Me.gbContacts.PerformLayout()
        CType(Me.picFPchName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFchPFName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFQ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFCreator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFCchName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbStartTime.ResumeLayout(False)
        Me.pnlFT.ResumeLayout(False)
        Me.pnlFT.PerformLayout()
        Me.gbFax.ResumeLayout(False)
        Me.gbFax.PerformLayout()
        Me.pnlFFax.ResumeLayout(False)
        Me.pnlFFax.PerformLayout()
        CType(Me.nudFPageTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFPageFrom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSaveMode.ResumeLayout(False)
        Me.gbSaveMode.PerformLayout()
        Me.gbSaveDate.ResumeLayout(False)
        Me.gbSaveDate.PerformLayout()
        Me.pnlFG.ResumeLayout(False)
        Me.pnlFG.PerformLayout()
        Me.pnlFF.ResumeLayout(False)
        Me.pnlFF.PerformLayout()
        Me.gbDurationAndRing.ResumeLayout(False)
        Me.gbDurationAndRing.PerformLayout()
        CType(Me.nudFDurationTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFRingTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFDurationFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFRingFrom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbCardsAndChannels.ResumeLayout(False)
        Me.gbCardsAndChannels.PerformLayout()
        Me.pnlFCard.ResumeLayout(False)
        Me.cmsF.ResumeLayout(False)
        Me.gbCallType.ResumeLayout(False)
        Me.gbCallType.PerformLayout()
        Me.gbComment.ResumeLayout(False)
        Me.gbComment.PerformLayout()
        CType(Me.nudUsageSumFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUsageSumTo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbUsageType.ResumeLayout(False)
        Me.gbUsageType.PerformLayout()
        Me.gbFPlay.ResumeLayout(False)
        Me.gbFPlay.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class

Partial Class ucRecordsList
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucRecordsList))
        Me.spl = New System.Windows.Forms.SplitContainer()
        Me.spldgv = New System.Windows.Forms.SplitContainer()
        Me.lvCartabls = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.PlayImage = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Row = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CartableName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.tsbNavigator = New System.Windows.Forms.ToolStrip()
        Me.btnConstantRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnFirst = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnUp = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.txtCount = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnDown = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnLast = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.NorvivexMediaPlayerUC1 = New Norvivex4MediaPlayer.NorvivexMediaPlayerUC()
        Me.txtComment = New System.Windows.Forms.RichTextBox()
        Me.StStrip = New System.Windows.Forms.StatusStrip()
        Me.picStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.picWait = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblSumTime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.picUpdate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnCommentSave = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.cmsMain = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnWPlay = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnGPlay = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnViewFax = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnPropertise = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAddToPhonbook = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSendTo = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnFindTarget = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDeleteAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAddToCartable = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnLock = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnUnLock = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPrintPriview = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnFont = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomInToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomOutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnView = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiUsed = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPhoneBookName = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiServerName = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCardID = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiChannelID = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiChannelName = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiHWCid = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCidType = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCallType = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiHWCall = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDuration = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSubscriber = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRingCount = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiStartSaveMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEndSaveMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSWCall = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSWCid = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiGregorianSaveDate = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPersianSaveDate = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSaveTime = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPath = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiWeekDay = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiComment = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiMDC = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPalseNumber = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCartableName = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnArchive = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnFilter = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.timerLoading = New System.Windows.Forms.Timer(Me.components)
        Me.bw = New System.ComponentModel.BackgroundWorker()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.NorvivexCoDataSet = New NorvivexCoDataSet()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.timerOnline = New System.Windows.Forms.Timer(Me.components)
        Me.spl.Panel1.SuspendLayout()
        Me.spl.Panel2.SuspendLayout()
        Me.spl.SuspendLayout()
        Me.spldgv.Panel1.SuspendLayout()
        Me.spldgv.Panel2.SuspendLayout()
        Me.spldgv.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsbNavigator.SuspendLayout()
        Me.StStrip.SuspendLayout()
        Me.cmsMain.SuspendLayout()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NorvivexCoDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'spl
        '
        Me.spl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spl.Location = New System.Drawing.Point(0, 0)
        Me.spl.Name = "spl"
        Me.spl.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spl.Panel1
        '
        Me.spl.Panel1.Controls.Add(Me.spldgv)
        Me.spl.Panel1.Controls.Add(Me.tsbNavigator)
        '
        'spl.Panel2
        '
        Me.spl.Panel2.Controls.Add(Me.NorvivexMediaPlayerUC1)
        Me.spl.Panel2.Controls.Add(Me.txtComment)
        Me.spl.Panel2.Controls.Add(Me.StStrip)
        Me.spl.Panel2.Controls.Add(Me.btnCommentSave)
        Me.spl.Size = New System.Drawing.Size(718, 405)
        Me.spl.SplitterDistance = 211
        Me.spl.TabIndex = 4
        '
        'spldgv
        '
        Me.spldgv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spldgv.Location = New System.Drawing.Point(53, 0)
        Me.spldgv.Name = "spldgv"
        Me.spldgv.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spldgv.Panel1
        '
        Me.spldgv.Panel1.Controls.Add(Me.lvCartabls)
        '
        'spldgv.Panel2
        '
        Me.spldgv.Panel2.Controls.Add(Me.dgv)
        Me.spldgv.Panel2.Controls.Add(Me.PictureBox1)
        Me.spldgv.Size = New System.Drawing.Size(665, 211)
        Me.spldgv.SplitterDistance = 49
        Me.spldgv.TabIndex = 32
        '
        'lvCartabls
        '
        Me.lvCartabls.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lvCartabls.CheckBoxes = True
        Me.lvCartabls.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvCartabls.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvCartabls.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvCartabls.GridLines = True
        Me.lvCartabls.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvCartabls.HoverSelection = True
        Me.lvCartabls.LabelEdit = True
        Me.lvCartabls.Location = New System.Drawing.Point(0, 0)
        Me.lvCartabls.Name = "lvCartabls"
        Me.lvCartabls.Size = New System.Drawing.Size(665, 49)
        Me.lvCartabls.TabIndex = 5
        Me.lvCartabls.UseCompatibleStateImageBehavior = False
        Me.lvCartabls.View = System.Windows.Forms.View.List
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 200
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToOrderColumns = True
        Me.dgv.AllowUserToResizeRows = False
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PlayImage, Me.Row, Me.CartableName})
        Me.dgv.ContextMenuStrip = Me.cmsMain
        Me.dgv.DataSource = Me.BindingSource1
        Me.dgv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv.Location = New System.Drawing.Point(0, 0)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(665, 158)
        Me.dgv.TabIndex = 2
        '
        'PlayImage
        '
        Me.PlayImage.HeaderText = "استفاده"
        Me.PlayImage.Name = "PlayImage"
        Me.PlayImage.ReadOnly = True
        Me.PlayImage.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PlayImage.ToolTipText = "برای پخش کلیک کنید"
        Me.PlayImage.Width = 50
        '
        'Row
        '
        Me.Row.HeaderText = "Row"
        Me.Row.Name = "Row"
        Me.Row.ReadOnly = True
        '
        'CartableName
        '
        Me.CartableName.HeaderText = "CartableName"
        Me.CartableName.Name = "CartableName"
        Me.CartableName.ReadOnly = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(253, 61)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(96, 90)
        Me.PictureBox1.TabIndex = 31
        Me.PictureBox1.TabStop = False
        '
        'tsbNavigator
        '
        Me.tsbNavigator.AutoSize = False
        Me.tsbNavigator.BackColor = System.Drawing.SystemColors.Control
        Me.tsbNavigator.Dock = System.Windows.Forms.DockStyle.Left
        Me.tsbNavigator.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsbNavigator.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnConstantRefresh, Me.ToolStripSeparator10, Me.btnFirst, Me.ToolStripSeparator8, Me.btnUp, Me.ToolStripSeparator5, Me.txtCount, Me.ToolStripSeparator11, Me.btnDown, Me.ToolStripSeparator9, Me.btnLast, Me.ToolStripSeparator12})
        Me.tsbNavigator.Location = New System.Drawing.Point(0, 0)
        Me.tsbNavigator.Name = "tsbNavigator"
        Me.tsbNavigator.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tsbNavigator.Size = New System.Drawing.Size(53, 211)
        Me.tsbNavigator.TabIndex = 30
        Me.tsbNavigator.Text = "ToolStrip2"
        '
        'btnConstantRefresh
        '
        Me.btnConstantRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnConstantRefresh.Image = CType(resources.GetObject("btnConstantRefresh.Image"), System.Drawing.Image)
        Me.btnConstantRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnConstantRefresh.Name = "btnConstantRefresh"
        Me.btnConstantRefresh.Size = New System.Drawing.Size(51, 20)
        Me.btnConstantRefresh.Text = "Refresh Data"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(51, 6)
        '
        'btnFirst
        '
        Me.btnFirst.Font = New System.Drawing.Font("Tahoma", 6.5!)
        Me.btnFirst.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnFirst.Image = CType(resources.GetObject("btnFirst.Image"), System.Drawing.Image)
        Me.btnFirst.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnFirst.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFirst.Name = "btnFirst"
        Me.btnFirst.Padding = New System.Windows.Forms.Padding(1)
        Me.btnFirst.Size = New System.Drawing.Size(51, 33)
        Me.btnFirst.Text = "جدیدترین"
        Me.btnFirst.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnFirst.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(51, 6)
        '
        'btnUp
        '
        Me.btnUp.Font = New System.Drawing.Font("Tahoma", 6.5!)
        Me.btnUp.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnUp.Image = CType(resources.GetObject("btnUp.Image"), System.Drawing.Image)
        Me.btnUp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Padding = New System.Windows.Forms.Padding(1)
        Me.btnUp.Size = New System.Drawing.Size(51, 37)
        Me.btnUp.Text = "Up"
        Me.btnUp.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(51, 6)
        '
        'txtCount
        '
        Me.txtCount.BackColor = System.Drawing.SystemColors.Window
        Me.txtCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCount.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.Size = New System.Drawing.Size(47, 21)
        Me.txtCount.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(51, 6)
        '
        'btnDown
        '
        Me.btnDown.Font = New System.Drawing.Font("Tahoma", 6.5!)
        Me.btnDown.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnDown.Image = CType(resources.GetObject("btnDown.Image"), System.Drawing.Image)
        Me.btnDown.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Padding = New System.Windows.Forms.Padding(1)
        Me.btnDown.Size = New System.Drawing.Size(51, 37)
        Me.btnDown.Text = "Down"
        Me.btnDown.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(51, 6)
        '
        'btnLast
        '
        Me.btnLast.Font = New System.Drawing.Font("Tahoma", 6.5!)
        Me.btnLast.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnLast.Image = CType(resources.GetObject("btnLast.Image"), System.Drawing.Image)
        Me.btnLast.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnLast.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnLast.Margin = New System.Windows.Forms.Padding(0, -1, -1, -1)
        Me.btnLast.Name = "btnLast"
        Me.btnLast.Padding = New System.Windows.Forms.Padding(1)
        Me.btnLast.Size = New System.Drawing.Size(57, 33)
        Me.btnLast.Text = "قدیمی ترین"
        Me.btnLast.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnLast.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(51, 6)
        '
        'NorvivexMediaPlayerUC1
        '
        Me.NorvivexMediaPlayerUC1.BackColor = System.Drawing.SystemColors.Control
        Me.NorvivexMediaPlayerUC1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.NorvivexMediaPlayerUC1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.NorvivexMediaPlayerUC1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.NorvivexMediaPlayerUC1.Location = New System.Drawing.Point(0, 67)
        Me.NorvivexMediaPlayerUC1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.NorvivexMediaPlayerUC1.MaximumSize = New System.Drawing.Size(7000, 120)
        Me.NorvivexMediaPlayerUC1.MinimumSize = New System.Drawing.Size(607, 98)
        Me.NorvivexMediaPlayerUC1.Name = "NorvivexMediaPlayerUC1"
        Me.NorvivexMediaPlayerUC1.Size = New System.Drawing.Size(718, 99)
        Me.NorvivexMediaPlayerUC1.TabIndex = 5
        Me.NorvivexMediaPlayerUC1.Volume = 0
        '
        'txtComment
        '
        Me.txtComment.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtComment.Location = New System.Drawing.Point(61, 4)
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(706, 76)
        Me.txtComment.TabIndex = 1
        Me.txtComment.Text = ""
        '
        'StStrip
        '
        Me.StStrip.AutoSize = False
        Me.StStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.picStatus, Me.lblStatus, Me.picWait, Me.lblSumTime, Me.picUpdate})
        Me.StStrip.Location = New System.Drawing.Point(0, 166)
        Me.StStrip.Name = "StStrip"
        Me.StStrip.ShowItemToolTips = True
        Me.StStrip.Size = New System.Drawing.Size(718, 24)
        Me.StStrip.TabIndex = 3
        Me.StStrip.Text = "StatusStrip1"
        '
        'picStatus
        '
        Me.picStatus.Image = Global.MitaVo.My.Resources.Resources.Ok
        Me.picStatus.Name = "picStatus"
        Me.picStatus.Size = New System.Drawing.Size(16, 19)
        Me.picStatus.Visible = False
        '
        'lblStatus
        '
        Me.lblStatus.ForeColor = System.Drawing.Color.Green
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(84, 19)
        Me.lblStatus.Text = "DataBase is OK."
        Me.lblStatus.Visible = False
        '
        'picWait
        '
        Me.picWait.Image = CType(resources.GetObject("picWait.Image"), System.Drawing.Image)
        Me.picWait.Name = "picWait"
        Me.picWait.Size = New System.Drawing.Size(72, 19)
        Me.picWait.Text = "Loading..."
        '
        'lblSumTime
        '
        Me.lblSumTime.Image = CType(resources.GetObject("lblSumTime.Image"), System.Drawing.Image)
        Me.lblSumTime.Name = "lblSumTime"
        Me.lblSumTime.Size = New System.Drawing.Size(72, 19)
        Me.lblSumTime.Text = "00:00:00 '"
        Me.lblSumTime.Visible = False
        '
        'picUpdate
        '
        Me.picUpdate.ForeColor = System.Drawing.Color.MediumBlue
        Me.picUpdate.Image = CType(resources.GetObject("picUpdate.Image"), System.Drawing.Image)
        Me.picUpdate.Name = "picUpdate"
        Me.picUpdate.Size = New System.Drawing.Size(78, 19)
        Me.picUpdate.Text = "Updating..."
        Me.picUpdate.Visible = False
        '
        'btnCommentSave
        '
        Me.btnCommentSave.Image = CType(resources.GetObject("btnCommentSave.Image"), System.Drawing.Image)
        Me.btnCommentSave.Location = New System.Drawing.Point(6, 4)
        Me.btnCommentSave.Name = "btnCommentSave"
        Me.btnCommentSave.Size = New System.Drawing.Size(49, 44)
        Me.btnCommentSave.TabIndex = 2
        Me.btnCommentSave.Text = "Save"
        Me.btnCommentSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnCommentSave.UseVisualStyleBackColor = True
        '
        'cmsMain
        '
        Me.cmsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnWPlay, Me.btnGPlay, Me.ToolStripSeparator1, Me.btnViewFax, Me.btnPropertise, Me.btnAddToPhonbook, Me.btnSendTo, Me.btnFindTarget, Me.btnDelete, Me.btnDeleteAll, Me.btnAddToCartable, Me.btnLock, Me.btnUnLock, Me.ToolStripSeparator2, Me.btnPrintPriview, Me.btnRefresh, Me.btnFont, Me.btnView, Me.ToolStripSeparator3, Me.btnArchive, Me.btnFilter})
        Me.cmsMain.Name = "cmsMain"
        Me.cmsMain.Size = New System.Drawing.Size(218, 418)
        '
        'btnWPlay
        '
        Me.btnWPlay.Image = CType(resources.GetObject("btnWPlay.Image"), System.Drawing.Image)
        Me.btnWPlay.Name = "btnWPlay"
        Me.btnWPlay.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.btnWPlay.Size = New System.Drawing.Size(217, 22)
        Me.btnWPlay.Text = "&Play"
        '
        'btnGPlay
        '
        Me.btnGPlay.Image = CType(resources.GetObject("btnGPlay.Image"), System.Drawing.Image)
        Me.btnGPlay.Name = "btnGPlay"
        Me.btnGPlay.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.btnGPlay.Size = New System.Drawing.Size(217, 22)
        Me.btnGPlay.Text = "Play with GoldWave"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(214, 6)
        '
        'btnViewFax
        '
        Me.btnViewFax.Image = CType(resources.GetObject("btnViewFax.Image"), System.Drawing.Image)
        Me.btnViewFax.Name = "btnViewFax"
        Me.btnViewFax.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.btnViewFax.Size = New System.Drawing.Size(217, 22)
        Me.btnViewFax.Text = "View Fa&x"
        Me.btnViewFax.Visible = False
        '
        'btnPropertise
        '
        Me.btnPropertise.Image = CType(resources.GetObject("btnPropertise.Image"), System.Drawing.Image)
        Me.btnPropertise.Name = "btnPropertise"
        Me.btnPropertise.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.btnPropertise.Size = New System.Drawing.Size(217, 22)
        Me.btnPropertise.Text = "Propert&ise"
        '
        'btnAddToPhonbook
        '
        Me.btnAddToPhonbook.Image = CType(resources.GetObject("btnAddToPhonbook.Image"), System.Drawing.Image)
        Me.btnAddToPhonbook.Name = "btnAddToPhonbook"
        Me.btnAddToPhonbook.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.btnAddToPhonbook.Size = New System.Drawing.Size(217, 22)
        Me.btnAddToPhonbook.Text = "Add to Phonbook"
        '
        'btnSendTo
        '
        Me.btnSendTo.Image = CType(resources.GetObject("btnSendTo.Image"), System.Drawing.Image)
        Me.btnSendTo.Name = "btnSendTo"
        Me.btnSendTo.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.btnSendTo.Size = New System.Drawing.Size(217, 22)
        Me.btnSendTo.Text = "&Send To..."
        '
        'btnFindTarget
        '
        Me.btnFindTarget.Image = CType(resources.GetObject("btnFindTarget.Image"), System.Drawing.Image)
        Me.btnFindTarget.Name = "btnFindTarget"
        Me.btnFindTarget.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.btnFindTarget.Size = New System.Drawing.Size(217, 22)
        Me.btnFindTarget.Text = "Find Tar&get"
        '
        'btnDelete
        '
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.btnDelete.Size = New System.Drawing.Size(217, 22)
        Me.btnDelete.Text = "&Delete selected record(s)"
        '
        'btnDeleteAll
        '
        Me.btnDeleteAll.Image = CType(resources.GetObject("btnDeleteAll.Image"), System.Drawing.Image)
        Me.btnDeleteAll.Name = "btnDeleteAll"
        Me.btnDeleteAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.btnDeleteAll.Size = New System.Drawing.Size(217, 22)
        Me.btnDeleteAll.Text = "Delete All"
        '
        'btnAddToCartable
        '
        Me.btnAddToCartable.Image = CType(resources.GetObject("btnAddToCartable.Image"), System.Drawing.Image)
        Me.btnAddToCartable.Name = "btnAddToCartable"
        Me.btnAddToCartable.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.btnAddToCartable.Size = New System.Drawing.Size(217, 22)
        Me.btnAddToCartable.Text = "Add To Cartable"
        '
        'btnLock
        '
        Me.btnLock.Image = CType(resources.GetObject("btnLock.Image"), System.Drawing.Image)
        Me.btnLock.Name = "btnLock"
        Me.btnLock.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.btnLock.Size = New System.Drawing.Size(217, 22)
        Me.btnLock.Text = "Lock"
        '
        'btnUnLock
        '
        Me.btnUnLock.Image = CType(resources.GetObject("btnUnLock.Image"), System.Drawing.Image)
        Me.btnUnLock.Name = "btnUnLock"
        Me.btnUnLock.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.btnUnLock.Size = New System.Drawing.Size(217, 22)
        Me.btnUnLock.Text = "UnLock"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(214, 6)
        '
        'btnPrintPriview
        '
        Me.btnPrintPriview.Image = CType(resources.GetObject("btnPrintPriview.Image"), System.Drawing.Image)
        Me.btnPrintPriview.Name = "btnPrintPriview"
        Me.btnPrintPriview.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.btnPrintPriview.Size = New System.Drawing.Size(217, 22)
        Me.btnPrintPriview.Text = "Print Priview"
        '
        'btnRefresh
        '
        Me.btnRefresh.Image = CType(resources.GetObject("btnRefresh.Image"), System.Drawing.Image)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.btnRefresh.Size = New System.Drawing.Size(217, 22)
        Me.btnRefresh.Text = "Refresh"
        '
        'btnFont
        '
        Me.btnFont.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZoomInToolStripMenuItem, Me.ZoomOutToolStripMenuItem})
        Me.btnFont.Image = CType(resources.GetObject("btnFont.Image"), System.Drawing.Image)
        Me.btnFont.Name = "btnFont"
        Me.btnFont.Size = New System.Drawing.Size(217, 22)
        Me.btnFont.Text = "Zoom"
        '
        'ZoomInToolStripMenuItem
        '
        Me.ZoomInToolStripMenuItem.Image = CType(resources.GetObject("ZoomInToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ZoomInToolStripMenuItem.Name = "ZoomInToolStripMenuItem"
        Me.ZoomInToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Oemplus), System.Windows.Forms.Keys)
        Me.ZoomInToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ZoomInToolStripMenuItem.Text = "Zoom In "
        '
        'ZoomOutToolStripMenuItem
        '
        Me.ZoomOutToolStripMenuItem.Image = CType(resources.GetObject("ZoomOutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ZoomOutToolStripMenuItem.Name = "ZoomOutToolStripMenuItem"
        Me.ZoomOutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.OemMinus), System.Windows.Forms.Keys)
        Me.ZoomOutToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ZoomOutToolStripMenuItem.Text = "Zoom Out"
        '
        'btnView
        '
        Me.btnView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiUsed, Me.tsmiRow, Me.tsmiPhoneBookName, Me.tsmiServerName, Me.tsmiCardID, Me.tsmiChannelID, Me.tsmiChannelName, Me.tsmiHWCid, Me.tsmiCidType, Me.tsmiCallType, Me.tsmiHWCall, Me.tsmiDuration, Me.tsmiSubscriber, Me.tsmiRingCount, Me.tsmiStartSaveMode, Me.tsmiEndSaveMode, Me.tsmiSWCall, Me.tsmiSWCid, Me.tsmiGregorianSaveDate, Me.tsmiPersianSaveDate, Me.tsmiSaveTime, Me.tsmiPath, Me.tsmiWeekDay, Me.tsmiComment, Me.tsmiMDC, Me.tsmiPalseNumber, Me.tsmiCartableName})
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(217, 22)
        Me.btnView.Text = "&View"
        '
        'tsmiUsed
        '
        Me.tsmiUsed.CheckOnClick = True
        Me.tsmiUsed.Image = CType(resources.GetObject("tsmiUsed.Image"), System.Drawing.Image)
        Me.tsmiUsed.Name = "tsmiUsed"
        Me.tsmiUsed.Size = New System.Drawing.Size(168, 22)
        Me.tsmiUsed.Text = "Used"
        '
        'tsmiRow
        '
        Me.tsmiRow.CheckOnClick = True
        Me.tsmiRow.Name = "tsmiRow"
        Me.tsmiRow.Size = New System.Drawing.Size(168, 22)
        Me.tsmiRow.Text = "Row"
        '
        'tsmiPhoneBookName
        '
        Me.tsmiPhoneBookName.Checked = True
        Me.tsmiPhoneBookName.CheckOnClick = True
        Me.tsmiPhoneBookName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiPhoneBookName.Name = "tsmiPhoneBookName"
        Me.tsmiPhoneBookName.Size = New System.Drawing.Size(168, 22)
        Me.tsmiPhoneBookName.Text = "PhoneBook Name"
        '
        'tsmiServerName
        '
        Me.tsmiServerName.Checked = True
        Me.tsmiServerName.CheckOnClick = True
        Me.tsmiServerName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiServerName.Name = "tsmiServerName"
        Me.tsmiServerName.Size = New System.Drawing.Size(168, 22)
        Me.tsmiServerName.Text = "ServerName"
        '
        'tsmiCardID
        '
        Me.tsmiCardID.Checked = True
        Me.tsmiCardID.CheckOnClick = True
        Me.tsmiCardID.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiCardID.Name = "tsmiCardID"
        Me.tsmiCardID.Size = New System.Drawing.Size(168, 22)
        Me.tsmiCardID.Text = "CardID"
        '
        'tsmiChannelID
        '
        Me.tsmiChannelID.Checked = True
        Me.tsmiChannelID.CheckOnClick = True
        Me.tsmiChannelID.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiChannelID.Name = "tsmiChannelID"
        Me.tsmiChannelID.Size = New System.Drawing.Size(168, 22)
        Me.tsmiChannelID.Text = "ChannelID"
        '
        'tsmiChannelName
        '
        Me.tsmiChannelName.Checked = True
        Me.tsmiChannelName.CheckOnClick = True
        Me.tsmiChannelName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiChannelName.Name = "tsmiChannelName"
        Me.tsmiChannelName.Size = New System.Drawing.Size(168, 22)
        Me.tsmiChannelName.Text = "Channel Name"
        '
        'tsmiHWCid
        '
        Me.tsmiHWCid.Checked = True
        Me.tsmiHWCid.CheckOnClick = True
        Me.tsmiHWCid.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiHWCid.Name = "tsmiHWCid"
        Me.tsmiHWCid.Size = New System.Drawing.Size(168, 22)
        Me.tsmiHWCid.Text = "HW Cid"
        '
        'tsmiCidType
        '
        Me.tsmiCidType.Checked = True
        Me.tsmiCidType.CheckOnClick = True
        Me.tsmiCidType.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiCidType.Name = "tsmiCidType"
        Me.tsmiCidType.Size = New System.Drawing.Size(168, 22)
        Me.tsmiCidType.Text = "CidType"
        '
        'tsmiCallType
        '
        Me.tsmiCallType.Checked = True
        Me.tsmiCallType.CheckOnClick = True
        Me.tsmiCallType.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiCallType.Name = "tsmiCallType"
        Me.tsmiCallType.Size = New System.Drawing.Size(168, 22)
        Me.tsmiCallType.Text = "Call Type"
        '
        'tsmiHWCall
        '
        Me.tsmiHWCall.Checked = True
        Me.tsmiHWCall.CheckOnClick = True
        Me.tsmiHWCall.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiHWCall.Name = "tsmiHWCall"
        Me.tsmiHWCall.Size = New System.Drawing.Size(168, 22)
        Me.tsmiHWCall.Text = "HW Call"
        '
        'tsmiDuration
        '
        Me.tsmiDuration.Checked = True
        Me.tsmiDuration.CheckOnClick = True
        Me.tsmiDuration.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiDuration.Name = "tsmiDuration"
        Me.tsmiDuration.Size = New System.Drawing.Size(168, 22)
        Me.tsmiDuration.Text = "Duration"
        '
        'tsmiSubscriber
        '
        Me.tsmiSubscriber.Checked = True
        Me.tsmiSubscriber.CheckOnClick = True
        Me.tsmiSubscriber.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiSubscriber.Name = "tsmiSubscriber"
        Me.tsmiSubscriber.Size = New System.Drawing.Size(168, 22)
        Me.tsmiSubscriber.Text = "Subscribers"
        '
        'tsmiRingCount
        '
        Me.tsmiRingCount.Checked = True
        Me.tsmiRingCount.CheckOnClick = True
        Me.tsmiRingCount.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiRingCount.Name = "tsmiRingCount"
        Me.tsmiRingCount.Size = New System.Drawing.Size(168, 22)
        Me.tsmiRingCount.Text = "Ring Count"
        '
        'tsmiStartSaveMode
        '
        Me.tsmiStartSaveMode.Checked = True
        Me.tsmiStartSaveMode.CheckOnClick = True
        Me.tsmiStartSaveMode.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiStartSaveMode.Name = "tsmiStartSaveMode"
        Me.tsmiStartSaveMode.Size = New System.Drawing.Size(168, 22)
        Me.tsmiStartSaveMode.Text = "StartSaveMode"
        '
        'tsmiEndSaveMode
        '
        Me.tsmiEndSaveMode.Checked = True
        Me.tsmiEndSaveMode.CheckOnClick = True
        Me.tsmiEndSaveMode.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiEndSaveMode.Name = "tsmiEndSaveMode"
        Me.tsmiEndSaveMode.Size = New System.Drawing.Size(168, 22)
        Me.tsmiEndSaveMode.Text = "EndSaveMode"
        '
        'tsmiSWCall
        '
        Me.tsmiSWCall.Checked = True
        Me.tsmiSWCall.CheckOnClick = True
        Me.tsmiSWCall.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiSWCall.Name = "tsmiSWCall"
        Me.tsmiSWCall.Size = New System.Drawing.Size(168, 22)
        Me.tsmiSWCall.Text = "SW Call"
        '
        'tsmiSWCid
        '
        Me.tsmiSWCid.Checked = True
        Me.tsmiSWCid.CheckOnClick = True
        Me.tsmiSWCid.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiSWCid.Name = "tsmiSWCid"
        Me.tsmiSWCid.Size = New System.Drawing.Size(168, 22)
        Me.tsmiSWCid.Text = "SW Cid"
        '
        'tsmiGregorianSaveDate
        '
        Me.tsmiGregorianSaveDate.Checked = True
        Me.tsmiGregorianSaveDate.CheckOnClick = True
        Me.tsmiGregorianSaveDate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiGregorianSaveDate.Name = "tsmiGregorianSaveDate"
        Me.tsmiGregorianSaveDate.Size = New System.Drawing.Size(168, 22)
        Me.tsmiGregorianSaveDate.Text = "GregorianSaveDate"
        '
        'tsmiPersianSaveDate
        '
        Me.tsmiPersianSaveDate.Checked = True
        Me.tsmiPersianSaveDate.CheckOnClick = True
        Me.tsmiPersianSaveDate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiPersianSaveDate.Name = "tsmiPersianSaveDate"
        Me.tsmiPersianSaveDate.Size = New System.Drawing.Size(168, 22)
        Me.tsmiPersianSaveDate.Text = "Persian Save Date"
        '
        'tsmiSaveTime
        '
        Me.tsmiSaveTime.Checked = True
        Me.tsmiSaveTime.CheckOnClick = True
        Me.tsmiSaveTime.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiSaveTime.Name = "tsmiSaveTime"
        Me.tsmiSaveTime.Size = New System.Drawing.Size(168, 22)
        Me.tsmiSaveTime.Text = "Save Time"
        '
        'tsmiPath
        '
        Me.tsmiPath.Checked = True
        Me.tsmiPath.CheckOnClick = True
        Me.tsmiPath.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiPath.Name = "tsmiPath"
        Me.tsmiPath.Size = New System.Drawing.Size(168, 22)
        Me.tsmiPath.Text = "Saved Path"
        '
        'tsmiWeekDay
        '
        Me.tsmiWeekDay.Checked = True
        Me.tsmiWeekDay.CheckOnClick = True
        Me.tsmiWeekDay.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiWeekDay.Name = "tsmiWeekDay"
        Me.tsmiWeekDay.Size = New System.Drawing.Size(168, 22)
        Me.tsmiWeekDay.Text = "WeekDay"
        '
        'tsmiComment
        '
        Me.tsmiComment.Checked = True
        Me.tsmiComment.CheckOnClick = True
        Me.tsmiComment.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiComment.Name = "tsmiComment"
        Me.tsmiComment.Size = New System.Drawing.Size(168, 22)
        Me.tsmiComment.Text = "Comment"
        '
        'tsmiMDC
        '
        Me.tsmiMDC.Checked = True
        Me.tsmiMDC.CheckOnClick = True
        Me.tsmiMDC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiMDC.Name = "tsmiMDC"
        Me.tsmiMDC.Size = New System.Drawing.Size(168, 22)
        Me.tsmiMDC.Text = "MDC"
        Me.tsmiMDC.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'tsmiPalseNumber
        '
        Me.tsmiPalseNumber.Checked = True
        Me.tsmiPalseNumber.CheckOnClick = True
        Me.tsmiPalseNumber.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiPalseNumber.Name = "tsmiPalseNumber"
        Me.tsmiPalseNumber.Size = New System.Drawing.Size(168, 22)
        Me.tsmiPalseNumber.Text = "Palse number"
        '
        'tsmiCartableName
        '
        Me.tsmiCartableName.CheckOnClick = True
        Me.tsmiCartableName.Name = "tsmiCartableName"
        Me.tsmiCartableName.Size = New System.Drawing.Size(168, 22)
        Me.tsmiCartableName.Text = "Cartable Name"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(214, 6)
        '
        'btnArchive
        '
        Me.btnArchive.Image = CType(resources.GetObject("btnArchive.Image"), System.Drawing.Image)
        Me.btnArchive.Name = "btnArchive"
        Me.btnArchive.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.btnArchive.Size = New System.Drawing.Size(217, 22)
        Me.btnArchive.Text = "Archive"
        '
        'btnFilter
        '
        Me.btnFilter.Image = CType(resources.GetObject("btnFilter.Image"), System.Drawing.Image)
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.btnFilter.Size = New System.Drawing.Size(217, 22)
        Me.btnFilter.Text = "Filter by..."
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.ShowIcon = False
        Me.PrintPreviewDialog1.Visible = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Recovered_Png_110.PNG")
        Me.ImageList1.Images.SetKeyName(1, "Recovered_Png_88.PNG")
        Me.ImageList1.Images.SetKeyName(2, "Recovered_Png_67.PNG")
        '
        'timerLoading
        '
        Me.timerLoading.Interval = 1000
        '
        'bw
        '
        Me.bw.WorkerReportsProgress = True
        '
        'BindingSource1
        '
        Me.BindingSource1.DataMember = "OfflineCallInfo"
        Me.BindingSource1.DataSource = Me.NorvivexCoDataSet
        Me.BindingSource1.Position = 0
        '
        'NorvivexCoDataSet
        '
        Me.NorvivexCoDataSet.DataSetName = "NorvivexCoDataSet"
        Me.NorvivexCoDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4, Me.ToolStripStatusLabel5})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 381)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(718, 24)
        Me.StatusStrip1.TabIndex = 31
        Me.StatusStrip1.Text = "StatusStrip1"
        Me.StatusStrip1.Visible = False
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Image = Global.MitaVo.My.Resources.Resources.Ok
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(16, 19)
        Me.ToolStripStatusLabel1.Visible = False
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.ForeColor = System.Drawing.Color.Green
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(84, 19)
        Me.ToolStripStatusLabel2.Text = "DataBase is OK."
        Me.ToolStripStatusLabel2.Visible = False
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Image = CType(resources.GetObject("ToolStripStatusLabel3.Image"), System.Drawing.Image)
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(72, 19)
        Me.ToolStripStatusLabel3.Text = "Loading..."
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Image = CType(resources.GetObject("ToolStripStatusLabel4.Image"), System.Drawing.Image)
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(72, 19)
        Me.ToolStripStatusLabel4.Text = "00:00:00 '"
        Me.ToolStripStatusLabel4.Visible = False
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.ForeColor = System.Drawing.Color.MediumBlue
        Me.ToolStripStatusLabel5.Image = CType(resources.GetObject("ToolStripStatusLabel5.Image"), System.Drawing.Image)
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(78, 19)
        Me.ToolStripStatusLabel5.Text = "Updating..."
        Me.ToolStripStatusLabel5.Visible = False
        '
        'timerOnline
        '
        Me.timerOnline.Enabled = True
        Me.timerOnline.Interval = 15000
        '
        'ucRecordsList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.spl)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Name = "ucRecordsList"
        Me.Size = New System.Drawing.Size(718, 405)
        Me.spl.Panel1.ResumeLayout(False)
        Me.spl.Panel2.ResumeLayout(False)
        Me.spl.ResumeLayout(False)
        Me.spldgv.Panel1.ResumeLayout(False)
        Me.spldgv.Panel2.ResumeLayout(False)
        Me.spldgv.ResumeLayout(False)
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsbNavigator.ResumeLayout(False)
        Me.tsbNavigator.PerformLayout()
        Me.StStrip.ResumeLayout(False)
        Me.StStrip.PerformLayout()
        Me.cmsMain.ResumeLayout(False)
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NorvivexCoDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class

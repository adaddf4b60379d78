Partial Class ucRecordUsagesList
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents tsmiChannelID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiChannelName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHWCid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCidType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCallType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHWCall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiDuration As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents timerLoading As System.Windows.Forms.Timer
    Friend WithEvents bw As System.ComponentModel.BackgroundWorker
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents NorvivexCoDataSet As MitaVo.NorvivexCoDataSet
    Friend WithEvents timerOnline As System.Windows.Forms.Timer
    Friend WithEvents UsageLogTableAdapter As MitaVo.NorvivexCoDataSetTableAdapters.UsageLogTableAdapter
    Friend WithEvents NorvivexMediaPlayerUC1 As Norvivex4MediaPlayer.NorvivexMediaPlayerUC
    Friend WithEvents btnCommentSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmiSystemUserName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiUserName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiIP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiDateP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiDateG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiUsageComment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    Friend WithEvents lblCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnReport As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Row As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

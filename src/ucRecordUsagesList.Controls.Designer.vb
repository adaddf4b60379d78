Partial Class ucRecordUsagesList
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents spldgv As System.Windows.Forms.SplitContainer
    Friend WithEvents lvCartabls As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents tsbNavigator As System.Windows.Forms.ToolStrip
    Friend WithEvents btnConstantRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtCount As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtComment As System.Windows.Forms.RichTextBox
    Friend WithEvents StStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents picStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents picWait As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblSumTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents picUpdate As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents cmsMain As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btnWPlay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnGPlay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnViewFax As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnPropertise As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnAddToPhonbook As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSendTo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnFindTarget As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDeleteAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnAddToCartable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnLock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnUnLock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnPrintPriview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnFont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomInToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomOutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiUsed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPhoneBookName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiServerName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCardID As System.Windows.Forms.ToolStripMenuItem

End Class

Partial Class ucRecordsList
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents spl As System.Windows.Forms.SplitContainer
    Friend WithEvents spldgv As System.Windows.Forms.SplitContainer
    Friend WithEvents lvCartabls As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents PlayImage As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Row As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CartableName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtComment As System.Windows.Forms.RichTextBox
    Friend WithEvents StStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents picStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents picWait As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblSumTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents picUpdate As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnCommentSave As System.Windows.Forms.Button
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
    Friend WithEvents tsmiChannelID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiChannelName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHWCid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCidType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCallType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHWCall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiDuration As System.Windows.Forms.ToolStripMenuItem

End Class

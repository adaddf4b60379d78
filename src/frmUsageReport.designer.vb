<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsageReport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUsageReport))
        Me.UcRecordUsagesList1 = New ucRecordUsagesList()
        Me.SuspendLayout()
        '
        'UcRecordUsagesList1
        '
        Me.UcRecordUsagesList1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcRecordUsagesList1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.UcRecordUsagesList1.Location = New System.Drawing.Point(0, 0)
        Me.UcRecordUsagesList1.Name = "UcRecordUsagesList1"
        Me.UcRecordUsagesList1.Size = New System.Drawing.Size(694, 572)
        Me.UcRecordUsagesList1.TabIndex = 0
        '
        'frmUsageReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(694, 572)
        Me.Controls.Add(Me.UcRecordUsagesList1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmUsageReport"
        Me.Text = "UsageReport"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UcRecordUsagesList1 As MitaVo.ucRecordUsagesList
End Class

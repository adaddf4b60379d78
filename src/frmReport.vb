''' <summary>
''' The usage report's count per action: one line with the action's name and its count.
''' </summary>
Public Class frmReport
    Inherits System.Windows.Forms.Form

    Friend lvReport As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True}

    Public Sub New()
        Me.Text = "Report"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(300, 300)
        lvReport.Columns.Add("Action", 180)
        lvReport.Columns.Add("Count", 80)
        Me.Controls.Add(lvReport)
    End Sub
End Class

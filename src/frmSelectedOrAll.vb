''' <summary>
''' Asks whether an action means the selected rows (DialogResult.Yes) or all rows of the list
''' (DialogResult.No); closing it cancels.
''' </summary>
Public Class frmSelectedOrAll
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Selected or all"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(260, 50)
        Dim btnSelected As New Button With {.Text = "Selected rows", .DialogResult = DialogResult.Yes, .Location = New Point(10, 12), .Width = 110}
        Dim btnAll As New Button With {.Text = "All rows", .DialogResult = DialogResult.No, .Location = New Point(140, 12), .Width = 110}
        Me.Controls.Add(btnSelected)
        Me.Controls.Add(btnAll)
    End Sub

    ''' <summary>
    ''' Each showing starts unanswered: Mono keeps the last answer of a re-shown form and would return
    ''' it when the close box closes it.
    ''' </summary>
    Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
        If Me.Visible Then Me.DialogResult = DialogResult.None
        MyBase.OnVisibleChanged(e)
    End Sub
End Class

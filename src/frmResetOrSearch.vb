''' <summary>
''' Asked at the first search when the list already holds conditions that the search form did not
''' make (the host's): search within them (DialogResult.Yes) or reset them and search all rows
''' (DialogResult.No); closing it cancels the search.
''' </summary>
Public Class frmResetOrSearch
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Reset or search"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(260, 50)
        Dim btnSearch As New Button With {.Text = "Search in list", .DialogResult = DialogResult.Yes, .Location = New Point(10, 12), .Width = 110}
        Dim btnReset As New Button With {.Text = "Reset", .DialogResult = DialogResult.No, .Location = New Point(140, 12), .Width = 110}
        Me.Controls.Add(btnSearch)
        Me.Controls.Add(btnReset)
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

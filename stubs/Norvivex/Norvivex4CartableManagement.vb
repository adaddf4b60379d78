' Stand-in for the maker's Norvivex4CartableManagement module (can't be had here): lets the user
' tick cartables and adds the calls that a condition selects to them.
Imports NorvivexSecurityManager
Imports NorvivexCoDataBaseManagement

Namespace Norvivex4CartableManagement

    Public Class clsNorvivex4CartableManagement
        ''' <summary>Returns a non-empty text when calls were added to a cartable.</summary>
        Public Function Main(ByVal sConnectionString As String, ByVal iUserId As Integer, ByVal sPassword As String, ByVal sWhere As String) As String
            Dim lst As New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True}
            Dim ids As New List(Of String)
            For Each r As DataRow In clsSQLConnection.Fill("SELECT c.ID, c.CartableName FROM Cartables c INNER JOIN UserCartables u ON c.ID = u.CartableId WHERE u.iUserId = @p0 ORDER BY c.ID", iUserId).Rows
                ids.Add(r(0).ToString)
                lst.Items.Add(r(1).ToString)
            Next
            Using frm As New Form With {.Text = "Add to cartable(s)", .StartPosition = FormStartPosition.CenterParent}
                Dim btnOk As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
                frm.Controls.Add(lst)
                frm.Controls.Add(btnOk)
                frm.AcceptButton = btnOk
                If frm.ShowDialog() <> DialogResult.OK OrElse lst.CheckedIndices.Count = 0 Then Return ""
            End Using
            Dim iChanged As Integer = 0
            Dim log As New clsPlayedLog
            For Each r As DataRow In clsSQLConnection.Fill("SELECT CallId, SecurityCartablId FROM OfflineCallInfo WHERE " & sWhere).Rows
                Dim sIds As String = If(IsDBNull(r(1)), "", r(1).ToString.Trim("|"c))
                sIds = If(sIds = "", "|", "|" & sIds & "|")
                For Each i As Integer In lst.CheckedIndices
                    If Not sIds.Contains("|" & ids(i) & "|") Then sIds &= ids(i) & "|"
                Next
                clsSQLConnection.Execute("UPDATE OfflineCallInfo SET SecurityCartablId = @p0 WHERE CallId = @p1", sIds, r(0))
                Dim sMsg As String = ""
                log.AddLog(iUserId, r(0).ToString, False, clsPlayedLog.CallInfoActionType.Cartable, sMsg)
                iChanged += 1
            Next
            Return If(iChanged > 0, iChanged & " call(s) added", "")
        End Function
    End Class

End Namespace

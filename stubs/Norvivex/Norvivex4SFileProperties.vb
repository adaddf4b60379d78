' Stand-in for the maker's Norvivex4SFileProperties module (can't be had here): shows a call's
' stored details, or adds the caller's number to the phone book and links the call to it.
Imports NorvivexSecurityManager
Imports NorvivexCoDataBaseManagement

Namespace Norvivex4SFileProperties

    Public Class clsNorvivex4SFileProperties
        ''' <summary>sArg is a call id, or "callid|table|ADD" to add the caller to the phone book.</summary>
        Public Sub Main(ByVal sConnectionString As String, ByVal iUserId As Integer, ByVal sPassword As String, ByVal sArg As String)
            Dim parts() As String = sArg.Split("|"c)
            Dim sTable As String = If(parts.Length > 1, parts(1), "OfflineCallInfo")
            Dim tb As DataTable = clsSQLConnection.Fill("SELECT * FROM " & sTable & " WHERE CallId = @p0", New Guid(parts(0)))
            If tb.Rows.Count = 0 Then Exit Sub
            If parts.Length > 2 AndAlso parts(2).ToUpper = "ADD" Then
                Dim sNumber As String = tb.Rows(0)("CallerID").ToString
                Dim sName As String = InputBox("Name for " & sNumber, "Add to phone book")
                If sName = "" Then Exit Sub
                Using conn As SqlConnection = clsSQLConnection.Open()
                    Dim iId As Integer = CInt(clsSQLConnection.Command(conn, "INSERT INTO PhoneBook (chName, chNumber) VALUES (@p0, @p1); SELECT SCOPE_IDENTITY()", {sName, sNumber}).ExecuteScalar())
                    clsSQLConnection.Command(conn, "UPDATE " & sTable & " SET PhoneBookID = @p0, PhoneBookName = @p1 WHERE CallId = @p2", {iId, sName, New Guid(parts(0))}).ExecuteNonQuery()
                End Using
            Else
                Dim sMsg As String = ""
                Call New clsPlayedLog().AddLog(iUserId, parts(0), False, clsPlayedLog.CallInfoActionType.Properties, sMsg)
                Dim sText As String = ""
                For Each c As DataColumn In tb.Columns
                    sText &= c.ColumnName & ": " & tb.Rows(0)(c).ToString & vbCrLf
                Next
                MessageBox.Show(sText, "Properties")
            End If
        End Sub
    End Class

End Namespace

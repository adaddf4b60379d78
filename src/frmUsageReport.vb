' Hosts a usage list control. Init hands it the connection, user, password and starting call-info
' and usage conditions, Load then refreshes it, and the control's text changes become the window
' title.
Imports NorvivexSecurityManager
Partial Public Class frmUsageReport

    Public Sub Init(ByVal sConnectionString As String, ByVal iUserId As Integer, ByVal sPassword As String, ByVal sCallInfo As String, ByVal sPlayed As String)
        UcRecordUsagesList1.Init(sConnectionString, iUserId, sPassword, sCallInfo, sPlayed)
        g_strConnectionString = sConnectionString
    End Sub

    Private Sub frmUsageReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            UcRecordUsagesList1.RefreshData()
        Catch ex As Exception
            ' A failed refresh is only shown in a message box, and the form still opens.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub UcRecordUsagesList1_FormTextChanged(ByVal sText As String) Handles UcRecordUsagesList1.FormTextChanged
        Me.Text = sText
    End Sub
End Class

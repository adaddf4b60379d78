' Stand-in for the call-recording client that hosts the module (a host program that can't be had
' here): it signs the user in, hands the connection and the user to the module, shows the records
' list on its window and opens the usage report from its menu, as the client would.
Imports NorvivexSecurityManager
Imports MitaVo

Public Module Program
    Public Sub Main(ByVal args() As String)
        Dim frm As Form
        Try
            frm = Start(args)
        Catch ex As Exception
            Console.Error.WriteLine(ex.Message)
            MessageBox.Show(ex.Message, "MitaVo host")
            Environment.ExitCode = 1
            Exit Sub
        End Try
        Application.Run(frm)
    End Sub

    ''' <summary>
    ''' args: connection string, user id, password. Signs in and builds the host window; throws for a
    ''' wrong user or password.
    ''' </summary>
    Public Function Start(ByVal args() As String) As Form
        If args.Length < 3 Then Throw New ArgumentException("Usage: Host.exe ""<connection string>"" <user id> <password>")
        Dim sConnection As String = args(0)
        Dim iUserId As Integer = CInt(args(1))
        Dim sPassword As String = args(2)
        clsSQLConnection.sConnectionString = sConnection
        Dim uc As New clsSecurityManager
        If Not uc.Login(iUserId, sPassword) Then Throw New UnauthorizedAccessException("Wrong user id or password")
        clsMitaVo.g_strConnectionString = sConnection
        clsMitaVo.m_uc = uc

        Dim frm As New Form With {.Text = "Call recording client - " & uc.m_UserInfo.chName, .Size = New Size(1000, 650)}
        Dim records As New ucRecordsList With {.Dock = DockStyle.Fill}
        records.InitQuery()
        ' The window caption carries the list's caption (the range and total of the calls shown).
        AddHandler records.TextChanged, Sub() frm.Text = "Call recording client - " & uc.m_UserInfo.chName & "   " & records.Text
        Dim menu As New MenuStrip
        Dim mnuUsage As New ToolStripMenuItem("Usage report")
        AddHandler mnuUsage.Click, Sub()
                                       Dim report As New frmUsageReport
                                       report.Init(sConnection, iUserId, sPassword, "", "")
                                       report.Show(frm)
                                   End Sub
        menu.Items.Add(mnuUsage)
        frm.Controls.Add(records)
        frm.Controls.Add(menu)
        frm.MainMenuStrip = menu
        Return frm
    End Function
End Module

' Test support: the database reset to the demo rows (stubs/demo.sql) through the SQL Server stand-in,
' the recordings those rows point at, and the message loop pumped while a control's worker runs.
Imports System.IO
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module TestSupport
    Public ReadOnly Conn As String = Environment.GetEnvironmentVariable("MITAVO_CONN")
    Public Const RecordsFolder As String = "/tmp/mitavo/records"
    ''' <summary>Captions of the dialogs that the tests closed, newest last.</summary>
    Public ReadOnly Dialogs As New List(Of String)
    Private WithEvents closer As Windows.Forms.Timer

    Public Function RepoFile(ByVal sPath As String) As String
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        While Not File.Exists(Path.Combine(dir, "MitaVo.sln"))
            dir = Path.GetDirectoryName(dir.TrimEnd("/"c))
        End While
        Return Path.Combine(dir, sPath)
    End Function

    ''' <summary>Puts back the demo rows and their recordings, and makes this thread a WinForms one.</summary>
    Public Sub ResetDatabase()
        NorvivexSecurityManager.clsSQLConnection.sConnectionString = Conn
        MitaVo.clsMitaVo.g_strConnectionString = Conn
        Using c As New SqlConnection(Conn)
            c.Open()
            For Each t As String In {"PlayedLog", "OfflineCallInfo", "FaxInfo", "OfflinePath", "OfflineChannel", "OfflineCard", "OfflineRecordServers", "UserCartables", "Cartables", "Users", "PhoneBook"}
                Call New SqlCommand("DELETE FROM " & t, c).ExecuteNonQuery()
            Next
            Call New SqlCommand(File.ReadAllText(RepoFile("stubs/demo.sql")), c).ExecuteNonQuery()
        End Using
        For Each sFolder As String In {"card1channel1", "card1channel2", "card2channel1"}
            Directory.CreateDirectory(Path.Combine(RecordsFolder, "Server1", sFolder))
        Next
        For i As Integer = 1 To 8
            Dim sFile As String = Path.Combine(RecordsFolder, "Server1", {"card1channel1", "card1channel2", "card2channel1"}((i - 1) Mod 3), "call" & i & If(i = 8, ".tif", ".WAV"))
            File.WriteAllText(sFile, "recording " & i)
        Next
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Dialogs.Clear()
        If closer Is Nothing Then closer = New Windows.Forms.Timer With {.Interval = 200, .Enabled = True}
    End Sub

    ''' <summary>Closes any modal dialog a test runs into, keeping its caption.</summary>
    Private Sub closer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles closer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If f.Modal Then
                Dialogs.Add(f.Text)
                f.Close()
            End If
        Next
    End Sub

    ''' <summary>Pumps the message loop until the condition holds.</summary>
    Public Sub WaitUntil(ByVal condition As Func(Of Boolean), Optional ByVal iTimeoutMs As Integer = 30000)
        Dim sw As Stopwatch = Stopwatch.StartNew()
        While Not condition()
            Application.DoEvents()
            Thread.Sleep(10)
            If sw.ElapsedMilliseconds > iTimeoutMs Then Throw New TimeoutException("condition not met")
        End While
        Application.DoEvents()
    End Sub

    Public Function Scalar(ByVal sQuery As String) As Object
        Using c As New SqlConnection(Conn)
            c.Open()
            Return New SqlCommand(sQuery, c).ExecuteScalar()
        End Using
    End Function
End Module

' Test support: the database reset to the demo rows (stubs/demo.sql) through the SQL Server stand-in,
' the recordings those rows point at, and the message loop pumped while a control's worker runs.
Imports System.IO
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module TestSupport
    Public ReadOnly Conn As String = Environment.GetEnvironmentVariable("MITAVO_CONN")
    Public Const RecordsFolder As String = "/tmp/mitavo/records"
    ''' <summary>Where the module starts the audio editor: utility/GoldWave beside the program, here the test runner.</summary>
    Public ReadOnly EditorPath As String = Path.Combine(Application.StartupPath, "utility/GoldWave/GoldWave.exe")
    ''' <summary>Captions of the dialogs that the tests closed, newest last.</summary>
    Public ReadOnly Dialogs As New List(Of String)
    ''' <summary>The answer given to the next dialogs; Cancel unless a test sets it; None closes them as the close box does.</summary>
    Public DialogAnswer As DialogResult = DialogResult.Cancel
    ''' <summary>Fills in each dialog before it is answered, as the user would; Nothing unless a test sets it.</summary>
    Public DialogFill As Action(Of Form)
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
        Dim sFolders() As String = {"card1channel1", "card1channel2", "card2channel1", "card1channel1", "card1channel2", "card2channel1", "card1channel1", "card2channel1"}
        For i As Integer = 1 To 8
            Directory.CreateDirectory(Path.Combine(RecordsFolder, "Server1", sFolders(i - 1)))
            File.WriteAllText(Path.Combine(RecordsFolder, "Server1", sFolders(i - 1), "call" & i & If(i = 8, ".tif", ".WAV")), "recording " & i)
        Next
        ' The lists' paging is shared state of the module; every test starts on the first page.
        MitaVo.ucRecordUsagesList.m_iStart = 0
        MitaVo.ucRecordUsagesList.m_iCount = 2500
        MitaVo.clsMitaVo.m_iStart = 0
        MitaVo.clsMitaVo.m_iCount = 2500
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Dialogs.Clear()
        DialogAnswer = DialogResult.Cancel
        DialogFill = Nothing
        If closer Is Nothing Then closer = New Windows.Forms.Timer With {.Interval = 200, .Enabled = True}
    End Sub

    ''' <summary>Answers any modal dialog a test runs into with DialogAnswer, keeping its caption.</summary>
    Private Sub closer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles closer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If f.Modal Then
                Dialogs.Add(f.Text)
                If DialogFill IsNot Nothing Then DialogFill(f)
                If DialogAnswer = DialogResult.None Then f.Close() Else f.DialogResult = DialogAnswer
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

    ''' <summary>Adds usage rows of a demo call by the admin, dated 2026/12/10 and earlier than the demo rows.</summary>
    Public Sub AddUsageRows(ByVal iCount As Integer, ByVal sCallId As String)
        For i As Integer = 1 To iCount
            Scalar("INSERT INTO PlayedLog (CallId, chSystemUserName, chUserName, iUserId, chDateP, chDateG, chTime, bProfPlay, iType) VALUES ('" & sCallId & "', 'DESK1', 'admin', 1, '1405/09/19', '2026/12/10', '" & (i \ 60).ToString("00") & ":" & (i Mod 60).ToString("00") & ":00', 0, 0)")
        Next
    End Sub

    ''' <summary>Puts at sPath a program that writes its first argument to the file it returns.</summary>
    Public Function FakeProgram(ByVal sPath As String) As String
        Directory.CreateDirectory(Path.GetDirectoryName(sPath))
        File.WriteAllText(sPath, "#!/bin/sh" & vbLf & "echo ""$1"" > '" & sPath & ".tmp' && mv '" & sPath & ".tmp' '" & sPath & ".arg'" & vbLf)
        Process.Start("chmod", "+x '" & sPath & "'").WaitForExit()
        File.Delete(sPath & ".arg")
        Return sPath & ".arg"
    End Function

    ''' <summary>The argument that a fake program was started with, once it has written it.</summary>
    Public Function Argument(ByVal sFile As String) As String
        WaitUntil(Function() File.Exists(sFile))
        Return File.ReadAllText(sFile).Trim
    End Function

    Public Function Scalar(ByVal sQuery As String) As Object
        Using c As New SqlConnection(Conn)
            c.Open()
            Return New SqlCommand(sQuery, c).ExecuteScalar()
        End Using
    End Function
End Module

' SQL Server stand-in: replaces SQL Server, which can't be had here, by handing the work to PostgreSQL.
'
' A small TDS server for System.Data.SqlClient (TDS 7.4, no TLS) on 127.0.0.1. Each client connection gets
' its own thread and its own PostgreSQL connection to the database its login names; every statement is
' translated from T-SQL (Translator.vb) and run there in autocommit.
'
' Usage:
'   dotnet SqlServerStandIn.dll --port 14330 --pg "Host=127.0.0.1;Port=5432;Username=postgres"
'                               [--db mitavo] [--script Schema.sql] [--script-if-empty demo.sql OfflineCallInfo] [--verbose]
'   --port N                      TCP port on 127.0.0.1 (default 1433)
'   --pg CONN                     Npgsql connection string without Database (the user should be a superuser:
'                                 Translator.SetupSql makes integer -> boolean an implicit cast)
'   --db NAME                     database for logins that name none (or "master") and for the scripts (default mitavo)
'   --script FILE                 before listening, run FILE when database NAME has no tables (the schema)
'   --script-if-empty FILE TABLE  then run FILE when TABLE has no rows (demo rows)
'   --verbose                     log every failing statement with its translation (others are always logged)
' Scripts are T-SQL, split at ';' and at lines holding only GO, and go through the same translation as
' client statements. A failing script statement stops the program with exit code 1.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Public Class Settings
    Public Port As Integer = 1433
    Public PgConnection As String = "Host=127.0.0.1;Username=postgres"
    Public DefaultDatabase As String = "mitavo"
    Public Script As String
    Public DataScript As String
    Public DataTable As String
    Public Verbose As Boolean
End Class

Module Program

    Function Main(args As String()) As Integer
        Dim settings As New Settings()
        Dim i = 0
        Do While i < args.Length
            Dim value = Function(k As Integer) If(i + k < args.Length, args(i + k), "")
            Select Case args(i)
                Case "--port" : settings.Port = Integer.Parse(value(1)) : i += 1
                Case "--pg" : settings.PgConnection = value(1) : i += 1
                Case "--db" : settings.DefaultDatabase = value(1) : i += 1
                Case "--script" : settings.Script = value(1) : i += 1
                Case "--script-if-empty" : settings.DataScript = value(1) : settings.DataTable = value(2) : i += 2
                Case "--verbose" : settings.Verbose = True
                Case Else
                    Console.Error.WriteLine($"unknown argument {args(i)}; see the comment at the top of Program.vb")
                    Return 2
            End Select
            i += 1
        Loop

        Try
            RunScripts(settings)
        Catch ex As Exception
            Console.Error.WriteLine("start-up script failed: " & ex.Message)
            Return 1
        End Try

        Dim listener As New TcpListener(IPAddress.Loopback, settings.Port)
        listener.Start()
        Console.WriteLine($"SQL Server stand-in listening on 127.0.0.1:{settings.Port}, PostgreSQL: {settings.PgConnection}")
        Dim spid = 50
        Do
            Dim client = listener.AcceptTcpClient()
            client.NoDelay = True
            spid = If(spid >= 30000, 51, spid + 1)
            Dim session As New TdsSession(client, settings, spid)
            Dim thread As New Thread(AddressOf session.Run) With {.IsBackground = True, .Name = "spid " & spid}
            thread.Start()
        Loop
    End Function

    Private Sub RunScripts(settings As Settings)
        If settings.Script IsNot Nothing Then Translator.Harvest(Translator.Tokenize(File.ReadAllText(settings.Script)))
        If settings.Script Is Nothing AndAlso settings.DataScript Is Nothing Then Return
        Using db As New Backend(settings.PgConnection, settings.DefaultDatabase)
            If settings.Script IsNot Nothing AndAlso
               CLng(db.Scalar("SELECT count(*) FROM information_schema.tables WHERE table_schema = 'public'")) = 0 Then
                RunScript(db, settings.Script)
            End If
            If settings.DataScript IsNot Nothing AndAlso db.Scalar($"SELECT 1 FROM {settings.DataTable} LIMIT 1") Is Nothing Then
                RunScript(db, settings.DataScript)
            End If
        End Using
    End Sub

    Private Sub RunScript(db As Backend, path As String)
        Dim count = 0
        For Each toks In Translator.SplitBatch(File.ReadAllText(path))
            Dim s = Translator.Translate(toks)
            Try
                db.Run(s, Nothing)
            Catch ex As Exception
                Throw New Exception($"{path}: {ex.Message}{vbLf}  T-SQL: {String.Concat(toks).Trim()}{vbLf}  PostgreSQL: {s.Sql}", ex)
            End Try
            count += 1
        Next
        Console.WriteLine($"ran {path}: {count} statements")
    End Sub

End Module

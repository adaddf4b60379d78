' SQL Server stand-in: replaces SQL Server, which can't be had here, by handing the work to PostgreSQL.
'
' Backend: one PostgreSQL connection (autocommit) through Npgsql, for one client connection or for the
' start-up scripts. Runs translated statements and reads their results with the SQL Server column types
' SqlClient expects (uuid -> uniqueidentifier, boolean -> bit, int2/4/8 -> smallint/int/bigint, text/citext ->
' nvarchar, timestamp -> datetime, numeric -> decimal(38, s), double -> float).
Imports Npgsql

Public Class StatementResult
    ''' <summary>Nothing when the statement returned no result set.</summary>
    Public Columns As List(Of ResultColumn)
    Public Rows As New List(Of Object())
    Public Affected As Integer = -1
End Class

Public Class Backend
    Implements IDisposable

    ''' <summary>Databases this process has already run Translator.SetupSql in.</summary>
    Private Shared ReadOnly Prepared As New HashSet(Of String)
    Private ReadOnly connectionString As String
    Private conn As NpgsqlConnection
    Private current As NpgsqlCommand

    Public Sub New(pgConnection As String, database As String)
        connectionString = New NpgsqlConnectionStringBuilder(pgConnection) With {.Database = database}.ConnectionString
        Open()
    End Sub

    Private Sub Open()
        conn?.Dispose()
        conn = New NpgsqlConnection(connectionString)
        conn.Open()
        SyncLock Prepared
            If Prepared.Contains(conn.Database) Then Return
            For Each sql In Translator.SetupSql
                Try
                    Exec(sql)
                Catch ex As PostgresException
                    Console.Error.WriteLine($"setup of database {conn.Database}: {ex.MessageText} (in: {sql.Split(ChrW(10))(0)})")
                End Try
            Next
            conn.ReloadTypes() ' citext may be new
            Prepared.Add(conn.Database)
        End SyncLock
    End Sub

    Public Sub Exec(sql As String)
        Using cmd As New NpgsqlCommand(sql, conn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Function Scalar(sql As String) As Object
        Using cmd As New NpgsqlCommand(sql, conn)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Runs one translated statement. params are the RPC's parameters (Nothing for a plain batch).</summary>
    Public Function Run(s As Statement, params As List(Of RpcParam)) As StatementResult
        Dim result As New StatementResult()
        If s.Sql Is Nothing Then Return result ' a statement to skip (SET ..., USE ...)
        If conn.State <> Data.ConnectionState.Open Then Open()
        Using cmd As New NpgsqlCommand(s.Sql, conn)
            For Each name In s.ParamNames
                Dim p = params?.Find(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
                If p Is Nothing Then Throw New StandInException(137, $"Must declare the scalar variable ""{name}"".")
                cmd.Parameters.Add(New NpgsqlParameter() With {.Value = p.Value, .NpgsqlDbType = p.DbType})
            Next
            current = cmd
            Try
                Using reader = cmd.ExecuteReader()
                    If reader.FieldCount > 0 Then
                        result.Columns = New List(Of ResultColumn)
                        For i = 0 To reader.FieldCount - 1
                            result.Columns.Add(New ResultColumn With {.Name = reader.GetName(i), .Kind = KindOf(reader.GetFieldType(i))})
                        Next
                        Do While reader.Read()
                            Dim row(reader.FieldCount - 1) As Object
                            For i = 0 To reader.FieldCount - 1
                                row(i) = ClientValue(reader.GetValue(i), result.Columns(i))
                            Next
                            result.Rows.Add(row)
                        Loop
                    End If
                    Do While reader.NextResult()
                    Loop
                    result.Affected = reader.RecordsAffected
                End Using
            Finally
                current = Nothing
            End Try
        End Using
        Return result
    End Function

    ''' <summary>Cancels the statement running now, if any (called from another thread).</summary>
    Public Sub CancelCurrent()
        Try
            current?.Cancel()
        Catch ex As Exception
        End Try
    End Sub

    Private Shared Function KindOf(t As Type) As ColKind
        If t Is GetType(Boolean) Then Return ColKind.Bit
        If t Is GetType(Short) OrElse t Is GetType(Byte) OrElse t Is GetType(SByte) Then Return ColKind.Int2
        If t Is GetType(Integer) Then Return ColKind.Int4
        If t Is GetType(Long) OrElse t Is GetType(UInteger) Then Return ColKind.Int8
        If t Is GetType(Single) Then Return ColKind.Real
        If t Is GetType(Double) Then Return ColKind.Float
        If t Is GetType(Decimal) Then Return ColKind.Decimal
        If t Is GetType(Guid) Then Return ColKind.Guid
        If t Is GetType(Date) OrElse t Is GetType(DateTimeOffset) Then Return ColKind.DateTime
        If t Is GetType(Byte()) Then Return ColKind.VarBinary
        Return ColKind.NVarChar
    End Function

    ''' <summary>The value as the column's kind sends it; widens the column (decimal scale, (max) length) when needed.</summary>
    Private Shared Function ClientValue(v As Object, c As ResultColumn) As Object
        If TypeOf v Is DBNull Then Return v
        Select Case c.Kind
            Case ColKind.Decimal
                c.Scale = Math.Max(c.Scale, (Decimal.GetBits(CDec(v))(3) >> 16) And &HFF)
            Case ColKind.DateTime
                If TypeOf v Is DateTimeOffset Then Return DirectCast(v, DateTimeOffset).LocalDateTime
            Case ColKind.NVarChar, ColKind.NVarCharMax
                Dim s = If(TypeOf v Is String, CStr(v), Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
                If s.Length > 4000 Then c.Kind = ColKind.NVarCharMax
                Return s
            Case ColKind.VarBinary, ColKind.VarBinaryMax
                If DirectCast(v, Byte()).Length > 8000 Then c.Kind = ColKind.VarBinaryMax
        End Select
        Return v
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        conn?.Dispose()
    End Sub
End Class

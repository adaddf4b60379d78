' SQL Server stand-in: replaces SQL Server, which can't be had here, by handing the work to PostgreSQL.
'
' Tds: the TDS 7.4 side (MS-TDS), as System.Data.SqlClient uses it without TLS. TdsSession serves one client
' connection: PRELOGIN, LOGIN7, SQL batches, RPC (sp_executesql) and attention.
' TokenWriter builds the token stream of a reply (LOGINACK, ENVCHANGE, COLMETADATA, ROW, ERROR, DONE ...).
Imports System.Collections.Concurrent
Imports System.IO
Imports System.Net.Sockets
Imports System.Numerics
Imports System.Text
Imports System.Threading
Imports Npgsql
Imports NpgsqlTypes

''' <summary>How a result column travels to the client.</summary>
Public Enum ColKind
    Bit
    Int2
    Int4
    Int8
    Real
    Float
    [Decimal]
    Guid
    DateTime
    NVarChar
    NVarCharMax
    VarBinary
    VarBinaryMax
End Enum

Public Class ResultColumn
    Public Name As String
    Public Kind As ColKind
    Public Scale As Integer
End Class

''' <summary>
''' A parameter of an RPC call, already as PostgreSQL will get it. n/var/char values go with the type "unknown",
''' so that PostgreSQL types them from where they stand, as it does literals: compared with a citext column they
''' compare case-insensitively, with a uuid column they are read as a guid, with a boolean as 'True' / 'False'.
''' </summary>
Public Class RpcParam
    Public Name As String
    Public Value As Object
    Public DbType As NpgsqlDbType
End Class

Public Class TokenWriter
    Public ReadOnly Buffer As New MemoryStream()

    Public Const DoneToken As Byte = &HFD, DoneProcToken As Byte = &HFE, DoneInProcToken As Byte = &HFF
    Public Const DONE_FINAL = 0, DONE_MORE = 1, DONE_ERROR = 2, DONE_COUNT = &H10, DONE_ATTN = &H20
    ' SQL_Latin1_General_CP1_CI_AS
    Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Public Sub U8(b As Integer)
        Buffer.WriteByte(CByte(b And &HFF))
    End Sub

    Public Sub U16(v As Integer)
        U8(v) : U8(v >> 8)
    End Sub

    Public Sub I32(v As Integer)
        Buffer.Write(BitConverter.GetBytes(v))
    End Sub

    Public Sub I64(v As Long)
        Buffer.Write(BitConverter.GetBytes(v))
    End Sub

    Public Sub Raw(bytes As Byte())
        Buffer.Write(bytes)
    End Sub

    ''' <summary>Text with a one-byte length in characters.</summary>
    Public Sub BVarChar(s As String)
        U8(s.Length) : Raw(Encoding.Unicode.GetBytes(s))
    End Sub

    ''' <summary>Text with a two-byte length in characters.</summary>
    Public Sub USVarChar(s As String)
        U16(s.Length) : Raw(Encoding.Unicode.GetBytes(s))
    End Sub

    ''' <summary>Writes a token whose body starts with a two-byte length: body is built by fill.</summary>
    Private Sub WithLength(token As Byte, fill As Action(Of TokenWriter))
        Dim body As New TokenWriter()
        fill(body)
        U8(token) : U16(CInt(body.Buffer.Length)) : Raw(body.Buffer.ToArray())
    End Sub

    Public Sub Done(token As Byte, status As Integer, curCmd As Integer, count As Long)
        U8(token) : U16(status) : U16(curCmd) : I64(count)
    End Sub

    Public Sub [Error](number As Integer, cls As Integer, message As String)
        WithLength(&HAA, Sub(b)
                             b.I32(number) : b.U8(1) : b.U8(cls)
                             b.USVarChar(message) : b.BVarChar("STANDIN") : b.BVarChar("") : b.I32(1)
                         End Sub)
    End Sub

    Public Sub EnvChange(type As Integer, newValue As String, oldValue As String)
        WithLength(&HE3, Sub(b)
                             b.U8(type) : b.BVarChar(newValue) : b.BVarChar(oldValue)
                         End Sub)
    End Sub

    Public Sub EnvChangeBytes(type As Integer, newValue As Byte(), oldValue As Byte())
        WithLength(&HE3, Sub(b)
                             b.U8(type)
                             b.U8(newValue.Length) : b.Raw(newValue)
                             b.U8(oldValue.Length) : b.Raw(oldValue)
                         End Sub)
    End Sub

    Public Sub LoginAck()
        ' The acknowledgement always carries the same fixed product name and version, whatever
        ' PostgreSQL is behind it, whereas SQL Server reports its own build here.
        WithLength(&HAD, Sub(b)
                             b.U8(1)                               ' SQL_TSQL
                             b.Raw({&H74, &H0, &H0, &H4})          ' TDS 7.4
                             b.BVarChar("Microsoft SQL Server")
                             b.Raw({11, 0, &H8, &H34})             ' 11.0.2100
                         End Sub)
    End Sub

    Public Sub ReturnStatus(value As Integer)
        U8(&H79) : I32(value)
    End Sub

    Public Sub ColMetadata(cols As List(Of ResultColumn))
        U8(&H81) : U16(cols.Count)
        For Each c In cols
            I32(0)          ' user type
            ' Every column is reported with user type 0 and as nullable with updatability unknown,
            ' whereas SQL Server sends each column's declared nullability and whether it can be
            ' updated.
            U16(&H9)        ' nullable, updatability unknown
            Select Case c.Kind
                Case ColKind.Bit : U8(&H68) : U8(1)
                Case ColKind.Int2 : U8(&H26) : U8(2)
                Case ColKind.Int4 : U8(&H26) : U8(4)
                Case ColKind.Int8 : U8(&H26) : U8(8)
                Case ColKind.Real : U8(&H6D) : U8(4)
                Case ColKind.Float : U8(&H6D) : U8(8)
                ' Decimal columns always claim precision 38, and the text and binary columns below
                ' always claim 8000 bytes. SQL Server sends each column's declared precision and
                ' length instead, so a client that reads the schema sees only these fixed values.
                Case ColKind.Decimal : U8(&H6A) : U8(17) : U8(38) : U8(c.Scale)
                Case ColKind.Guid : U8(&H24) : U8(16)
                Case ColKind.DateTime : U8(&H6F) : U8(8)
                ' Every text column carries the same fixed collation, unlike SQL Server, which
                ' sends each column's own collation.
                Case ColKind.NVarChar : U8(&HE7) : U16(8000) : Raw(Collation)
                Case ColKind.NVarCharMax : U8(&HE7) : U16(&HFFFF) : Raw(Collation)
                Case ColKind.VarBinary : U8(&HA5) : U16(8000)
                Case ColKind.VarBinaryMax : U8(&HA5) : U16(&HFFFF)
            End Select
            BVarChar(c.Name)
        Next
    End Sub

    Public Sub Row(cols As List(Of ResultColumn), values As Object())
        U8(&HD1)
        For i = 0 To cols.Count - 1
            Dim v = values(i)
            Dim isNull = v Is Nothing OrElse TypeOf v Is DBNull
            Select Case cols(i).Kind
                Case ColKind.Bit, ColKind.Int2, ColKind.Int4, ColKind.Int8, ColKind.Real, ColKind.Float, ColKind.Guid, ColKind.DateTime, ColKind.Decimal
                    If isNull Then U8(0) : Continue For
                    Dim bytes = FixedBytes(cols(i), v)
                    U8(bytes.Length) : Raw(bytes)
                Case ColKind.NVarChar, ColKind.VarBinary
                    If isNull Then U16(&HFFFF) : Continue For
                    Dim bytes = VarBytes(v)
                    U16(bytes.Length) : Raw(bytes)
                Case Else ' PLP: total length, one chunk, terminator
                    If isNull Then I64(-1) : Continue For
                    Dim bytes = VarBytes(v)
                    I64(bytes.Length)
                    If bytes.Length > 0 Then I32(bytes.Length) : Raw(bytes)
                    I32(0)
            End Select
        Next
    End Sub

    Private Shared Function VarBytes(v As Object) As Byte()
        If TypeOf v Is Byte() Then Return DirectCast(v, Byte())
        Return Encoding.Unicode.GetBytes(CStr(v))
    End Function

    Private Shared Function FixedBytes(c As ResultColumn, v As Object) As Byte()
        Select Case c.Kind
            Case ColKind.Bit : Return {CByte(If(CBool(v), 1, 0))}
            Case ColKind.Int2 : Return BitConverter.GetBytes(Convert.ToInt16(v))
            Case ColKind.Int4 : Return BitConverter.GetBytes(Convert.ToInt32(v))
            Case ColKind.Int8 : Return BitConverter.GetBytes(Convert.ToInt64(v))
            Case ColKind.Real : Return BitConverter.GetBytes(Convert.ToSingle(v))
            Case ColKind.Float : Return BitConverter.GetBytes(Convert.ToDouble(v))
            Case ColKind.Guid : Return DirectCast(v, Guid).ToByteArray()
            Case ColKind.DateTime
                Dim d = DirectCast(v, Date)
                Dim days = CInt(Math.Floor((d.Date - New Date(1900, 1, 1)).TotalDays))
                Dim ticks = CLng(Math.Round(d.TimeOfDay.Ticks * 300.0 / TimeSpan.TicksPerSecond))
                If ticks >= 300L * 86400 Then days += 1 : ticks = 0
                Dim b As New List(Of Byte)(BitConverter.GetBytes(days))
                b.AddRange(BitConverter.GetBytes(CUInt(ticks)))
                Return b.ToArray()
            Case Else ' decimal(38, scale): sign byte, then the unscaled value in 16 little-endian bytes
                Dim d = Convert.ToDecimal(v)
                Dim bits = Decimal.GetBits(d)
                Dim valueScale = (bits(3) >> 16) And &HFF
                Dim mantissa = New BigInteger(CUInt(bits(0))) + (New BigInteger(CUInt(bits(1))) << 32) + (New BigInteger(CUInt(bits(2))) << 64)
                mantissa *= BigInteger.Pow(10, c.Scale - valueScale)
                Dim result(16) As Byte
                result(0) = CByte(If(d < 0, 0, 1))
                Dim m = mantissa.ToByteArray(isUnsigned:=True, isBigEndian:=False)
                Array.Copy(m, 0, result, 1, Math.Min(m.Length, 16))
                Return result
        End Select
    End Function
End Class

Public Class TdsSession
    Private ReadOnly client As TcpClient
    Private ReadOnly stream As NetworkStream
    Private ReadOnly settings As Settings
    Private ReadOnly spid As Integer
    Private packetSize As Integer = 4096
    Private packetId As Integer
    Private backend As Backend
    Private ReadOnly inbox As New BlockingCollection(Of (Type As Integer, Data As Byte()))
    ''' <summary>1 from the moment an attention arrives until it has been acknowledged.</summary>
    Private attentionPending As Integer

    Private Shared ReadOnly Ansi As Encoding = GetAnsi()

    Public Sub New(client As TcpClient, settings As Settings, spid As Integer)
        Me.client = client
        Me.stream = client.GetStream()
        Me.settings = settings
        Me.spid = spid
    End Sub

    Private Shared Function GetAnsi() As Encoding
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance)
        Return Encoding.GetEncoding(1252)
    End Function

    Public Sub Run()
        Dim reader As New Thread(AddressOf ReadLoop) With {.IsBackground = True, .Name = $"spid {spid} reader"}
        reader.Start()
        Try
            For Each message In inbox.GetConsumingEnumerable()
                Dim data = message.Data
                Select Case message.Type
                    Case &H12 : PreLogin()
                    Case &H10 : Login(data)
                    Case &H1 : Batch(data)
                    Case &H3 : Rpc(data)
                    Case &H6 ' attention: the requests before it have been answered (or cut short); acknowledge it
                        Interlocked.Exchange(attentionPending, 0)
                        Dim w As New TokenWriter()
                        w.Done(TokenWriter.DoneToken, TokenWriter.DONE_ATTN, 0, 0)
                        Send(w)
                    Case Else
                        Dim w As New TokenWriter()
                        w.Error(50000, 16, "The SQL Server stand-in does not handle TDS packet type " & message.Type & ".")
                        w.Done(TokenWriter.DoneToken, TokenWriter.DONE_ERROR, 0, 0)
                        Send(w)
                End Select
            Next
        Catch ex As IOException
        Catch ex As SocketException
        Catch ex As Exception
            Console.Error.WriteLine($"spid {spid}: {ex}")
        Finally
            backend?.Dispose()
            client.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the client's messages into the inbox, on a thread of its own so that an attention (SqlCommand.Cancel)
    ''' can cancel the statement PostgreSQL is running now.
    ''' </summary>
    Private Sub ReadLoop()
        Try
            Do
                Dim type As Integer
                Dim data = ReadMessage(type)
                If data Is Nothing Then Exit Do
                If type = &H6 Then
                    Interlocked.Exchange(attentionPending, 1)
                    backend?.CancelCurrent()
                End If
                inbox.Add((type, data))
            Loop
        Catch ex As IOException
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        Finally
            inbox.CompleteAdding()
        End Try
    End Sub

    ' ---------------------------------------------------------------- packets

    ''' <summary>Reads one message (all its packets up to the one marked end-of-message); Nothing when the client has gone.</summary>
    Private Function ReadMessage(ByRef type As Integer) As Byte()
        Dim data As New MemoryStream()
        Do
            Dim header = ReadExact(8)
            If header Is Nothing Then Return Nothing
            type = header(0)
            Dim length = (CInt(header(2)) << 8) Or header(3)
            Dim body = ReadExact(length - 8)
            If body Is Nothing Then Return Nothing
            data.Write(body)
            If (header(1) And 1) <> 0 Then
                If (header(1) And 2) <> 0 Then data.SetLength(0) : Continue Do ' the client told us to ignore this message
                Return data.ToArray()
            End If
        Loop
    End Function

    Private Function ReadExact(count As Integer) As Byte()
        Dim buf(count - 1) As Byte
        Dim got = 0
        Do While got < count
            Dim n = stream.Read(buf, got, count - got)
            If n <= 0 Then Return Nothing
            got += n
        Loop
        Return buf
    End Function

    ''' <summary>Sends a reply (packet type 4) cut into packets of the agreed size.</summary>
    Private Sub Send(w As TokenWriter, Optional type As Integer = 4)
        ' The whole reply is built in memory before the first packet goes out, including every row
        ' of every result. SQL Server instead streams rows as it produces them.
        Dim data = w.Buffer.ToArray()
        Dim room = packetSize - 8
        Dim offset = 0
        Do
            Dim n = Math.Min(room, data.Length - offset)
            Dim last = offset + n >= data.Length
            Dim packet(n + 7) As Byte
            packet(0) = CByte(type)
            packet(1) = CByte(If(last, 1, 0))
            packet(2) = CByte((n + 8) >> 8) : packet(3) = CByte((n + 8) And &HFF)
            packet(4) = CByte(spid >> 8) : packet(5) = CByte(spid And &HFF)
            packetId = (packetId + 1) Mod 256
            packet(6) = CByte(packetId)
            Array.Copy(data, offset, packet, 8, n)
            stream.Write(packet, 0, packet.Length)
            offset += n
            If last Then Exit Do
        Loop
        stream.Flush()
    End Sub

    ' ---------------------------------------------------------------- login

    Private Sub PreLogin()
        ' Options: VERSION, ENCRYPTION (ENCRYPT_NOT_SUP: no TLS at all), INSTOPT, THREADID (empty), MARS (off).
        Dim values As Byte()() = {New Byte() {11, 0, &H8, &H34, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {}, New Byte() {0}}
        Dim w As New TokenWriter()
        Dim offset = values.Length * 5 + 1
        For i = 0 To values.Length - 1
            w.U8(i) : w.U8(offset >> 8) : w.U8(offset) : w.U8(0) : w.U8(values(i).Length)
            offset += values(i).Length
        Next
        w.U8(&HFF)
        For Each v In values
            w.Raw(v)
        Next
        Send(w)
    End Sub

    Private Sub Login(data As Byte())
        ' Only the requested packet size and the database are read from LOGIN7. The user name and
        ' password are never checked, so any login succeeds once PostgreSQL opens. SQL Server,
        ' unlike this, authenticates the login.
        Dim requested = BitConverter.ToInt32(data, 8)
        Dim dbOffset = BitConverter.ToUInt16(data, 68), dbLength = BitConverter.ToUInt16(data, 70)
        Dim database = Encoding.Unicode.GetString(data, dbOffset, dbLength * 2)
        ' An empty or master database name is sent to the configured default database. SQL Server
        ' would open master itself.
        If database = "" OrElse database.Equals("master", StringComparison.OrdinalIgnoreCase) Then database = settings.DefaultDatabase
        Dim w As New TokenWriter()
        Try
            backend = New Backend(settings.PgConnection, database)
        Catch ex As Exception
            Console.Error.WriteLine($"spid {spid}: login to database {database} failed: {ex.Message}")
            w.Error(4060, 11, $"Cannot open database ""{database}"" requested by the login. The login failed. ({ex.Message})")
            w.Done(TokenWriter.DoneToken, TokenWriter.DONE_ERROR, 0, 0)
            Send(w)
            Return
        End Try
        Dim newSize = If(requested >= 512 AndAlso requested <= 32767, requested, 4096)
        w.EnvChange(1, database, "master")
        w.EnvChangeBytes(7, TokenWriter.Collation, {})
        w.LoginAck()
        w.EnvChange(4, newSize.ToString(), packetSize.ToString())
        w.Done(TokenWriter.DoneToken, TokenWriter.DONE_FINAL, 0, 0)
        Send(w)
        packetSize = newSize
    End Sub

    ' ---------------------------------------------------------------- requests

    ''' <summary>Skips ALL_HEADERS at the start of a batch or RPC.</summary>
    Private Shared Function AfterHeaders(data As Byte()) As Integer
        If data.Length < 4 Then Return 0
        Dim total = BitConverter.ToInt32(data, 0)
        Return If(total >= 4 AndAlso total <= data.Length, total, 0)
    End Function

    Private Sub Batch(data As Byte())
        Dim start = AfterHeaders(data)
        Dim sql = Encoding.Unicode.GetString(data, start, data.Length - start)
        Dim w As New TokenWriter()
        RunText(sql, Nothing, w, inProc:=False)
        Send(w)
    End Sub

    ''' <summary>
    ''' Runs each statement of a T-SQL text and writes its results. In a batch each statement ends with DONE
    ''' (MORE while others follow); inside an RPC with DONEINPROC. The first failing statement ends the text with
    ''' an ERROR token. Returns False after an error.
    ''' </summary>
    Private Function RunText(sql As String, params As List(Of RpcParam), w As TokenWriter, inProc As Boolean) As Boolean
        Dim statements = Translator.SplitBatch(sql)
        Dim doneToken = If(inProc, TokenWriter.DoneInProcToken, TokenWriter.DoneToken)
        If statements.Count = 0 AndAlso Not inProc Then w.Done(TokenWriter.DoneToken, TokenWriter.DONE_FINAL, 0, 0)
        For i = 0 To statements.Count - 1
            Dim more = If(inProc OrElse i < statements.Count - 1, TokenWriter.DONE_MORE, 0)
            Dim s As Statement = Nothing
            ' Cut short by the client (attention): end here; the attention's own DONE follows.
            Dim cutShort = If(inProc, TokenWriter.DONE_MORE, TokenWriter.DONE_FINAL)
            If Volatile.Read(attentionPending) = 1 Then
                w.Done(doneToken, cutShort, 0, 0)
                Return False
            End If
            Try
                s = Translator.Translate(statements(i))
                Dim r = backend.Run(s, params)
                If r.Columns IsNot Nothing Then
                    For Each c In r.Columns
                        c.Name = Translator.ColumnName(s, c.Name)
                    Next
                    w.ColMetadata(r.Columns)
                    For Each row In r.Rows
                        w.Row(r.Columns, row)
                    Next
                    w.Done(doneToken, more Or TokenWriter.DONE_COUNT, &HC1, r.Rows.Count)
                ElseIf r.Affected >= 0 AndAlso {"INSERT", "UPDATE", "DELETE", "MERGE"}.Contains(s.Verb) Then
                    w.Done(doneToken, more Or TokenWriter.DONE_COUNT, CurCmd(s.Verb), r.Affected)
                Else
                    w.Done(doneToken, more, 0, 0)
                End If
            Catch ex As Exception When Volatile.Read(attentionPending) = 1
                w.Done(doneToken, cutShort, 0, 0)
                Return False
            Catch ex As Exception
                Dim number = 50000
                Dim message = ex.Message
                If TypeOf ex Is PostgresException Then
                    Dim pe = DirectCast(ex, PostgresException)
                    message = pe.MessageText
                    number = ErrorNumber(pe.SqlState)
                ElseIf TypeOf ex Is StandInException Then
                    number = DirectCast(ex, StandInException).Number
                End If
                If settings.Verbose OrElse Not TypeOf ex Is PostgresException Then
                    Console.Error.WriteLine($"spid {spid}: {message}{vbLf}  T-SQL: {sql}{vbLf}  PostgreSQL: {s?.Sql}")
                End If
                ' The first failing statement ends the whole text. SQL Server carries on with the
                ' next statement after statement-level errors such as a duplicate key.
                w.Error(number, 16, message)
                w.Done(doneToken, TokenWriter.DONE_ERROR Or cutShort, 0, 0)
                Return False
            End Try
        Next
        Return True
    End Function

    Private Shared Function CurCmd(verb As String) As Integer
        Select Case verb
            Case "INSERT" : Return &HC3
            Case "DELETE" : Return &HC4
            Case "UPDATE" : Return &HC5
            Case Else : Return &HC3
        End Select
    End Function

    ''' <summary>SQL Server error numbers for the PostgreSQL errors the code is likeliest to meet.</summary>
    Private Shared Function ErrorNumber(sqlState As String) As Integer
        ' Only these five SQLSTATEs get a SQL Server number; every other failure is reported as
        ' 50000. The caller always uses severity 16, while SQL Server gives each error its own
        ' number and severity.
        Select Case sqlState
            Case "42703" : Return 207    ' invalid column name
            Case "42P01" : Return 208    ' invalid object name
            Case "23505" : Return 2627   ' duplicate key
            Case "23502" : Return 515    ' null into a not-null column
            Case "42601" : Return 102    ' syntax error
            Case Else : Return 50000
        End Select
    End Function

    ' ---------------------------------------------------------------- RPC

    Private Sub Rpc(data As Byte())
        Dim r As New BinaryReader(New MemoryStream(data))
        r.BaseStream.Position = AfterHeaders(data)
        Dim w As New TokenWriter()
        Do
            Dim nameLength As Integer = r.ReadUInt16()
            Dim name As String
            If nameLength = &HFFFF Then
                Dim procId = r.ReadUInt16()
                name = If(procId = 10, "sp_executesql", "procedure id " & procId)
            Else
                name = Encoding.Unicode.GetString(r.ReadBytes(nameLength * 2))
            End If
            r.ReadUInt16() ' option flags
            Dim params As New List(Of RpcParam)
            Do While r.BaseStream.Position < data.Length
                Dim nextByte = data(CInt(r.BaseStream.Position))
                If nextByte = &H80 OrElse nextByte >= &HFE Then Exit Do
                Dim pname = Encoding.Unicode.GetString(r.ReadBytes(r.ReadByte() * 2))
                r.ReadByte() ' status flags (output parameters are not sent back)
                Dim p = ReadParam(r)
                p.Name = pname
                params.Add(p)
            Loop
            Dim moreRpcs = r.BaseStream.Position < data.Length
            If moreRpcs Then r.ReadByte()
            Dim ok As Boolean
            Dim procName = name.Split("."c).Last().Trim("["c, "]"c)
            If procName.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) AndAlso params.Count >= 1 Then
                ' Only the statement text is taken from the call. The second parameter, which
                ' holds the parameter definitions, is skipped unread, so declared types play no
                ' part. SQL Server binds each parameter by that definition.
                ok = RunText(CStr(params(0).Value), params.Skip(2).ToList(), w, inProc:=True)
            Else
                w.Error(2812, 16, $"Could not find stored procedure '{name}'. (The SQL Server stand-in runs only sp_executesql.)")
                ok = False
            End If
            If ok Then w.ReturnStatus(0)
            w.Done(TokenWriter.DoneProcToken, If(ok, 0, TokenWriter.DONE_ERROR) Or If(moreRpcs, TokenWriter.DONE_MORE, 0), &HE0, 0)
            If Not moreRpcs Then Exit Do
        Loop
        Send(w)
    End Sub

    ''' <summary>Reads TYPE_INFO and the value of one RPC parameter.</summary>
    Private Shared Function ReadParam(r As BinaryReader) As RpcParam
        Dim type = r.ReadByte()
        Dim p As New RpcParam With {.Value = DBNull.Value, .DbType = NpgsqlDbType.Unknown}
        Select Case type
            ' fixed-length types
            Case &H30 : p.DbType = NpgsqlDbType.Smallint : p.Value = CShort(r.ReadByte())
            Case &H32 : p.DbType = NpgsqlDbType.Boolean : p.Value = r.ReadByte() <> 0
            Case &H34 : p.DbType = NpgsqlDbType.Smallint : p.Value = r.ReadInt16()
            Case &H38 : p.DbType = NpgsqlDbType.Integer : p.Value = r.ReadInt32()
            Case &H7F : p.DbType = NpgsqlDbType.Bigint : p.Value = r.ReadInt64()
            Case &H3B : p.DbType = NpgsqlDbType.Real : p.Value = r.ReadSingle()
            Case &H3E : p.DbType = NpgsqlDbType.Double : p.Value = r.ReadDouble()
            Case &H3D : p.DbType = NpgsqlDbType.Timestamp : p.Value = ReadDateTime(r, 8)
            Case &H3A : p.DbType = NpgsqlDbType.Timestamp : p.Value = ReadDateTime(r, 4)
            Case &H3C : p.DbType = NpgsqlDbType.Numeric : p.Value = ReadMoney(r, 8)
            Case &H7A : p.DbType = NpgsqlDbType.Numeric : p.Value = ReadMoney(r, 4)
            ' nullable types with a one-byte length
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24
                Dim max = r.ReadByte()
                p.DbType = NullableType(type, max)
                Dim len = r.ReadByte()
                If len = 0 Then Return p
                Select Case type
                    Case &H26
                        Select Case len
                            Case 1 : p.Value = CShort(r.ReadByte())
                            Case 2 : p.Value = r.ReadInt16()
                            Case 4 : p.Value = r.ReadInt32()
                            Case Else : p.Value = r.ReadInt64()
                        End Select
                    Case &H68 : p.Value = r.ReadByte() <> 0
                    Case &H6D : p.Value = If(len = 4, CDbl(r.ReadSingle()), r.ReadDouble())
                    Case &H6E : p.Value = ReadMoney(r, len)
                    Case &H6F : p.Value = ReadDateTime(r, len)
                    Case &H24 : p.Value = New Guid(r.ReadBytes(16))
                End Select
            Case &H6A, &H6C ' decimal / numeric
                r.ReadByte() : r.ReadByte()
                Dim scale = r.ReadByte()
                p.DbType = NpgsqlDbType.Numeric
                Dim len = r.ReadByte()
                If len = 0 Then Return p
                Dim positive = r.ReadByte() = 1
                Dim magnitude(15) As Byte
                Array.Copy(r.ReadBytes(len - 1), magnitude, len - 1)
                p.Value = New Decimal(BitConverter.ToInt32(magnitude, 0), BitConverter.ToInt32(magnitude, 4), BitConverter.ToInt32(magnitude, 8), Not positive, scale)
            Case &H28 ' date
                p.DbType = NpgsqlDbType.Date
                Dim len = r.ReadByte()
                If len = 0 Then Return p
                p.Value = New Date(1, 1, 1).AddDays(ReadUInt(r, 3))
            Case &H29, &H2A, &H2B ' time, datetime2, datetimeoffset
                Dim scale = r.ReadByte()
                p.DbType = If(type = &H29, NpgsqlDbType.Time, If(type = &H2A, NpgsqlDbType.Timestamp, NpgsqlDbType.TimestampTz))
                Dim len = r.ReadByte()
                If len = 0 Then Return p
                Dim timeLength = If(scale <= 2, 3, If(scale <= 4, 4, 5))
                Dim time = TimeSpan.FromTicks(CLng(ReadUInt(r, timeLength) * Math.Pow(10, 7 - scale)))
                If type = &H29 Then p.Value = time : Return p
                Dim stamp = New Date(1, 1, 1).AddDays(ReadUInt(r, 3)).Add(time)
                If type = &H2A Then p.Value = stamp : Return p
                r.ReadInt16() ' offset: the date and time above are UTC already
                p.Value = Date.SpecifyKind(stamp, DateTimeKind.Utc)
            Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD ' n/var/char, var/binary
                Dim max = r.ReadUInt16()
                Dim isText = type <> &HA5 AndAlso type <> &HAD
                If isText Then r.ReadBytes(5)
                Dim bytes = If(max = &HFFFF, ReadPlp(r), ReadUShortLen(r))
                If Not isText Then
                    p.DbType = NpgsqlDbType.Bytea
                    If bytes IsNot Nothing Then p.Value = bytes
                ElseIf bytes IsNot Nothing Then
                    ' Non-Unicode text is always decoded as code page 1252, and the collation
                    ' bytes sent with it are skipped. SQL Server decodes such text by that
                    ' collation.
                    p.Value = If(type = &HE7 OrElse type = &HEF, Encoding.Unicode.GetString(bytes), Ansi.GetString(bytes))
                End If
            Case &H63, &H23, &H22 ' ntext, text, image
                r.ReadInt32()
                If type <> &H22 Then r.ReadBytes(5)
                Dim len = r.ReadInt32()
                If type = &H22 Then p.DbType = NpgsqlDbType.Bytea
                If len < 0 Then Return p
                Dim bytes = r.ReadBytes(len)
                p.Value = If(type = &H63, CObj(Encoding.Unicode.GetString(bytes)), If(type = &H23, CObj(Ansi.GetString(bytes)), CObj(bytes)))
            Case Else
                ' Any other TDS type, such as xml, sql_variant or a table-valued parameter, is
                ' refused here, though SQL Server accepts them.
                Throw New StandInException(50000, $"The SQL Server stand-in does not take parameters of TDS type 0x{type:X2}.")
        End Select
        Return p
    End Function

    Private Shared Function NullableType(type As Byte, max As Integer) As NpgsqlDbType
        Select Case type
            Case &H26 : Return If(max <= 2, NpgsqlDbType.Smallint, If(max = 4, NpgsqlDbType.Integer, NpgsqlDbType.Bigint))
            Case &H68 : Return NpgsqlDbType.Boolean
            Case &H6D : Return NpgsqlDbType.Double
            Case &H6E : Return NpgsqlDbType.Numeric
            Case &H6F : Return NpgsqlDbType.Timestamp
            Case Else : Return NpgsqlDbType.Uuid
        End Select
    End Function

    Private Shared Function ReadUInt(r As BinaryReader, length As Integer) As Long
        Dim v As Long = 0
        For i = 0 To length - 1
            v = v Or (CLng(r.ReadByte()) << (8 * i))
        Next
        Return v
    End Function

    Private Shared Function ReadDateTime(r As BinaryReader, length As Integer) As Date
        If length = 4 Then Return New Date(1900, 1, 1).AddDays(r.ReadUInt16()).AddMinutes(r.ReadUInt16())
        Dim days = r.ReadInt32()
        Dim ticks = r.ReadUInt32()
        Return New Date(1900, 1, 1).AddDays(days).AddTicks(CLng(Math.Round(ticks * TimeSpan.TicksPerSecond / 300.0)))
    End Function

    Private Shared Function ReadMoney(r As BinaryReader, length As Integer) As Decimal
        If length = 4 Then Return r.ReadInt32() / 10000D
        Dim high = CLng(r.ReadInt32()), low = CLng(r.ReadUInt32())
        Return ((high << 32) Or low) / 10000D
    End Function

    ''' <summary>Value with a two-byte length; Nothing for NULL.</summary>
    Private Shared Function ReadUShortLen(r As BinaryReader) As Byte()
        Dim len = r.ReadUInt16()
        Return If(len = &HFFFF, Nothing, r.ReadBytes(len))
    End Function

    ''' <summary>Partially length-prefixed value (the (max) types); Nothing for NULL.</summary>
    Private Shared Function ReadPlp(r As BinaryReader) As Byte()
        Dim total = r.ReadUInt64()
        If total = &HFFFFFFFFFFFFFFFFUL Then Return Nothing
        Dim data As New MemoryStream()
        Do
            Dim chunk = r.ReadInt32()
            If chunk = 0 Then Exit Do
            data.Write(r.ReadBytes(chunk))
        Loop
        Return data.ToArray()
    End Function
End Class

''' <summary>An error the stand-in itself raises, with the SQL Server error number to report.</summary>
Public Class StandInException
    Inherits Exception
    Public ReadOnly Number As Integer

    Public Sub New(number As Integer, message As String)
        MyBase.New(message)
        Me.Number = number
    End Sub
End Class

' Stand-in for Microsoft SQL Server (a small TDS listener over SQLite) for running this program on Linux.
' One client connection: PRELOGIN, LOGIN7, SQL batches, sp_executesql RPCs and attention,
' each statement run by SQLite and its result sent back as TDS tokens.

Friend Class TdsSession

    Private Const DoneFinal = 0, DoneMore = &H1, DoneError = &H2, DoneCount = &H10, DoneAttention = &H20
    Private Const TokenDone = &HFD, TokenDoneProc = &HFE, TokenDoneInProc = &HFF
    ''' <summary>
    ''' This collation is only reported to the client. SQLite compares with its own collations,
    ''' which by default are case-sensitive for =, whereas this collation in SQL Server ignores
    ''' case.
    ''' </summary>
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}   ' Latin1_General, case-insensitive

    Private Enum Kind
        None
        Int
        BigInt
        Float
        DateTime
        Binary
        Text
    End Enum

    Private ReadOnly _client As TcpClient
    Private ReadOnly _server As TdsServer
    Private ReadOnly _gate As Object
    Private _stream As NetworkStream
    Private _db As SqliteConnection
    Private _out As TdsWriter
    Private _packetSize As Integer = 4096
    Private _fmtOnly As Boolean
    Private _browse As Boolean

    Sub New(client As TcpClient, server As TdsServer, gate As Object)
        _client = client
        _server = server
        _gate = gate
    End Sub

    Sub Run()
        Try
            _stream = _client.GetStream()
            Do
                Dim type, status As Integer
                Dim payload = ReadMessage(type, status)
                If payload Is Nothing Then Exit Do
                ' A reset-connection flag clears only these two SET flags here, while SQL Server
                ' resets the whole session state.
                If (status And &H18) <> 0 Then
                    _fmtOnly = False
                    _browse = False
                End If
                _out = New TdsWriter()
                Select Case type
                    Case &H12 : PreLogin()
                    Case &H10 : Login(payload)
                    Case &H1
                        SyncLock _gate
                            Batch(payload)
                        End SyncLock
                    Case &H3
                        SyncLock _gate
                            Rpc(payload)
                        End SyncLock
                    Case &H6 : Done(TokenDone, DoneAttention, 0)
                    ' Any other message type, such as a transaction manager request, gets only an
                    ' empty DONE here, where SQL Server would carry it out.
                    Case Else : Done(TokenDone, DoneFinal, 0)
                End Select
                Send(_out.ToArray())
            Loop
        Catch ex As IOException
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        Finally
            _client.Close()
            If _db IsNot Nothing Then _db.Dispose()
        End Try
    End Sub

    ' ---- packets: an 8-byte header (type, status, big-endian length, spid, packet id, window) ----

    Private Function ReadMessage(ByRef type As Integer, ByRef status As Integer) As Byte()
        Dim message As New MemoryStream()
        status = 0
        Do
            Dim header = ReadExactly(8)
            If header Is Nothing Then Return Nothing
            type = header(0)
            status = status Or header(1)
            Dim body = ReadExactly(header(2) * 256 + header(3) - 8)
            If body Is Nothing Then Return Nothing
            message.Write(body, 0, body.Length)
            If (header(1) And 1) <> 0 Then Return message.ToArray()
        Loop
    End Function

    Private Function ReadExactly(count As Integer) As Byte()
        Dim buffer(count - 1) As Byte
        Dim done = 0
        Do While done < count
            Dim n = _stream.Read(buffer, done, count - done)
            If n <= 0 Then Return Nothing
            done += n
        Loop
        Return buffer
    End Function

    Private Sub Send(message As Byte())
        Dim offset = 0
        Dim packetId = 1
        Do
            Dim size = Math.Min(_packetSize - 8, message.Length - offset)
            Dim last = offset + size >= message.Length
            Dim packet(size + 7) As Byte
            packet(0) = 4
            packet(1) = CByte(If(last, 1, 0))
            packet(2) = CByte((size + 8) >> 8)
            packet(3) = CByte((size + 8) And &HFF)
            ' Every session reports the same SPID, where SQL Server gives each session its own.
            packet(5) = 51
            packet(6) = CByte(packetId And &HFF)
            Array.Copy(message, offset, packet, 8, size)
            _stream.Write(packet, 0, packet.Length)
            offset += size
            packetId += 1
            If last Then Exit Do
        Loop
    End Sub

    ' ---- PRELOGIN and LOGIN7 ----

    Private Sub PreLogin()
        ' Options: VERSION (6 bytes), ENCRYPTION = ENCRYPT_NOT_SUP, INSTOPT, MARS off; then the terminator.
        Dim options = {New Byte() {0, &HF, &H0, &H7, &HD0, 0, 0}, New Byte() {1, 2}, New Byte() {2, 0}, New Byte() {4, 0}}
        ' Encryption is never offered, so a client that requires it cannot connect, unlike SQL
        ' Server, which negotiates TLS.
        Dim offset = options.Length * 5 + 1
        For Each opt In options
            _out.WriteByte(opt(0))
            _out.WriteByte(offset >> 8)
            _out.WriteByte(offset And &HFF)
            _out.WriteByte(0)
            _out.WriteByte(opt.Length - 1)
            offset += opt.Length - 1
        Next
        _out.WriteByte(&HFF)
        For Each opt In options
            For i = 1 To opt.Length - 1
                _out.WriteByte(opt(i))
            Next
        Next
    End Sub

    Private Sub Login(payload As Byte())
        Dim tdsVersion = BitConverter.ToInt32(payload, 4)
        Dim requested = BitConverter.ToInt32(payload, 8)
        If requested >= 512 AndAlso requested <= 32767 Then _packetSize = requested
        Dim database = Encoding.Unicode.GetString(payload, BitConverter.ToUInt16(payload, 68), BitConverter.ToUInt16(payload, 70) * 2)
        If database = "" Then database = "master"
        ' No user name or password is checked, and the named database is not looked up: every
        ' login opens the same SQLite file. SQL Server authenticates the login and refuses an
        ' unknown database.
        _db = _server.OpenDatabase()

        Dim start = _out.BeginToken(&HE3)   ' ENVCHANGE database
        _out.WriteByte(1)
        _out.WriteBVarChar(database)
        _out.WriteBVarChar("master")
        _out.EndToken(start)
        start = _out.BeginToken(&HE3)       ' ENVCHANGE collation
        _out.WriteByte(7)
        _out.WriteByte(Collation.Length)
        _out.WriteBytes(Collation)
        _out.WriteByte(0)
        _out.EndToken(start)
        start = _out.BeginToken(&HAD)       ' LOGINACK: SQL interface, TDS version (sent most significant byte first), server name and version
        _out.WriteByte(1)
        _out.WriteByte(tdsVersion >> 24)
        _out.WriteByte(tdsVersion >> 16)
        _out.WriteByte(tdsVersion >> 8)
        _out.WriteByte(tdsVersion)
        _out.WriteBVarChar("Microsoft SQL Server")
        _out.WriteBytes(New Byte() {&HF, &H0, &H7, &HD0})
        _out.EndToken(start)
        start = _out.BeginToken(&HE3)       ' ENVCHANGE packet size
        _out.WriteByte(4)
        _out.WriteBVarChar(_packetSize.ToString(CultureInfo.InvariantCulture))
        _out.WriteBVarChar("4096")
        _out.EndToken(start)
        Done(TokenDone, DoneFinal, 0)
    End Sub

    ' ---- SQL batch and RPC ----

    Private Sub Batch(payload As Byte())
        Dim headers = BitConverter.ToInt32(payload, 0)
        Dim text = Encoding.Unicode.GetString(payload, headers, payload.Length - headers)
        Dim statements = SqlText.Split(text)
        If Not RunStatements(statements, Nothing, TokenDone, False) Then Return
        If statements.Count = 0 Then Done(TokenDone, DoneFinal, 0)
    End Sub

    Private Sub Rpc(payload As Byte())
        Dim reader As New RpcReader(payload)
        Dim procName As String = Nothing
        Dim procId As Integer
        Dim parameters As New List(Of RpcParameter)
        Do
            Dim hasRequest As Boolean
            Try
                hasRequest = reader.ReadRequest(procName, procId, parameters)
            Catch ex As Exception
                WriteError(ex.Message)
                Done(TokenDoneProc, DoneError, 0)
                Return
            End Try
            If Not hasRequest Then Exit Do
            ' Only sp_executesql is run. Any other procedure, system procedures included, is
            ' reported missing, unlike SQL Server.
            If procId <> 10 AndAlso Not procName.ToLowerInvariant().EndsWith("sp_executesql") Then
                WriteError("Could not find stored procedure '" & If(procName = "", "#" & procId, procName) & "'.")
                Done(TokenDoneProc, DoneError, 0)
                Continue Do
            End If
            ' SET options given inside sp_executesql last only until it returns, as in SQL Server.
            Dim fmtOnly = _fmtOnly, browse = _browse
            Dim statements = SqlText.Split(Convert.ToString(parameters(0).Value))
            ' The second parameter, the parameter declaration list, is skipped, so declared types
            ' are never applied the way SQL Server applies them.
            Dim ok = RunStatements(statements, parameters.GetRange(Math.Min(2, parameters.Count), Math.Max(0, parameters.Count - 2)), TokenDoneInProc, True)
            _fmtOnly = fmtOnly
            _browse = browse
            If ok Then
                _out.WriteByte(&H79)   ' RETURNSTATUS 0
                _out.WriteInt(0)
                Done(TokenDoneProc, DoneFinal, 0)
            Else
                Done(TokenDoneProc, DoneError, 0)
            End If
        Loop
    End Sub

    ''' <summary>Runs each statement; on an error writes ERROR (and for a batch the closing DONE) and returns False.</summary>
    Private Function RunStatements(statements As List(Of String), parameters As List(Of RpcParameter), doneToken As Integer, inProc As Boolean) As Boolean
        For i = 0 To statements.Count - 1
            Dim more = inProc OrElse i < statements.Count - 1
            Dim start = _out.Position
            Try
                RunStatement(statements(i), parameters, doneToken, If(more, DoneMore, DoneFinal))
            Catch ex As Exception
                _out.Position = start
                WriteError(Regex.Replace(ex.Message, "^SQLite error\s*", ""))
                ' The rest of the batch is dropped after the first error, whereas SQL Server goes
                ' on after many statement-level errors.
                If Not inProc Then Done(TokenDone, DoneError, 0)
                Return False
            End Try
        Next
        Return True
    End Function

    Private Sub RunStatement(sql As String, parameters As List(Of RpcParameter), doneToken As Integer, more As Integer)
        Dim setting = Regex.Match(sql, "^SET\s+(\w+)\s*(\w*)", RegexOptions.IgnoreCase)
        If setting.Success Then
            Dim isOn = setting.Groups(2).Value.ToUpperInvariant() = "ON"
            ' Every other SET option, NOCOUNT included, is accepted and ignored. With NOCOUNT ON,
            ' SQL Server would leave out row counts, which are still sent here.
            Select Case setting.Groups(1).Value.ToUpperInvariant()
                Case "FMTONLY" : _fmtOnly = isOn
                Case "NO_BROWSETABLE" : _browse = isOn
            End Select
            Done(doneToken, more, 0)
            Return
        End If
        Dim isQuery = Regex.IsMatch(sql, "^(SELECT|WITH|VALUES|PRAGMA)\b", RegexOptions.IgnoreCase)
        If _fmtOnly AndAlso Not isQuery Then
            Done(doneToken, more, 0)
            Return
        End If
        ' The text goes to SQLite unchanged, so T-SQL that SQLite lacks, such as TOP, fails here.
        Using command As New SqliteCommand(sql, _db)
            If parameters IsNot Nothing Then
                For Each p In parameters
                    If p.Name <> "" AndAlso sql.IndexOf(p.Name, StringComparison.OrdinalIgnoreCase) >= 0 Then
                        command.Parameters.Add(New SqliteParameter(p.Name, p.Value))
                    End If
                Next
            End If
            Using reader = command.ExecuteReader(If(_fmtOnly, CommandBehavior.SchemaOnly, CommandBehavior.Default))
                If reader.FieldCount = 0 Then
                    If Regex.IsMatch(sql, "^(INSERT|UPDATE|DELETE|REPLACE)\b", RegexOptions.IgnoreCase) Then
                        Done(doneToken, more Or DoneCount, reader.RecordsAffected, sql)
                    Else
                        Done(doneToken, more, 0)
                    End If
                Else
                    WriteResultSet(reader, doneToken, more)
                End If
            End Using
        End Using
    End Sub

    ' ---- result sets ----

    Private Sub WriteResultSet(reader As SqliteDataReader, doneToken As Integer, more As Integer)
        Dim count = reader.VisibleFieldCount
        Dim names(count - 1) As String
        Dim kinds(count - 1) As Kind
        For i = 0 To count - 1
            names(i) = reader.GetName(i)
            kinds(i) = KindOfDeclared(reader.GetDataTypeName(i))
        Next
        Dim schema = reader.GetSchemaTable()
        Dim rows As New List(Of Object())
        If Not _fmtOnly Then
            Do While reader.Read()
                Dim row(count - 1) As Object
                For i = 0 To count - 1
                    row(i) = ReadValue(reader, i)
                Next
                rows.Add(row)
            Loop
        End If
        For i = 0 To count - 1
            If kinds(i) <> Kind.None Then Continue For
            kinds(i) = Kind.Text
            For Each row In rows
                If row(i) Is Nothing Then Continue For
                If TypeOf row(i) Is Long OrElse TypeOf row(i) Is Integer Then kinds(i) = Kind.BigInt
                If TypeOf row(i) Is Double Then kinds(i) = Kind.Float
                If TypeOf row(i) Is Byte() Then kinds(i) = Kind.Binary
                Exit For
            Next
        Next

        ' Base table, base column, key and identity of each column, from SQLite's column metadata.
        Dim tables As New List(Of String)
        Dim tableOf(count - 1) As Integer
        Dim baseColumn(count - 1) As String
        Dim isKey(count - 1), isIdentity(count - 1) As Boolean
        For i = 0 To count - 1
            Dim info = schema.Rows(i)
            Dim table = Convert.ToString(info("BaseTableName"))
            baseColumn(i) = Convert.ToString(info("BaseColumnName"))
            If table <> "" AndAlso baseColumn(i) <> "" Then
                If Not tables.Contains(table) Then tables.Add(table)
                tableOf(i) = tables.IndexOf(table) + 1
                isKey(i) = True.Equals(info("IsKey"))
                isIdentity(i) = True.Equals(info("IsAutoIncrement"))
            End If
        Next

        _out.WriteByte(&H81)   ' COLMETADATA
        _out.WriteUShort(count)
        For i = 0 To count - 1
            _out.WriteInt(0)   ' user type
            ' Every column is marked nullable, whatever its real nullability, unlike SQL Server.
            _out.WriteUShort(&H1 Or If(tableOf(i) > 0, &H8, 0) Or If(isIdentity(i), &H10, 0))   ' nullable, updatable (unknown), identity
            Select Case kinds(i)
                Case Kind.Int : _out.WriteByte(&H26) : _out.WriteByte(4)
                Case Kind.BigInt : _out.WriteByte(&H26) : _out.WriteByte(8)
                Case Kind.Float : _out.WriteByte(&H6D) : _out.WriteByte(8)
                Case Kind.DateTime : _out.WriteByte(&H6F) : _out.WriteByte(8)
                Case Kind.Binary : _out.WriteByte(&HA5) : _out.WriteUShort(&HFFFF)
                Case Else
                    _out.WriteByte(&HE7)
                    _out.WriteUShort(8000)
                    _out.WriteBytes(Collation)
            End Select
            _out.WriteBVarChar(names(i))
        Next

        If _browse Then
            Dim start = _out.BeginToken(&HA4)   ' TABNAME: one-part names
            For Each table In tables
                _out.WriteByte(1)
                _out.WriteUsVarChar(table)
            Next
            _out.EndToken(start)
            start = _out.BeginToken(&HA5)   ' COLINFO: column number, table number, status, base name if different
            For i = 0 To count - 1
                _out.WriteByte(i + 1)
                _out.WriteByte(tableOf(i))
                Dim different = tableOf(i) > 0 AndAlso baseColumn(i) <> names(i)
                _out.WriteByte(If(tableOf(i) = 0, &H4, 0) Or If(isKey(i), &H8, 0) Or If(different, &H20, 0))
                If different Then _out.WriteBVarChar(baseColumn(i))
            Next
            _out.EndToken(start)
        End If

        For Each row In rows
            _out.WriteByte(&HD1)   ' ROW
            For i = 0 To count - 1
                WriteValue(kinds(i), row(i))
            Next
        Next
        If _fmtOnly Then
            Done(doneToken, more, 0)
        Else
            Done(doneToken, more Or DoneCount, rows.Count)
        End If
    End Sub

    Private Shared Function KindOfDeclared(declared As String) As Kind
        Dim t = If(declared, "").ToUpperInvariant()
        If t = "" Then Return Kind.None
        If t.Contains("BIGINT") Then Return Kind.BigInt
        If t.Contains("INT") OrElse t.StartsWith("BIT") OrElse t.StartsWith("BOOL") Then Return Kind.Int
        ' Decimal, numeric and money columns are sent as 8-byte floats, so clients read Double
        ' where SQL Server would give Decimal.
        If t.Contains("REAL") OrElse t.Contains("FLOA") OrElse t.Contains("DOUB") OrElse t.Contains("DEC") OrElse t.Contains("NUMERIC") OrElse t.Contains("MONEY") Then Return Kind.Float
        If t.Contains("DATE") OrElse t.Contains("TIME") Then Return Kind.DateTime
        If t.Contains("BLOB") OrElse t.Contains("IMAGE") OrElse t.Contains("BINARY") Then Return Kind.Binary
        Return Kind.Text
    End Function

    ''' <summary>The column's value as SQLite's reader gives it, or Nothing for NULL or a value it cannot read.</summary>
    Private Shared Function ReadValue(reader As SqliteDataReader, i As Integer) As Object
        Try
            If reader.IsDBNull(i) Then Return Nothing
            Return reader.GetValue(i)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Sub WriteValue(kind As Kind, value As Object)
        Select Case kind
            Case Kind.Int, Kind.BigInt
                Dim number As Long
                If value Is Nothing OrElse Not TryLong(value, number) Then
                    _out.WriteByte(0)
                ElseIf kind = Kind.Int Then
                    _out.WriteByte(4)
                    _out.WriteInt(BitConverter.ToInt32(BitConverter.GetBytes(number), 0))
                Else
                    _out.WriteByte(8)
                    _out.WriteLong(number)
                End If
            Case Kind.Float
                Dim number As Double
                If value Is Nothing OrElse Not Double.TryParse(Convert.ToString(value, CultureInfo.InvariantCulture), NumberStyles.Float, CultureInfo.InvariantCulture, number) Then
                    _out.WriteByte(0)
                Else
                    _out.WriteByte(8)
                    _out.WriteDouble(number)
                End If
            Case Kind.DateTime
                Dim moment As DateTime
                If TypeOf value Is DateTime Then
                    moment = CDate(value)
                ElseIf value Is Nothing OrElse Not DateTime.TryParse(Convert.ToString(value, CultureInfo.InvariantCulture), CultureInfo.InvariantCulture, DateTimeStyles.None, moment) Then
                    _out.WriteByte(0)
                    Return
                End If
                Dim days = (moment.Date - New DateTime(1900, 1, 1)).Days
                Dim ticks = CLng(Math.Round(moment.TimeOfDay.TotalMilliseconds * 0.3))
                If ticks >= 25920000 Then
                    days += 1
                    ticks = 0
                End If
                _out.WriteByte(8)
                _out.WriteInt(days)
                _out.WriteInt(CInt(ticks))
            Case Kind.Binary
                If value Is Nothing Then
                    _out.WriteLong(-1)
                    Return
                End If
                Dim bytes = If(TypeOf value Is Byte(), CType(value, Byte()), Encoding.UTF8.GetBytes(Convert.ToString(value, CultureInfo.InvariantCulture)))
                _out.WriteLong(bytes.Length)
                If bytes.Length > 0 Then
                    _out.WriteInt(bytes.Length)
                    _out.WriteBytes(bytes)
                End If
                _out.WriteInt(0)
            Case Else
                If value Is Nothing Then
                    _out.WriteUShort(&HFFFF)
                    Return
                End If
                Dim text As String
                If TypeOf value Is DateTime Then
                    text = RpcReader.FormatDate(CDate(value))
                ElseIf TypeOf value Is Byte() Then
                    text = Encoding.UTF8.GetString(CType(value, Byte()))
                ElseIf TypeOf value Is Double Then
                    text = CDbl(value).ToString("R", CultureInfo.InvariantCulture)
                Else
                    text = Convert.ToString(value, CultureInfo.InvariantCulture)
                End If
                ' Longer text is cut to 32000 characters, which SQL Server does not do to a
                ' returned value.
                If text.Length > 32000 Then text = text.Substring(0, 32000)
                _out.WriteUShort(text.Length * 2)
                _out.WriteBytes(Encoding.Unicode.GetBytes(text))
        End Select
    End Sub

    Private Shared Function TryLong(value As Object, ByRef number As Long) As Boolean
        If TypeOf value Is Boolean Then
            number = If(CBool(value), 1, 0)
            Return True
        End If
        If TypeOf value Is String Then Return Long.TryParse(CStr(value), NumberStyles.Integer, CultureInfo.InvariantCulture, number)
        If TypeOf value Is DateTime OrElse TypeOf value Is Byte() Then Return False
        Try
            number = Convert.ToInt64(value, CultureInfo.InvariantCulture)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ' ---- DONE and ERROR tokens ----

    ''' <summary>The client counts affected rows only when the current command is not a SELECT (0xC1).</summary>
    Private Sub Done(token As Integer, status As Integer, rowCount As Long, Optional sql As String = "SELECT")
        Dim command = &HC1
        Select Case sql.Split(" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf)(0).ToUpperInvariant()
            Case "INSERT", "REPLACE" : command = &HC3
            Case "UPDATE" : command = &HC5
            Case "DELETE" : command = &HC4
        End Select
        _out.WriteByte(token)
        _out.WriteUShort(status)
        _out.WriteUShort(command)
        _out.WriteLong(rowCount)
    End Sub

    Private Sub WriteError(message As String)
        Dim start = _out.BeginToken(&HAA)
        ' Every error carries the same number, state, class and line, where SQL Server reports
        ' those of the actual error.
        _out.WriteInt(50000)   ' number
        _out.WriteByte(1)      ' state
        _out.WriteByte(16)     ' class
        _out.WriteUsVarChar(message)
        _out.WriteBVarChar("SqlServer")
        _out.WriteBVarChar("")
        _out.WriteInt(1)       ' line number
        _out.EndToken(start)
    End Sub

End Class

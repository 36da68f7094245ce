' Stand-in for Microsoft SQL Server, serving the program's ClientData and eBlast databases.
' A small TDS 7.4 server on 127.0.0.1 that answers System.Data.SqlClient as Mono ships it:
' PRELOGIN (no encryption), LOGIN7 with a SQL login, SQL batches, sp_executesql RPCs with
' parameters, result sets, and the FMTONLY/NO_BROWSETABLE key metadata that SqlCommandBuilder
' asks for. The statements run on SQLite (Mono.Data.Sqlite): DATA/<catalog>.db, made on the
' first start from SCHEMA/<catalog>.sql.
' Usage: mono SqlServerStandIn.exe [--port 1433] [--data DIR] [--schema DIR] --user NAME:PASSWORD [--user ...]
Module SqlServerStandIn

    Private ReadOnly Users As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly Databases As New Dictionary(Of String, SqliteConnection)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly DbLock As New Object
    Private ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}   ' SQL_Latin1_General_CP1_CI_AS
    Private ReadOnly BaseDate As New DateTime(1900, 1, 1)

    ' One client connection.
    Private Class Session
        Public Stream As NetworkStream
        Public Db As SqliteConnection
        Public Browse As Boolean    ' SET NO_BROWSETABLE ON: send table and key information
        Public FmtOnly As Boolean   ' SET FMTONLY ON: send column information only
    End Class

    ' A column of a result set.
    Private Class Col
        Public Name As String
        Public Kind As Char         ' s text, i int, f float, d datetime, b binary
        Public Size As Integer      ' bytes of nvarchar(n); -1 for (max) and binary
        Public Nullable As Boolean = True
        Public Key As Boolean
    End Class

    Sub Main(args As String())
        Dim port As Integer = 1433, dataDir As String = ".", schemaDir As String = "."
        For i As Integer = 0 To args.Length - 2 Step 2
            Select Case args(i)
                Case "--port" : port = CInt(args(i + 1))
                Case "--data" : dataDir = args(i + 1)
                Case "--schema" : schemaDir = args(i + 1)
                Case "--user"
                    Dim p As Integer = args(i + 1).IndexOf(":"c)
                    Users(args(i + 1).Substring(0, p)) = args(i + 1).Substring(p + 1)
            End Select
        Next
        Directory.CreateDirectory(dataDir)
        For Each sqlFile As String In Directory.GetFiles(schemaDir, "*.sql")
            Dim name As String = Path.GetFileNameWithoutExtension(sqlFile)
            Dim dbFile As String = Path.Combine(dataDir, name & ".db")
            Dim isNew As Boolean = Not File.Exists(dbFile)
            Dim conn As New SqliteConnection("Data Source=" & dbFile)
            conn.Open()
            If isNew Then
                ' SQLite knows no "(max)" length; the column is then read as nvarchar(max).
                Using cmd As New SqliteCommand(Regex.Replace(File.ReadAllText(sqlFile), "\(\s*max\s*\)", "", RegexOptions.IgnoreCase), conn)
                    cmd.ExecuteNonQuery()
                End Using
            End If
            Databases(name) = conn
        Next
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SQL Server stand-in on 127.0.0.1:" & port & ", databases: " & String.Join(", ", Databases.Keys) & ", users: " & String.Join(", ", Users.Keys))
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() Serve(client))
            t.IsBackground = True
            t.Start()
        Loop
    End Sub

    Private Sub Serve(client As TcpClient)
        Dim s As New Session With {.Stream = client.GetStream()}
        Try
            Do
                Dim type As Byte
                Dim data As Byte() = ReadMessage(s.Stream, type)
                If data Is Nothing Then Exit Do
                Select Case type
                    Case &H12   ' PRELOGIN: VERSION 11.0.2100, ENCRYPTION = NOT_SUP, INSTOPT = 0, MARS = 0
                        Send(s.Stream, New Byte() {0, 0, 21, 0, 6, 1, 0, 27, 0, 1, 2, 0, 28, 0, 1, 4, 0, 29, 0, 1, &HFF, 11, 0, 8, &H34, 0, 0, 2, 0, 0})
                    Case &H10   ' LOGIN7
                        If Not Login(s, data) Then Exit Do
                    Case &H1, &H3   ' SQL batch, RPC
                        If s.Db Is Nothing Then Exit Do
                        Dim reply As Byte()
                        ' One lock makes the statements of all connections and all databases run
                        ' one at a time; SQL Server runs separate connections' statements
                        ' concurrently.
                        SyncLock DbLock
                            reply = Execute(s, type = &H3, data)
                        End SyncLock
                        Send(s.Stream, reply)
                    Case &H6    ' attention: acknowledge
                        ' An attention is only acknowledged; the batch it would cancel has already
                        ' run to its end, since messages are read one after another, whereas SQL
                        ' Server stops the running request.
                        Send(s.Stream, Tokens(Sub(w) Done(w, &HFD, &H20, 0, 0)))
                End Select
            Loop
        Catch ex As Exception
            Console.WriteLine("connection closed: " & ex.Message)
        Finally
            client.Close()
        End Try
    End Sub

    ' Reads the packets of one message; Nothing when the client has gone.
    Private Function ReadMessage(stream As NetworkStream, ByRef type As Byte) As Byte()
        Dim ms As New MemoryStream()
        Do
            Dim header As Byte() = ReadBytes(stream, 8)
            If header Is Nothing Then Return Nothing
            type = header(0)
            Dim body As Byte() = ReadBytes(stream, header(2) * 256 + header(3) - 8)
            If body Is Nothing Then Return Nothing
            ms.Write(body, 0, body.Length)
            If (header(1) And 1) <> 0 Then Return ms.ToArray()
        Loop
    End Function

    Private Function ReadBytes(stream As NetworkStream, count As Integer) As Byte()
        Dim b(count - 1) As Byte
        Dim got As Integer = 0
        While got < count
            Dim n As Integer = stream.Read(b, got, count - got)
            If n <= 0 Then Return Nothing
            got += n
        End While
        Return b
    End Function

    ' Sends a reply as tabular result packets (type 4) of at most 4096 bytes.
    Private Sub Send(stream As NetworkStream, data As Byte())
        Dim pos As Integer = 0, id As Integer = 1
        Do
            ' Packets are cut at 4096 bytes whatever packet size LOGIN7 asked for, though the
            ' login reply reports the asked size; SQL Server sends packets of the negotiated size.
            Dim n As Integer = Math.Min(4088, data.Length - pos)
            Dim packet(n + 7) As Byte
            packet(0) = 4
            packet(1) = CByte(If(pos + n >= data.Length, 1, 0))
            packet(2) = CByte((n + 8) >> 8)
            packet(3) = CByte((n + 8) And &HFF)
            packet(6) = CByte(id And &HFF)
            Array.Copy(data, pos, packet, 8, n)
            stream.Write(packet, 0, packet.Length)
            pos += n
            id += 1
        Loop While pos < data.Length
    End Sub

    Private Function Login(s As Session, d As Byte()) As Boolean
        Dim user As String = LoginField(d, 40), password As String = LoginField(d, 44, True), db As String = LoginField(d, 68)
        Dim packetSize As Integer = BitConverter.ToInt32(d, 8)
        ' With no database in LOGIN7 the session gets the first schema database added; SQL Server
        ' uses the login's default database instead.
        If db = "" AndAlso Databases.Count > 0 Then db = Databases.Keys.First()
        Dim known As String = Nothing
        Dim ok As Boolean = Users.TryGetValue(user, known) AndAlso known = password
        If Not ok OrElse Not Databases.ContainsKey(db) Then
            Console.WriteLine("login failed: " & user & ", database " & db)
            Send(s.Stream, Tokens(Sub(w)
                                      If ok Then ErrorToken(w, 4060, 11, "Cannot open database """ & db & """ requested by the login. The login failed.")
                                      ErrorToken(w, 18456, 14, "Login failed for user '" & user & "'.")
                                      Done(w, &HFD, 2, 0, 0)
                                  End Sub))
            Return False
        End If
        s.Db = Databases(db)
        Send(s.Stream, Tokens(Sub(w)
                                  EnvChange(w, 1, db, "master")
                                  Token(w, &HE3, Sub(t)
                                                     t.Write(CByte(7))
                                                     t.Write(CByte(5))
                                                     t.Write(Collation)
                                                     t.Write(CByte(0))
                                                 End Sub)
                                  Token(w, &HAD, Sub(t)
                                                     t.Write(CByte(1))
                                                     t.Write(New Byte() {&H74, 0, 0, 4})
                                                     BVarChar(t, "Microsoft SQL Server")
                                                     t.Write(New Byte() {11, 0, 8, &H34})
                                                 End Sub)
                                  EnvChange(w, 4, If(packetSize > 0, packetSize, 4096).ToString(), "4096")
                                  Done(w, &HFD, 0, 0, 0)
                              End Sub))
        Return True
    End Function

    ' A text field of LOGIN7 by the offset of its (offset, length) pair; the password is unscrambled.
    Private Function LoginField(d As Byte(), at As Integer, Optional password As Boolean = False) As String
        Dim b As Byte() = Slice(d, BitConverter.ToUInt16(d, at), BitConverter.ToUInt16(d, at + 2) * 2)
        If password Then
            For i As Integer = 0 To b.Length - 1
                Dim x As Integer = b(i) Xor &HA5
                b(i) = CByte(((x << 4) Or (x >> 4)) And &HFF)
            Next
        End If
        Return Encoding.Unicode.GetString(b)
    End Function

    ' Runs a SQL batch or an sp_executesql RPC and returns the reply tokens.
    Private Function Execute(s As Session, rpc As Boolean, d As Byte()) As Byte()
        Dim p As Integer = BitConverter.ToInt32(d, 0)   ' skip ALL_HEADERS
        Dim sql As String
        Dim params As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        If Not rpc Then
            sql = Encoding.Unicode.GetString(d, p, d.Length - p)
        Else
            Dim nameLength As Integer = BitConverter.ToUInt16(d, p)
            p += If(nameLength = &HFFFF, 4, 2 + nameLength * 2) + 2   ' procedure id (10 = sp_executesql) or name, option flags
            Dim names As New List(Of String), values As New List(Of Object)
            While p < d.Length
                names.Add(Encoding.Unicode.GetString(d, p + 1, d(p) * 2))
                p += 1 + d(p) * 2 + 1   ' name, status flags
                values.Add(ReadValue(d, p))
            End While
            ' Whatever procedure name or id the RPC carries, its first parameter is run as SQL
            ' text, so every RPC acts as sp_executesql; SQL Server runs the procedure named.
            sql = CStr(values(0))   ' values(1) declares the parameters
            For i As Integer = 2 To values.Count - 1
                params(names(i)) = values(i)
            Next
        End If
        Console.WriteLine(sql.Trim())
        Dim failed As Boolean = False, fmtOnly As Boolean = s.FmtOnly, browse As Boolean = s.Browse
        Using ms As New MemoryStream(), w As New BinaryWriter(ms)
            Dim lastDone As Long = -1
            For Each part As String In Regex.Split(sql, "\b(SET\s+\w+\s+(?:ON|OFF))\b\s*;?", RegexOptions.IgnoreCase)
                Dim setting As Match = Regex.Match(part, "^SET\s+(\w+)\s+(ON|OFF)$", RegexOptions.IgnoreCase)
                Dim stmt As String = part.Trim().TrimEnd(";"c).Trim()
                If setting.Success Then
                    Dim value As Boolean = setting.Groups(2).Value.ToUpper() = "ON"
                    ' Only FMTONLY and NO_BROWSETABLE take effect; any other SET ... ON or OFF,
                    ' such as NOCOUNT, is dropped without error, where SQL Server applies it.
                    Select Case setting.Groups(1).Value.ToUpper()
                        Case "FMTONLY" : s.FmtOnly = value
                        Case "NO_BROWSETABLE" : s.Browse = value
                    End Select
                ElseIf stmt <> "" Then
                    Dim count As Long = 0, command As Integer = 0
                    Try
                        w.Write(Statement(s, stmt, params, count, command))
                        lastDone = ms.Position
                        Done(w, If(rpc, &HFF, &HFD), &H11, command, count)   ' DONE_MORE, DONE_COUNT
                    Catch ex As Exception
                        Console.WriteLine("error: " & ex.Message)
                        ' Every failing statement is reported as error 50000, severity 16, with
                        ' the SQLite message, and the rest of the batch is skipped; SQL Server
                        ' gives each error its own number, and many errors let the batch go on.
                        ErrorToken(w, 50000, 16, ex.Message)
                        lastDone = ms.Position
                        Done(w, If(rpc, &HFF, &HFD), 3, 0, 0)   ' DONE_MORE, DONE_ERROR
                        failed = True
                        Exit For
                    End Try
                End If
            Next
            If rpc Then
                s.FmtOnly = fmtOnly   ' SET options inside sp_executesql end with it
                s.Browse = browse
                w.Write(CByte(&H79))   ' RETURNSTATUS 0
                w.Write(0)
                Done(w, &HFE, If(failed, 2, 0), &HE0, 0)
            ElseIf lastDone < 0 Then
                Done(w, &HFD, 0, 0, 0)
            Else
                w.Flush()
                ms.GetBuffer()(CInt(lastDone) + 1) = CByte(ms.GetBuffer()(CInt(lastDone) + 1) And &HFE)   ' the last DONE ends the reply
            End If
            w.Flush()
            Return ms.ToArray()
        End Using
    End Function

    ' Runs one statement on SQLite; a SELECT gives COLMETADATA [TABNAME COLINFO] ROW... tokens.
    Private Function Statement(s As Session, stmt As String, params As Dictionary(Of String, Object), ByRef count As Long, ByRef command As Integer) As Byte()
        ' Only the first table after FROM, INTO or UPDATE is taken, so the other tables of a join
        ' give no types or keys and TABNAME names one table; SQL Server reports each table of the
        ' query.
        Dim table As String = Regex.Match(stmt, "\b(?:FROM|INTO|UPDATE)\s+\[?(\w+)", RegexOptions.IgnoreCase).Groups(1).Value
        Dim tableCols As List(Of Col) = TableColumns(s.Db, table)
        Using cmd As New SqliteCommand(stmt, s.Db), ms As New MemoryStream(), w As New BinaryWriter(ms)
            BindParameters(cmd, stmt, params, tableCols)
            If Not stmt.StartsWith("SELECT", StringComparison.OrdinalIgnoreCase) Then
                command = &HC3   ' INSERT, UPDATE or DELETE: a count the client adds up
                If Not s.FmtOnly Then count = cmd.ExecuteNonQuery()
                Return ms.ToArray()
            End If
            command = &HC1
            Using r As SqliteDataReader = cmd.ExecuteReader()
                Dim cols As New List(Of Col)
                For i As Integer = 0 To r.FieldCount - 1
                    Dim name As String = r.GetName(i)
                    Dim c As Col = tableCols.Find(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
                    ' A result column not named like a column of that table, such as an expression
                    ' or alias, is described as nullable nvarchar(max) and sent as text; SQL
                    ' Server describes the expression's own type.
                    cols.Add(If(c, New Col With {.Name = name, .Kind = "s"c, .Size = -1}))
                Next
                w.Write(CByte(&H81))   ' COLMETADATA
                w.Write(CUShort(cols.Count))
                For Each c As Col In cols
                    w.Write(0)   ' user type
                    w.Write(CByte(If(c.Nullable, 1, 0) Or 8))   ' nullable, updatable "unknown" (not read-only)
                    w.Write(CByte(0))
                    Select Case c.Kind
                        ' Any column whose declared type contains "int", bigint, smallint and
                        ' tinyint included, is described as a 4-byte int; SQL Server sends bigint
                        ' in 8 bytes, smallint in 2 and tinyint in 1.
                        Case "i"c : w.Write(If(c.Nullable, New Byte() {&H26, 4}, New Byte() {&H38}))   ' INTN or INT4 (NOT NULL)
                        Case "f"c : w.Write(If(c.Nullable, New Byte() {&H6D, 8}, New Byte() {&H3E}))   ' FLTN or FLT8
                        Case "d"c : w.Write(If(c.Nullable, New Byte() {&H6F, 8}, New Byte() {&H3D}))   ' DATETIMN or DATETIME
                        Case "b"c   ' varbinary(max)
                            w.Write(CByte(&HA5))
                            w.Write(CUShort(&HFFFF))
                        Case Else   ' nvarchar(n) or nvarchar(max)
                            w.Write(CByte(&HE7))
                            w.Write(CUShort(If(c.Size > 0, c.Size, &HFFFF)))
                            w.Write(Collation)
                    End Select
                    BVarChar(w, c.Name)
                Next
                If s.Browse Then
                    Token(w, &HA4, Sub(t)   ' TABNAME: one table, one name part
                                       t.Write(CByte(1))
                                       UsVarChar(t, table)
                                   End Sub)
                    Token(w, &HA5, Sub(t)   ' COLINFO: column, table 1, key flag
                                       For i As Integer = 0 To cols.Count - 1
                                           t.Write(New Byte() {CByte(i + 1), 1, CByte(If(cols(i).Key, 8, 0))})
                                       Next
                                   End Sub)
                End If
                While Not s.FmtOnly AndAlso r.Read()
                    w.Write(CByte(&HD1))   ' ROW
                    For i As Integer = 0 To cols.Count - 1
                        WriteValue(w, cols(i), r.GetValue(i))
                    Next
                    count += 1
                End While
            End Using
            w.Flush()
            Return ms.ToArray()
        End Using
    End Function

    ' The table's columns, in order, with their types read from the declared SQL types.
    Private Function TableColumns(db As SqliteConnection, table As String) As List(Of Col)
        Dim cols As New List(Of Col)
        Using cmd As New SqliteCommand("PRAGMA table_info([" & table & "])", db), r As SqliteDataReader = cmd.ExecuteReader()
            While r.Read()
                Dim type As String = CStr(r(2)).ToLower()
                Dim size As Match = Regex.Match(type, "\((\d+)")
                ' A declared type that none of the tests below match, such as bit, decimal or
                ' money, is described as varbinary(max); SQL Server reports these types as they
                ' are.
                Dim c As New Col With {.Name = CStr(r(1)), .Nullable = CLng(r(3)) = 0, .Key = CLng(r(5)) > 0, .Size = -1, .Kind = "b"c}
                ' char, varchar and text columns are described as nvarchar with twice the declared
                ' length in bytes, and lengths over 4000 as nvarchar(max); SQL Server sends
                ' varchar and text as single-byte types.
                If type.Contains("char") OrElse type.Contains("text") Then
                    c.Kind = "s"c
                    If size.Success AndAlso CInt(size.Groups(1).Value) <= 4000 Then c.Size = CInt(size.Groups(1).Value) * 2
                ElseIf type.Contains("int") Then
                    c.Kind = "i"c
                ElseIf type.Contains("float") OrElse type.Contains("real") Then
                    c.Kind = "f"c
                ElseIf type.Contains("date") Then
                    c.Kind = "d"c
                End If
                cols.Add(c)
            End While
        End Using
        Return cols
    End Function

    ' Binds @parameters. Dates are kept as "yyyy-MM-dd HH:mm:ss.fff" text; a text value written to or
    ' compared with a datetime column is converted as SQL Server converts it.
    Private Sub BindParameters(cmd As SqliteCommand, stmt As String, params As Dictionary(Of String, Object), cols As List(Of Col))
        Dim target As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Dim insert As Match = Regex.Match(stmt, "INTO\s+\[?\w+\]?\s*(?:\(([^)]*)\))?\s*VALUES\s*\(([^)]*)\)", RegexOptions.IgnoreCase)
        If insert.Success Then
            Dim names As List(Of String) = If(insert.Groups(1).Success, insert.Groups(1).Value.Split(","c).Select(Function(x) x.Trim(" "c, "["c, "]"c)).ToList(), cols.Select(Function(c) c.Name).ToList())
            Dim values As String() = insert.Groups(2).Value.Split(","c)
            For i As Integer = 0 To Math.Min(names.Count, values.Length) - 1
                target(values(i).Trim()) = names(i)
            Next
        End If
        For Each m As Match In Regex.Matches(stmt, "\[?(\w+)\]?\s*=\s*(@\w+)")
            target(m.Groups(2).Value) = m.Groups(1).Value
        Next
        For Each kv As KeyValuePair(Of String, Object) In params
            Dim value As Object = kv.Value, column As String = Nothing
            Dim isDate As Boolean = target.TryGetValue(kv.Key, column) AndAlso cols.Exists(Function(c) c.Kind = "d"c AndAlso String.Equals(c.Name, column, StringComparison.OrdinalIgnoreCase))
            If TypeOf value Is DateTime OrElse (isDate AndAlso TypeOf value Is String) Then value = ToDate(value).ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
            cmd.Parameters.Add(New SqliteParameter(kv.Key, value))
        Next
    End Sub

    Private Function ToDate(value As Object) As DateTime
        If TypeOf value Is DateTime Then Return CDate(value)
        Dim d As DateTime
        If DateTime.TryParse(CStr(value), CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return d
        Return DateTime.Parse(CStr(value), CultureInfo.GetCultureInfo("en-US"))
    End Function

    ' Reads one RPC parameter value (TYPE_INFO and data) at p.
    Private Function ReadValue(d As Byte(), ByRef p As Integer) As Object
        Dim type As Byte = d(p)
        p += 1
        Dim b As Byte() = Nothing
        Select Case type
            Case &H26, &H68, &H6D, &H6F   ' INTN, BITN, FLTN, DATETIMN
                Dim n As Integer = d(p + 1), at As Integer = p + 2
                p += 2 + n
                If n = 0 Then Return DBNull.Value
                If type = &H68 Then Return d(at) <> 0
                If type = &H6D Then Return If(n = 4, CDbl(BitConverter.ToSingle(d, at)), BitConverter.ToDouble(d, at))
                If type = &H6F Then Return BaseDate.AddDays(BitConverter.ToInt32(d, at)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(d, at + 4) / 0.3))
                If n = 8 Then Return BitConverter.ToInt64(d, at)
                Return If(n = 4, BitConverter.ToInt32(d, at), If(n = 2, BitConverter.ToInt16(d, at), d(at)))
            Case &HE7, &HA7, &HA5   ' NVARCHAR, VARCHAR, VARBINARY
                Dim max As Integer = BitConverter.ToUInt16(d, p)
                p += If(type = &HA5, 2, 7)   ' max length, collation
                If max <> &HFFFF Then
                    Dim n As Integer = BitConverter.ToUInt16(d, p)
                    If n <> &HFFFF Then b = Slice(d, p + 2, n) Else n = 0
                    p += 2 + n
                ElseIf BitConverter.ToInt64(d, p) = -1 Then   ' PLP null
                    p += 8
                Else   ' PLP chunks
                    p += 8
                    Dim ms As New MemoryStream()
                    Do
                        Dim n As Integer = BitConverter.ToInt32(d, p)
                        ms.Write(d, p + 4, n)
                        p += 4 + n
                        If n = 0 Then Exit Do
                    Loop
                    b = ms.ToArray()
                End If
            Case &H63, &H23, &H22   ' NTEXT, TEXT, IMAGE
                p += If(type = &H22, 4, 9)   ' max length, collation
                Dim n As Integer = BitConverter.ToInt32(d, p)
                If n >= 0 Then b = Slice(d, p + 4, n) Else n = 0
                p += 4 + n
            Case Else
                ' Other parameter types, such as decimal, uniqueidentifier or datetime2, raise an
                ' exception that Execute does not catch, so Serve closes the connection; SQL
                ' Server accepts these types.
                Throw New NotSupportedException("parameter type 0x" & Hex(type))
        End Select
        If b Is Nothing Then Return DBNull.Value
        If type = &HE7 OrElse type = &H63 Then Return Encoding.Unicode.GetString(b)
        ' VARCHAR and TEXT values are decoded as ISO-8859-1 whatever collation they carry; SQL
        ' Server uses the code page of the collation.
        If type = &HA7 OrElse type = &H23 Then Return Encoding.GetEncoding(28591).GetString(b)
        Return b
    End Function

    ' Writes one column value of a ROW.
    Private Sub WriteValue(w As BinaryWriter, c As Col, v As Object)
        Dim isNull As Boolean = v Is Nothing OrElse IsDBNull(v)
        If c.Kind = "i"c OrElse c.Kind = "f"c OrElse c.Kind = "d"c Then
            If c.Nullable Then w.Write(CByte(If(isNull, 0, If(c.Kind = "i"c, 4, 8))))   ' NOT NULL columns have fixed types
            If isNull Then Return
            If c.Kind = "i"c Then
                w.Write(CInt(v))
            ElseIf c.Kind = "f"c Then
                w.Write(CDbl(v))
            Else   ' days since 1900 and 1/300 seconds
                Dim dt As DateTime = ToDate(v)
                Dim days As Integer = (dt.Date - BaseDate).Days
                Dim ticks As Long = CLng(Math.Round((dt - dt.Date).TotalMilliseconds * 0.3))
                If ticks >= 25920000 Then
                    days += 1
                    ticks = 0
                End If
                w.Write(days)
                w.Write(CUInt(ticks))
            End If
            Return
        End If
        Dim b As Byte() = If(isNull, Nothing, If(TypeOf v Is Byte(), CType(v, Byte()), Encoding.Unicode.GetBytes(CStr(v))))
        If c.Size > 0 Then   ' nvarchar(n)
            w.Write(CUShort(If(isNull, &HFFFF, b.Length)))
            If Not isNull Then w.Write(b)
        ElseIf isNull Then   ' PLP null
            w.Write(-1L)
        Else   ' PLP: total length, one chunk, terminator
            w.Write(CLng(b.Length))
            If b.Length > 0 Then
                w.Write(b.Length)
                w.Write(b)
            End If
            w.Write(0)
        End If
    End Sub

    Private Function Tokens(build As Action(Of BinaryWriter)) As Byte()
        Using ms As New MemoryStream(), w As New BinaryWriter(ms)
            build(w)
            w.Flush()
            Return ms.ToArray()
        End Using
    End Function

    ' A token with a 2-byte length.
    Private Sub Token(w As BinaryWriter, type As Byte, body As Action(Of BinaryWriter))
        Dim b As Byte() = Tokens(body)
        w.Write(type)
        w.Write(CUShort(b.Length))
        w.Write(b)
    End Sub

    Private Sub Done(w As BinaryWriter, token As Byte, status As Integer, command As Integer, count As Long)
        w.Write(token)
        w.Write(CUShort(status))
        w.Write(CUShort(command))
        w.Write(count)
    End Sub

    Private Sub ErrorToken(w As BinaryWriter, number As Integer, severity As Byte, message As String)
        Token(w, &HAA, Sub(t)
                           t.Write(number)
                           t.Write(CByte(1))   ' state
                           t.Write(severity)
                           UsVarChar(t, message)
                           BVarChar(t, Environment.MachineName)
                           BVarChar(t, "")
                           t.Write(1)   ' line
                       End Sub)
    End Sub

    Private Sub EnvChange(w As BinaryWriter, type As Byte, newValue As String, oldValue As String)
        Token(w, &HE3, Sub(t)
                           t.Write(type)
                           BVarChar(t, newValue)
                           BVarChar(t, oldValue)
                       End Sub)
    End Sub

    Private Sub BVarChar(w As BinaryWriter, s As String)
        w.Write(CByte(s.Length))
        w.Write(Encoding.Unicode.GetBytes(s))
    End Sub

    Private Sub UsVarChar(w As BinaryWriter, s As String)
        w.Write(CUShort(s.Length))
        w.Write(Encoding.Unicode.GetBytes(s))
    End Sub

    Private Function Slice(d As Byte(), start As Integer, count As Integer) As Byte()
        Dim b(count - 1) As Byte
        Array.Copy(d, start, b, 0, count)
        Return b
    End Function

End Module

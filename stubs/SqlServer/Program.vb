' SqlServer - a SQL Server stand-in for running and testing EquipInvMgr on this machine.
' It speaks just the part of TDS (the SQL Server wire protocol) that the program's client
' (System.Data.SqlClient under Mono) uses, answers the SQL Browser's instance look-up, and hands
' the SQL to SQLite. Run it as:
'     dotnet run --project stubs/SqlServer -- <sqlite-data-file>
' It listens on 127.0.0.1 only (TCP 1433, UDP 1434 for the instance SQLEXPRESS) and prints
' "listening" once ready. A data file that does not exist yet is created from
' src/Database/CreateTables.sql.
'
' Covered: PRELOGIN (no encryption), LOGIN7 (any user and password), SQL batches, begin / commit /
' rollback transaction requests, attention. The SQL runs for real on SQLite, with two T-SQL
' additions: GETDATE() (local time as "yyyy-MM-dd HH:mm:ss" text) and "SELECT TOP(n) ..."
' (run as "SELECT ... LIMIT n"). Result columns go by declared type: INT -> int, DATETIME ->
' datetime, REAL/FLOAT -> float, anything else -> nvarchar(4000). A primary-key or unique
' violation is error 2627, any other error 50000. Each SQL batch and error is logged to stderr.

Module Program
    Const InstanceName = "SQLEXPRESS"
    Const Version = "15.0.2000.5"
    ' Collation sent with nvarchar columns: LCID 0x0409, case-insensitive, sort id 52.
    ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    ReadOnly TopRx As New Regex("^\s*SELECT\s+(TOP\s*\(\s*(\d+)\s*\))", RegexOptions.IgnoreCase)
    Dim dataFile As String
    Dim lastTran As Long

    Sub Main(args As String())
        If args.Length <> 1 Then
            Console.Error.WriteLine("usage: SqlServer <sqlite-data-file>")
            Environment.Exit(2)
        End If
        dataFile = Path.GetFullPath(args(0))
        If Not File.Exists(dataFile) Then
            Using db = OpenDb(), cmd = db.CreateCommand()
                cmd.CommandText = "PRAGMA journal_mode=WAL;" &
                    File.ReadAllText(Path.Combine(AppContext.BaseDirectory, "CreateTables.sql"))
                cmd.ExecuteNonQuery()
            End Using
        End If

        Dim udp As New UdpClient(New IPEndPoint(IPAddress.Loopback, 1434))
        Dim tcp As New TcpListener(IPAddress.Loopback, 1433)
        tcp.Start()
        Dim browserThread As New Thread(Sub() Browser(udp)) With {.IsBackground = True}
        browserThread.Start()
        Console.WriteLine("listening on 127.0.0.1: tcp 1433, udp 1434 (" & dataFile & ")")
        Console.Out.Flush()
        Do
            Dim client = tcp.AcceptTcpClient()
            Dim connThread As New Thread(Sub() Serve(client)) With {.IsBackground = True}
            connThread.Start()
        Loop
    End Sub

    Function OpenDb() As SqliteConnection
        Dim db As New SqliteConnection("Data Source=" & dataFile)
        db.Open()
        db.CreateFunction(Of String)("GETDATE", Function() Date.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture), False)
        Return db
    End Function

    ' SQL Browser: answers CLNT_UCAST_INST (0x04, instance name) for our own instance only.
    Sub Browser(udp As UdpClient)
        Do
            Try
                Dim from As New IPEndPoint(IPAddress.Any, 0)
                Dim req = udp.Receive(from)
                If req.Length < 2 OrElse req(0) <> 4 Then Continue Do
                Dim name = Encoding.ASCII.GetString(req, 1, req.Length - 1).TrimEnd(ChrW(0))
                If Not name.Equals(InstanceName, StringComparison.OrdinalIgnoreCase) Then Continue Do
                Dim text = Encoding.ASCII.GetBytes("ServerName;" & Environment.MachineName & ";InstanceName;" & InstanceName &
                                                   ";IsClustered;No;Version;" & Version & ";tcp;1433;;")
                Dim resp(text.Length + 2) As Byte
                resp(0) = 5
                BitConverter.GetBytes(CUShort(text.Length)).CopyTo(resp, 1)
                text.CopyTo(resp, 3)
                udp.Send(resp, resp.Length, from)
            Catch ex As SocketException
            End Try
        Loop
    End Sub

    ' One TDS connection, with its own SQLite connection. Each request is answered in full
    ' before the next is read.
    Sub Serve(connection As TcpClient)
        Dim packetSize = 4096, tran = 0L   ' tran: this connection's open transaction, 0 if none
        Try
            Using client = connection, s = client.GetStream(), db = OpenDb()
                Do
                    Dim type, status As Integer
                    Dim msg = ReadMessage(s, type, status)
                    If msg Is Nothing Then Exit Do
                    If (status And &H8) <> 0 AndAlso tran <> 0 Then
                        ' RESETCONNECTION: a pooled connection is reused; drop what it left open.
                        Try : Exec(db, "ROLLBACK") : Catch ex As SqliteException : End Try
                        tran = 0
                    End If
                    Dim o As New MemoryStream, w As New BinaryWriter(o)
                    Select Case type
                        Case &H12 : PreLogin(w)
                        Case &H10 : Login(msg, w, packetSize)
                        Case &H1 : Batch(db, Encoding.Unicode.GetString(msg, HeadersLength(msg), msg.Length - HeadersLength(msg)), w)
                        Case &HE : Transaction(db, msg, w, tran)
                        Case &H6 : Console.Error.WriteLine("attention") : Done(w, &H20, 0, 0)
                        Case Else
                            ErrorToken(w, 50000, "request type " & type & " is not supported by this stand-in")
                            Done(w, 2, 0, 0)
                    End Select
                    Send(s, o.ToArray(), packetSize)
                Loop
            End Using
        Catch ex As IOException
        Catch ex As Exception
            Console.Error.WriteLine("connection dropped: " & ex.ToString())
        End Try
    End Sub

    ' Reads one message (its packets up to the one with the EOM status bit); Nothing at end of stream.
    Function ReadMessage(s As Stream, ByRef type As Integer, ByRef status As Integer) As Byte()
        Dim body As New MemoryStream, head(7) As Byte, first = True
        Do
            If s.ReadAtLeast(head, 8, False) < 8 Then Return Nothing
            Dim len = head(2) * 256 + head(3) - 8
            Dim part(len - 1) As Byte
            s.ReadExactly(part)
            body.Write(part)
            If first Then type = head(0) : status = head(1) : first = False
            If (head(1) And 1) <> 0 Then Return body.ToArray()
        Loop
    End Function

    ' Sends a tabular result (type 0x04) in packets of the negotiated size, all in one write.
    Sub Send(s As Stream, data As Byte(), packetSize As Integer)
        Dim o As New MemoryStream, pos = 0, id = 1
        Do
            Dim n = Math.Min(packetSize - 8, data.Length - pos)
            Dim last = pos + n = data.Length
            Dim len = n + 8
            o.Write(New Byte() {4, If(last, 1, 0), CByte(len >> 8), CByte(len And 255), 0, 51, CByte(id And 255), 0})
            o.Write(data, pos, n)
            pos += n : id += 1
            If last Then Exit Do
        Loop
        o.WriteTo(s)
    End Sub

    ' SQL batches and transaction requests start with ALL_HEADERS, whose first DWORD is its length.
    Function HeadersLength(msg As Byte()) As Integer
        Dim n = If(msg.Length >= 4, BitConverter.ToInt32(msg, 0), 0)
        Return If(n >= 4 AndAlso n <= msg.Length, n, 0)
    End Function

    Sub PreLogin(w As BinaryWriter)
        ' Option tokens (token, offset, length; big-endian), then their data after the 0xFF.
        Dim data As Byte()() = {
            New Byte() {15, 0, 7, 208, 0, 0},   ' VERSION 15.0.2000, subbuild 0
            New Byte() {2},                     ' ENCRYPTION: ENCRYPT_NOT_SUP
            New Byte() {0},                     ' INSTOPT: instance matches
            New Byte() {},                      ' THREADID
            New Byte() {0}}                     ' MARS off
        Dim offset = data.Length * 5 + 1
        For i = 0 To data.Length - 1
            w.Write(New Byte() {CByte(i), CByte(offset >> 8), CByte(offset And 255), 0, CByte(data(i).Length)})
            offset += data(i).Length
        Next
        w.Write(CByte(&HFF))
        For Each d In data : w.Write(d) : Next
    End Sub

    Sub Login(msg As Byte(), w As BinaryWriter, ByRef packetSize As Integer)
        Dim wanted = BitConverter.ToInt32(msg, 8)
        Dim dbName = Encoding.Unicode.GetString(msg, BitConverter.ToUInt16(msg, 68), BitConverter.ToUInt16(msg, 70) * 2)
        If dbName = "" Then dbName = "master"
        EnvChange(w, 1, BVarChar(dbName), BVarChar("master"))
        If wanted >= 512 AndAlso wanted <= 32767 AndAlso wanted <> packetSize Then
            EnvChange(w, 4, BVarChar(wanted.ToString()), BVarChar(packetSize.ToString()))
            packetSize = wanted
        End If
        ' LOGINACK: interface SQL, TDS 7.4, program name and version.
        Dim name = BVarChar("SqlServer stand-in")
        w.Write(CByte(&HAD)) : w.Write(CUShort(1 + 4 + name.Length + 4))
        w.Write(New Byte() {1, &H74, 0, 0, 4}) : w.Write(name) : w.Write(New Byte() {15, 0, 7, 208})
        Done(w, 0, 0, 0)
    End Sub

    ' Transaction manager request: 5 begin, 7 commit, 8 rollback, run on this SQLite connection.
    Sub Transaction(db As SqliteConnection, msg As Byte(), w As BinaryWriter, ByRef tran As Long)
        Dim request = BitConverter.ToUInt16(msg, HeadersLength(msg))
        Try
            Select Case request
                Case 5
                    Exec(db, "BEGIN IMMEDIATE")
                    tran = Interlocked.Increment(lastTran)
                    EnvChange(w, 8, Descriptor(tran), New Byte() {0})
                Case 7, 8
                    Exec(db, If(request = 7, "COMMIT", "ROLLBACK"))
                    EnvChange(w, If(request = 7, 9, 10), New Byte() {0}, Descriptor(tran))
                    tran = 0
                Case Else
                    Throw New NotSupportedException("transaction request " & request & " is not supported by this stand-in")
            End Select
            Done(w, 0, 0, 0)
        Catch ex As Exception
            ErrorToken(w, 50000, ex.Message)
            Done(w, 2, 0, 0)
        End Try
    End Sub

    Sub Exec(db As SqliteConnection, sql As String)
        Using cmd = db.CreateCommand()
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' Runs the batch's statements one by one; DONE_MORE on all but the last. The first error ends it.
    Sub Batch(db As SqliteConnection, sql As String, w As BinaryWriter)
        Console.Error.WriteLine("sql: " & If(sql.Length > 300, sql.Substring(0, 300) & "...", sql))
        Dim statements = SplitStatements(sql)
        If statements.Count = 0 Then Done(w, 0, 0, 0)
        For i = 0 To statements.Count - 1
            Dim mark = w.BaseStream.Position
            Try
                Statement(db, statements(i), w, If(i < statements.Count - 1, 1, 0))
            Catch ex As Exception
                w.BaseStream.SetLength(mark)
                Dim se = TryCast(ex, SqliteException)
                Dim number = If(se IsNot Nothing AndAlso (se.SqliteExtendedErrorCode = 1555 OrElse se.SqliteExtendedErrorCode = 2067), 2627, 50000)
                Console.Error.WriteLine("error " & number & ": " & ex.Message)
                ErrorToken(w, number, ex.Message)
                Done(w, 2, 0, 0)
                Exit For
            End Try
        Next
    End Sub

    ' Splits on ";" outside quotes, brackets and comments; blank statements are dropped.
    Function SplitStatements(sql As String) As List(Of String)
        Dim result As New List(Of String), start = 0, i = 0
        Do While i <= sql.Length
            Dim c = If(i < sql.Length, sql(i), ";"c)
            Dim close = ""
            If c = "'"c OrElse c = """"c Then
                close = c
            ElseIf c = "["c Then
                close = "]"
            ElseIf c = "-"c AndAlso i + 1 < sql.Length AndAlso sql(i + 1) = "-"c Then
                close = vbLf
            ElseIf c = "/"c AndAlso i + 1 < sql.Length AndAlso sql(i + 1) = "*"c Then
                close = "*/"
            End If
            If close <> "" Then
                Dim e = sql.IndexOf(close, i + 1, StringComparison.Ordinal)
                i = If(e < 0, sql.Length, e + close.Length)
                Continue Do
            End If
            If c = ";"c Then
                Dim part = sql.Substring(start, Math.Min(i, sql.Length) - start)
                If part.Trim() <> "" Then result.Add(part)
                start = i + 1
            End If
            i += 1
        Loop
        Return result
    End Function

    Sub Statement(db As SqliteConnection, sql As String, w As BinaryWriter, more As Integer)
        Dim top = TopRx.Match(sql)
        If top.Success Then sql = sql.Remove(top.Groups(1).Index, top.Groups(1).Length) & " LIMIT " & top.Groups(2).Value
        Using cmd = db.CreateCommand()
            cmd.CommandText = sql
            Using r = cmd.ExecuteReader()
                If r.FieldCount = 0 Then
                    Dim verb = sql.TrimStart().Split(" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, "("c)(0).ToUpperInvariant()
                    Dim curCmd = Array.IndexOf({"INSERT", "DELETE", "UPDATE"}, verb)
                    If curCmd < 0 Then
                        Done(w, more, 0, 0)
                    Else
                        Done(w, more Or &H10, &HC3 + curCmd, r.RecordsAffected)
                    End If
                    Return
                End If
                Dim rows As New List(Of Object())
                Do While r.Read()
                    Dim values(r.FieldCount - 1) As Object
                    r.GetValues(values)
                    rows.Add(values)
                Loop
                ' Column kinds: I int, D datetime, F float, S nvarchar. A column without a declared
                ' type (an expression) goes by its first non-null value.
                Dim kinds(r.FieldCount - 1) As Char
                For c = 0 To r.FieldCount - 1
                    Select Case r.GetDataTypeName(c).ToUpperInvariant()
                        Case "INT", "INTEGER" : kinds(c) = "I"c
                        Case "DATETIME" : kinds(c) = "D"c
                        Case "REAL", "FLOAT" : kinds(c) = "F"c
                        Case "BLOB", ""
                            Dim col = c
                            Dim v = rows.Select(Function(row) row(col)).FirstOrDefault(Function(x) Not IsDBNull(x))
                            kinds(c) = If(TypeOf v Is Long, "I"c, If(TypeOf v Is Double, "F"c, "S"c))
                        Case Else : kinds(c) = "S"c
                    End Select
                Next

                ' COLMETADATA: per column user type 0, flags nullable, type info, name.
                w.Write(CByte(&H81)) : w.Write(CUShort(r.FieldCount))
                For c = 0 To r.FieldCount - 1
                    w.Write(0) : w.Write(CUShort(1))
                    Select Case kinds(c)
                        Case "I"c : w.Write(New Byte() {&H26, 4})   ' INTN(4)
                        Case "D"c : w.Write(New Byte() {&H6F, 8})   ' DATETIMN(8)
                        Case "F"c : w.Write(New Byte() {&H6D, 8})   ' FLTN(8)
                        Case Else : w.Write(CByte(&HE7)) : w.Write(CUShort(8000)) : w.Write(Collation) ' NVARCHAR(4000)
                    End Select
                    w.Write(BVarChar(r.GetName(c)))
                Next
                For Each row In rows
                    w.Write(CByte(&HD1))   ' ROW
                    For c = 0 To row.Length - 1
                        WriteValue(w, kinds(c), row(c))
                    Next
                Next
                Done(w, more Or &H10, &HC1, rows.Count)
            End Using
        End Using
    End Sub

    Sub WriteValue(w As BinaryWriter, kind As Char, v As Object)
        If IsDBNull(v) Then
            If kind = "S"c Then w.Write(CUShort(&HFFFF)) Else w.Write(CByte(0))
            Return
        End If
        Select Case kind
            Case "I"c
                w.Write(CByte(4)) : w.Write(Convert.ToInt32(v, CultureInfo.InvariantCulture))
            Case "F"c
                w.Write(CByte(8)) : w.Write(Convert.ToDouble(v, CultureInfo.InvariantCulture))
            Case "D"c
                ' Days since 1900-01-01 and the time of day in 1/300 seconds.
                Dim d = Date.Parse(Convert.ToString(v, CultureInfo.InvariantCulture), CultureInfo.InvariantCulture)
                Dim ticks = CLng(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3))
                w.Write(CByte(8)) : w.Write((d.Date - #1/1/1900#).Days) : w.Write(CInt(Math.Min(ticks, 25919999)))
            Case Else
                Dim b = Encoding.Unicode.GetBytes(Convert.ToString(v, CultureInfo.InvariantCulture))
                If b.Length > 8000 Then Throw New InvalidDataException("a text value is longer than 4000 characters")
                w.Write(CUShort(b.Length)) : w.Write(b)
        End Select
    End Sub

    Sub Done(w As BinaryWriter, status As Integer, curCmd As Integer, count As Long)
        w.Write(CByte(&HFD)) : w.Write(CUShort(status)) : w.Write(CUShort(curCmd)) : w.Write(count)
    End Sub

    Sub EnvChange(w As BinaryWriter, type As Integer, newValue As Byte(), oldValue As Byte())
        w.Write(CByte(&HE3)) : w.Write(CUShort(1 + newValue.Length + oldValue.Length))
        w.Write(CByte(type)) : w.Write(newValue) : w.Write(oldValue)
    End Sub

    Sub ErrorToken(w As BinaryWriter, number As Integer, message As String)
        Dim text = Encoding.Unicode.GetBytes(message), server = BVarChar(InstanceName), proc = BVarChar("")
        w.Write(CByte(&HAA)) : w.Write(CUShort(4 + 1 + 1 + 2 + text.Length + server.Length + proc.Length + 4))
        w.Write(number) : w.Write(New Byte() {1, 16}) : w.Write(CUShort(message.Length)) : w.Write(text)
        w.Write(server) : w.Write(proc) : w.Write(1)
    End Sub

    ' A length-prefixed byte string: 8-byte transaction descriptor, or B_VARCHAR (UTF-16 text).
    Function Descriptor(id As Long) As Byte()
        Return New Byte() {8}.Concat(BitConverter.GetBytes(id)).ToArray()
    End Function

    Function BVarChar(s As String) As Byte()
        Return New Byte() {CByte(s.Length)}.Concat(Encoding.Unicode.GetBytes(s)).ToArray()
    End Function
End Module

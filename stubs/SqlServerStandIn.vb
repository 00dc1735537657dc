' Stand-in for SQL Server: speaks the part of TDS that the managed SqlClient uses, on
' 127.0.0.1:1433, and runs each statement on SQLite through Microsoft.Data.Sqlite.
' Usage: SqlServerStandIn <database file> <schema file>
' The database file is created from the schema when it is missing. Only the T-SQL that the site
' uses and SQLite lacks is translated: CONVERT(varchar(n), x, (104)), LEFT(x, n) and IDENTITY.

Module SqlServerStandIn
    Const PacketSize As Integer = 4096
    Private connectionString As String

    Sub Main(args As String())
        connectionString = New SqliteConnectionStringBuilder With {.DataSource = args(0)}.ToString()
        If Not File.Exists(args(0)) Then
            Using db As New SqliteConnection(connectionString)
                db.Open()
                Using cmd = db.CreateCommand()
                    cmd.CommandText = Translate(File.ReadAllText(args(1)))
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End If
        Dim listener As New TcpListener(IPAddress.Loopback, 1433)
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:1433, data in " & args(0))
        Do
            Dim client = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() Serve(client))
            t.IsBackground = True
            t.Start()
        Loop
    End Sub

    ''' <summary>
    ''' Rewrites the T-SQL that SQLite lacks. CONVERT style 104 keeps the value as it is: the date
    ''' columns already hold dd.mm.yyyy text.
    ''' </summary>
    Function Translate(sql As String) As String
        sql = Regex.Replace(sql, "convert\s*\(\s*varchar\s*\(\s*\d+\s*\)\s*,\s*([^,()]+?)\s*,\s*\(?\s*104\s*\)?\s*\)", "$1", RegexOptions.IgnoreCase)
        sql = Regex.Replace(sql, "\bleft\s*\(\s*([^,()]+?)\s*,\s*(\d+)\s*\)", "substr($1, 1, $2)", RegexOptions.IgnoreCase)
        Return Regex.Replace(sql, "\bint\s+identity\s*\(\s*\d+\s*,\s*\d+\s*\)(\s+primary\s+key)?", "INTEGER PRIMARY KEY AUTOINCREMENT", RegexOptions.IgnoreCase)
    End Function

    Sub Serve(client As TcpClient)
        Using connection = client, db As New SqliteConnection(connectionString)
            db.Open()
            Dim stream = client.GetStream()
            Try
                Do
                    Dim type As Byte
                    Dim payload = ReadMessage(stream, type)
                    If payload Is Nothing Then Exit Do
                    ' Message types other than these get no reply here, RPC requests among them.
                    ' SQL Server answers every request, including the RPC calls that SqlClient
                    ' uses for parameterised commands.
                    Select Case type
                        Case &H12 : Send(stream, PreLogin())
                        ' The stub accepts any login without reading the user or password in the
                        ' payload. SQL Server checks the credentials before it sends LOGINACK.
                        Case &H10 : Send(stream, Login())
                        Case &H1 : Send(stream, Batch(db, Encoding.Unicode.GetString(payload, HeadersLength(payload), payload.Length - HeadersLength(payload))))
                        Case &HE : Send(stream, Transaction(db, BitConverter.ToUInt16(payload, HeadersLength(payload))))
                        Case &H6 : Send(stream, Done(&H20, 0))
                    End Select
                Loop
            Catch ex As IOException
            End Try
        End Using
    End Sub

    Function HeadersLength(payload As Byte()) As Integer
        Return BitConverter.ToInt32(payload, 0)
    End Function

    ''' <summary>Reads one message, packet by packet, up to the packet whose status has bit 0x01.</summary>
    Function ReadMessage(stream As Stream, ByRef type As Byte) As Byte()
        Dim message As New MemoryStream
        Dim header(7) As Byte
        Do
            If Not ReadFully(stream, header, 8) Then Return Nothing
            type = header(0)
            Dim body(header(2) * 256 + header(3) - 9) As Byte
            If Not ReadFully(stream, body, body.Length) Then Return Nothing
            message.Write(body, 0, body.Length)
        Loop Until (header(1) And 1) = 1
        Return message.ToArray()
    End Function

    Function ReadFully(stream As Stream, buffer As Byte(), count As Integer) As Boolean
        Dim offset = 0
        While offset < count
            Dim n = stream.Read(buffer, offset, count - offset)
            If n = 0 Then Return False
            offset += n
        End While
        Return True
    End Function

    ''' <summary>Sends a reply (type 0x04) in packets of at most the negotiated size.</summary>
    Sub Send(stream As Stream, message As Byte())
        Dim offset = 0
        Dim id As Byte = 1
        Do
            Dim n = Math.Min(PacketSize - 8, message.Length - offset)
            Dim last = offset + n = message.Length
            Dim length = n + 8
            stream.Write({&H4, CByte(If(last, 1, 0)), CByte(length >> 8), CByte(length And &HFF), 0, 0, id, 0}, 0, 8)
            stream.Write(message, offset, n)
            offset += n
            id = CByte((id + 1) Mod 256)
            If last Then Exit Do
        Loop
    End Sub

    Function PreLogin() As Byte()
        ' Option table: token, offset and length (big-endian); encryption 0x02 = not supported.
        Return {0, 0, 26, 0, 6, 1, 0, 32, 0, 1, 2, 0, 33, 0, 1, 3, 0, 34, 0, 0, 4, 0, 34, 0, 1, &HFF,
                16, 0, 0, 0, 0, 0, 2, 0, 0}
    End Function

    Function Login() As Byte()
        Dim w As New TokenWriter
        Dim name = "SqlServerStandIn"
        w.U8(&HAD) : w.U16(10 + 2 * name.Length)
        w.U8(1) : w.Bytes({&H74, 0, 0, 4}) : w.BVarChar(name) : w.Bytes({16, 0, 0, 0})
        EnvChange(w, 4, "4096", "4096")
        EnvChange(w, 1, "Job2GoRenvania", "master")
        Return w.Append(Done(0, 0))
    End Function

    Sub EnvChange(w As TokenWriter, type As Byte, newValue As String, oldValue As String)
        w.U8(&HE3) : w.U16(3 + 2 * (newValue.Length + oldValue.Length))
        w.U8(type) : w.BVarChar(newValue) : w.BVarChar(oldValue)
    End Sub

    ''' <summary>Begin (5), commit (7) and rollback (8) of the client's transaction requests.</summary>
    Function Transaction(db As SqliteConnection, request As Integer) As Byte()
        Dim w As New TokenWriter
        ' Every transaction gets this same descriptor. SQL Server gives each transaction its own.
        Dim descriptor As Byte() = {8, 1, 0, 0, 0, 0, 0, 0, 0}
        w.U8(&HE3) : w.U16(11)
        Select Case request
            Case 5
                Execute(db, "BEGIN")
                w.U8(8) : w.Bytes(descriptor) : w.U8(0)
            Case 7, 8
                Try
                    Execute(db, If(request = 7, "COMMIT", "ROLLBACK"))
                Catch ex As SqliteException
                    ' SQLite has already ended a transaction that a failed statement aborted.
                End Try
                w.U8(CByte(If(request = 7, 9, 10))) : w.U8(0) : w.Bytes(descriptor)
        End Select
        Return w.Append(Done(0, 0))
    End Function

    Sub Execute(db As SqliteConnection, sql As String)
        Using cmd = db.CreateCommand()
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Runs one statement; answers its rows, or its row count, or an error.</summary>
    Function Batch(db As SqliteConnection, sql As String) As Byte()
        Dim w As New TokenWriter
        Try
            Using cmd = db.CreateCommand()
                cmd.CommandText = Translate(sql)
                Using reader = cmd.ExecuteReader()
                    If reader.FieldCount = 0 Then Return Done(&H10, reader.RecordsAffected)
                    Dim rows As New List(Of Object())
                    While reader.Read()
                        Dim row(reader.FieldCount - 1) As Object
                        reader.GetValues(row)
                        rows.Add(row)
                    End While
                    ' Only the reader's first result set is sent. SQL Server sends one result per
                    ' statement in a batch.
                    WriteRows(w, reader, rows)
                    Return w.Append(Done(&H10, rows.Count))
                End Using
            End Using
        Catch ex As SqliteException
            Dim message = ex.Message
            Dim server = "SqlServerStandIn"
            w.U8(&HAA) : w.U16(4 + 1 + 1 + 2 + 2 * message.Length + 1 + 2 * server.Length + 1 + 4)
            ' Every SQLite error goes out as number 50000, state 1, class 16, carrying the SQLite
            ' message. SQL Server sends the engine's own error number and severity.
            w.I32(50000) : w.U8(1) : w.U8(16)
            w.U16(message.Length) : w.Bytes(Encoding.Unicode.GetBytes(message))
            w.BVarChar(server) : w.BVarChar("") : w.I32(1)
            Return w.Append(Done(&H2, 0))
        End Try
    End Function

    ''' <summary>
    ''' COLMETADATA and ROW tokens. A column whose values are all whole numbers is int (bigint if
    ''' one does not fit), with a real number among them float, else nvarchar; a column with no
    ''' values takes its declared type.
    ''' </summary>
    Sub WriteRows(w As TokenWriter, reader As SqliteDataReader, rows As List(Of Object()))
        Dim count = reader.FieldCount
        Dim kinds(count - 1) As Char
        For i = 0 To count - 1
            Dim column = i
            Dim values = rows.Select(Function(r) r(column)).Where(Function(v) Not TypeOf v Is DBNull).ToList()
            If values.Count = 0 Then
                Dim declared = If(reader.GetDataTypeName(i), "").ToUpperInvariant()
                kinds(i) = If(declared.Contains("INT") OrElse declared = "BIT", "i"c, If(declared.Contains("REAL") OrElse declared.Contains("FLOA"), "f"c, "s"c))
            ElseIf values.All(Function(v) TypeOf v Is Long) Then
                kinds(i) = If(values.All(Function(v) CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue), "i"c, "l"c)
            ElseIf values.All(Function(v) TypeOf v Is Long OrElse TypeOf v Is Double) Then
                kinds(i) = "f"c
            Else
                kinds(i) = "s"c
            End If
        Next
        w.U8(&H81) : w.U16(count)
        For i = 0 To count - 1
            w.I32(0) : w.U16(&H9)
            Select Case kinds(i)
                Case "i"c : w.U8(&H26) : w.U8(4)
                Case "l"c : w.U8(&H26) : w.U8(8)
                Case "f"c : w.U8(&H6D) : w.U8(8)
                Case Else : w.U8(&HE7) : w.U16(8000) : w.Bytes({&H9, &H4, &HD0, &H0, &H34})
            End Select
            w.BVarChar(reader.GetName(i))
        Next
        For Each row In rows
            w.U8(&HD1)
            For i = 0 To count - 1
                Dim v = row(i)
                If TypeOf v Is DBNull Then
                    If kinds(i) = "s"c Then w.U16(&HFFFF) Else w.U8(0)
                    Continue For
                End If
                Select Case kinds(i)
                    Case "i"c : w.U8(4) : w.I32(CInt(v))
                    Case "l"c : w.U8(8) : w.Bytes(BitConverter.GetBytes(CLng(v)))
                    Case "f"c : w.U8(8) : w.Bytes(BitConverter.GetBytes(Convert.ToDouble(v)))
                    Case Else
                        Dim text = Encoding.Unicode.GetBytes(Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
                        w.U16(text.Length) : w.Bytes(text)
                End Select
            Next
        Next
    End Sub

    Function Done(status As Integer, rowCount As Long) As Byte()
        Dim w As New TokenWriter
        w.U8(&HFD) : w.U16(status) : w.U16(0) : w.Bytes(BitConverter.GetBytes(rowCount))
        Return w.ToArray()
    End Function

    ''' <summary>Little-endian token writer.</summary>
    Class TokenWriter
        Inherits MemoryStream

        Sub U8(value As Integer)
            WriteByte(CByte(value))
        End Sub

        Sub U16(value As Integer)
            Bytes(BitConverter.GetBytes(CUShort(value)))
        End Sub

        Sub I32(value As Integer)
            Bytes(BitConverter.GetBytes(value))
        End Sub

        Sub Bytes(value As Byte())
            Write(value, 0, value.Length)
        End Sub

        Sub BVarChar(value As String)
            U8(value.Length) : Bytes(Encoding.Unicode.GetBytes(value))
        End Sub

        Function Append(more As Byte()) As Byte()
            Bytes(more)
            Return ToArray()
        End Function
    End Class
End Module

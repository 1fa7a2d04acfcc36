' Stand-in for Microsoft SQL Server: a small TDS 7.4 listener on 127.0.0.1 that the program's own
' SqlClient connects to. PRELOGIN is answered without encryption, LOGIN7 names the catalog, and
' each SQL batch runs in the MariaDB database of that catalog (through MySqlConnector) after the
' T-SQL forms the program sends are rewritten (Rewriter.vb); a command with parameters comes as an
' sp_executesql request (RPC) whose nvarchar values go to MariaDB as parameters. Results come back as typed result
' sets, row counts and errors, so SqlClient reads them as it reads SQL Server's.
'
' Usage: SqlServer.exe <port> "<MariaDB connection string without a database>"
'        SqlServer.exe load <port> <catalog> <file.sql>   runs the file's batches (split at GO lines)
'        through the listener with SqlClient, as the program sends SQL.
Imports System.Net
Imports System.Net.Sockets
Imports System.Numerics
Imports System.Threading
Imports MySqlConnector

Module Tds
    Private MariaDb As String

    Function Main(args As String()) As Integer
        If args.Length = 4 AndAlso args(0) = "load" Then Return Load(CInt(args(1)), args(2), args(3))
        Dim Port = If(args.Length > 0, CInt(args(0)), 14330)
        MariaDb = If(args.Length > 1, args(1), "Server=127.0.0.1;User ID=root")
        Dim Listener As New TcpListener(IPAddress.Loopback, Port)
        Listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & Port)
        Do
            Dim Client = Listener.AcceptTcpClient()
            Dim T As New Thread(Sub() Serve(Client)) With {.IsBackground = True}
            T.Start()
        Loop
    End Function

    Private Function Load(port As Integer, catalog As String, file As String) As Integer
        Using Conn As New Global.System.Data.SqlClient.SqlConnection("Data Source=127.0.0.1," & port & ";Initial Catalog=" & catalog & ";User ID=sa;Password=local")
            Conn.Open()
            For Each Batch In Text.RegularExpressions.Regex.Split(IO.File.ReadAllText(file), "^\s*GO\s*$", Text.RegularExpressions.RegexOptions.Multiline Or Text.RegularExpressions.RegexOptions.IgnoreCase)
                If Batch.Trim() = "" Then Continue For
                Try
                    Using Cmd As New Global.System.Data.SqlClient.SqlCommand(Batch, Conn)
                        Cmd.ExecuteNonQuery()
                    End Using
                Catch ex As Global.System.Data.SqlClient.SqlException
                    Console.Error.WriteLine(file & ": " & ex.Message & vbLf & Batch)
                    Return 1
                End Try
            Next
        End Using
        Return 0
    End Function

    Private Sub Serve(client As TcpClient)
        Dim Conn As MySqlConnection = Nothing
        Try
            Using client
                Dim S = client.GetStream()
                Do
                    Dim Type As Byte
                    Dim Msg = ReadMessage(S, Type)
                    If Msg Is Nothing Then Exit Do
                    Select Case Type
                        Case &H12 ' PRELOGIN
                            Send(S, &H4, PreloginReply())
                        Case &H10 ' LOGIN7
                            Dim Catalog = LoginCatalog(Msg)
                            Dim W As New TokenWriter
                            Try
                                Conn = New MySqlConnection(MariaDb & ";Database=" & Catalog.ToLowerInvariant() & ";AllowUserVariables=True;ConvertZeroDateTime=True;TreatTinyAsBoolean=False;NoBackslashEscapes=True")
                                Conn.Open()
                                Rewriter.InstallFunctions(Conn)
                                W.EnvChange(1, Catalog, "master")
                                W.EnvChange(4, "4096", "4096")
                                W.CollationChange()
                                W.LoginAck()
                                W.Done(0, 0, 0)
                            Catch ex As Exception
                                W.ErrorToken(4060, "Cannot open database """ & Catalog & """ requested by the login. " & ex.Message)
                                W.Done(2, 0, 0)
                            End Try
                            Send(S, &H4, W.ToArray())
                        Case &H1 ' SQL batch
                            Dim Skip = BitConverter.ToInt32(Msg, 0)
                            Dim Sql = Encoding.Unicode.GetString(Msg, Skip, Msg.Length - Skip)
                            Send(S, &H4, RunBatch(Conn, Sql))
                        Case &H3 ' RPC: sp_executesql, as SqlClient sends a command with parameters
                            Send(S, &H4, RunBatch(Conn, Nothing, Msg))
                        Case &H6 ' attention
                            Dim W As New TokenWriter
                            W.Done(&H20, 0, 0)
                            Send(S, &H4, W.ToArray())
                        Case &HE ' transaction manager request: transactions are not kept apart
                            Dim W As New TokenWriter
                            W.Done(0, 0, 0)
                            Send(S, &H4, W.ToArray())
                        Case Else
                            Dim W As New TokenWriter
                            W.ErrorToken(50000, "The SQL Server stand-in takes SQL batches and sp_executesql only (message type " & Type & ").")
                            W.Done(2, 0, 0)
                            Send(S, &H4, W.ToArray())
                    End Select
                Loop
            End Using
        Catch ex As IOException
        Catch ex As SocketException
        Finally
            If Conn IsNot Nothing Then Conn.Dispose()
        End Try
    End Sub

    ''' <summary>Reads packets until end of message; Nothing when the client has gone.</summary>
    Private Function ReadMessage(s As NetworkStream, ByRef type As Byte) As Byte()
        Dim Body As New MemoryStream
        Do
            Dim Head = ReadExactly(s, 8)
            If Head Is Nothing Then Return Nothing
            type = Head(0)
            Dim Len = Head(2) * 256 + Head(3)
            Dim Part = ReadExactly(s, Len - 8)
            If Part Is Nothing Then Return Nothing
            Body.Write(Part, 0, Part.Length)
            If (Head(1) And 1) = 1 Then Return Body.ToArray()
        Loop
    End Function

    Private Function ReadExactly(s As NetworkStream, count As Integer) As Byte()
        Dim Buf(count - 1) As Byte
        Dim Got = 0
        While Got < count
            Dim N = s.Read(Buf, Got, count - Got)
            If N <= 0 Then Return Nothing
            Got += N
        End While
        Return Buf
    End Function

    Private Sub Send(s As NetworkStream, type As Byte, data As Byte())
        Const Size = 4096
        Dim Pos = 0, Id As Byte = 1
        Do
            Dim N = Math.Min(Size - 8, data.Length - Pos)
            Dim Last = Pos + N >= data.Length
            Dim Packet(N + 7) As Byte
            Packet(0) = type
            Packet(1) = If(Last, CByte(1), CByte(0))
            Packet(2) = CByte((N + 8) >> 8)
            Packet(3) = CByte((N + 8) And 255)
            Packet(6) = Id
            Buffer.BlockCopy(data, Pos, Packet, 8, N)
            s.Write(Packet, 0, Packet.Length)
            Pos += N
            Id = CByte((Id + 1) And 255)
            If Last Then Exit Do
        Loop
    End Sub

    Private Function PreloginReply() As Byte()
        ' VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS, terminator, then the data.
        Dim Opts = {New Byte() {0, 15, 0, 7, 208, 0, 0}, New Byte() {1, 2}, New Byte() {2, 0}, New Byte() {3, 0, 0, 0, 0}, New Byte() {4, 0}}
        Dim M As New MemoryStream
        Dim Offset = Opts.Length * 5 + 1
        For Each O In Opts
            M.WriteByte(O(0))
            M.WriteByte(CByte(Offset >> 8)) : M.WriteByte(CByte(Offset And 255))
            M.WriteByte(0) : M.WriteByte(CByte(O.Length - 1))
            Offset += O.Length - 1
        Next
        M.WriteByte(255)
        For Each O In Opts
            M.Write(O, 1, O.Length - 1)
        Next
        Return M.ToArray()
    End Function

    ''' <summary>The database named in a LOGIN7 message (offset and length at byte 68).</summary>
    Private Function LoginCatalog(msg As Byte()) As String
        Dim Ib = BitConverter.ToUInt16(msg, 68), Cch = BitConverter.ToUInt16(msg, 70)
        Return If(Cch = 0, "master", Encoding.Unicode.GetString(msg, Ib, Cch * 2))
    End Function

    ''' <summary>The statement of an sp_executesql request; its parameters (nvarchar, the only type the program sends) are added to params.</summary>
    Private Function RpcStatement(msg As Byte(), params As List(Of MySqlParameter)) As String
        Dim Pos = BitConverter.ToInt32(msg, 0) ' past ALL_HEADERS
        Dim NameLen = BitConverter.ToUInt16(msg, Pos) : Pos += 2
        If NameLen = &HFFFF Then
            If BitConverter.ToUInt16(msg, Pos) <> 10 Then Throw New NotSupportedException("The SQL Server stand-in runs sp_executesql only (procedure id " & BitConverter.ToUInt16(msg, Pos) & ").")
            Pos += 2
        Else
            If Encoding.Unicode.GetString(msg, Pos, NameLen * 2).ToLowerInvariant() <> "sp_executesql" Then Throw New NotSupportedException("The SQL Server stand-in runs sp_executesql only.")
            Pos += NameLen * 2
        End If
        Pos += 2 ' option flags
        Dim Values As New List(Of KeyValuePair(Of String, Object))
        While Pos < msg.Length
            Dim Name = Encoding.Unicode.GetString(msg, Pos + 1, msg(Pos) * 2) : Pos += 1 + msg(Pos) * 2
            Pos += 1 ' status flags
            If msg(Pos) <> &HE7 AndAlso msg(Pos) <> &HEF Then Throw New NotSupportedException("The SQL Server stand-in takes nvarchar parameters only (type " & msg(Pos) & ").")
            Dim MaxLen = BitConverter.ToUInt16(msg, Pos + 1) : Pos += 3 + 5 ' type, maximum length, collation
            Dim Value As New MemoryStream, IsNull = False
            If MaxLen = &HFFFF Then ' nvarchar(max): PLP chunks after the total length
                IsNull = BitConverter.ToUInt64(msg, Pos) = ULong.MaxValue : Pos += 8
                Do Until IsNull
                    Dim Chunk = BitConverter.ToInt32(msg, Pos) : Pos += 4
                    If Chunk = 0 Then Exit Do
                    Value.Write(msg, Pos, Chunk) : Pos += Chunk
                Loop
            Else
                Dim Len = BitConverter.ToUInt16(msg, Pos) : Pos += 2
                IsNull = Len = &HFFFF
                If Not IsNull Then Value.Write(msg, Pos, Len) : Pos += Len
            End If
            Values.Add(New KeyValuePair(Of String, Object)(Name, If(IsNull, CObj(DBNull.Value), Encoding.Unicode.GetString(Value.ToArray()))))
        End While
        ' The statement, the parameters' declarations, then the parameters themselves.
        For Each V In Values.Skip(2)
            params.Add(New MySqlParameter(V.Key, V.Value))
        Next
        Return CStr(Values(0).Value)
    End Function

    ''' <summary>Runs one batch, or the statement of an sp_executesql request (rpc), and gives its tokens: result sets, counts, or the error.</summary>
    Private Function RunBatch(conn As MySqlConnection, sql As String, Optional rpc As Byte() = Nothing) As Byte()
        Dim W As New TokenWriter
        Try
            Dim Params As New List(Of MySqlParameter)
            If rpc IsNot Nothing Then sql = RpcStatement(rpc, Params)
            Dim Text = Rewriter.Rewrite(sql, Function(table) BitColumns(conn, table))
            Using Cmd As New MySqlCommand(Text, conn) With {.CommandTimeout = 1200}
                Cmd.Parameters.AddRange(Params.ToArray())
                Using R = Cmd.ExecuteReader()
                    Do
                        If R.FieldCount > 0 Then
                            Dim Cols = ColumnsOf(R)
                            W.ColMetadata(Cols)
                            Dim Count = 0L
                            While R.Read()
                                W.Row(Cols, R)
                                Count += 1
                            End While
                            W.Done(&H11, &HC1, Count)
                        End If
                    Loop While R.NextResult()
                    W.Done(&H10, &HC3, Math.Max(R.RecordsAffected, 0))
                End Using
            End Using
        Catch ex As MySqlException
            W.ErrorToken(50000 + ex.Number, ex.Message)
            W.Done(2, 0, 0)
        Catch ex As Exception
            W.ErrorToken(50000, ex.Message)
            W.Done(2, 0, 0)
        End Try
        Return W.ToArray()
    End Function

    ''' <summary>The BIT columns of a table of the session's database.</summary>
    Private Function BitColumns(conn As MySqlConnection, table As String) As ICollection(Of String)
        Dim Result As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        Using Cmd As New MySqlCommand("SELECT COLUMN_NAME FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = DATABASE() AND TABLE_NAME = @t AND DATA_TYPE = 'bit'", conn)
            Cmd.Parameters.AddWithValue("@t", table)
            Using R = Cmd.ExecuteReader()
                While R.Read()
                    Result.Add(R.GetString(0))
                End While
            End Using
        End Using
        Return Result
    End Function

    Friend Class Column
        Public Name As String
        Public Kind As Char ' I int, L bigint, B bit, F float, D decimal, T datetime, S text, X binary
        Public Precision As Byte
        Public Scale As Byte
    End Class

    Private Function ColumnsOf(r As MySqlDataReader) As List(Of Column)
        Dim Result As New List(Of Column)
        Dim Schema = r.GetColumnSchema()
        For I = 0 To r.FieldCount - 1
            Dim C As New Column With {.Name = r.GetName(I)}
            Dim T = r.GetFieldType(I)
            If Schema(I).DataTypeName = "BIT" Then
                C.Kind = "B"c
            ElseIf T Is GetType(Integer) OrElse T Is GetType(Short) OrElse T Is GetType(SByte) OrElse T Is GetType(Byte) OrElse T Is GetType(UShort) Then
                C.Kind = "I"c
            ElseIf T Is GetType(Long) OrElse T Is GetType(UInteger) OrElse T Is GetType(ULong) Then
                C.Kind = "L"c
            ElseIf T Is GetType(Boolean) Then
                C.Kind = "B"c
            ElseIf T Is GetType(Double) OrElse T Is GetType(Single) Then
                C.Kind = "F"c
            ElseIf T Is GetType(Decimal) Then
                C.Kind = "D"c
                C.Precision = CByte(Math.Min(38, Math.Max(1, If(Schema(I).NumericPrecision, 38))))
                C.Scale = CByte(Math.Min(C.Precision, If(Schema(I).NumericScale, 0)))
            ElseIf T Is GetType(Date) OrElse T Is GetType(DateTimeOffset) Then
                C.Kind = "T"c
            ElseIf T Is GetType(Byte()) Then
                C.Kind = "X"c
            Else
                C.Kind = "S"c
            End If
            Result.Add(C)
        Next
        Return Result
    End Function

    ''' <summary>Writes TDS tokens in little-endian order.</summary>
    Private Class TokenWriter
        Private ReadOnly M As New MemoryStream
        Private ReadOnly B As New BinaryWriter(M, Encoding.Unicode)
        Private Shared ReadOnly Collation As Byte() = {9, 4, 208, 0, 52}

        Public Function ToArray() As Byte()
            B.Flush()
            Return M.ToArray()
        End Function

        Private Sub BVarchar(s As String)
            B.Write(CByte(s.Length))
            B.Write(Encoding.Unicode.GetBytes(s))
        End Sub

        Public Sub EnvChange(type As Byte, newValue As String, oldValue As String)
            B.Write(CByte(&HE3))
            B.Write(CUShort(3 + 2 * (newValue.Length + oldValue.Length)))
            B.Write(type)
            BVarchar(newValue)
            BVarchar(oldValue)
        End Sub

        Public Sub CollationChange()
            B.Write(CByte(&HE3))
            B.Write(CUShort(3 + Collation.Length))
            B.Write(CByte(7))
            B.Write(CByte(Collation.Length))
            B.Write(Collation)
            B.Write(CByte(0))
        End Sub

        Public Sub LoginAck()
            Dim Prog = "Microsoft SQL Server"
            B.Write(CByte(&HAD))
            B.Write(CUShort(1 + 4 + 1 + 2 * Prog.Length + 4))
            B.Write(CByte(1))
            B.Write(New Byte() {&H74, 0, 0, 4})
            BVarchar(Prog)
            B.Write(New Byte() {15, 0, 7, 208})
        End Sub

        Public Sub Done(status As UShort, curCmd As UShort, count As Long)
            B.Write(CByte(&HFD))
            B.Write(status)
            B.Write(curCmd)
            B.Write(count)
        End Sub

        Public Sub ErrorToken(number As Integer, message As String)
            If message.Length > 4000 Then message = message.Substring(0, 4000)
            Dim Server = "SQLSTANDIN"
            B.Write(CByte(&HAA))
            B.Write(CUShort(4 + 1 + 1 + 2 + 2 * message.Length + 1 + 2 * Server.Length + 1 + 4))
            B.Write(number)
            B.Write(CByte(1))
            B.Write(CByte(16))
            B.Write(CUShort(message.Length))
            B.Write(Encoding.Unicode.GetBytes(message))
            BVarchar(Server)
            B.Write(CByte(0))
            B.Write(1)
        End Sub

        Public Sub ColMetadata(cols As List(Of Column))
            B.Write(CByte(&H81))
            B.Write(CUShort(cols.Count))
            For Each C In cols
                B.Write(0) ' user type
                B.Write(CUShort(&H9)) ' nullable, updateable unknown
                Select Case C.Kind
                    Case "I"c : B.Write(CByte(&H26)) : B.Write(CByte(4))
                    Case "L"c : B.Write(CByte(&H26)) : B.Write(CByte(8))
                    Case "B"c : B.Write(CByte(&H68)) : B.Write(CByte(1))
                    Case "F"c : B.Write(CByte(&H6D)) : B.Write(CByte(8))
                    Case "D"c : B.Write(CByte(&H6A)) : B.Write(CByte(17)) : B.Write(C.Precision) : B.Write(C.Scale)
                    Case "T"c : B.Write(CByte(&H6F)) : B.Write(CByte(8))
                    Case "X"c : B.Write(CByte(&HA5)) : B.Write(UShort.MaxValue)
                    Case Else : B.Write(CByte(&HE7)) : B.Write(UShort.MaxValue) : B.Write(Collation)
                End Select
                BVarchar(C.Name)
            Next
        End Sub

        Public Sub Row(cols As List(Of Column), r As MySqlDataReader)
            B.Write(CByte(&HD1))
            For I = 0 To cols.Count - 1
                Dim C = cols(I)
                Dim V As Object = If(r.IsDBNull(I), Nothing, r.GetValue(I))
                Select Case C.Kind
                    Case "I"c, "L"c, "B"c, "F"c, "D"c, "T"c
                        If V Is Nothing Then
                            B.Write(CByte(0))
                            Continue For
                        End If
                End Select
                Select Case C.Kind
                    Case "I"c : B.Write(CByte(4)) : B.Write(Convert.ToInt32(V))
                    Case "L"c : B.Write(CByte(8)) : B.Write(Convert.ToInt64(V))
                    Case "B"c : B.Write(CByte(1)) : B.Write(If(Convert.ToBoolean(V), CByte(1), CByte(0)))
                    Case "F"c : B.Write(CByte(8)) : B.Write(Convert.ToDouble(V))
                    Case "D"c
                        Dim Scaled = New BigInteger(Decimal.Round(CDec(V) * CDec(Math.Pow(10, C.Scale)), 0))
                        B.Write(CByte(17))
                        B.Write(If(Scaled.Sign < 0, CByte(0), CByte(1)))
                        Dim Mag = BigInteger.Abs(Scaled).ToByteArray()
                        Dim Fixed(15) As Byte
                        Buffer.BlockCopy(Mag, 0, Fixed, 0, Math.Min(16, Mag.Length))
                        B.Write(Fixed)
                    Case "T"c
                        Dim D = If(TypeOf V Is DateTimeOffset, CType(V, DateTimeOffset).DateTime, CDate(V))
                        Dim Base As New Date(1900, 1, 1)
                        B.Write(CByte(8))
                        B.Write(CInt((D.Date - Base).TotalDays))
                        B.Write(CUInt(Math.Round(D.TimeOfDay.TotalMilliseconds * 0.3)))
                    Case "X"c
                        Plp(If(V Is Nothing, Nothing, CType(V, Byte())))
                    Case Else
                        Plp(If(V Is Nothing, Nothing, Encoding.Unicode.GetBytes(If(TypeOf V Is Date, CDate(V).ToString("yyyy-MM-dd HH:mm:ss"), Convert.ToString(V, Globalization.CultureInfo.InvariantCulture)))))
                End Select
            Next
        End Sub

        ''' <summary>A value of a MAX type: total length, one chunk, terminator; or the NULL mark.</summary>
        Private Sub Plp(data As Byte())
            If data Is Nothing Then
                B.Write(ULong.MaxValue)
                Return
            End If
            B.Write(CULng(data.Length))
            If data.Length > 0 Then
                B.Write(data.Length)
                B.Write(data)
            End If
            B.Write(0)
        End Sub
    End Class
End Module

' Stand-in for the ip lookup web API that FrmFile's DATGM process calls (IpLookupUrl).
' An HTTP server on 127.0.0.1 that answers GET <path>?ip=<address> from a local table of address
' ranges (ranges.tsv: a first and a last address, then the location fields), as one flat JSON
' object: "ip" and then every field of the range that holds the address. An address that no range
' holds gets 404.
' Usage: IpLookup.exe <port> <ranges.tsv>
Module IpLookup
    Private Names As String()
    Private Ranges As New List(Of String())

    Sub Main(args As String())
        Dim Lines = File.ReadAllLines(args(1)).Where(Function(l) l.Trim() <> "").ToArray()
        Names = Lines(0).Split(ControlChars.Tab)
        Ranges.AddRange(Lines.Skip(1).Select(Function(l) l.Split(ControlChars.Tab)))
        Dim Listener As New Sockets.TcpListener(IPAddress.Loopback, CInt(args(0)))
        Listener.Start()
        Do
            Using Client = Listener.AcceptTcpClient(), Stream = Client.GetStream(), Reader As New StreamReader(Stream, Encoding.ASCII)
                ' "GET /ipgeo?apiKey=...&ip=203.0.113.7 HTTP/1.1"; the headers that follow are read and not used.
                Dim Request = Reader.ReadLine()
                ' A connection that sends nothing (a check that the port is open) gets no answer.
                If Request Is Nothing Then Continue Do
                Dim Target = Request.Split(" "c)(1)
                Do While Reader.ReadLine() <> ""
                Loop
                Dim Query = Web.HttpUtility.ParseQueryString(If(Target.Contains("?"), Target.Substring(Target.IndexOf("?"c) + 1), ""))
                Dim Ip = Query("ip")
                Dim Status = "200 OK"
                Dim Body As String
                Dim Range = Ranges.FirstOrDefault(Function(r) Number(Ip) >= Number(r(0)) AndAlso Number(Ip) <= Number(r(1)))
                If Range Is Nothing Then
                    Status = "404 Not Found"
                    Body = "{""message"":""" & Ip & " is not in the table of address ranges.""}"
                Else
                    Dim Fields = {"""ip"":""" & Ip & """"}.Concat(Enumerable.Range(2, Names.Length - 2).Select(Function(i) """" & Names(i) & """:""" & Range(i) & """"))
                    Body = "{" & String.Join(",", Fields) & "}"
                End If
                Dim Bytes = Encoding.UTF8.GetBytes(Body)
                Dim Head = Encoding.ASCII.GetBytes("HTTP/1.1 " & Status & vbCrLf & "Content-Type: application/json" & vbCrLf & "Content-Length: " & Bytes.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                Stream.Write(Head, 0, Head.Length)
                Stream.Write(Bytes, 0, Bytes.Length)
            End Using
        Loop
    End Sub

    ' An IPv4 address as one number, so that ranges compare; anything else is -1.
    Private Function Number(address As String) As Long
        Dim Parsed As IPAddress = Nothing
        If address Is Nothing OrElse Not IPAddress.TryParse(address, Parsed) OrElse Parsed.AddressFamily <> Sockets.AddressFamily.InterNetwork Then Return -1
        Return Parsed.GetAddressBytes().Aggregate(0L, Function(n, b) n * 256 + b)
    End Function
End Module

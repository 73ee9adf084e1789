' Stand-in for the coin's block explorer site, not the real one: it serves the chain page on
' 127.0.0.1 only. Usage: BlockExplorer.exe PORT CHAINFILE. The chain file holds one block a line,
' oldest first: its height, a space, its time as yyyy-MM-dd HH:mm:ss. It is read at each request.
Module Program
    ' With the heading "PopCoin" and the table's header row, this puts the newest height at index 320
    ' of the page's text, as the renderer stand-in gives it, where the reminder reads it.
    Const Intro As String = "Block explorer stand-in on this machine. It serves the PopCoin chain from a text file, one block a line, oldest first, and reads that file again at each request, so a line appended to it is a new block. The table below lists the newest blocks first, each with its height and approximate time."
    Const NewestShown As Integer = 20

    Sub Main(args As String())
        Dim listener As New TcpListener(IPAddress.Loopback, Integer.Parse(args(0)))
        listener.Start()
        Console.WriteLine("Block explorer stand-in on http://127.0.0.1:" & args(0) & "/chain/PopCoin, chain file " & args(1))
        Do
            Using client = listener.AcceptTcpClient(), stream = client.GetStream()
                Dim reader As New StreamReader(stream)
                Dim requestLine = reader.ReadLine()
                Do While reader.ReadLine() <> ""
                Loop
                If requestLine IsNot Nothing Then Answer(stream, requestLine, args(1))
            End Using
        Loop
    End Sub

    ''' <summary>
    ''' Answers "GET /chain/PopCoin", or its proxy form with the whole address, with the chain page.
    ''' </summary>
    Sub Answer(stream As Stream, requestLine As String, chainFile As String)
        Dim target = requestLine.Split(" "c)(1)
        If target.StartsWith("http://") Then target = New Uri(target).AbsolutePath
        Dim status = "200 OK"
        Dim page As String
        Try
            If target = "/chain/PopCoin" Then
                page = ChainPage(chainFile)
            Else
                status = "404 Not Found"
                page = "<html><body><h1>Not Found</h1></body></html>"
            End If
        Catch ex As Exception
            status = "500 Internal Server Error"
            page = "<html><body><h1>" & WebUtility.HtmlEncode(ex.Message) & "</h1></body></html>"
        End Try
        Dim body = Encoding.UTF8.GetBytes(page)
        Dim head = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Type: text/html; charset=utf-8" & vbCrLf &
            "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        stream.Write(head, 0, head.Length)
        stream.Write(body, 0, body.Length)
    End Sub

    Function ChainPage(chainFile As String) As String
        Dim page As New StringBuilder("<html><head><title>PopCoin</title></head><body>" & vbLf & "<h1>PopCoin</h1>" & vbLf &
            "<p>" & Intro & "</p>" & vbLf & "<table>" & vbLf & "<tr><th>Block</th><th>Approx. Time</th></tr>" & vbLf)
        Dim blocks = File.ReadAllLines(chainFile).Where(Function(line) line.Trim() <> "")
        For Each line In blocks.Reverse().Take(NewestShown)
            Dim fields = line.Trim().Split(New Char() {" "c}, 2)
            Dim height = Integer.Parse(fields(0))
            Dim time = DateTime.ParseExact(fields(1).Trim(), "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
            page.Append("<tr><td>" & height & "</td><td>" & time.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "</td></tr>" & vbLf)
        Next
        Return page.Append("</table>" & vbLf & "</body></html>" & vbLf).ToString()
    End Function
End Module

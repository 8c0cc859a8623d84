' Stand-in for the search engines yahoo, livedoor and excite that Form1 asks for each sentence: a small
' search server on a loopback port over a folder of pages (text files, one page a file, UTF-8). Form1
' reaches it through the http_proxy setting, so it reads requests in absolute form. For a search url of
' any of the three engines it counts the pages that contain the phrase of the query and answers with
' a page that Form1 reads for that engine. Start: mono SearchServer.exe <port> <folder of pages>
Public Module SearchServer
    Sub Main(ByVal args As String())
        Start(args(1), Integer.Parse(args(0)))
        Console.WriteLine("Searching the pages in " & args(1) & " at http://127.0.0.1:" & args(0) & "/")
        System.Threading.Thread.Sleep(System.Threading.Timeout.Infinite)
    End Sub

    ' Serves in the background; gives the port (a free one when port is 0).
    Public Function Start(ByVal folder As String, Optional ByVal port As Integer = 0) As Integer
        Dim listener As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, port)
        listener.Start()
        Dim serving As New System.Threading.Thread(
            Sub()
                Do
                    Using client As System.Net.Sockets.TcpClient = listener.AcceptTcpClient()
                        Try
                            Answer(client.GetStream(), folder)
                        Catch ex As Exception
                            Console.Error.WriteLine(ex.Message)
                        End Try
                    End Using
                Loop
            End Sub)
        serving.IsBackground = True
        serving.Start()
        Return CType(listener.LocalEndpoint, System.Net.IPEndPoint).Port
    End Function

    Private Sub Answer(ByVal stream As System.IO.Stream, ByVal folder As String)
        Dim reader As New System.IO.StreamReader(stream, System.Text.Encoding.ASCII)
        Dim url As New Uri(reader.ReadLine().Split(" "c)(1))
        Do Until String.IsNullOrEmpty(reader.ReadLine())
        Loop
        Dim yahoo As Boolean = url.Host.Contains("yahoo")
        Dim livedoor As Boolean = url.Host.Contains("livedoor")
        Dim phrase As String = System.Web.HttpUtility.ParseQueryString(url.Query)(If(yahoo, "p", "q"))
        Dim status As String = "200 OK"
        Dim body As String
        If phrase Is Nothing Then
            status = "404 Not Found"
            body = "<html><body>Not a search.</body></html>"
        Else
            phrase = phrase.Trim(""""c, ChrW(&H201D))
            Dim count As Integer = 0
            For Each page As String In System.IO.Directory.GetFiles(folder)
                If System.IO.File.ReadAllText(page, System.Text.Encoding.UTF8).Contains(phrase) Then count += 1
            Next
            Dim hits As String = count.ToString("#,0")
            If yahoo Then
                body = If(count = 0, "「" & phrase & "」に一致するウェブページは見つかりませんでした", "約<span class=""bo"">" & hits & "</span>件")
            ElseIf livedoor Then
                body = If(count = 0, "検索結果がありません", "<p class=""result"">検索結果 約 " & hits & " 件</p>")
            Else
                body = If(count = 0, "一致する検索結果が見つかりませんでした", "<span>1 - 10件目 (約" & hits & "件中)</span>")
            End If
            body = "<html><head><meta charset=""utf-8""></head><body>" & body & "</body></html>"
        End If
        Dim content As Byte() = System.Text.Encoding.UTF8.GetBytes(body)
        Dim head As Byte() = System.Text.Encoding.ASCII.GetBytes("HTTP/1.0 " & status & vbCrLf & "Content-Type: text/html; charset=utf-8" & vbCrLf & "Content-Length: " & content.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        stream.Write(head, 0, head.Length)
        stream.Write(content, 0, content.Length)
    End Sub
End Module

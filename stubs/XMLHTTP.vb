' Stand-in for the COM object MSXML2.XMLHTTP, which Mono doesn't have. Form1 makes it with
' CreateObject("MSXML2.XMLHTTP") and calls it late-bound; Mono's CreateObject finds this class by its
' ProgId. Send does a real HTTP request. When the http_proxy environment variable names a proxy, the
' request goes to it in absolute form ("GET <the whole url>"), for http and https urls alike.
<System.Runtime.InteropServices.ProgId("MSXML2.XMLHTTP")>
Public Class XMLHTTP
    Public readyState As Integer = 0
    Public responseText As String = ""
    Private method As String
    Private url As String

    Public Sub Open(ByVal method As String, ByVal url As String, ByVal async As Boolean)
        Me.method = method
        Me.url = url
        readyState = 1
    End Sub

    Public Sub Send()
        Try
            Dim proxy As String = Environment.GetEnvironmentVariable("http_proxy")
            If String.IsNullOrEmpty(proxy) Then
                Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(url)
                request.Method = method
                request.Proxy = Nothing
                Using response As System.Net.WebResponse = request.GetResponse()
                    responseText = New System.IO.StreamReader(response.GetResponseStream(), System.Text.Encoding.UTF8).ReadToEnd()
                End Using
            Else
                Dim proxyUri As New Uri(proxy)
                Using connection As New System.Net.Sockets.TcpClient(proxyUri.Host, proxyUri.Port)
                    Dim stream As System.IO.Stream = connection.GetStream()
                    Dim request As Byte() = System.Text.Encoding.ASCII.GetBytes(method & " " & url & " HTTP/1.0" & vbCrLf & "Host: " & New Uri(url).Authority & vbCrLf & vbCrLf)
                    stream.Write(request, 0, request.Length)
                    Dim answer As New System.IO.MemoryStream
                    stream.CopyTo(answer)
                    Dim whole As String = System.Text.Encoding.UTF8.GetString(answer.ToArray())
                    responseText = whole.Substring(whole.IndexOf(vbCrLf & vbCrLf) + 4)
                End Using
            End If
        Finally
            readyState = 4
        End Try
    End Sub
End Class

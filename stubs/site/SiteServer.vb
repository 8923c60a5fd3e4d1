' Stand-in for the maker's web site and chat server, on this machine (see README).
' SiteServer <folder> <certificate.pfx> [https port] [http port]
' HTTPS (default 443) and HTTP (default 80) answer a GET with the file at that path under
' <folder>, or 404. chat/chat.asp?u=&c=&m= keeps a message; GetHttpChat.php answers every message
' kept so far, one a line, as "<n>[<token>]<user>: <message>", the lines joined by CR LF.
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Threading

''' <summary>
''' Main serves HTTP from a background thread and HTTPS on its own thread, both bound to loopback
''' only, and each connection runs on a new background thread. The in-memory message list is shared
''' by those threads under a lock and lasts only while the process runs. HTTPS accepts only TLS 1.2
''' and asks for no client certificate.
''' </summary>
Module SiteServer
    Private root As String
    Private ReadOnly messages As New List(Of String)

    Sub Main(args As String())
        root = Path.GetFullPath(args(0))
        Dim certificate As New X509Certificate2(args(1), "")
        Dim https As New TcpListener(IPAddress.Loopback, If(args.Length > 2, CInt(args(2)), 443))
        Dim http As New TcpListener(IPAddress.Loopback, If(args.Length > 3, CInt(args(3)), 80))
        https.Start()
        http.Start()
        Console.WriteLine("site server on " & https.LocalEndpoint.ToString() & " and " & http.LocalEndpoint.ToString())
        Dim plain As New Thread(Sub() Listen(http, Nothing)) With {.IsBackground = True}
        plain.Start()
        Listen(https, certificate)
    End Sub

    Private Sub Listen(listener As TcpListener, certificate As X509Certificate2)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() Serve(client, certificate)) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub

    Private Sub Serve(client As TcpClient, certificate As X509Certificate2)
        Try
            Using client
                Dim stream As Stream = client.GetStream()
                If certificate IsNot Nothing Then
                    Dim ssl As New SslStream(stream)
                    ssl.AuthenticateAsServer(certificate, False, System.Security.Authentication.SslProtocols.Tls12, False)
                    stream = ssl
                End If
                Dim reader As New StreamReader(stream, Encoding.ASCII)
                Dim request As String = reader.ReadLine()
                Do
                    Dim header As String = reader.ReadLine()
                    If String.IsNullOrEmpty(header) Then Exit Do
                Loop
                Dim target As String = request.Split(" "c)(1)
                Dim status As String = "200 OK"
                Dim body As Byte() = Answer(target, status)
                Dim head As String = "HTTP/1.1 " & status & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf
                stream.Write(Encoding.ASCII.GetBytes(head), 0, head.Length)
                stream.Write(body, 0, body.Length)
                stream.Flush()
            End Using
        Catch ex As Exception
            Console.Error.WriteLine("site server: " & ex.Message)
        End Try
    End Sub

    Private Function Answer(target As String, ByRef status As String) As Byte()
        Dim parts As String() = target.Split({"?"c}, 2)
        Dim file As String = WebUtility.UrlDecode(parts(0))
        Dim query As New Dictionary(Of String, String)
        If parts.Length > 1 Then
            For Each pair In parts(1).Split("&"c)
                Dim kv As String() = pair.Split({"="c}, 2)
                query(kv(0)) = If(kv.Length > 1, Uri.UnescapeDataString(kv(1).Replace("+", " ")), "")
            Next
        End If
        SyncLock messages
            If file.EndsWith("/chat/chat.asp") Then
                messages.Add(query("u") & ": " & query("m"))
                Return Encoding.UTF8.GetBytes("OK")
            End If
            If file.EndsWith("/GetHttpChat.php") Then
                Dim lines = messages.Select(Function(m, i) (i + 1) & "[" & Token(i + 1) & "]" & m)
                Return Encoding.UTF8.GetBytes(String.Join(vbCrLf, lines))
            End If
        End SyncLock
        Dim local As String = Path.GetFullPath(Path.Combine(root, file.TrimStart("/"c)))
        If local.StartsWith(root) AndAlso IO.File.Exists(local) Then Return IO.File.ReadAllBytes(local)
        status = "404 Not Found"
        Return Encoding.ASCII.GetBytes("not found")
    End Function

    ''' <summary>Eight hex digits, never FFFFFFFF (which the chat window hides).</summary>
    Private Function Token(n As Integer) As String
        Return ((CLng(n) * 2654435761L) Mod &HFFFFFFFFL).ToString("X8")
    End Function
End Module

' Stand-in for the maker's update server, which frmCheckForUpdates reaches at xmlDownloadURL for the
' version XML and at the XML's updateURL for the installer.
'
' Behaviour: "update-server <folder> <port>" serves the files under <folder> over HTTP/1.0 on
' 127.0.0.1:<port>, one request a connection: a GET's path (/Files/RACPro.xml) names the file under
' the folder, whatever host the URL gives, so the server answers as the proxy a run names through
' http_proxy=http://127.0.0.1:<port>. A missing file gets 404.
Imports System.Net
Imports System.Net.Sockets

Module UpdateServer
    Sub Main(ByVal args() As String)
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(1)))
        listener.Start()
        Console.WriteLine("serving " & args(0) & " on http://127.0.0.1:" & args(1) & "/")
        Do
            Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                Dim reader As New StreamReader(stream)
                Dim target As String = reader.ReadLine().Split(" "c)(1)
                Do While reader.ReadLine() <> ""
                Loop
                Dim filePath As String = Path.Combine(args(0), Uri.UnescapeDataString(New Uri(New Uri("http://localhost/"), target).AbsolutePath.TrimStart("/"c)))
                Dim found As Boolean = File.Exists(filePath)
                Dim body() As Byte = If(found, File.ReadAllBytes(filePath), New Byte() {})
                Dim head() As Byte = Text.Encoding.ASCII.GetBytes("HTTP/1.0 " & If(found, "200 OK", "404 Not Found") & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(body, 0, body.Length)
            End Using
        Loop
    End Sub
End Module

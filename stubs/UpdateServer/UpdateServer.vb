Imports System.IO
Imports System.Net

'Stand-in for the FileMyster update server. It listens on 127.0.0.1 at the given port and
'answers every request, however addressed (the program reaches it as its http_proxy), with
'the given filemysterpad.xml, or 404 while that file is missing.
'Usage: UpdateServer.exe PORT PATH-TO-filemysterpad.xml
Module UpdateServer
    Sub Main(ByVal args() As String)
        Dim listener As New Sockets.TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Do
            Using client As Sockets.TcpClient = listener.AcceptTcpClient()
                Dim stream As Sockets.NetworkStream = client.GetStream()
                Dim reader As New StreamReader(stream)
                While reader.ReadLine() <> ""
                End While
                Dim body() As Byte = If(File.Exists(args(1)), File.ReadAllBytes(args(1)), New Byte() {})
                Dim status As String = If(File.Exists(args(1)), "200 OK", "404 Not Found")
                Dim head() As Byte = Text.Encoding.ASCII.GetBytes("HTTP/1.0 " & status & vbCrLf & "Content-Type: text/xml" & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(body, 0, body.Length)
            End Using
        Loop
    End Sub
End Module

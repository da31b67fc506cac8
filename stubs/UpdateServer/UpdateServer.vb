' Stand-in for the maker's update server (not reachable here). It answers every HTTP request on
' 127.0.0.1 with the version text it was given, so the program reaches it through http_proxy.
' Usage: mono UpdateServer.exe PORT VERSION, where VERSION is the text or a file holding it.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module UpdateServer
    Sub Main(ByVal args As String())
        Dim body As Byte() = Encoding.UTF8.GetBytes(If(File.Exists(args(1)), File.ReadAllText(args(1)).Trim, args(1)))
        Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Type: text/plain" & vbCrLf &
                                                     "Content-Length: " & body.Length & vbCrLf & vbCrLf)
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Do
            Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                Dim reader As New StreamReader(stream)
                ' The request ends with an empty line (ReadLine gives Nothing, equal to "", at its end).
                Do Until reader.ReadLine() = ""
                Loop
                stream.Write(head, 0, head.Length)
                stream.Write(body, 0, body.Length)
            End Using
        Loop
    End Sub
End Module

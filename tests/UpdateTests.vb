Imports System.Net
Imports System.Net.Sockets

Public Class UpdateTests

    ''' <summary>Answers one request, as the update server through http_proxy, with the given text.</summary>
    Private Shared Function Serve(ByVal version As String) As Integer
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Tasks.Task.Run(Sub()
                           Using client As TcpClient = listener.AcceptTcpClient(), writer As New StreamWriter(client.GetStream())
                               Dim reader As New StreamReader(client.GetStream())
                               Do Until reader.ReadLine() = ""
                               Loop
                               writer.Write("HTTP/1.0 200 OK" & vbCrLf & "Content-Length: " & version.Length & vbCrLf & vbCrLf & version)
                           End Using
                           listener.Stop()
                       End Sub)
        Return CType(listener.LocalEndpoint, IPEndPoint).Port
    End Function

    Private Shared Function Check(ByVal proxyPort As Integer, ByVal answer As DialogResult) As String
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", proxyPort)
        Dim box = AnswerMessageBox(answer)
        CheckLatestVer()
        Return box.Result
    End Function

    <Fact>
    Public Sub CheckSaysWhetherANewerVersionExistsOrThatItCannotConnect()
        Prepare()
        Assert.Equal("You have the latest version.", Check(Serve("2.0"), DialogResult.OK))
        Assert.Equal("A new version is available. Download it now?", Check(Serve("2.1"), DialogResult.Cancel))
        Dim closed As New TcpListener(IPAddress.Loopback, 0)
        closed.Start()
        Dim port As Integer = CType(closed.LocalEndpoint, IPEndPoint).Port
        closed.Stop()
        Assert.StartsWith("Cannot connect to the update server.", Check(port, DialogResult.OK))
        Assert.False(IO.File.Exists(startPath & "/opened"))
    End Sub

End Class

' Stand-in for the program's update server (www.updates.example), which can't be had here. It
' serves the files of a folder over HTTP on 127.0.0.1, version.dat among them. The program reaches
' it through the standard http_proxy setting, so its requests arrive in proxy form
' ("GET http://www.updates.example/programs/syriza/version.dat"); each is answered by its path,
' here FOLDER/programs/syriza/version.dat.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Module UpdateServer

    Sub Main(ByVal Args() As String)
        If Args.Length < 1 Then
            Console.Error.WriteLine("Usage: mono UpdateServer.exe FOLDER [PORT]")
            Environment.Exit(2)
        End If
        Dim Listener As TcpListener = Start(Args(0), If(Args.Length > 1, CInt(Args(1)), 8080))
        Console.WriteLine("Serving " & Path.GetFullPath(Args(0)) & " on http://127.0.0.1:" & CType(Listener.LocalEndpoint, IPEndPoint).Port & "/")
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ''' <summary>
    ''' Starts answering on 127.0.0.1 (port 0 takes a free one) and returns the listener. Stopping
    ''' the listener stops the server.
    ''' </summary>
    Public Function Start(ByVal Folder As String, ByVal Port As Integer) As TcpListener
        Dim Listener As New TcpListener(IPAddress.Loopback, Port)
        Listener.Start()
        Dim Acceptor As New Thread(Sub() Accept(Listener, Folder))
        Acceptor.IsBackground = True
        Acceptor.Start()
        Return Listener
    End Function

    Private Sub Accept(ByVal Listener As TcpListener, ByVal Folder As String)
        Do
            Dim Client As TcpClient
            Try
                Client = Listener.AcceptTcpClient()
            Catch Stopped As Exception
                Exit Sub
            End Try
            Using Client
                Answer(Client.GetStream(), Folder)
            End Using
        Loop
    End Sub

    Private Sub Answer(ByVal Connection As NetworkStream, ByVal Folder As String)
        Dim Reader As New StreamReader(Connection, Encoding.ASCII)
        Dim Request() As String = Reader.ReadLine().Split(" "c)
        Do Until String.IsNullOrEmpty(Reader.ReadLine())
        Loop
        ' A proxy-form target carries the server's name; only its path picks the file.
        Dim Target As String = Request(1)
        If Target.StartsWith("http://", StringComparison.OrdinalIgnoreCase) Then Target = New Uri(Target).AbsolutePath
        Dim FilePath As String = Path.Combine(Folder, Uri.UnescapeDataString(Target).TrimStart("/"c))
        Dim Status As String = "200 OK"
        Dim Body() As Byte
        If Request(0) = "GET" AndAlso File.Exists(FilePath) Then
            Body = File.ReadAllBytes(FilePath)
        Else
            Status = "404 Not Found"
            Body = Encoding.ASCII.GetBytes("Not found")
        End If
        Dim Head() As Byte = Encoding.ASCII.GetBytes("HTTP/1.0 " & Status & vbCrLf & "Content-Length: " & Body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        Connection.Write(Head, 0, Head.Length)
        Connection.Write(Body, 0, Body.Length)
    End Sub

End Module

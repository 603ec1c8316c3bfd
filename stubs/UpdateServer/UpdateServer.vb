' Stand-in for the maker's update server, which serves the beta version file that
' VersionCheck.GetVersion reads over HTTP. It is not that server: it listens on 127.0.0.1 only
' and answers each GET with the text of a local version file, read anew for every request.
' Start: mono UpdateServer.exe PORT VERSIONFILE, then start kNox with
' http_proxy=http://127.0.0.1:PORT so that its request for the version file comes here.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Public Module UpdateServer

    Public Sub Main(ByVal args() As String)
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("Serving " & args(1) & " on 127.0.0.1:" & args(0))
        Do
            Answer(listener.AcceptTcpClient(), args(1))
        Loop
    End Sub

    ''' <summary>
    ''' Reads one request and answers a GET with the version file's text, anything else with 405.
    ''' </summary>
    Public Sub Answer(ByVal client As TcpClient, ByVal versionFile As String)
        Using client
            Dim stream As NetworkStream = client.GetStream()
            Dim reader As New StreamReader(stream, Encoding.ASCII)
            Dim requestLine As String = reader.ReadLine()
            ' The headers end at the first empty line.
            Do While reader.ReadLine() <> ""
            Loop

            Dim status As String = "405 Method Not Allowed"
            Dim body As Byte() = New Byte() {}
            If requestLine IsNot Nothing AndAlso requestLine.StartsWith("GET ") Then
                status = "200 OK"
                body = File.ReadAllBytes(versionFile)
            End If

            Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.0 " & status & vbCrLf & _
                "Content-Type: text/plain" & vbCrLf & _
                "Content-Length: " & body.Length & vbCrLf & _
                "Connection: close" & vbCrLf & vbCrLf)
            stream.Write(head, 0, head.Length)
            stream.Write(body, 0, body.Length)
        End Using
    End Sub

End Module

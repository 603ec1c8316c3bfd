Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Showing the form raises its Load event before the checks read the build label and both picture
''' boxes.
''' </summary>
Public Class AboutTests

    <Fact>
    Public Sub AboutShowsTheVersionAndItsImages()
        Using about As New frmAbout
            about.Show()
            Assert.EndsWith(" !! BETA !!", about.lblBuild.Text)
            Assert.NotNull(about.PictureBox1.Image)
            Assert.NotNull(about.picPayPal.Image)
        End Using
    End Sub

    ''' <summary>Points the program's HTTP requests at a proxy on this machine's given port.</summary>
    Private Shared Function CheckThrough(ByVal port As Integer) As String
        ' The default proxy is process-wide, so it is put back in Finally; a failing check cannot
        ' leave later requests going to the port.
        Dim saved As IWebProxy = WebRequest.DefaultWebProxy
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port)
        Try
            Return New VersionCheck().GetVersion
        Finally
            WebRequest.DefaultWebProxy = saved
        End Try
    End Function

    <Fact>
    Public Sub EachCheckGetsTheFirstLineServed()
        Dim versionFile As String = IO.Path.GetTempFileName()
        ' The file has two lines, and each check below expects only the first one, "9.9.9", back.
        IO.File.WriteAllText(versionFile, "9.9.9" & vbLf & "beta notes" & vbLf)
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        ' More checks than the two connections allowed to one host.
        Const checks As Integer = 3
        ' The thread answers exactly as many connections as there are checks, one for each
        ' GetVersion call. IsBackground keeps the thread from holding the test process open if a
        ' check never connects.
        Dim server As New Thread(Sub()
                                     For answer As Integer = 1 To checks
                                         UpdateServer.Answer(listener.AcceptTcpClient(), versionFile)
                                     Next
                                 End Sub)
        server.IsBackground = True
        server.Start()

        For check As Integer = 1 To checks
            ' The listener was bound to port 0, so the port is read from LocalEndpoint once the
            ' system has chosen a free one.
            Assert.Equal("9.9.9", CheckThrough(CType(listener.LocalEndpoint, IPEndPoint).Port))
        Next
        listener.Stop()
    End Sub

    <Fact>
    Public Sub NothingAnsweringGivesEmpty()
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        ' Stopping the listener after reading its port leaves a port where nothing answers, so
        ' GetVersion is expected to give empty instead of throwing.
        listener.Stop()

        Assert.Equal("", CheckThrough(port))
    End Sub

End Class

Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports HDM8000
Imports Xunit

Public Class MainFormTests

    <Fact>
    Public Sub StartShowsTheRegisteredDeviceWithTheUsagePeriodRefused()
        StandIn.Use()
        Dim serial As String = "MF-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        StandIn.Register(serial)
        StandIn.Device(serial)
        ' The zip library's first download breaks off partway: no part of it may stay beside the exe.
        Dim dll As String = Path.Combine(Path.GetDirectoryName(GetType(MainForm).Assembly.Location), "ICSharpCode.SharpZipLib.dll")
        ' Started before the form so that the library request reaches DropPartway.
        Dim dropped As Thread = DropPartway.Serve()
        Using f As New MainForm()
            f.Show()
            ' Waits up to five seconds for the server thread, so the truncated transfer has
            ' happened before the file check.
            Assert.True(dropped.Join(5000))
            ' No file of that name may remain after the broken download.
            Assert.False(File.Exists(dll))
            Assert.Equal(serial, f.lblSerial.Text)
            Assert.Equal("PW-" & serial, f.lblPass.Text)
            Assert.Equal("テスト商事", f.lblCompany.Text)
            Assert.Equal("03-1234-5678", f.lblPhone.Text)
            ' The licence server answers NG, so the period cannot be obtained and the status stays
            ' NO_GET_LIMIT.
            Assert.Equal("取得できません", f.lblLimit.Text)
            Assert.Equal("編集", f.btn_CHANGEUSER.Text)
            Assert.Equal(_USER_STATUS.NO_GET_LIMIT, gUserStatus)
            ' And and Or evaluate every operand. Edit, extend and Wi-Fi must all be usable in this
            ' state, and start and firmware update must not be.
            Assert.True(f.btn_CHANGEUSER.Enabled And f.btnExtend.Enabled And f.btnWiFi.Enabled)
            Assert.False(f.btn_START.Enabled Or f.btn_FirmUPDATE.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub NewerVersionOnlyWhenTheServersIsHigher()
        StandIn.Use()
        Dim built As Version = GetType(MainForm).Assembly.GetName().Version
        ' The server's version.txt must not be above the built version, yet must be above 0.9.0.0.
        Assert.False(http_mod.checkNewHDM8000Exe(built))
        Assert.True(http_mod.checkNewHDM8000Exe(New Version(0, 9, 0, 0)))
    End Sub

    <Fact>
    Public Sub ProxyAskingForAPasswordIsPassedWithTheCredentials()
        Dim port As Integer = StandIn.FreePort()
        ' Given a user and password, the server demands a matching Proxy-Authorization header and
        ' answers 407 without it.
        Dim server As New DownloadServer.Server(port, StandIn.Www, "alice:s3cret")
        Try
            StandIn.Use()
            ' Routing requests through this server as a proxy makes it the one demanding the
            ' password.
            WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port)
            Assert.Equal(_NET_STAT.NG_PROXY, http_mod.checkWebConnect())
            WebRequest.DefaultWebProxy.Credentials = New NetworkCredential("alice", "wrong")
            ' A wrong password still gets 407, so checkProxyInfo returns False.
            Assert.False(http_mod.checkProxyInfo())
            WebRequest.DefaultWebProxy.Credentials = New NetworkCredential("alice", "s3cret")
            Assert.True(http_mod.checkProxyInfo())
        Finally
            ' Stopping releases the port even when an assertion has failed.
            server.Stop()
        End Try
    End Sub

End Class

''' <summary>Answers the zip library's https URL with 1000 of the 100000 bytes it announces, then drops.</summary>
Public Class DropPartway
    Implements IWebRequestCreate
    ''' <summary>
    ''' Port 0 lets the system choose a free port, which Create reads back from LocalEndpoint.
    ''' </summary>
    Private Shared ReadOnly Listener As New TcpListener(IPAddress.Loopback, 0)

    Public Shared Function Serve() As Thread
        Listener.Start()
        ' Requests under this prefix are created by this class in place of the built-in https
        ' handling.
        WebRequest.RegisterPrefix("https://downloads.example/", New DropPartway())
        Serve = New Thread(Sub()
                               Using c As TcpClient = Listener.AcceptTcpClient(), s As NetworkStream = c.GetStream()
                                   ' Reads the request once, up to 4096 bytes, and ignores it.
                                   s.Read(New Byte(4095) {}, 0, 4096)
                                   ' The header promises 100000 bytes, but only 1000 zero bytes
                                   ' follow before the socket closes, so the client gets a
                                   ' truncated body.
                                   Dim head As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Length: 100000" & vbCrLf & vbCrLf)
                                   s.Write(head, 0, head.Length)
                                   s.Write(New Byte(999) {}, 0, 1000)
                               End Using
                           End Sub)
        Serve.Start()
    End Function

    Public Function Create(ByVal uri As Uri) As WebRequest Implements IWebRequestCreate.Create
        ' Keeps only the path and sends it over plain http to the loopback listener.
        Create = WebRequest.Create("http://127.0.0.1:" & CType(Listener.LocalEndpoint, IPEndPoint).Port & uri.AbsolutePath)
        ' No proxy, so a default proxy set by another test cannot intercept the loopback request.
        Create.Proxy = Nothing
    End Function
End Class

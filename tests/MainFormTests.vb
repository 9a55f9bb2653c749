Imports System.IO
Imports System.Net
Imports HDM8000
Imports Xunit

Public Class MainFormTests

    <Fact>
    Public Sub StartShowsTheRegisteredDeviceWithTheUsagePeriodRefused()
        StandIn.Use()
        Dim serial As String = "MF-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        StandIn.Register(serial)
        StandIn.Device(serial)
        Using f As New MainForm()
            f.Show()
            Assert.Equal(serial, f.lblSerial.Text)
            Assert.Equal("PW-" & serial, f.lblPass.Text)
            Assert.Equal("テスト商事", f.lblCompany.Text)
            Assert.Equal("03-1234-5678", f.lblPhone.Text)
            Assert.Equal("取得できません", f.lblLimit.Text)
            Assert.Equal("編集", f.btn_CHANGEUSER.Text)
            Assert.Equal(_USER_STATUS.NO_GET_LIMIT, gUserStatus)
            Assert.True(f.btn_CHANGEUSER.Enabled And f.btnExtend.Enabled And f.btnWiFi.Enabled)
            Assert.False(f.btn_START.Enabled Or f.btn_FirmUPDATE.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub NewerVersionOnlyWhenTheServersIsHigher()
        StandIn.Use()
        Dim built As Version = GetType(MainForm).Assembly.GetName().Version
        Assert.False(http_mod.checkNewHDM8000Exe(built))
        Assert.True(http_mod.checkNewHDM8000Exe(New Version(0, 9, 0, 0)))
    End Sub

    <Fact>
    Public Sub ProxyAskingForAPasswordIsPassedWithTheCredentials()
        Dim port As Integer = StandIn.FreePort()
        Dim server As New DownloadServer.Server(port, StandIn.Www, "alice:s3cret")
        Try
            StandIn.Use()
            WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port)
            Assert.Equal(_NET_STAT.NG_PROXY, http_mod.checkWebConnect())
            WebRequest.DefaultWebProxy.Credentials = New NetworkCredential("alice", "wrong")
            Assert.False(http_mod.checkProxyInfo())
            WebRequest.DefaultWebProxy.Credentials = New NetworkCredential("alice", "s3cret")
            Assert.True(http_mod.checkProxyInfo())
        Finally
            server.Stop()
        End Try
    End Sub

End Class

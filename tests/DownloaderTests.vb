Imports System.IO
Imports System.Net
Imports HDM8000Downloader
Imports Xunit

Public Class DownloaderTests

    <Fact>
    Public Sub NewProgramFilePathIsTheServersExeOrTheError()
        StandIn.Use()
        Dim exe As String = Path.Combine(StandIn.Www, "hdm8000", "HDM8000.exe")
        Dim msg As String = ""
        Using f As New Form1()
            ' Places an executable on the server for the lookup to find.
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "HDM8000.exe"), exe, True)
            Assert.True(f.getNewProgramFilePath(New String() {}, msg))
            ' On success msg holds the full URL of the server's executable.
            Assert.Equal("http://www.download-server.example/hdm8000/HDM8000.exe", msg)

            File.Delete(exe)
            ' Once the file is removed the request fails, and msg carries the error text, which
            ' contains 404.
            Assert.False(f.getNewProgramFilePath(New String() {}, msg))
            Assert.Contains("404", msg)
        End Using
    End Sub

    <Fact>
    Public Sub CheckWebConnectTellsReachableFromNoServer()
        Using f As New Form1()
            StandIn.Use()
            ' 0 and -1 correspond to the OK and NC values of _NET_STAT.
            Assert.Equal(0, f.checkWebConnect())
            ' With the default proxy pointed at this port, no HTTP answer comes back, so -1 is
            ' expected.
            WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & StandIn.FreePort())
            Assert.Equal(-1, f.checkWebConnect())
        End Using
    End Sub

End Class

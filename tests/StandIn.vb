Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Windows.Forms
Imports HDM8000

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The stand-in server on a free 127.0.0.1 port over a copy of its www folder, set as the
''' system proxy, and temporary device folders.
''' </summary>
Public Module StandIn
    Public ReadOnly Www As String = CopyWww()
    Public ReadOnly Port As Integer = FreePort()
    Private ReadOnly Server As New DownloadServer.Server(Port, Www, Nothing)

    Private Function CopyWww() As String
        Dim src As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(src, "stubs"))
            src = Path.GetDirectoryName(src.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        src = Path.Combine(src, "stubs", "DownloadServer", "www", "hdm8000")
        Dim dst As String = Path.Combine(TempDir(), "hdm8000")
        For Each f As String In Directory.GetFiles(src, "*", SearchOption.AllDirectories)
            Dim target As String = Path.Combine(dst, f.Substring(src.Length + 1))
            Directory.CreateDirectory(Path.GetDirectoryName(target))
            File.Copy(f, target)
        Next
        Return Path.GetDirectoryName(dst)
    End Function

    Public Function FreePort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
    End Function

    Public Function TempDir() As String
        TempDir = Path.Combine(Path.GetTempPath(), "hdm8000-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(TempDir)
    End Function

    ''' <summary>Points both programs at the stand-in, as http_proxy does for a start.</summary>
    Public Sub Use()
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & Port)
        http_mod.DRAVIRIA_SERVER = HonRoot & "hdm8000/"
    End Sub

    ''' <summary>A device folder with pass.ini, made the current device.</summary>
    Public Function Device(ByVal serial As String) As String
        Device = TempDir()
        File.WriteAllText(Path.Combine(Device, "pass.ini"), "serial=" & serial & vbCrLf & "pass=PW-" & serial & vbCrLf)
        ConfigModule.USB_TPBOX_DRIVE = Device
        HDM8000Info.Serial = serial
    End Function

    ''' <summary>Registers serial at the stand-in as a user who agreed, as MainForm's start would find it.</summary>
    Public Sub Register(ByVal serial As String)
        Dim info As New UserInfo With {.SerialNo = serial, .ComName = "テスト商事", .ComKana = "テストショウジ",
            .TantouName = "山田太郎", .TantouKana = "ヤマダタロウ", .Post = "100-0001", .PrefCd = "13", .PrefNm = "東京都",
            .City = "千代田区1-1", .Tel = "03-1234-5678", .Mail = "yamada@example.jp", .BuyPlace = "本店"}
        http_mod.RegistUserInfo(info, False)
    End Sub

    Public Sub PumpUntil(ByVal done As Func(Of Boolean))
        Dim limit As DateTime = DateTime.Now.AddSeconds(30)
        Do Until done() OrElse DateTime.Now > limit
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub
End Module

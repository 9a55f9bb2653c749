' Stand-in for the HDM8000 download server (stubs/): serves WWWDIR's files and answers the
' user_info/regist_user/limit/card requests, both as a plain server and as an HTTP proxy
' (requests of the form "GET http://host/path"), whatever the host.
' Registered users are kept as key=value files in WWWDIR/users; the mail a registration
' would send is printed on the console. limit.php and card.php (the licence server) always
' answer NG. With USER:PASS a request without that Proxy-Authorization gets 407.
' Usage: DownloadServer.exe PORT WWWDIR [USER:PASS]
Imports System.IO
Imports System.Net
Imports System.Text

Public Class Server
    Private ReadOnly listener As New HttpListener()
    Private ReadOnly wwwDir As String
    Private ReadOnly proxyAuth As String

    Public Shared Sub Main(ByVal args() As String)
        Dim srv As New Server(CInt(args(0)), args(1), If(args.Length > 2, args(2), Nothing))
        Console.WriteLine("DownloadServer listening on 127.0.0.1:" & args(0))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    Public Sub New(ByVal port As Integer, ByVal www As String, ByVal userPass As String)
        wwwDir = Path.GetFullPath(www)
        If userPass IsNot Nothing Then proxyAuth = "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(userPass))
        listener.Prefixes.Add("http://+:" & port & "/")
        listener.Start()
        listener.BeginGetContext(AddressOf OnContext, Nothing)
    End Sub

    Public Sub [Stop]()
        listener.Close()
    End Sub

    Private Sub OnContext(ByVal ar As IAsyncResult)
        Dim ctx As HttpListenerContext
        Try
            ctx = listener.EndGetContext(ar)
            listener.BeginGetContext(AddressOf OnContext, Nothing)
        Catch ex As Exception
            Return ' closed
        End Try
        Dim res As HttpListenerResponse = ctx.Response
        Try
            Dim body() As Byte = Answer(ctx.Request, res)
            res.ContentLength64 = body.Length
            If ctx.Request.HttpMethod <> "HEAD" Then res.OutputStream.Write(body, 0, body.Length)
        Catch ex As Exception
            Console.WriteLine(ex.ToString())
            res.StatusCode = 500
        End Try
        res.Close()
    End Sub

    Private Function Answer(ByVal req As HttpListenerRequest, ByVal res As HttpListenerResponse) As Byte()
        If proxyAuth IsNot Nothing AndAlso req.Headers("Proxy-Authorization") <> proxyAuth Then
            res.StatusCode = 407
            res.AddHeader("Proxy-Authenticate", "Basic realm=""proxy""")
            Return New Byte() {}
        End If
        Dim url As New Uri(New Uri("http://localhost/"), req.RawUrl)
        Dim local As String = Path.Combine(wwwDir, url.AbsolutePath.TrimStart("/"c))
        Select Case Path.GetFileName(local)
            Case "user_info.php"
                Return Text(If(ReadUser(Fields(url.Query)("serial")), "NG"))
            Case "regist_user.php"
                Using sr As New StreamReader(req.InputStream, Encoding.UTF8)
                    Return Text(RegistUser(Fields(sr.ReadToEnd())))
                End Using
            Case "limit.php", "card.php"
                Return Text("NG")
        End Select
        If File.Exists(local) Then Return File.ReadAllBytes(local)
        If Directory.Exists(local) Then Return New Byte() {}
        res.StatusCode = 404
        Return Text("Not Found")
    End Function

    ''' <summary>Splits a query or form body case-sensitively: the form has both mail and Mail.</summary>
    Private Shared Function Fields(ByVal s As String) As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)
        For Each pair As String In s.TrimStart("?"c).Split("&"c)
            Dim i As Integer = pair.IndexOf("="c)
            If i > 0 Then d(WebUtility.UrlDecode(pair.Substring(0, i))) = WebUtility.UrlDecode(pair.Substring(i + 1))
        Next
        Return d
    End Function

    Private Shared Function Text(ByVal s As String) As Byte()
        Return Encoding.UTF8.GetBytes(s)
    End Function

    Private Function UserFile(ByVal serial As String) As String
        Return Path.Combine(wwwDir, "users", Path.GetFileName(serial) & ".txt")
    End Function

    Private Function ReadUser(ByVal serial As String) As String
        If File.Exists(UserFile(serial)) Then Return File.ReadAllText(UserFile(serial), Encoding.UTF8)
        Return Nothing
    End Function

    ''' <summary>Stores every posted field but serial and mail; M02AgreeYmd is set at the first registration.</summary>
    Private Function RegistUser(ByVal form As Dictionary(Of String, String)) As String
        Dim serial As String = form("serial")
        Dim agreed As String = DateTime.Now.ToString("yyyy/MM/dd")
        Dim old As String = ReadUser(serial)
        If old IsNot Nothing Then
            For Each line As String In old.Split(ControlChars.Lf)
                If line.StartsWith("M02AgreeYmd=") Then agreed = line.Substring(12).Trim()
            Next
        End If
        Dim rec As New StringBuilder()
        For Each key As String In form.Keys
            If key <> "serial" AndAlso key <> "mail" AndAlso key <> "M02AgreeYmd" Then rec.Append(key & "=" & form(key) & vbLf)
        Next
        rec.Append("M02AgreeYmd=" & agreed & vbLf)
        Directory.CreateDirectory(Path.GetDirectoryName(UserFile(serial)))
        File.WriteAllText(UserFile(serial), rec.ToString(), Encoding.UTF8)
        If form.ContainsKey("mail") AndAlso form("mail") = "1" Then Console.WriteLine("MAIL to " & form("Mail") & ": registration of " & serial & vbLf & rec.ToString())
        Return rec.ToString()
    End Function
End Class

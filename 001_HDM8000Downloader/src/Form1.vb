Imports System.IO
Imports System.Net
Imports System.Net.NetworkInformation

Public Class Form1

    ''' <summary>
    ''' Folder where ExeFile is looked for, saved and launched. It is filled in Form1_Load before
    ''' any path is built from it, so localSaveFile and the completion handler rely on that order.
    ''' </summary>
    Dim AppPath As String = ""
    ''' <summary>
    ''' Created on first use in localSaveFile, which also attaches the two handlers. The completion
    ''' handler disposes it and resets it to Nothing.
    ''' </summary>
    Dim downloadClient As System.Net.WebClient = Nothing
    ''' <summary>
    ''' Parses the options, checks the connection, then either launches an existing ExeFile or
    ''' starts the download. Every branch that does not download ends the process here.
    ''' </summary>
    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' 検証テストモードフラグの初期化
        gTestFlag = False

        '--------------------------------------------------------------------------------
        ' コマンドオプションを取得
        ' パスが取り払われた状態の文字列が取得されている。
        ' 第一要素は実行ファイルのフルパスが格納されているため、つねに数は１個足りなくなる
        '--------------------------------------------------------------------------------
        cmds = Environment.GetCommandLineArgs()

        '--------------------------------------------------------------------------------
        ' 起動オプション処理
        ' 長さが２以上の場合、オプションありで起動されていると判断する。
        ' 基本的にはここでのオプションは常に０もしくは１個である。
        ' 元々自身の実行ファイル名が（フルパス）が格納されているため。
        '--------------------------------------------------------------------------------
        If cmds.Length > 1 Then
            ' 本来は「起動オプション」のはずが、「検証テストモード」にする
            Dim cmdOption As String = cmds(1).Trim
            ' 上書き保存指定なのか？
            If cmdOption.StartsWith("v=") Then
                ' Any first argument beginning with "v=" forces a re-download. The text after "v="
                ' is not read.
                gBoot = _BOOT_OPT._FORCE_OVERWRITE
                ' 検証テストモードなのか？
            ElseIf cmdOption.ToUpper = "TST" Then
                ' "TST" in any letter case points both URL checks at the test host instead of the
                ' normal server.
                gTestFlag = True
                gBoot = _BOOT_OPT._NORMAL_START
            Else
                ' それ以外はノーマルスタート
                gBoot = _BOOT_OPT._NORMAL_START
            End If
            ' 長さが３以上ならさらなるオプションありと判断し、２番目の要素をチェック
            If cmds.Length > 2 Then
                ' 検証テストモードなのか？
                cmdOption = cmds(2).ToUpper()
                ' The second argument is only checked for TST, so "v=... TST" gives forced
                ' overwrite together with test mode.
                If cmdOption = "TST" Then
                    gTestFlag = True
                End If
            End If
        Else
            ' With no arguments beyond the executable path, this is a normal start without test
            ' mode.
            gBoot = _BOOT_OPT._NORMAL_START
        End If

        ' Clears the label and progress bar before any network call.
        AppInitFunc()

        '--------------------------------------------------------------------------------
        ' インターネット接続と企業ネットワークの確認
        '--------------------------------------------------------------------------------
        NetStatus = checkWebConnect()
        ' A result of 0 continues directly and 2 asks for proxy credentials first. Any other value
        ' falls through this Select without action.
        Select Case NetStatus

            Case 0
                ' サーバー：リモートサーバーに接続OK

            Case 2
                'Proxyユーザー名とパスワードのリセット
                ProxyUser = ""
                ' Both credentials are emptied before the ProxyAuth dialog is shown modally.
                ProxyPass = ""
                'プロキシ認証必要
                Dim f As ProxyAuth = New ProxyAuth
                f.ShowDialog()
                ' The dialog is disposed once it returns, and execution continues to the file
                ' check whatever was entered.
                f.Dispose()

            Case -1

                MsgBox("インターネットへの接続が確認できませんでした。" + vbCrLf + _
                    "終了します。", MsgBoxStyle.Critical)
                ' Close followed by End stops the process at once, so nothing below runs.
                Me.Close()
                End
                ' ###########  Termination  ###########
                ' ###########  Termination  ###########
                ' ###########  Termination  ###########
                ' ###########  Termination  ###########
                ' ###########  Termination  ###########

        End Select

        AppPath = GetAppPath()
        ' If the executable is already present, it is either deleted for a forced overwrite, or
        ' launched as it is and the updater quits without checking the file URL.
        If File.Exists(AppPath & "\" & ExeFile) Then
            '上書き指定なのか？
            If gBoot = _BOOT_OPT._FORCE_OVERWRITE Then
                '削除して再ダウンロード
                File.Delete(AppPath & "\" & ExeFile)
            Else
                ' 既に存在し 
                Process.Start(AppPath & "\" & ExeFile)
                Me.Close()
                End     ' この段は不要だが読み易さの為入れている
                ' ###########  Termination  ###########
                ' ###########  Termination  ###########
                ' ###########  Termination  ###########
                ' ###########  Termination  ###########
                ' ###########  Termination  ###########
            End If
        End If

        ' Reached only when ExeFile is absent or was just deleted.
        getNewExeFile()

    End Sub
    Private Sub AppInitFunc()

        Label2.Text = ""
        ' A placeholder range; the progress handler replaces it with the byte total once the
        ' server reports one.
        PBar.Maximum = 100
        PBar.Value = 0

    End Sub
    Private Sub getNewExeFile()

        Dim sMessage As String = ""

        ' On success sMessage holds the full file URL, and on failure the exception text. A fixed
        ' message is used when that text is blank.
        If getNewProgramFilePath(cmds, sMessage) Then

            ' 正常取得 ---------------------------------------------------
            localSaveFile(sMessage)

        Else

            ' 何らかのエラー ---------------------------------------------------
            If sMessage.Trim <> "" Then
                MsgBox(sMessage)
            Else
                MsgBox("HDM8000.exe がダウンロードできる状態にありません。")
            End If
            Me.Close() : End

        End If

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.Close() : End

    End Sub
    Private Sub localSaveFile(ByVal pURL As String)

        ' Saves to the same path Form1_Load checks, so the next start finds the file and launches
        ' it.
        Dim savePath As String = AppPath & "\" & ExeFile
        Dim uri As System.Uri = New System.Uri(pURL)

        If Me.downloadClient Is Nothing Then
            Me.downloadClient = New System.Net.WebClient()
            AddHandler Me.downloadClient.DownloadProgressChanged, AddressOf Me.downloadClient_DownloadProgressChanged
            AddHandler Me.downloadClient.DownloadFileCompleted, AddressOf Me.downloadClient_DownloadFileCompleted
        End If

        ' Returns immediately, so Load finishes and the form stays open while the events update
        ' the bar. The completion handler ends the application.
        Me.downloadClient.DownloadFileAsync(uri, savePath)

    End Sub
    ''' <summary>
    ''' Example: total 2,000,000 and received 500,000 set Maximum to 2,000,000 and Value to 500,000,
    ''' and the label shows 25%.
    ''' </summary>
    Private Sub downloadClient_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs)

        ' 最大値・値の設定
        ' サイズ不明 (-1) の場合は最大値を変えない
        If e.TotalBytesToReceive >= 0 And Me.PBar.Maximum <> e.TotalBytesToReceive Then
            Me.PBar.Maximum = CInt(e.TotalBytesToReceive)
        End If
        ' Math.Min keeps Value within Maximum. With an unknown size (-1) the maximum stays at 100,
        ' so any count above 100 bytes shows a full bar.
        Me.PBar.Value = Math.Min(CInt(e.BytesReceived), Me.PBar.Maximum)

        '進捗状況を表示する
        Me.Label2.Text = String.Format("{0}% ({1}byte 中 {2}byte) ダウンロードが終了しました。", e.ProgressPercentage, e.TotalBytesToReceive, e.BytesReceived)

        ' Refresh repaints the controls immediately instead of waiting for the next paint.
        Me.PBar.Refresh()
        Me.Label2.Refresh()

    End Sub
    ''' <summary>
    ''' Exactly one of three outcomes is taken, and only success launches the downloaded file.
    ''' </summary>
    Private Sub downloadClient_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

        Dim downloaded As Boolean = False
        If e.Cancelled Then

            Me.Label2.Text = "キャンセルされました。"
        ElseIf e.Error IsNot Nothing Then

            Me.Label2.Text = "エラー:{" & e.Error.Message & "}"
            ' 途中までのファイルは残さない（次回起動時に再ダウンロードする）
            File.Delete(AppPath & "\" & ExeFile)
        Else

            Me.Label2.Text = "ダウンロードが完了しました。"
            downloaded = True
        End If

        Call MsgBox(Label2.Text)

        ' Disposed only after the message box is closed, then reset so no stale client remains.
        Me.downloadClient.Dispose()
        Me.downloadClient = Nothing

        If downloaded Then

            Process.Start(AppPath & "\" & ExeFile)
        End If

        ' Ends the process in all three outcomes.
        Me.Close() : End

    End Sub
    ''' <summary>
    ''' サーバ接続状態を返却する
    ''' </summary>
    ''' <returns>
    ''' 0: サーバに接続出来る<br />
    ''' 2: プロキシ認証が必要<br />
    ''' -1: サーバに接続出来ない
    ''' </returns>
    Public Function checkWebConnect() As Integer

        ' インターネットに接続されているのか？
        If True = NetworkInterface.GetIsNetworkAvailable Then

            ' 接続しているのであれば、企業ネットワークにアクセスしている？
            Dim request As WebRequest = Nothing
            Dim response As WebResponse = Nothing
            Try
                ' The HEAD request probes whether the folder is reachable without fetching a body.
                ' The test flag switches the host.
                Dim rURL As String = "http://www.download-server.example/hdm8000/"
                If gTestFlag Then
                    rURL = "http://203.0.113.47/hdm8000/"
                End If

                request = WebRequest.Create(rURL)
                request.Method = "HEAD"

                ' Any response without an exception counts as connected. Error statuses throw, so
                ' a 407 arrives through WebException.Response.
                response = request.GetResponse()
                Return 0

            Catch ex As Exception

                ' プロキシ認証が必要 (407) なのか？
                Dim webResponse As HttpWebResponse = If(TypeOf ex Is WebException, TryCast(CType(ex, WebException).Response, HttpWebResponse), Nothing)
                If webResponse IsNot Nothing AndAlso webResponse.StatusCode = HttpStatusCode.ProxyAuthenticationRequired Then

                    Return 2

                End If

            Finally

                If response IsNot Nothing Then
                    response.Close()
                End If

            End Try

        End If

        ' Reached when no network interface is available, or when the request failed with anything
        ' other than a 407.
        Return -1

    End Function
    ''' <summary>
    ''' サーバ上の実行ファイルのURLを返却する
    ''' </summary>
    ''' <returns>
    ''' True: pMessage にURL<br />
    ''' False: pMessage にエラー内容
    ''' </returns>
    Public Function getNewProgramFilePath(pCmds() As String, ByRef pMessage As String) As Boolean

        ' Uses the same base URL choice as checkWebConnect, with ExeFile appended, so the HEAD
        ' request checks that the file itself exists.
        Dim rURL As String = "http://www.download-server.example/hdm8000/"
        If gTestFlag Then
            rURL = "http://203.0.113.47/hdm8000/"
        End If
        rURL = rURL & ExeFile

        Dim response As WebResponse = Nothing
        Try
            Dim request As WebRequest = WebRequest.Create(rURL)
            request.Method = "HEAD"
            ' An error status such as 404 throws here, and its message is returned instead of the
            ' URL.
            response = request.GetResponse()
            pMessage = rURL
            Return True
        Catch ex As Exception
            pMessage = ex.Message
            Return False
        Finally
            ' The response is closed on both success and failure.
            If response IsNot Nothing Then
                response.Close()
            End If
        End Try

    End Function



End Class

Imports System
Imports System.IO
Imports System.IO.Compression
Imports System.Runtime.InteropServices
Imports System.Reflection
Imports System.Diagnostics
Imports System.Threading
Imports System.Net
Imports System.Text
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Windows.Forms

Public Class MainForm
    ''' <summary>
    ''' FormClear copies this value into gNotifyFlag, so it only has an effect if it is set before
    ''' the form's Load event runs.
    ''' </summary>
    Public NotifyFlag As Boolean = False

    ' Overrides WndProc 
    Protected Overrides Sub WndProc(ByRef m As Message)
        ' WM_DEVICECHANGE is the Windows message sent when a device, such as a USB drive, is
        ' attached or removed.
        Const WM_DEVICECHANGE As Integer = &H219
        Select Case m.Msg
            ' Each device-change message starts its own new thread, so several WMI lookups can run
            ' at once. This message is consumed here and is not passed on to MyBase.WndProc.
            Case WM_DEVICECHANGE
                ' Called when a device is added or removed
                ' ケーブルからWMI取得に時間がかかるため、スレッド化
                Dim getWmi As New Thread(AddressOf usb_drive.thread_GetWMI)
                getWmi.Start()
            Case Else
                ' Every other message keeps the default form handling.
                MyBase.WndProc(m)
        End Select
    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' End after Close stops the whole process at once, so nothing else in the application runs
        ' after this click.
        Me.Close()
        End
    End Sub

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Turns off the Expect: 100-continue handshake for HttpWebRequest, so request bodies are
        ' sent without first waiting for a 100 response from the server or proxy.
        ServicePointManager.Expect100Continue = False

        ' The order matters. FormClear resets the labels and globals, appInitialize then fills
        ' them, and the caption check below relies on checkRegistInfo having set the caption to 登録
        ' when the server had no user record.
        FormClear()

        appInitialize()

        If btn_CHANGEUSER.Text = "登録" Then
            btn_CHANGEUSER_Click(btn_CHANGEUSER, New System.EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' Puts the form into a blank state with only the Close button enabled. UpdateUserStatusControl
    ''' later enables the other buttons according to gUserStatus.
    ''' </summary>
    Public Sub FormClear()
        lblCompany.Text = ""
        lblPhone.Text = ""
        lblBuyPlace.Text = ""
        lblSerial.Text = ""
        lblPass.Text = ""
        lblLimit.Text = ""
        LblVer.Text = ""
        LinkLabel1.Text = ""

        gNotifyFlag = NotifyFlag
        gExecute = False
        gExit = False

        btn_CHANGEUSER.Enabled = False
        btn_OK.Enabled = True
        btn_START.Enabled = False
        btn_FirmUPDATE.Enabled = False
        btnExtend.Enabled = False
        btnWiFi.Enabled = False

        ' This is a relative path, so the log is deleted from the current working directory, not
        ' necessarily from the executable's folder.
        If IO.File.Exists("hdm8000_dl_log.txt") Then IO.File.Delete("hdm8000_dl_log.txt")
    End Sub

    Public Sub appInitialize()
        ' This is the starting status. As each step below succeeds, it moves to NO_ADD_TP, then
        ' NO_REGIST_DRAVIRIA, then NO_GET_LIMIT, and finally NORMAL or OUT_LIMIT.
        gUserStatus = _USER_STATUS.NO_CONNECT

        ' フォルダパスで環境を切り替える
        Select Case EnvSwitch
            Case _APP_ENV._HONBAN
                DocRoot = HonRoot
            Case _APP_ENV._TEST
                DocRoot = TSTRoot
            Case _APP_ENV._DEVELOP
                DocRoot = DevRoot
            Case Else
                DocRoot = HonRoot
        End Select
        ' The http_mod server base and the user page shown in LinkLabel1 both come from DocRoot,
        ' so changing EnvSwitch redirects both. An unrecognised value falls back to HonRoot.
        http_mod.DRAVIRIA_SERVER = DocRoot & "hdm8000/"
        LinkLabel1.Text = DocRoot & "hdm_usr/"

        '
        ' グローバル変数初期化
        '
        gMachineInfo = New m01_machine
        ' Fresh objects are created here, so later steps start from empty machine, user, customer,
        ' device and limit data.
        gUserInfo = New m02_user
        gCustomerInfo = New UserInfo
        HDM8000Info = New HDM8K_INFO
        gTpLimitInfo = New TP_LIMIT

        ' auth is used only later, to read its Admin property.
        Dim auth As New Auth_Info

        '
        ' インターネット接続チェック
        '
        NetStatus = checkWebConnect()
        Select Case NetStatus
            Case _NET_STAT.OK
                '   インターネットに接続可能（通常接続）
            Case _NET_STAT.NG_PROXY
                '   インターネットに接続可能（プロキシ接続、認証あり）インターネットに接続可能（認証あり）
                ProxyUser = ""
                ' The proxy credentials are cleared before the ProxyAuth dialog, so checkProxyInfo
                ' sees only what was entered in this run. If the check fails, the application
                ' exits.
                ProxyPass = ""
                Dim auth_form As ProxyAuth
                auth_form = New ProxyAuth()
                auth_form.ShowDialog()
                auth_form.Dispose()

                If (checkProxyInfo() = False) Then
                    MsgBox("入力されたプロキシ設定での接続が確認できません。" & vbNewLine & "終了します。", MsgBoxStyle.Critical)
                    Me.Close()
                    End
                End If
            Case _NET_STAT.NC
                ' Without any connection the application cannot continue, so Close followed by End
                ' terminates it.
                MsgBox("インターネットへの接続が確認できませんでした。" & vbNewLine & "終了します。", MsgBoxStyle.Critical)
                Me.Close()
                End
        End Select

        '
        ' TPBOX自動起動時のコマンドリスト
        '
        DRAVIRIA2TPCONNECT = SERVER_TPCONNECT()

        '
        ' アプリケーションバージョン取得
        '
        Dim asmb As Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim ver As System.Version = asmb.GetName().Version
        LblVer.Text = ver.ToString()

        '
        ' Administratorチェック
        '
        Dim admin As Boolean = auth.Admin

        '
        ' アプリケーションの最新バージョン情報の取得
        '
        Try
            ' When checkNewHDM8000Exe reports a newer version, control is handed to the downloader
            ' with a version argument and this application quits. Any exception from the check,
            ' including no reply from the server, also ends the application.
            If checkNewHDM8000Exe(ver) Then
                Dim s As String = "v=" & ver.Major.ToString() & "." & ver.Minor.ToString() & "." & ver.Revision.ToString
                If EnvSwitch <> _APP_ENV._HONBAN Then
                    s = s & " TST"
                End If
                ' The downloader is looked up relative to the working directory. If it is missing,
                ' only a message is shown and startup carries on with the current version.
                If IO.File.Exists("HDM8000Downloader.exe") = True Then
                    Process.Start("HDM8000Downloader.exe", s)
                    ' 終了
                    Me.Close()
                    End
                Else
                    MsgBox("HDM8000Downloader.exe が見つかりません")
                End If
            End If
        Catch ex As Exception
            MsgBox("サーバーからの応答がありません。" & vbNewLine & "終了します。", MsgBoxStyle.Exclamation)
            Me.Close()
            End
        End Try

        '
        ' 初回起動時のZIP.DLLのDL
        '
        Try
            Dim appPath As String = GetAppPath()
            Dim lstr_dllpath As String = Path.Combine(appPath, "ICSharpCode.SharpZipLib.dll")
            ' The zip library DLL is downloaded only when it is absent from the application
            ' folder. The outer empty Catch swallows any failure, so startup continues without it.
            If Not File.Exists(lstr_dllpath) Then
                Dim url As String = "https://downloads.example/hdm_bin/ICSharpCode.SharpZipLib.dll"

                Dim lobj_req As HttpWebRequest = WebRequest.Create(url)
                Dim lobj_resp As HttpWebResponse = lobj_req.GetResponse()
                Dim lobj_reader As Stream = lobj_resp.GetResponseStream()
                Dim lobj_writer As New FileStream(lstr_dllpath, FileMode.Create, FileAccess.Write)
                Try
                    ' The response is copied in 1 KB chunks, and Read returning 0 marks the end of
                    ' the stream.
                    Dim buf(1023) As Byte
                    Dim bufferSize As Integer = lobj_reader.Read(buf, 0, buf.Length) '読込

                    Do While (bufferSize > 0)
                        ' 読込が有る場合のみ書込
                        lobj_writer.Write(buf, 0, bufferSize)
                        bufferSize = lobj_reader.Read(buf, 0, buf.Length)
                    Loop
                    ' 途中で切れた（サイズが足りない）場合も失敗
                    If lobj_resp.ContentLength >= 0 And lobj_writer.Length <> lobj_resp.ContentLength Then Throw New IOException(lstr_dllpath)
                Catch
                    ' 途中までのファイルは残さない（次回起動時に再取得する）
                    lobj_writer.Close()
                    ' The partial file is removed and the exception is rethrown, which ends in the
                    ' outer empty Catch.
                    File.Delete(lstr_dllpath)
                    Throw
                Finally
                    ' ストリームを閉じる
                    lobj_writer.Close()
                    lobj_reader.Close()
                End Try
            End If
        Catch ex As Exception
        End Try

        ' Show and DoEvents paint the form before the slower drive detection and server calls that
        ' follow.
        Me.Show()
        Application.DoEvents()
        ConfigModule.ShowCheckDlg("USB_TPBOX_DRIVE=" & USB_TPBOX_DRIVE)
        ' A blank configured drive triggers a WMI lookup. Otherwise the configured path is used as
        ' it is and created if it does not exist, so an ordinary folder can stand in for the
        ' device.
        If USB_TPBOX_DRIVE.Trim() = "" Then
            USB_TPBOX_DRIVE = usb_drive.getWMIDriveInfo()
        Else
            If Not (Directory.Exists(USB_TPBOX_DRIVE)) Then
                Directory.CreateDirectory(USB_TPBOX_DRIVE)
            End If
        End If
        ConfigModule.ShowCheckDlg("USB_TPBOX_DRIVE=" & USB_TPBOX_DRIVE)

        ' If no drive is found, the status stays NO_CONNECT and only a message is shown.
        ' UpdateUserStatusControl then leaves Close as the only enabled button.
        If USB_TPBOX_DRIVE.Trim() <> "" Then
            ' ユーティリティを最低２回は使用してもらう
            ' USBに何も書き込まれてないファースト状態とする
            gUserStatus = _USER_STATUS.NO_ADD_TP
            If getSerial() Then

                ' TP-BOXの追加のHDM8000シリアル
                gUserStatus = _USER_STATUS.NO_REGIST_DRAVIRIA
                lblSerial.Text = HDM8000Info.Serial
                lblPass.Text = HDM8000Info.Pass

                ' 登録情報の呼び出し
                checkRegistInfo()
                ' wifissd.dat copy
                usb_drive.CheckWifiConfigFile()

                '
                ' 使用期限のチェック
                '
                If gUserStatus >= _USER_STATUS.NO_GET_LIMIT Then
                    If getAppLimit() Then
                        '   制限情報取得成功
                        lblLimit.Text = gTpLimitInfo.StartDate & " ～ " & gTpLimitInfo.EndDate
                    Else
                        lblLimit.Text = "取得できません"
                    End If
                End If

            Else
                ' A pass.ini that is missing, empty of keys or unreadable is fatal: the
                ' application closes.
                MsgBox("シリアル番号が取得できませんでした。", MsgBoxStyle.Exclamation)
                Me.Close()
                End

            End If
        Else
            MsgBox("機器の接続が確認できません。" & vbNewLine & "HDM8000 をUSBケーブルでＰＣに接続してください。", MsgBoxStyle.Exclamation)
        End If

        '
        ' GUI更新
        '
        UpdateUserStatusControl()
    End Sub

    ''' <summary>
    ''' Reads key=value lines from pass.ini on the device and returns True once either a serial or a
    ''' pass key has been read. The function has no declared type, so its result is an Object
    ''' holding a Boolean.
    ''' </summary>
    Private Function getSerial()
        getSerial = False

        ' USBにシリアル情報が書き込まれていない場合、情報を書き込まずに終了
        Dim lstr_file As String = USB_TPBOX_DRIVE & "\pass.ini"
        ' _DEBUG
        ConfigModule.ShowCheckDlg(lstr_file & " 存在チェック：" & File.Exists(lstr_file))
        Try
            If IO.File.Exists(lstr_file) Then
                ' USB内のINIファイルのシリアル情報を読み込んでHDM8000Info.Serialに情報を更新
                Using sr As IO.StreamReader = New IO.StreamReader(lstr_file, System.Text.Encoding.Default)
                    Do While sr.Peek() >= 0
                        Dim line As String = sr.ReadLine()
                        ' _DEBUG
                        ConfigModule.ShowCheckDlg(line)

                        line = line.Trim()
                        line = line.Trim(vbCr)
                        line = line.Trim(vbNewLine)
                        line = line.Trim(vbLf)

                        If line <> "" Then
                            ' The key is the text before the first '=' and the value is the text
                            ' up to the next '='. A line with no '=' makes itm_line(1) throw,
                            ' which leaves the loop through the Catch and keeps whatever values
                            ' were read before it.
                            Dim itm_line() As String = line.Split("="c)
                            ' _DEBUG
                            ConfigModule.ShowCheckDlg(itm_line(1))
                            ' Keys are matched without regard to case. Unknown keys are ignored.
                            Select Case itm_line(0).ToLower()
                                Case "serial"
                                    HDM8000Info.Serial = itm_line(1)
                                    getSerial = True
                                Case "pass"
                                    HDM8000Info.Pass = itm_line(1)
                                    getSerial = True
                            End Select
                        End If
                    Loop
                End Using
            End If
        Catch ex As Exception
            ' _DEBUG
            ConfigModule.ShowCheckDlg("pass.iniが読み込みできません")
            ' メッセージボックスは表示せずにパス
        End Try
    End Function

    ''' <summary>
    ''' Replaces gCustomerInfo with a fresh object and asks getUserInfoData to fill it from the
    ''' server. The result decides the status, the labels and the caption of the user button.
    ''' </summary>
    Private Sub checkRegistInfo()
        gCustomerInfo = New UserInfo()
        Try
            If getUserInfoData(gCustomerInfo) Then
                '   個別MATIに登録されている（制限情報の再取得、顧客情報の再設定が必要）
                '   情報更新
                gUserStatus = _USER_STATUS.NO_GET_LIMIT

                lblCompany.Text = gCustomerInfo.ComName
                lblPhone.Text = gCustomerInfo.Tel
                lblBuyPlace.Text = gCustomerInfo.BuyPlace
                btn_CHANGEUSER.Text = "編集"

                ' An empty agreement date only triggers a reminder here. btn_START_Click applies
                ' the same test to block downloads.
                If gCustomerInfo.M02AgreeYmd = "" Then
                    MsgBox("""編集""ボタンから" & vbNewLine & _
                           "「個人情報保護方針に同意する」をチェックして" & vbNewLine & _
                           "登録を行ってください。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                End If
            Else
                ' MainForm_Load tests for this caption to open the registration dialog
                ' automatically.
                btn_CHANGEUSER.Text = "登録"
            End If
        Catch ex As Exception
            ' Any exception while fetching registration data ends the application.
            MsgBox("サーバーからの応答がありません。" & vbNewLine & "終了します。", MsgBoxStyle.Exclamation)
            Me.Close()
            End
        End Try
    End Sub

    ''' <summary>
    ''' Fills gTpLimitInfo and derives gUserStatus from its end date. When online it asks the
    ''' server; otherwise it reads limit.ini from the device's wifi\dl folder. Any path that fails
    ''' tries the server once more.
    ''' </summary>
    Private Function getAppLimit() As Boolean
        getAppLimit = False
        ' USBにlimit情報が書き込まれていない場合、情報を取得しに行く
        Dim lstr_file As String = USB_TPBOX_DRIVE & "\wifi\dl\limit.ini"
        gTpLimitInfo = New TP_LIMIT
        Try
            ' This comparison depends on the ordering of the _NET_STAT values.
            If NetStatus >= _NET_STAT.OK Then
                ' 新規取得
                getAppLimit = checkLimitServer()
            Else
                ' ネットに接続してれば過去データは必要ない
                If IO.Directory.Exists(USB_TPBOX_DRIVE & "\wifi\dl\") Then
                    ' If the wifi\dl folder is missing, it is created and the server is queried
                    ' instead. If the folder exists but the file does not, the fallback below
                    ' applies.
                    If IO.File.Exists(lstr_file) Then
                        ' USB内のINIファイルのlimit情報を読み込んでgTpLimitInfoに情報を更新
                        Dim sr As IO.StreamReader = New IO.StreamReader(lstr_file, System.Text.Encoding.Default)
                        Do While sr.Peek() >= 0
                            Dim line As String = sr.ReadLine
                            line = line.Trim()
                            line = line.Trim(vbCr)
                            line = line.Trim(vbNewLine)
                            line = line.Trim(vbLf)

                            If line <> "" Then
                                Dim itm_line() As String = line.Split("="c)
                                Select Case itm_line(0).ToLower()
                                    Case "start_date"
                                        If (itm_line(1).Trim() <> "") Then
                                            gTpLimitInfo.StartDate = itm_line(1)
                                        End If
                                    Case "end_date"
                                        If (itm_line(1).Trim() <> "") Then
                                            gTpLimitInfo.EndDate = itm_line(1)
                                        End If
                                End Select
                            End If
                        Loop
                        ' The cached file counts as a success only when both dates are non-blank.
                        If gTpLimitInfo.EndDate.Trim() <> "" And gTpLimitInfo.StartDate.Trim() <> "" Then
                            getAppLimit = True
                        End If
                        sr.Close()
                    End If
                Else
                    ' フォルダ作成
                    IO.Directory.CreateDirectory(USB_TPBOX_DRIVE & "\wifi\dl\")
                    ' 新規取得
                    getAppLimit = checkLimitServer()
                End If
            End If

            ' 取得失敗
            If getAppLimit = False Then
                ' This covers the offline case where limit.ini was missing or incomplete, and any
                ' other path that returned False.
                getAppLimit = checkLimitServer()
            End If
        Catch ex As Exception
            ' Only a message is shown. getAppLimit stays False, so gUserStatus is left unchanged.
            MsgBox(USB_TPBOX_DRIVE & "ドライブの読み書きができません。" & vbNewLine & "もしくは、インターネットへの接続ができません。", MsgBoxStyle.Exclamation)
            ' どちらか接続されていないと情報が取得できないので処理終了
        End Try

        '
        ' 利用期間中か確認
        '
        If getAppLimit Then
            Try
                ' An end date at or after the current time gives NORMAL. For example, an end date
                ' one day ahead makes Compare return 1, giving NORMAL, while one a day past gives
                ' -1, giving OUT_LIMIT. A date-only string parses to midnight, so later on the end
                ' date itself the result is OUT_LIMIT.
                Dim DlLmtDt As DateTime = Date.Parse(gTpLimitInfo.EndDate)
                If DateTime.Compare(DlLmtDt, DateTime.Now) >= 0 Then
                    gUserStatus = _USER_STATUS.NORMAL
                Else
                    gUserStatus = _USER_STATUS.OUT_LIMIT
                End If

            Catch ex As Exception
                ' An end date that cannot be parsed is reported as a failure, and the status falls
                ' back to NO_GET_LIMIT.
                getAppLimit = False
                gUserStatus = _USER_STATUS.NO_GET_LIMIT
            End Try

        End If

    End Function

    Private Sub btn_START_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_START.Click
        ' Downloading is refused until the customer record carries an agreement date.
        If gCustomerInfo.M02AgreeYmd = "" Then
            MsgBox("""編集""ボタンから" & vbNewLine & _
                   "「個人情報保護方針に同意する」をチェックして" & vbNewLine & _
                   "登録を行ってください。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Return
        End If
        ' Passes False, where btn_FirmUPDATE_Click passes True to the same dialog.
        Dim dl_form As DLForm = New DLForm(False)
        dl_form.ShowDialog()
        dl_form.Dispose()
    End Sub

    ''' <summary>
    ''' One dialog serves both first registration and later edits, chosen by the current button
    ''' caption. After it closes, the limit is fetched again and the labels are re-read from
    ''' gCustomerInfo.
    ''' </summary>
    Private Sub btn_CHANGEUSER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CHANGEUSER.Click
        Dim acc_form As New AccForm()
        If btn_CHANGEUSER.Text = "登録" Then
            acc_form.btn_OK.Text = "登録"
            acc_form.lblTitle.Text = "HDM8000の使用の前に、ユーザ情報の登録を行ってください。"
        Else
            acc_form.btn_OK.Text = "更新"
            acc_form.lblTitle.Text = "ユーザ情報の登録内容の変更を行います。"
        End If
        acc_form.ShowDialog()
        acc_form.Dispose()
        '
        ' 期限情報再取得
        '
        If gUserStatus >= _USER_STATUS.NO_GET_LIMIT Then
            If getAppLimit() Then
                '   制限情報取得成功
                lblLimit.Text = gTpLimitInfo.StartDate & " ～ " & gTpLimitInfo.EndDate
            Else
                lblLimit.Text = "取得できません"
            End If
        End If
        lblCompany.Text = gCustomerInfo.ComName
        lblPhone.Text = gCustomerInfo.Tel
        lblBuyPlace.Text = gCustomerInfo.BuyPlace
        '
        ' GUI更新
        '
        UpdateUserStatusControl()

    End Sub

    Private Sub btnWiFi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWiFi.Click
        Dim wf_form As New WifiConfig()
        wf_form.ShowDialog()
        wf_form.Dispose()
    End Sub

    Private Sub btnExtend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExtend.Click
        ' After SetLimit closes, the limit is fetched again. On failure, the label keeps its
        ' previous text.
        Dim sl_form As New SetLimit()
        sl_form.ShowDialog()
        sl_form.Dispose()
        '
        ' 期限情報再取得
        '
        If getAppLimit() Then
            '   制限情報取得成功
            lblLimit.Text = gTpLimitInfo.StartDate & " ～ " & gTpLimitInfo.EndDate
        End If
    End Sub

    ''' <summary>
    ''' Maps gUserStatus to the enabled buttons. Start and firmware update are enabled only in
    ''' NORMAL. Extend is enabled from NO_GET_LIMIT onward, the user button from NO_REGIST_DRAVIRIA
    ''' onward, and WiFi whenever a device was found. Close is always enabled.
    ''' </summary>
    Private Sub UpdateUserStatusControl()
        btn_OK.Enabled = True
        Select Case gUserStatus
            Case _USER_STATUS.NO_CONNECT               ' ネット接続無し(その他)
                btn_CHANGEUSER.Enabled = False
                btn_START.Enabled = False
                btn_FirmUPDATE.Enabled = False
                btnExtend.Enabled = False
                btnWiFi.Enabled = False
            Case _USER_STATUS.NO_ADD_TP                ' TP初期化,未登録(ユーザー登録,HDM8000更新が出来ない状態)
                btn_CHANGEUSER.Enabled = False
                btn_START.Enabled = False
                btn_FirmUPDATE.Enabled = False
                btnExtend.Enabled = False
                btnWiFi.Enabled = True
            Case _USER_STATUS.NO_REGIST_DRAVIRIA        ' 新規HDM8000の登録
                btn_CHANGEUSER.Enabled = True
                btn_START.Enabled = False
                btn_FirmUPDATE.Enabled = False
                btnExtend.Enabled = False
                btnWiFi.Enabled = True
            Case _USER_STATUS.NO_GET_LIMIT             ' HDM8000 登録続き（情報の取得,制限情報の登録）
                btn_CHANGEUSER.Enabled = True
                btn_START.Enabled = False
                btn_FirmUPDATE.Enabled = False
                btnExtend.Enabled = True
                btnWiFi.Enabled = True
            Case _USER_STATUS.OUT_LIMIT                ' 使用期限切れ
                btn_CHANGEUSER.Enabled = True
                btn_START.Enabled = False
                btn_FirmUPDATE.Enabled = False
                btnExtend.Enabled = True
                btnWiFi.Enabled = True
            Case _USER_STATUS.NORMAL                   ' 正常起動
                btn_CHANGEUSER.Enabled = True
                btn_START.Enabled = True
                btn_FirmUPDATE.Enabled = True
                btnExtend.Enabled = True
                btnWiFi.Enabled = True
        End Select
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        LinkLabel1.LinkVisited = True
        ' Opens the user page address from appInitialize with the shell's default handler for that
        ' address.
        System.Diagnostics.Process.Start(LinkLabel1.Text)
    End Sub

    Private Sub btn_FirmUPDATE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_FirmUPDATE.Click
        ' Passes True to DLForm, where btn_START_Click passes False.
        Dim dl_form As DLForm = New DLForm(True)
        dl_form.ShowDialog()
        dl_form.Dispose()
    End Sub

End Class

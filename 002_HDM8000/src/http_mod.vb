Imports System.Collections.Specialized
Imports System.Net
Imports System.Reflection
Imports System.Text

''' <summary>
''' サーバーとの通信 (応答は UTF-8、key=value の行)
''' </summary>
Module http_mod

    ''' <summary>
    ''' サーバーのルート (DocRoot &amp; "hdm8000/")
    ''' </summary>
    Public DRAVIRIA_SERVER As String = ""

    ''' <summary>
    ''' サーバ接続状態を返却する (407: プロキシ認証が必要)
    ''' </summary>
    Public Function checkWebConnect() As _NET_STAT
        Try
            Dim request As WebRequest = WebRequest.Create(DRAVIRIA_SERVER)
            ' HEAD asks only for headers, so the check downloads no body.
            request.Method = "HEAD"
            ' Closing the response releases the connection; an error status throws a WebException
            ' instead of returning.
            request.GetResponse().Close()
            Return _NET_STAT.OK
        Catch ex As WebException
            ' ex.Response is Nothing when no HTTP answer came at all, as with a refused
            ' connection, and that case ends at NC.
            Dim response As HttpWebResponse = TryCast(ex.Response, HttpWebResponse)
            If response IsNot Nothing AndAlso response.StatusCode = HttpStatusCode.ProxyAuthenticationRequired Then
                Return _NET_STAT.NG_PROXY
            End If
        Catch ex As Exception
        End Try
        Return _NET_STAT.NC
    End Function

    ''' <summary>
    ''' ProxyAuth で入力された認証情報で接続できるか
    ''' </summary>
    Public Function checkProxyInfo() As Boolean
        ' Relies on the credentials already set on the default proxy; a wrong password still gets
        ' 407, which gives NG_PROXY and so False.
        Return checkWebConnect() = _NET_STAT.OK
    End Function

    ''' <summary>
    ''' サーバーの HDM8000.exe が ver より新しいか
    ''' </summary>
    Public Function checkNewHDM8000Exe(ByVal ver As Version) As Boolean
        Return New Version(getText("version.txt").Trim()) > ver
    End Function

    Public Function SERVER_TPCONNECT() As String
        Try
            ' Any failure returns an empty string, which DLForm then writes as an empty
            ' tpconnect.txt.
            Return getText("tpconnect.txt")
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' 都道府県マスタ (行: コード,名称) を list に追加する
    ''' </summary>
    Public Function getPrefMaster(ByVal list As ArrayList) As Boolean
        ' Each line needs a comma, or itm(1) throws. Items are appended to what list already
        ' holds, so the Count check includes earlier entries.
        For Each line As String In getText("pref.txt").Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            Dim itm() As String = line.Split(","c)
            list.Add(New m04_pref With {.Id = itm(0), .Name = itm(1)})
        Next
        Return list.Count > 0
    End Function

    ''' <summary>
    ''' 機器のシリアルで登録されている情報を info に設定する (未登録: False)
    ''' </summary>
    Public Function getUserInfoData(ByVal info As UserInfo) As Boolean
        ' Escaping the serial keeps characters such as & or spaces from breaking the query.
        Return setUserInfo(getText("user_info.php?serial=" & Uri.EscapeDataString(HDM8000Info.Serial)), info)
    End Function

    ''' <summary>
    ''' info を登録し、登録された内容を info に設定する
    ''' </summary>
    Public Function RegistUserInfo(ByVal info As UserInfo, ByVal sendMail As Boolean) As Boolean
        ' The ordinal comparer keeps the lowercase mail flag apart from the UserInfo field Mail;
        ' the default case-insensitive collection would merge both under one key.
        Dim form As New NameValueCollection(StringComparer.Ordinal)
        form.Add("serial", info.SerialNo)
        form.Add("mail", If(sendMail, "1", "0"))
        For Each f As FieldInfo In GetType(UserInfo).GetFields()
            ' Every UserInfo field, M02AgreeYmd and SerialNo included, is posted under its own
            ' name; the server decides what it keeps.
            form.Add(f.Name, f.GetValue(info))
        Next
        ' The answer is parsed back into info, so values the server sets, such as the agreement
        ' date, replace what was sent.
        Return setUserInfo(postText("regist_user.php", form), info)
    End Function

    ''' <summary>
    ''' 使用期限を gTpLimitInfo に設定する (取得できない: False)
    ''' </summary>
    Public Function checkLimitServer() As Boolean
        ' Keys absent from the answer leave earlier gTpLimitInfo values in place; an answer of NG
        ' has no "=" and so sets nothing.
        Dim rec As Dictionary(Of String, String) = ParseRecord(getText("limit.php?serial=" & Uri.EscapeDataString(HDM8000Info.Serial)))
        If rec.ContainsKey("START_DATE") Then gTpLimitInfo.StartDate = rec("START_DATE")
        If rec.ContainsKey("END_DATE") Then gTpLimitInfo.EndDate = rec("END_DATE")
        ' True only when both dates are non-empty, whether they came from this answer or were left
        ' from an earlier one.
        Return gTpLimitInfo.StartDate <> "" And gTpLimitInfo.EndDate <> ""
    End Function

    ''' <summary>
    ''' パスワードカードの登録 (True: 受け付けられた)
    ''' </summary>
    Public Function RegistCard(ByVal card As String) As Boolean
        Dim form As New NameValueCollection
        form.Add("serial", HDM8000Info.Serial)
        form.Add("card", card)
        ' Trim lets an answer of OK followed by a line break still count.
        Return postText("card.php", form).Trim() = "OK"
    End Function

    Private Function getText(ByVal pFile As String) As String
        Using wc As New WebClient()
            ' Setting UTF-8 explicitly keeps Japanese text from being decoded with WebClient's
            ' default encoding.
            wc.Encoding = Encoding.UTF8
            Return wc.DownloadString(DRAVIRIA_SERVER & pFile)
        End Using
    End Function

    Private Function postText(ByVal pFile As String, ByVal form As NameValueCollection) As String
        Using wc As New WebClient()
            ' UploadValues sends a form-encoded POST and returns raw bytes, which are decoded here
            ' as UTF-8.
            Return Encoding.UTF8.GetString(wc.UploadValues(DRAVIRIA_SERVER & pFile, form))
        End Using
    End Function

    ''' <summary>
    ''' 応答の各行を UserInfo の同名フィールドに設定する (NG: False)
    ''' </summary>
    Private Function setUserInfo(ByVal pText As String, ByVal info As UserInfo) As Boolean
        ' A bare NG means no record exists; info is left untouched.
        If pText.Trim() = "NG" Then Return False
        Dim rec As Dictionary(Of String, String) = ParseRecord(pText)
        For Each f As FieldInfo In GetType(UserInfo).GetFields()
            ' Only fields present in the answer are overwritten; the other fields keep their
            ' values.
            If rec.ContainsKey(f.Name) Then f.SetValue(info, rec(f.Name))
        Next
        Return True
    End Function

End Module

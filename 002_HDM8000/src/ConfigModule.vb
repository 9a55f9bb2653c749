Imports System.IO

''' <summary>
''' HDM8000.ini (実行ファイルと同じフォルダ) の設定
''' USB_TPBOX_DRIVE=機器のフォルダ (空なら WMI で検出)
''' CHECK_DLG=1 で確認用メッセージを表示
''' </summary>
Module ConfigModule

    ''' <summary>
    ''' Module fields initialize in textual order, so Config is filled before USB_TPBOX_DRIVE reads
    ''' it. A missing ini gives an empty text and so an empty dictionary, and every setting falls
    ''' back to its default.
    ''' </summary>
    Private ReadOnly Config As Dictionary(Of String, String) = ParseRecord(readIni())

    ''' <summary>
    ''' Left empty when the key is absent; thread_GetWMI can later overwrite it with the detected
    ''' drive.
    ''' </summary>
    Public USB_TPBOX_DRIVE As String = If(Config.ContainsKey("USB_TPBOX_DRIVE"), Config("USB_TPBOX_DRIVE"), "")

    Private Function readIni() As String
        Dim lstr_file As String = Path.Combine(GetAppPath(), "HDM8000.ini")
        If File.Exists(lstr_file) Then Return File.ReadAllText(lstr_file)
        Return ""
    End Function

    ''' <summary>
    ''' key=value の行 (HDM8000.ini、wifissd.dat、サーバーの応答) を読む
    ''' </summary>
    Public Function ParseRecord(ByVal pText As String) As Dictionary(Of String, String)
        Dim rec As New Dictionary(Of String, String)
        ' CR and LF are split separately and empty entries are dropped, so both CRLF and LF files
        ' give the same lines.
        For Each line As String In pText.Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            Dim i As Integer = line.IndexOf("="c)
            ' Only the key is trimmed, so "key= a b" gives the value " a b". A line without "=" or
            ' starting with it is skipped. A repeated key keeps its last value.
            If i > 0 Then rec(line.Substring(0, i).Trim()) = line.Substring(i + 1)
        Next
        Return rec
    End Function

    Public Sub ShowCheckDlg(ByVal pText As String)
        ' Only the value 1, after trimming, turns the message on; any other value or a missing key
        ' keeps it off.
        If Config.ContainsKey("CHECK_DLG") AndAlso Config("CHECK_DLG").Trim() = "1" Then
            MsgBox(pText)
        End If
    End Sub

End Module

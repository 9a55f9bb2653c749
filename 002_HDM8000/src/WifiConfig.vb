Imports System.IO

''' <summary>
''' 機器の Wi-Fi設定 (wifi\wifissd.dat: ssid=, key=)
''' </summary>
Public Class WifiConfig

    Private Sub WifiConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lstr_file As String = USB_TPBOX_DRIVE & "\wifi\wifissd.dat"
        If File.Exists(lstr_file) Then
            ' ParseRecord keeps keys case-sensitive (ssid, key) and leaves spaces in values, so a
            ' passphrase with spaces loads intact.
            Dim rec As Dictionary(Of String, String) = ParseRecord(File.ReadAllText(lstr_file))
            If rec.ContainsKey("ssid") Then txtSSID.Text = rec("ssid")
            If rec.ContainsKey("key") Then txtKey.Text = rec("key")
        End If
    End Sub

    ''' <summary>
    ''' 機器と実行ファイルのフォルダの両方に書き込む (後者は CheckWifiConfigFile が別の機器に写す)
    ''' </summary>
    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        If txtSSID.Text.Trim() = "" Then
            MsgBox("SSIDを入力してください。", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The SSID is trimmed, but the key is written as typed so that spaces in a passphrase
        ' survive.
        Dim lstr_data As String = "ssid=" & txtSSID.Text.Trim() & vbCrLf & "key=" & txtKey.Text & vbCrLf
        ' The folder is created first because WriteAllText does not create directories.
        Directory.CreateDirectory(USB_TPBOX_DRIVE & "\wifi")
        File.WriteAllText(USB_TPBOX_DRIVE & "\wifi\wifissd.dat", lstr_data)
        ' This copy overwrites any earlier one beside the executable; CheckWifiConfigFile copies
        ' it only to a device without its own file.
        File.WriteAllText(Path.Combine(GetAppPath(), "wifissd.dat"), lstr_data)
        Me.Close()
    End Sub

    Private Sub btn_CANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CANCEL.Click
        Me.Close()
    End Sub

End Class

Imports System.IO
Imports System.Net
Imports ICSharpCode.SharpZipLib.Zip

''' <summary>
''' 更新パッケージのダウンロードと機器への展開
''' </summary>
Public Class DLForm

    ''' <summary>
    ''' True: タブレットファーム更新 (firm.zip → firm\) / False: HDM8000更新 (hdm8000.zip → 機器のルート)
    ''' </summary>
    Private ReadOnly FirmFlag As Boolean
    ''' <summary>
    ''' Created for each download in DLForm_Shown and disposed in the completion handler.
    ''' </summary>
    Private downloadClient As WebClient = Nothing
    Private zipPath As String = ""

    Public Sub New(ByVal pFirm As Boolean)
        InitializeComponent()
        FirmFlag = pFirm
    End Sub

    ''' <summary>
    ''' gExecute is raised before the asynchronous download starts and is cleared only in the
    ''' completion handler, so it stays True through both download and extraction.
    ''' </summary>
    Private Sub DLForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        gExecute = True
        Dim lstr_zip As String = If(FirmFlag, "firm.zip", "hdm8000.zip")
        ' The dl folder is created first because WebClient does not create missing folders for the
        ' target file.
        Directory.CreateDirectory(USB_TPBOX_DRIVE & "\wifi\dl")
        zipPath = USB_TPBOX_DRIVE & "\wifi\dl\" & lstr_zip
        WriteLog("ダウンロード開始 " & DRAVIRIA_SERVER & "dl/" & lstr_zip)

        downloadClient = New WebClient()
        AddHandler downloadClient.DownloadProgressChanged, AddressOf downloadClient_DownloadProgressChanged
        AddHandler downloadClient.DownloadFileCompleted, AddressOf downloadClient_DownloadFileCompleted
        ' Returns at once; progress and completion come back through the two handlers, raised on
        ' the form's thread because the call starts there.
        downloadClient.DownloadFileAsync(New Uri(DRAVIRIA_SERVER & "dl/" & lstr_zip), zipPath)
    End Sub

    Private Sub downloadClient_DownloadProgressChanged(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs)
        PBar.Value = e.ProgressPercentage
        ' TotalBytesToReceive is -1 when the server sends no length.
        Label2.Text = String.Format("{0}% ({1}byte 中 {2}byte) ダウンロードしています。", e.ProgressPercentage, e.TotalBytesToReceive, e.BytesReceived)
    End Sub

    Private Sub downloadClient_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        ' Disposed before the Try, so the client is released on both the success and the error
        ' path.
        downloadClient.Dispose()
        Try
            ' Rethrowing sends a download error to the same Catch as extraction errors, so a 404
            ' shows as エラー:{...404...} and nothing is extracted.
            If e.Error IsNot Nothing Then Throw e.Error
            WriteLog("ダウンロード完了 " & zipPath)

            Dim lstr_target As String = If(FirmFlag, USB_TPBOX_DRIVE & "\firm", USB_TPBOX_DRIVE)
            Dim zip As New FastZip()
            ' A Nothing filter extracts every entry of the package.
            zip.ExtractZip(zipPath, lstr_target, Nothing)
            WriteLog("展開完了 " & lstr_target)

            If Not FirmFlag Then
                ' Writes DRAVIRIA2TPCONNECT as it was fetched before the form was shown; an empty
                ' value writes an empty file.
                File.WriteAllText(USB_TPBOX_DRIVE & "\wifi\tpconnect.txt", DRAVIRIA2TPCONNECT)
                WriteLog("書込み完了 " & USB_TPBOX_DRIVE & "\wifi\tpconnect.txt")
            End If
            PBar.Value = PBar.Maximum
            Label2.Text = "更新が完了しました。"
        Catch ex As Exception
            Label2.Text = "エラー:{" & ex.Message & "}"
            WriteLog(Label2.Text)
        End Try
        ' Reached after both success and error, so the close button is enabled and gExecute
        ' cleared in either case.
        gExecute = False
        btn_CLOSE.Enabled = True
    End Sub

    Private Sub WriteLog(ByVal pText As String)
        ' The relative file name puts the log in the current working directory. A successful
        ' HDM8000 update writes four lines: start, download done, extraction done and command list
        ' written.
        File.AppendAllText("hdm8000_dl_log.txt", DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss ") & pText & vbCrLf)
    End Sub

    Private Sub btn_CLOSE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CLOSE.Click
        Me.Close()
    End Sub

End Class

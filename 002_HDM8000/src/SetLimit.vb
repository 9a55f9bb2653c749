''' <summary>
''' パスワードカードの登録 (使用期限の延長)
''' </summary>
Public Class SetLimit

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' Only a blank check is made here; the trimmed text is what gets sent.
        If txtCard.Text.Trim() = "" Then
            MsgBox("パスワードカードの番号を入力してください。", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Try
            ' False means the server answered something other than OK; the form stays open so the
            ' number can be corrected.
            If http_mod.RegistCard(txtCard.Text.Trim()) Then
                MsgBox("パスワードカードを登録しました。", MsgBoxStyle.Information)
                Me.Close()
            Else
                MsgBox("パスワードカードを登録できませんでした。", MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            ' Any exception from the request is reported as no answer, not only a timeout.
            MsgBox("サーバーからの応答がありません。", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btn_CANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CANCEL.Click
        Me.Close()
    End Sub

End Class

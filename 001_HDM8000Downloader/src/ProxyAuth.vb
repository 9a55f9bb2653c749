Imports System.Net

Public Class ProxyAuth

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click

        ' 以後のWebRequest/WebClientはすべてこの認証情報でプロキシを通る
        ProxyUser = txtUser.Text
        ProxyPass = txtPass.Text
        ' Credentials set earlier on the default proxy are replaced, not merged; empty text boxes
        ' give an empty user name and password.
        WebRequest.DefaultWebProxy.Credentials = New NetworkCredential(ProxyUser, ProxyPass)
        Me.Close()

    End Sub
    Private Sub btn_CANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CANCEL.Click

        ' Closing here leaves the default proxy's credentials as they were.
        Me.Close()

    End Sub

End Class

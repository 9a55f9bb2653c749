''' <summary>
''' Loads the customer's registration details from the server into a form and sends them back for
''' registration once the user has opened the privacy document and ticked agreement. The constructor
''' clears the controls, fills the prefecture combo, then loads the stored customer record into the
''' global gCustomerInfo; that order matters because choosing the prefecture searches the combo's
''' items. On OK, the controls are copied into a new UserInfo, checked by FormCheck and posted, and
''' on success gCustomerInfo and the user status are updated. Two agreement checkboxes are kept in
''' step by their change handlers.
''' </summary>
Public Class AccForm
    ''' <summary>
    ''' Prefecture items for the combo; created in FormInit, which must run before getMastData fills
    ''' it.
    ''' </summary>
    Private m04list As ArrayList
    ''' <summary>
    ''' Read by the caller after the form closes; set once the registration call returns without
    ''' throwing.
    ''' </summary>
    Public ChangedStatus As Boolean = False

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Lets the form's KeyDown see Enter before the focused control does, so Enter can move
        ' focus like Tab.
        Me.KeyPreview = True
        Me.ShowInTaskbar = False
        FormInit()
        getMastData()
        getInfoData()
    End Sub

    Private Sub FormInit()
        lblComName.Text = ""
        lblComKana.Text = ""
        lblSecName.Text = ""
        lblTantouName.Text = ""
        lblTantouKana.Text = ""
        lblPost.Text = ""
        cmbPref.Text = ""
        lblCity.Text = ""
        lblTel.Text = ""
        lblFax.Text = ""
        lblMail.Text = ""
        lblBuyPlace.Text = ""
        cbAgree.Checked = False
        cbAgreeBox.Checked = False
        LinkAgree.LinkVisited = False

        m04list = New ArrayList
    End Sub

    Private Sub getMastData()
        cmbPref.Items.Clear()
        Try
            '都道府県情報取得
            If http_mod.getPrefMaster(m04list) = True Then
                For Each m04 As m04_pref In m04list
                    cmbPref.Items.Add(m04)
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub getInfoData()
        ' The global record is replaced even when the fetch fails, so a later successful
        ' registration copies into this fresh object.
        gCustomerInfo = New UserInfo()
        If http_mod.getUserInfoData(gCustomerInfo) Then
            lblComName.Text = gCustomerInfo.ComName
            lblComKana.Text = gCustomerInfo.ComKana
            lblSecName.Text = gCustomerInfo.SecName
            lblTantouName.Text = gCustomerInfo.TantouName
            lblTantouKana.Text = gCustomerInfo.TantouKana
            lblPost.Text = gCustomerInfo.Post
            ' Linear search by Id; if no item matches, the selection stays unset and PrefCd
            ' becomes empty on OK.
            For j As Integer = 0 To cmbPref.Items.Count - 1
                If cmbPref.Items(j).Id = gCustomerInfo.PrefCd Then
                    cmbPref.SelectedIndex = j
                    Exit For
                End If
            Next
            lblCity.Text = gCustomerInfo.City
            lblTel.Text = gCustomerInfo.Tel
            lblFax.Text = gCustomerInfo.Fax
            lblMail.Text = gCustomerInfo.Mail
            lblBuyPlace.Text = gCustomerInfo.BuyPlace
            ' A non-empty agreement date means consent was already given, so both consent
            ' conditions checked on OK are pre-set and the checkboxes are hidden.
            If gCustomerInfo.M02AgreeYmd <> "" Then
                LinkAgree.LinkVisited = True
                cbAgree.Checked = True
                cbAgree.Visible = False
                cbAgreeBox.Visible = False
            End If
            ' The mail opt-in is offered only when existing data was loaded; when it is hidden, OK
            ' sends mail unconditionally.
            cbMail.Visible = True
        Else
            cbMail.Visible = False
        End If
    End Sub

    Private Sub btn_CANCEL_Click(sender As System.Object, e As System.EventArgs) Handles btn_CANCEL.Click
        Me.Close()
    End Sub

    Private Sub btn_OK_Click(sender As System.Object, e As System.EventArgs) Handles btn_OK.Click
        ' Both conditions must hold: the document link opened and the agreement box ticked.
        If LinkAgree.LinkVisited = False Or cbAgree.Checked = False Then
            MsgBox("登録前に、個人情報保護方針の確認と同意をお願いします。", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim regInfo As New UserInfo
        Dim sendMail As Boolean = False
        If cbMail.Visible = True Then
            sendMail = cbMail.Checked
        Else
            sendMail = True
        End If

        regInfo.SerialNo = HDM8000Info.Serial
        regInfo.ComName = lblComName.Text.Trim
        regInfo.ComKana = lblComKana.Text.Trim
        regInfo.SecName = lblSecName.Text.Trim
        regInfo.TantouName = lblTantouName.Text.Trim
        regInfo.TantouKana = lblTantouKana.Text.Trim
        regInfo.Post = lblPost.Text.Trim
        If cmbPref.SelectedItem IsNot Nothing Then
            regInfo.PrefCd = cmbPref.SelectedItem.Id
            regInfo.PrefNm = cmbPref.SelectedItem.Name
        Else
            regInfo.PrefCd = ""
            regInfo.PrefNm = ""
        End If
        regInfo.City = lblCity.Text.Trim
        regInfo.Tel = lblTel.Text.Trim
        regInfo.Fax = lblFax.Text.Trim
        regInfo.Mail = lblMail.Text.Trim
        regInfo.BuyPlace = lblBuyPlace.Text
        Dim pMsg As String = ""
        If Not FormCheck(regInfo, pMsg) Then
            MsgBox(pMsg, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Try
            If http_mod.RegistUserInfo(regInfo, sendMail) = True Then
                gCustomerInfo.copyFrom(regInfo)
                ' Only statuses at or below NO_REGIST_DRAVIRIA advance to NO_GET_LIMIT; higher
                ' statuses are left unchanged and get no activation message.
                If gUserStatus <= _USER_STATUS.NO_REGIST_DRAVIRIA Then
                    gUserStatus = _USER_STATUS.NO_GET_LIMIT
                    MsgBox("アクティベートを行います。" & vbNewLine & "本プログラムを終了してメールを確認してください。", MsgBoxStyle.Exclamation)
                End If
            End If
            ' Reached even when RegistUserInfo returns False, because only an exception skips it.
            ChangedStatus = True
        Catch ex As Exception
            MsgBox("サーバーからの応答がありません。", MsgBoxStyle.Exclamation)
        End Try
        ' Once validation passes, the form closes on every path, including a server error.
        Me.Close()
    End Sub

    Private Sub AccForm_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Type names are compared upper-cased and exactly, so only controls whose class is
            ' named TextBox or ComboBox take part.
            Select Case Me.ActiveControl.GetType.Name.ToUpper
                Case "TEXTBOX", "COMBOBOX"
                    e.Handled = True
                    Dim bSt As Boolean = False
                    ' Looks for the control with the next tab index; for example, Enter in a field
                    ' with TabIndex 3 moves to the TextBox or ComboBox in Panel1 with TabIndex 4.
                    Dim iTab As Integer = Me.ActiveControl.TabIndex + 1
                    For Each c As Control In Panel1.Controls
                        If c.GetType.Name.ToUpper = "TEXTBOX" Or c.GetType.Name.ToUpper = "COMBOBOX" Then
                            If c.TabIndex = iTab Then
                                bSt = True
                                Me.ActiveControl = c
                                Exit For
                            End If
                        End If
                    Next
                    ' No successor was found, such as at the last field, so focus wraps to the
                    ' first field.
                    If bSt = False Then
                        Me.ActiveControl = lblComName
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Tests fields in a fixed order and reports only the first failure; for example, an empty
    ''' company name plus a bad postcode yields only the company-name message.
    ''' </summary>
    Private Function FormCheck(pUI As UserInfo, ByRef pMsg As String) As Boolean
        Dim check As Boolean = False
        pMsg = String.Empty
        If pUI.ComName.Trim = "" Then
            pMsg = "会社名を入力してください。"
        ElseIf pUI.ComName.Length > 128 Then
            pMsg = "会社名を128文字以下で入力してください。"
        ElseIf pUI.ComKana.Trim = "" Then
            pMsg = "会社カナを入力してください。"
        ElseIf InputCheck.CheckZenKANA(pUI.ComKana) = False AndAlso InputCheck.CheckHanKANA(pUI.ComKana) = False Then
            pMsg = "会社カナをカタカナで入力してください。"
        ElseIf pUI.ComKana.Length > 128 Then
            pMsg = "会社カナを128文字以下で入力してください。"
        ElseIf pUI.SecName.Trim <> "" And pUI.SecName.Length > 64 Then
            pMsg = "部署を64文字以下で入力してください。"
        ElseIf pUI.TantouName.Trim = "" Then
            pMsg = "担当者名を入力してください。"
        ElseIf pUI.TantouName.Length > 32 Then
            pMsg = "担当者名を32文字以下で入力してください。"
        ElseIf pUI.TantouKana.Trim = "" Then
            pMsg = "担当者名カナを入力してください。"
        ElseIf InputCheck.CheckZenKANA(pUI.TantouKana) = False AndAlso InputCheck.CheckHanKANA(pUI.TantouKana) = False Then
            pMsg = "担当者名カナをカタカナで入力してください。"
        ElseIf pUI.TantouKana.Length > 32 Then
            pMsg = "担当者名カナを32文字以下で入力してください。"
        ElseIf pUI.Post.Trim = "" Then
            pMsg = "郵便番号を入力してください。"
        ElseIf InputCheck.CheckPOST(pUI.Post) = False Then
            pMsg = "郵便番号は000-0000の形式で入力してください。"
        ElseIf pUI.PrefCd.Trim = "" Then
            pMsg = "都道府県を選択してください。"
        ElseIf pUI.City.Trim = "" Then
            pMsg = "住所を入力してください。"
        ElseIf InputCheck.CheckPhoneNumber(pUI.Tel) = False Then
            pMsg = "電話番号を正しく入力してください。"
        ElseIf pUI.Fax.Trim <> "" And InputCheck.CheckPhoneNumber(pUI.Fax) = False Then
            pMsg = "FAX番号を正しく入力してください。"
        ElseIf InputCheck.CheckMailAddress(pUI.Mail) = False Then
            pMsg = "メールアドレスを正しく入力してください。"
        ElseIf pUI.BuyPlace.Trim <> "" And pUI.BuyPlace.Length > 30 Then
            pMsg = "購入場所を30文字以下で入力してください。"
        Else
            check = True
        End If
        Return check
    End Function

    Private Sub LinkAgree_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkAgree.LinkClicked
        System.Diagnostics.Process.Start("https://www.vendor.example/hdm_bin/privacy_docs.pdf")
        ' Marking the link visited satisfies the first half of the consent check on OK.
        LinkAgree.LinkVisited = True
    End Sub

    Private Sub cbAgree_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbAgree.CheckedChanged
        ' Mirrors the state into the other box; its handler writes back the same value, which
        ' raises no further change, so the pair does not loop.
        cbAgreeBox.Checked = cbAgree.Checked

        ' Ticking agreement before opening the document opens it automatically and marks it read.
        If cbAgree.Checked = True And LinkAgree.LinkVisited = False Then
            System.Diagnostics.Process.Start("https://www.vendor.example/hdm_bin/privacy_docs.pdf")
            LinkAgree.LinkVisited = True
        End If
    End Sub

    Private Sub cbAgreeBox_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbAgreeBox.CheckedChanged
        ' Mirrors the other checkbox so ticking either one counts as agreement.
        cbAgree.Checked = cbAgreeBox.Checked
    End Sub

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_CANCEL = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblBuyPlace = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbPref = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblPost = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblTantouKana = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblSecName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblComKana = New System.Windows.Forms.TextBox()
        Me.lblMail = New System.Windows.Forms.TextBox()
        Me.lblFax = New System.Windows.Forms.TextBox()
        Me.lblTel = New System.Windows.Forms.TextBox()
        Me.lblCity = New System.Windows.Forms.TextBox()
        Me.lblComName = New System.Windows.Forms.TextBox()
        Me.lblTantouName = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.cbMail = New System.Windows.Forms.CheckBox()
        Me.cbAgreeBox = New System.Windows.Forms.CheckBox()
        Me.cbAgree = New System.Windows.Forms.CheckBox()
        Me.LinkAgree = New System.Windows.Forms.LinkLabel()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_OK
        '
        Me.btn_OK.Location = New System.Drawing.Point(286, 238)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(120, 24)
        Me.btn_OK.TabIndex = 13
        Me.btn_OK.Text = "更新"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'btn_CANCEL
        '
        Me.btn_CANCEL.Location = New System.Drawing.Point(286, 270)
        Me.btn_CANCEL.Name = "btn_CANCEL"
        Me.btn_CANCEL.Size = New System.Drawing.Size(120, 24)
        Me.btn_CANCEL.TabIndex = 14
        Me.btn_CANCEL.Text = "キャンセル"
        Me.btn_CANCEL.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblBuyPlace)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.cmbPref)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.lblPost)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.lblTantouKana)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.lblSecName)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lblComKana)
        Me.Panel1.Controls.Add(Me.lblMail)
        Me.Panel1.Controls.Add(Me.lblFax)
        Me.Panel1.Controls.Add(Me.lblTel)
        Me.Panel1.Controls.Add(Me.lblCity)
        Me.Panel1.Controls.Add(Me.lblComName)
        Me.Panel1.Controls.Add(Me.lblTantouName)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(12, 32)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(268, 282)
        Me.Panel1.TabIndex = 4
        '
        'lblBuyPlace
        '
        Me.lblBuyPlace.ImeMode = System.Windows.Forms.ImeMode.[Off]
        Me.lblBuyPlace.Location = New System.Drawing.Point(93, 251)
        Me.lblBuyPlace.MaxLength = 45
        Me.lblBuyPlace.Name = "lblBuyPlace"
        Me.lblBuyPlace.Size = New System.Drawing.Size(163, 19)
        Me.lblBuyPlace.TabIndex = 29
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(3, 252)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(84, 17)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "購入店"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbPref
        '
        Me.cmbPref.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPref.FormattingEnabled = True
        Me.cmbPref.Location = New System.Drawing.Point(93, 123)
        Me.cmbPref.Name = "cmbPref"
        Me.cmbPref.Size = New System.Drawing.Size(163, 20)
        Me.cmbPref.TabIndex = 7
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(3, 125)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(84, 17)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "都道府県"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPost
        '
        Me.lblPost.ImeMode = System.Windows.Forms.ImeMode.[Off]
        Me.lblPost.Location = New System.Drawing.Point(93, 104)
        Me.lblPost.MaxLength = 8
        Me.lblPost.Name = "lblPost"
        Me.lblPost.Size = New System.Drawing.Size(163, 19)
        Me.lblPost.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(3, 105)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(84, 17)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "〒"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTantouKana
        '
        Me.lblTantouKana.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.lblTantouKana.Location = New System.Drawing.Point(93, 79)
        Me.lblTantouKana.MaxLength = 32
        Me.lblTantouKana.Name = "lblTantouKana"
        Me.lblTantouKana.Size = New System.Drawing.Size(163, 19)
        Me.lblTantouKana.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(3, 80)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(84, 17)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "担当者カナ"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 17)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "部署"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSecName
        '
        Me.lblSecName.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.lblSecName.Location = New System.Drawing.Point(93, 41)
        Me.lblSecName.MaxLength = 32
        Me.lblSecName.Name = "lblSecName"
        Me.lblSecName.Size = New System.Drawing.Size(163, 19)
        Me.lblSecName.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(3, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 17)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "会社カナ"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblComKana
        '
        Me.lblComKana.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.lblComKana.Location = New System.Drawing.Point(93, 22)
        Me.lblComKana.MaxLength = 32
        Me.lblComKana.Name = "lblComKana"
        Me.lblComKana.Size = New System.Drawing.Size(163, 19)
        Me.lblComKana.TabIndex = 2
        '
        'lblMail
        '
        Me.lblMail.ImeMode = System.Windows.Forms.ImeMode.[Off]
        Me.lblMail.Location = New System.Drawing.Point(93, 225)
        Me.lblMail.MaxLength = 160
        Me.lblMail.Name = "lblMail"
        Me.lblMail.Size = New System.Drawing.Size(163, 19)
        Me.lblMail.TabIndex = 11
        '
        'lblFax
        '
        Me.lblFax.ImeMode = System.Windows.Forms.ImeMode.[Off]
        Me.lblFax.Location = New System.Drawing.Point(93, 206)
        Me.lblFax.MaxLength = 20
        Me.lblFax.Name = "lblFax"
        Me.lblFax.Size = New System.Drawing.Size(163, 19)
        Me.lblFax.TabIndex = 10
        '
        'lblTel
        '
        Me.lblTel.ImeMode = System.Windows.Forms.ImeMode.[Off]
        Me.lblTel.Location = New System.Drawing.Point(93, 187)
        Me.lblTel.MaxLength = 20
        Me.lblTel.Name = "lblTel"
        Me.lblTel.Size = New System.Drawing.Size(163, 19)
        Me.lblTel.TabIndex = 9
        '
        'lblCity
        '
        Me.lblCity.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.lblCity.Location = New System.Drawing.Point(93, 143)
        Me.lblCity.MaxLength = 120
        Me.lblCity.Multiline = True
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(163, 38)
        Me.lblCity.TabIndex = 8
        '
        'lblComName
        '
        Me.lblComName.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.lblComName.Location = New System.Drawing.Point(93, 3)
        Me.lblComName.MaxLength = 32
        Me.lblComName.Name = "lblComName"
        Me.lblComName.Size = New System.Drawing.Size(163, 19)
        Me.lblComName.TabIndex = 1
        '
        'lblTantouName
        '
        Me.lblTantouName.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.lblTantouName.Location = New System.Drawing.Point(93, 60)
        Me.lblTantouName.MaxLength = 32
        Me.lblTantouName.Name = "lblTantouName"
        Me.lblTantouName.Size = New System.Drawing.Size(163, 19)
        Me.lblTantouName.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(3, 226)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 17)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "メールアドレス"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(3, 207)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(84, 17)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "ファックス"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 188)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 17)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "電話"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(3, 144)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 17)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "住所"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "会社名"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "担当者名"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(12, 6)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(394, 21)
        Me.lblTitle.TabIndex = 30
        Me.lblTitle.Text = "ユーザー登録情報"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbMail
        '
        Me.cbMail.AutoSize = True
        Me.cbMail.Location = New System.Drawing.Point(286, 216)
        Me.cbMail.Name = "cbMail"
        Me.cbMail.Size = New System.Drawing.Size(106, 16)
        Me.cbMail.TabIndex = 30
        Me.cbMail.TabStop = False
        Me.cbMail.Text = "登録メールを送る"
        Me.cbMail.UseVisualStyleBackColor = True
        '
        'cbAgreeBox
        '
        Me.cbAgreeBox.AutoSize = True
        Me.cbAgreeBox.BackColor = System.Drawing.Color.Transparent
        Me.cbAgreeBox.Location = New System.Drawing.Point(286, 152)
        Me.cbAgreeBox.Name = "cbAgreeBox"
        Me.cbAgreeBox.Size = New System.Drawing.Size(15, 14)
        Me.cbAgreeBox.TabIndex = 36
        Me.cbAgreeBox.TabStop = False
        Me.cbAgreeBox.UseVisualStyleBackColor = False
        '
        'cbAgree
        '
        Me.cbAgree.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbAgree.BackColor = System.Drawing.Color.Transparent
        Me.cbAgree.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbAgree.Location = New System.Drawing.Point(311, 129)
        Me.cbAgree.Name = "cbAgree"
        Me.cbAgree.Size = New System.Drawing.Size(95, 59)
        Me.cbAgree.TabIndex = 35
        Me.cbAgree.TabStop = False
        Me.cbAgree.Text = "個人情報" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "保護方針に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "同意する"
        Me.cbAgree.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbAgree.UseVisualStyleBackColor = False
        '
        'LinkAgree
        '
        Me.LinkAgree.BackColor = System.Drawing.Color.Transparent
        Me.LinkAgree.Location = New System.Drawing.Point(286, 185)
        Me.LinkAgree.Name = "LinkAgree"
        Me.LinkAgree.Size = New System.Drawing.Size(120, 19)
        Me.LinkAgree.TabIndex = 37
        Me.LinkAgree.TabStop = True
        Me.LinkAgree.Text = "個人情報保護方針"
        Me.LinkAgree.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'AccForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(417, 324)
        Me.ControlBox = False
        Me.Controls.Add(Me.cbAgree)
        Me.Controls.Add(Me.LinkAgree)
        Me.Controls.Add(Me.cbAgreeBox)
        Me.Controls.Add(Me.cbMail)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btn_CANCEL)
        Me.Controls.Add(Me.btn_OK)
        Me.Name = "AccForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_CANCEL As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblFax As System.Windows.Forms.TextBox
    Friend WithEvents lblTel As System.Windows.Forms.TextBox
    Friend WithEvents lblCity As System.Windows.Forms.TextBox
    Friend WithEvents lblComName As System.Windows.Forms.TextBox
    Friend WithEvents lblTantouName As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblPost As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblTantouKana As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblSecName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblComKana As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbPref As System.Windows.Forms.ComboBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblBuyPlace As System.Windows.Forms.TextBox
    Friend WithEvents lblMail As System.Windows.Forms.TextBox
    Friend WithEvents cbMail As System.Windows.Forms.CheckBox
    Friend WithEvents cbAgreeBox As System.Windows.Forms.CheckBox
    Friend WithEvents cbAgree As System.Windows.Forms.CheckBox
    Friend WithEvents LinkAgree As System.Windows.Forms.LinkLabel
End Class

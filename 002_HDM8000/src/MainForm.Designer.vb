<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Me.btn_OK = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblLimit = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblPass = New System.Windows.Forms.Label
        Me.lblSerial = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btn_START = New System.Windows.Forms.Button
        Me.LblVer = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblBuyPlace = New System.Windows.Forms.Label
        Me.lblPhone = New System.Windows.Forms.Label
        Me.lblCompany = New System.Windows.Forms.Label
        Me.btn_CHANGEUSER = New System.Windows.Forms.Button
        Me.btnExtend = New System.Windows.Forms.Button
        Me.btnWiFi = New System.Windows.Forms.Button
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.btn_FirmUPDATE = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_OK
        '
        Me.btn_OK.Location = New System.Drawing.Point(352, 157)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(120, 24)
        Me.btn_OK.TabIndex = 0
        Me.btn_OK.Text = "終了"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblLimit)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.lblPass)
        Me.Panel1.Controls.Add(Me.lblSerial)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(12, 134)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(277, 78)
        Me.Panel1.TabIndex = 3
        '
        'lblLimit
        '
        Me.lblLimit.BackColor = System.Drawing.Color.White
        Me.lblLimit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLimit.Location = New System.Drawing.Point(111, 54)
        Me.lblLimit.Name = "lblLimit"
        Me.lblLimit.Size = New System.Drawing.Size(160, 17)
        Me.lblLimit.TabIndex = 8
        Me.lblLimit.Text = "Label4"
        Me.lblLimit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 17)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "使用期限"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPass
        '
        Me.lblPass.BackColor = System.Drawing.Color.White
        Me.lblPass.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPass.Location = New System.Drawing.Point(111, 28)
        Me.lblPass.Name = "lblPass"
        Me.lblPass.Size = New System.Drawing.Size(160, 17)
        Me.lblPass.TabIndex = 6
        Me.lblPass.Text = "Label4"
        Me.lblPass.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSerial
        '
        Me.lblSerial.BackColor = System.Drawing.Color.White
        Me.lblSerial.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSerial.Location = New System.Drawing.Point(111, 2)
        Me.lblSerial.Name = "lblSerial"
        Me.lblSerial.Size = New System.Drawing.Size(160, 17)
        Me.lblSerial.TabIndex = 5
        Me.lblSerial.Text = "Label3"
        Me.lblSerial.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "パスワード"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "本体シリアル番号"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn_START
        '
        Me.btn_START.Location = New System.Drawing.Point(352, 12)
        Me.btn_START.Name = "btn_START"
        Me.btn_START.Size = New System.Drawing.Size(120, 24)
        Me.btn_START.TabIndex = 7
        Me.btn_START.Text = "HDM8000更新"
        Me.btn_START.UseVisualStyleBackColor = True
        '
        'LblVer
        '
        Me.LblVer.Location = New System.Drawing.Point(372, 190)
        Me.LblVer.Name = "LblVer"
        Me.LblVer.Size = New System.Drawing.Size(100, 17)
        Me.LblVer.TabIndex = 8
        Me.LblVer.Text = "Label3"
        Me.LblVer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.lblBuyPlace)
        Me.Panel2.Controls.Add(Me.lblPhone)
        Me.Panel2.Controls.Add(Me.lblCompany)
        Me.Panel2.Controls.Add(Me.btn_CHANGEUSER)
        Me.Panel2.Location = New System.Drawing.Point(12, 12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(277, 116)
        Me.Panel2.TabIndex = 9
        '
        'lblBuyPlace
        '
        Me.lblBuyPlace.BackColor = System.Drawing.Color.White
        Me.lblBuyPlace.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBuyPlace.Location = New System.Drawing.Point(38, 59)
        Me.lblBuyPlace.Name = "lblBuyPlace"
        Me.lblBuyPlace.Size = New System.Drawing.Size(202, 17)
        Me.lblBuyPlace.TabIndex = 11
        Me.lblBuyPlace.Text = "Label4"
        Me.lblBuyPlace.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPhone
        '
        Me.lblPhone.BackColor = System.Drawing.Color.White
        Me.lblPhone.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPhone.Location = New System.Drawing.Point(38, 33)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(202, 17)
        Me.lblPhone.TabIndex = 10
        Me.lblPhone.Text = "Label4"
        Me.lblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCompany
        '
        Me.lblCompany.BackColor = System.Drawing.Color.White
        Me.lblCompany.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCompany.Location = New System.Drawing.Point(38, 7)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(202, 17)
        Me.lblCompany.TabIndex = 9
        Me.lblCompany.Text = "Label3"
        Me.lblCompany.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_CHANGEUSER
        '
        Me.btn_CHANGEUSER.Location = New System.Drawing.Point(151, 89)
        Me.btn_CHANGEUSER.Name = "btn_CHANGEUSER"
        Me.btn_CHANGEUSER.Size = New System.Drawing.Size(120, 24)
        Me.btn_CHANGEUSER.TabIndex = 5
        Me.btn_CHANGEUSER.Text = "登録情報編集"
        Me.btn_CHANGEUSER.UseVisualStyleBackColor = True
        '
        'btnExtend
        '
        Me.btnExtend.Location = New System.Drawing.Point(352, 89)
        Me.btnExtend.Name = "btnExtend"
        Me.btnExtend.Size = New System.Drawing.Size(120, 24)
        Me.btnExtend.TabIndex = 11
        Me.btnExtend.Text = "ﾊﾟｽﾜｰﾄﾞｶｰﾄﾞの登録"
        Me.btnExtend.UseVisualStyleBackColor = True
        '
        'btnWiFi
        '
        Me.btnWiFi.Location = New System.Drawing.Point(352, 119)
        Me.btnWiFi.Name = "btnWiFi"
        Me.btnWiFi.Size = New System.Drawing.Size(120, 24)
        Me.btnWiFi.TabIndex = 12
        Me.btnWiFi.Text = "Wi-Fi設定"
        Me.btnWiFi.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(197, 212)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(275, 19)
        Me.LinkLabel1.TabIndex = 13
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'btn_FirmUPDATE
        '
        Me.btn_FirmUPDATE.Location = New System.Drawing.Point(352, 40)
        Me.btn_FirmUPDATE.Name = "btn_FirmUPDATE"
        Me.btn_FirmUPDATE.Size = New System.Drawing.Size(120, 24)
        Me.btn_FirmUPDATE.TabIndex = 14
        Me.btn_FirmUPDATE.Text = "タブレットファーム更新"
        Me.btn_FirmUPDATE.UseVisualStyleBackColor = True
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 247)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_FirmUPDATE)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.btnWiFi)
        Me.Controls.Add(Me.btnExtend)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.LblVer)
        Me.Controls.Add(Me.btn_START)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btn_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "HDM-8000アップデートツール"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblPass As System.Windows.Forms.Label
    Friend WithEvents lblSerial As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_START As System.Windows.Forms.Button
    Friend WithEvents LblVer As System.Windows.Forms.Label
    Friend WithEvents lblLimit As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblBuyPlace As System.Windows.Forms.Label
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents btn_CHANGEUSER As System.Windows.Forms.Button
    Friend WithEvents btnExtend As System.Windows.Forms.Button
    Friend WithEvents btnWiFi As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents btn_FirmUPDATE As System.Windows.Forms.Button

End Class

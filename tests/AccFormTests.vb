Imports HDM8000
Imports Xunit

Public Class AccFormTests

    <Fact>
    Public Sub EditingARegisteredUserIsStoredAtTheServer()
        StandIn.Use()
        ' A random suffix gives each run a serial with no stored record, since registrations
        ' persist as files under the server's users folder.
        Dim serial As String = "AF-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        StandIn.Register(serial)
        StandIn.Device(serial)
        ' In this state the form opens for editing a registered user, so the agreement check box
        ' is hidden.
        gUserStatus = _USER_STATUS.NO_GET_LIMIT
        Using f As New AccForm()
            f.Show()
            ' The prefecture comes from the registered record and is shown through
            ' m04_pref.ToString.
            Assert.Equal("東京都", f.cmbPref.Text)
            Assert.False(f.cbAgree.Visible)
            ' Only the phone number changes; the other fields must come back from the server
            ' unchanged.
            f.lblTel.Text = "06-9876-5432"
            f.btn_OK.PerformClick()
            Assert.True(f.ChangedStatus)
        End Using
        Assert.Equal("06-9876-5432", gCustomerInfo.Tel)
        Dim stored As New UserInfo
        ' Reading back from the server shows the change was stored there, not only copied into
        ' gCustomerInfo.
        Assert.True(http_mod.getUserInfoData(stored))
        Assert.Equal("06-9876-5432", stored.Tel)
        Assert.Equal("13", stored.PrefCd)
        Assert.Equal("テスト商事", stored.ComName)
        ' The agreement date set at the first registration must survive the edit.
        Assert.NotEqual("", stored.M02AgreeYmd)
    End Sub

    <Fact>
    Public Sub UnregisteredSerialReadsAsNotRegistered()
        StandIn.Use()
        HDM8000Info.Serial = "NONE-" & Guid.NewGuid().ToString("N")
        ' A fresh serial has no user file, so the server answers NG and getUserInfoData returns
        ' False.
        Assert.False(http_mod.getUserInfoData(New UserInfo))
    End Sub

    <Fact>
    Public Sub InputRulesAcceptTheirFormOnly()
        ' Each rule gets one accepted value, near misses in the wrong form, and the empty string.
        Assert.True(InputCheck.CheckZenKANA("テストショウジ"))
        Assert.False(InputCheck.CheckZenKANA("ﾃｽﾄ"))
        Assert.False(InputCheck.CheckZenKANA("テスト商事"))
        Assert.False(InputCheck.CheckZenKANA(""))
        Assert.True(InputCheck.CheckHanKANA("ﾃｽﾄｼｮｳｼﾞ"))
        Assert.False(InputCheck.CheckHanKANA("テスト"))
        Assert.False(InputCheck.CheckHanKANA(""))
        Assert.True(InputCheck.CheckPOST("100-0001"))
        Assert.False(InputCheck.CheckPOST("1000001"))
        Assert.False(InputCheck.CheckPOST(""))
        Assert.True(InputCheck.CheckPhoneNumber("03-1234-5678"))
        Assert.True(InputCheck.CheckPhoneNumber("09012345678"))
        ' Five digits in the last group exceed the 3 or 4 allowed.
        Assert.False(InputCheck.CheckPhoneNumber("03-1234-56789"))
        Assert.False(InputCheck.CheckPhoneNumber(""))
        Assert.True(InputCheck.CheckMailAddress("yamada.t@example.co.jp"))
        ' Rejected because the domain has no dot.
        Assert.False(InputCheck.CheckMailAddress("yamada@example"))
        Assert.False(InputCheck.CheckMailAddress(""))
    End Sub

End Class

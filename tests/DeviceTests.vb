Imports System.IO
Imports HDM8000
Imports Xunit

Public Class DeviceTests

    ''' <summary>
    ''' Assembly.Location is a file path, so ".." climbs to its folder, and the path names the
    ''' wifissd.dat beside the executable that WifiConfig also writes.
    ''' </summary>
    Private ReadOnly BesideExe As String = Path.Combine(GetType(MainForm).Assembly.Location, "..", "wifissd.dat")

    <Fact>
    Public Sub WifiConfigShowsAndSavesTheDevicesSettings()
        Dim dev As String = StandIn.Device("WF")
        Directory.CreateDirectory(Path.Combine(dev, "wifi"))
        ' Existing settings are seeded on the device to show that the form loads them.
        File.WriteAllText(Path.Combine(dev, "wifi", "wifissd.dat"), "ssid=old-ap" & vbCrLf & "key=oldkey" & vbCrLf)
        Using f As New WifiConfig()
            f.Show()
            Assert.Equal("old-ap", f.txtSSID.Text)
            Assert.Equal("oldkey", f.txtKey.Text)
            f.txtSSID.Text = "office-ap"
            ' The space inside the key checks that the key is written untrimmed.
            f.txtKey.Text = "s3cret key"
            f.btn_OK.PerformClick()
        End Using
        Dim saved As String = "ssid=office-ap" & vbCrLf & "key=s3cret key" & vbCrLf
        Assert.Equal(saved, File.ReadAllText(Path.Combine(dev, "wifi", "wifissd.dat")))
        ' The same text must reach both the device and the copy beside the executable.
        Assert.Equal(saved, File.ReadAllText(BesideExe))
    End Sub

    <Fact>
    Public Sub WifiFileBesideTheExeGoesOnlyToADeviceWithout()
        File.WriteAllText(BesideExe, "ssid=copy" & vbCrLf)
        Dim dev As String = StandIn.Device("CW")
        ' The first call copies the file because the device lacks one.
        usb_drive.CheckWifiConfigFile()
        Assert.Equal("ssid=copy" & vbCrLf, File.ReadAllText(Path.Combine(dev, "wifi", "wifissd.dat")))

        File.WriteAllText(Path.Combine(dev, "wifi", "wifissd.dat"), "ssid=own" & vbCrLf)
        ' The second call must leave the device's own file alone.
        usb_drive.CheckWifiConfigFile()
        Assert.Equal("ssid=own" & vbCrLf, File.ReadAllText(Path.Combine(dev, "wifi", "wifissd.dat")))
    End Sub

    <Fact>
    Public Sub LicenceServerRefusesCardAndPeriod()
        StandIn.Use()
        HDM8000Info.Serial = "CARD"
        ' A new TP_LIMIT clears dates left by other tests, since checkLimitServer keeps old values
        ' for keys missing from the answer.
        gTpLimitInfo = New TP_LIMIT
        ' The server answers NG to both requests, so the card is refused and no date is set.
        Assert.False(http_mod.RegistCard("1234-5678"))
        Assert.False(http_mod.checkLimitServer())
        Assert.Equal("", gTpLimitInfo.EndDate)
    End Sub

    Private Function RunDownload(ByVal pFirm As Boolean) As DLForm
        StandIn.Use()
        ' Fetched before the form is shown because DLForm writes this global to tpconnect.txt.
        DRAVIRIA2TPCONNECT = http_mod.SERVER_TPCONNECT()
        Dim f As New DLForm(pFirm)
        f.Show()
        ' Shown is raised inside Show, so gExecute is already True while the download runs.
        Assert.True(gExecute)
        ' Waits until the completion handler enables the close button, its last step.
        StandIn.PumpUntil(Function() f.btn_CLOSE.Enabled)
        Assert.False(gExecute)
        Return f
    End Function

    <Fact>
    Public Sub UpdateExtractsIntoTheDeviceRootAndWritesTheCommandList()
        ' Deleting the log first makes the line count belong to this run alone.
        File.Delete("hdm8000_dl_log.txt")
        Dim dev As String = StandIn.Device("DL")
        Using f As DLForm = RunDownload(False)
            Assert.Equal("更新が完了しました。", f.Label2.Text)
        End Using
        ' update.txt inside hdm8000 comes from the package, which shows the package was extracted
        ' into the device root.
        Assert.True(File.Exists(Path.Combine(dev, "hdm8000", "update.txt")))
        Assert.NotEqual("", DRAVIRIA2TPCONNECT)
        Assert.Equal(DRAVIRIA2TPCONNECT, File.ReadAllText(Path.Combine(dev, "wifi", "tpconnect.txt")))
        ' Start, download done, extraction done and command list written make four lines.
        Assert.Equal(4, File.ReadAllLines("hdm8000_dl_log.txt").Length)
    End Sub

    <Fact>
    Public Sub FirmwareExtractsIntoFirm()
        Dim dev As String = StandIn.Device("FW")
        Using f As DLForm = RunDownload(True)
            Assert.Equal("更新が完了しました。", f.Label2.Text)
        End Using
        Assert.True(File.Exists(Path.Combine(dev, "firm", "tablet_firm.txt")))
        ' The firmware path does not write the command list.
        Assert.False(File.Exists(Path.Combine(dev, "wifi", "tpconnect.txt")))
    End Sub

    <Fact>
    Public Sub MissingPackageShowsTheErrorAndExtractsNothing()
        Dim dev As String = StandIn.Device("NP")
        Dim zip As String = Path.Combine(StandIn.Www, "hdm8000", "dl", "firm.zip")
        ' Moving the package away makes the server answer 404; Finally puts it back for the other
        ' tests.
        File.Move(zip, zip & ".bak")
        Try
            Using f As DLForm = RunDownload(True)
                Assert.StartsWith("エラー:", f.Label2.Text)
                Assert.Contains("404", f.Label2.Text)
            End Using
            ' The error stops the work before extraction, so the firm folder is never created.
            Assert.False(Directory.Exists(Path.Combine(dev, "firm")))
        Finally
            File.Move(zip & ".bak", zip)
        End Try
    End Sub

End Class

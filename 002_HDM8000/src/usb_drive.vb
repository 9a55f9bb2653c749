Imports System.IO
Imports System.Management

''' <summary>
''' 機器 (USB接続の HDM8000) のドライブ
''' </summary>
Module usb_drive

    ''' <summary>
    ''' USB接続のディスクのうち pass.ini を持つドライブを返す (無い、WMIが使えない: "")
    ''' </summary>
    Public Function getWMIDriveInfo() As String
        Try
            ' The chain from disk to partition to logical disk maps each USB physical drive to its
            ' drive letters.
            Dim disks As New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive WHERE InterfaceType='USB'")
            For Each disk As ManagementObject In disks.Get()
                For Each part As ManagementObject In disk.GetRelated("Win32_DiskPartition")
                    For Each logical As ManagementObject In part.GetRelated("Win32_LogicalDisk")
                        Dim drive As String = logical("Name").ToString()
                        ' Name has the form "E:" with no backslash, so the test path becomes
                        ' E:\pass.ini; the first drive that has the file wins.
                        If File.Exists(drive & "\pass.ini") Then Return drive
                    Next
                Next
            Next
        Catch ex As Exception
        End Try
        Return ""
    End Function

    Public Sub thread_GetWMI()
        ' Overwrites USB_TPBOX_DRIVE even with an empty string when no device has pass.ini, which
        ' also replaces a value from the ini.
        USB_TPBOX_DRIVE = getWMIDriveInfo()
    End Sub

    ''' <summary>
    ''' 機器に wifissd.dat が無ければ、実行ファイルと同じフォルダのものを書き込む
    ''' </summary>
    Public Sub CheckWifiConfigFile()
        Dim lstr_src As String = Path.Combine(GetAppPath(), "wifissd.dat")
        ' Returns without copying when the device already has its own file or nothing exists
        ' beside the executable.
        If File.Exists(USB_TPBOX_DRIVE & "\wifi\wifissd.dat") OrElse Not File.Exists(lstr_src) Then Return
        Directory.CreateDirectory(USB_TPBOX_DRIVE & "\wifi")
        ' Copies without overwrite; the target was checked to be absent just above.
        File.Copy(lstr_src, USB_TPBOX_DRIVE & "\wifi\wifissd.dat")
    End Sub

End Module

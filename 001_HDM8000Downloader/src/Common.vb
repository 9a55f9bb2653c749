Imports System.IO

Module Common

    ''' <summary>
    ''' ダウンロード対象の実行ファイル名
    ''' </summary>
    Public Const ExeFile As String = "HDM8000.exe"

    ''' <summary>
    ''' 起動オプション区分
    ''' </summary>
    Public Enum _BOOT_OPT
        _NORMAL_START
        _FORCE_OVERWRITE
    End Enum

    ''' <summary>
    ''' 起動オプション区分
    ''' </summary>
    Public gBoot As _BOOT_OPT

    ''' <summary>
    ''' コマンドラインオプション用
    ''' </summary>
    Public cmds() As String
    ''' <summary>
    ''' 検証モードフラグ
    ''' True: 検証テストモード
    ''' </summary>
    Public gTestFlag As Boolean

    ''' <summary>
    ''' ネットワーク接続状況区分
    ''' </summary>
    Public NetStatus As Integer
    ''' <summary>
    ''' Proxy ユーザー名
    ''' </summary>
    Public ProxyUser As String = ""
    ''' <summary>
    ''' Proxy パスワード
    ''' </summary>
    Public ProxyPass As String = ""


    ''' <summary>
    ''' 自身の格納されているパス
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetAppPath() As String

        Return System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)

    End Function

End Module

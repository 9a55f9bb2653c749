''' <summary>
''' アプリケーション全体で使用する区分・定数・グローバル変数
''' </summary>
Module GlobalModule

    ''' <summary>
    ''' ユーザー状態区分 (値の大小で判定しているため順序を変えないこと)
    ''' </summary>
    Public Enum _USER_STATUS
        ''' <summary>
        ''' Values run from -1 for no connection up to 4 for NORMAL.
        ''' </summary>
        NO_CONNECT = -1
        NO_ADD_TP = 0
        NO_REGIST_DRAVIRIA = 1
        NO_GET_LIMIT = 2
        OUT_LIMIT = 3
        NORMAL = 4
    End Enum

    ''' <summary>
    ''' 接続先環境区分
    ''' </summary>
    Public Enum _APP_ENV
        _HONBAN
        _TEST
        _DEVELOP
    End Enum

    ''' <summary>
    ''' ネットワーク接続状況区分 (HDM8000Downloader と同じ値)
    ''' </summary>
    Public Enum _NET_STAT
        ''' <summary>
        ''' Tests compare the downloader's checkWebConnect result with the plain numbers 0 and -1.
        ''' </summary>
        OK = 0
        NG_PROXY = 2
        NC = -1
    End Enum

    ''' <summary>
    ''' Each root ends with a slash because paths such as hdm8000/ are appended to it directly.
    ''' </summary>
    Public Const HonRoot As String = "http://www.download-server.example/"
    Public Const TSTRoot As String = "http://203.0.113.47/"
    Public Const DevRoot As String = "http://localhost/"

    ''' <summary>
    ''' 接続先環境
    ''' </summary>
    Public EnvSwitch As _APP_ENV = _APP_ENV._HONBAN
    Public DocRoot As String = ""

    Public gNotifyFlag As Boolean = False
    ''' <summary>
    ''' True: ダウンロード処理中
    ''' </summary>
    Public gExecute As Boolean = False
    Public gExit As Boolean = False
    ''' <summary>
    ''' Starts at the lowest state until the server has been checked.
    ''' </summary>
    Public gUserStatus As _USER_STATUS = _USER_STATUS.NO_CONNECT

    ''' <summary>
    ''' Declared without New, so these stay Nothing until assigned.
    ''' </summary>
    Public gMachineInfo As m01_machine
    Public gUserInfo As m02_user
    ''' <summary>
    ''' Created at startup, so callers can fill them without a Nothing check; gTpLimitInfo can be
    ''' replaced with a new instance to clear both dates.
    ''' </summary>
    Public gCustomerInfo As New UserInfo
    Public HDM8000Info As New HDM8K_INFO
    Public gTpLimitInfo As New TP_LIMIT

    ''' <summary>
    ''' TPBOX自動起動時のコマンドリスト (サーバーの tpconnect.txt)
    ''' </summary>
    Public DRAVIRIA2TPCONNECT As String = ""

End Module

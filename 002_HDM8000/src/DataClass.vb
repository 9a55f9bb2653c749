Imports System.Reflection
Imports System.Security.Principal

''' <summary>
''' ユーザー登録情報 (サーバーとは同名のキーでやり取りする)
''' </summary>
Public Class UserInfo
    Public SerialNo As String = ""
    Public ComName As String = ""
    Public ComKana As String = ""
    Public SecName As String = ""
    Public TantouName As String = ""
    Public TantouKana As String = ""
    Public Post As String = ""
    Public PrefCd As String = ""
    Public PrefNm As String = ""
    Public City As String = ""
    Public Tel As String = ""
    Public Fax As String = ""
    Public Mail As String = ""
    Public BuyPlace As String = ""
    ''' <summary>
    ''' 個人情報保護方針の同意日 (yyyy/MM/dd、サーバーが設定)
    ''' </summary>
    Public M02AgreeYmd As String = ""

    ''' <summary>
    ''' Copies every public field by reflection, so a field added to UserInfo is copied without
    ''' changing this method. If other is Nothing, GetValue throws.
    ''' </summary>
    Public Sub copyFrom(ByVal other As UserInfo)
        For Each f As FieldInfo In GetType(UserInfo).GetFields()
            f.SetValue(Me, f.GetValue(other))
        Next
    End Sub
End Class

''' <summary>
''' 都道府県マスタ
''' </summary>
Public Class m04_pref
    Public Id As String = ""
    Public Name As String = ""

    ''' <summary>
    ''' Returning Name lets a combo box filled with these items show the prefecture name while Id
    ''' stays on the item.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Name
    End Function
End Class

''' <summary>
''' 機器 (pass.ini) の情報
''' </summary>
Public Class HDM8K_INFO
    Public Serial As String = ""
    Public Pass As String = ""
End Class

''' <summary>
''' 使用期限
''' </summary>
Public Class TP_LIMIT
    Public StartDate As String = ""
    Public EndDate As String = ""
End Class

''' <summary>
''' Empty types; GlobalModule declares gMachineInfo and gUserInfo with them.
''' </summary>
Public Class m01_machine
End Class

Public Class m02_user
End Class

Public Class Auth_Info
    ''' <summary>
    ''' True: 実行ユーザーが Administrators に属する
    ''' </summary>
    Public ReadOnly Property Admin As Boolean
        Get
            ' Evaluated on every read, not cached; under UAC a process that is not elevated gets
            ' False even for an administrator account.
            Return New WindowsPrincipal(WindowsIdentity.GetCurrent()).IsInRole(WindowsBuiltInRole.Administrator)
        End Get
    End Property
End Class

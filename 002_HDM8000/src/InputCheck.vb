Imports System.Text.RegularExpressions

''' <summary>
''' 入力チェック (いずれも空文字は False)
''' </summary>
Module InputCheck

    ''' <summary>全角カタカナのみ</summary>
    Public Function CheckZenKANA(ByVal pStr As String) As Boolean
        ' The range covers full-width katakana and the long vowel mark ー. Kanji and half-width
        ' kana fail, so テスト商事 is rejected. Passing Nothing makes Regex.IsMatch throw.
        Return Regex.IsMatch(pStr, "^[\u30A1-\u30FC]+$")
    End Function

    ''' <summary>半角カタカナのみ</summary>
    Public Function CheckHanKANA(ByVal pStr As String) As Boolean
        ' The range runs from ｦ to ﾟ, small kana and sound marks included; full-width テスト fails.
        Return Regex.IsMatch(pStr, "^[\uFF66-\uFF9F]+$")
    End Function

    ''' <summary>郵便番号 000-0000</summary>
    Public Function CheckPOST(ByVal pStr As String) As Boolean
        Return Regex.IsMatch(pStr, "^[0-9]{3}-[0-9]{4}$")
    End Function

    ''' <summary>電話番号 (0から始まる10～11桁、ハイフン区切りも可)</summary>
    Public Function CheckPhoneNumber(ByVal pStr As String) As Boolean
        ' The first branch takes 10 or 11 digits with no hyphens. The second takes three
        ' hyphenated groups with a last group of 3 or 4 digits, so 03-1234-56789 fails.
        Return Regex.IsMatch(pStr, "^0[0-9]{9,10}$|^0[0-9]{1,4}-[0-9]{1,4}-[0-9]{3,4}$")
    End Function

    Public Function CheckMailAddress(ByVal pStr As String) As Boolean
        ' At least one dot must follow the @, so a domain without a dot is rejected.
        Return Regex.IsMatch(pStr, "^[A-Za-z0-9._%+-]+@[A-Za-z0-9-]+(\.[A-Za-z0-9-]+)+$")
    End Function

End Module

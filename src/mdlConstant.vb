Option Strict On
Option Explicit On

''' <summary>
''' Constants and enums that files of many screens name. The system modes all carry the values that
''' gSystemMode holds after login (Cログイン処理): 0 for the temporary benefit (臨時給付, optMode1 of
''' the login form), 1 for the child-rearing benefit (子育て, optMode2), as cモード.c定額/c子育て.
''' </summary>
Module mdlConstant

    ''' <summary>起動種別 of kyuufu.ini: 1 and 2 fix the login mode; any other value leaves the choice open.</summary>
    Public Enum EnumPC起動 As Integer
        取扱い設定なし = 0
    End Enum

    Public Enum EnumSystemMode As Integer
        Rinzi = 0
    End Enum

    ''' <summary>
    ''' The mode whose recipient database is DatabaseJK: Cデータベース関連定義.TableRecipient reads
    ''' mode 1 from DB_DatabaseJK.
    ''' </summary>
    Public Enum EnumSystemAllowable As Integer
        オンライン許可 = 1
    End Enum

    Public Enum SystemMode As Integer
        臨時給付 = 0
        定額給付金 = 0
        定額給付金モード = 0
        Kihon = 0
        子育て給付 = 1
        子育て応援給付事業 = 1
        子育て給付金モード = 1
    End Enum

    Public Enum SystemModes As Integer
        FixedAmountProvision = 0
        ChildRearingSupport = 1
    End Enum

    Public Enum SYSTEM_MODE As Integer
        FIXED = 0
        CHILD = 1
    End Enum

    Public Enum DATA_KIND As Integer
        CHIIKI_LIFE = 0
        KOUSEI = 1
    End Enum

    ''' <summary>定額給付辞退フラグ / 子育て給付辞退フラグ of 個人情報 (PersonDeclineCode.辞退).</summary>
    Public Enum DATA_JITAI As Integer
        辞退 = PersonDeclineCode.辞退
    End Enum

    ''' <summary>Rows of the per-mode information arrays (mInfo) of the person screen.</summary>
    Public Const gintFixed As Integer = 0
    Public Const gintChild As Integer = 1

End Module

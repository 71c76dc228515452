Option Strict On
Option Explicit On

''' <summary>審査結果コード</summary>
Public Enum InspectResultCode
    審査OK = 0

    審査NG = 1

    保留 = 3

    審査中 = 2

    不支給 = 4

    ''' <summary>
    ''' None and Fault take the Integer extremes, clear of every real code; members are set
    ''' explicitly, so their order does not matter.
    ''' </summary>
    None = Integer.MinValue

    Fault = Integer.MaxValue

End Enum

''' <summary>辞退コード</summary>
Public Enum PersonDeclineCode
    未設定 = 0

    辞退 = 1

    不支給 = 9

    None = Integer.MinValue

    Fault = Integer.MaxValue
End Enum

''' <summary>進捗コード</summary>
Public Enum ProgressCode

    未発送P = 0

    発送P = 1

    返戻P = 2

    再発送P = 3

    受付P = 4

    審査P = 5

    口座登録P = 6

    データ作成P = 7

    振込P = 8

    辞退P = 9

    返金対象P = 10


    返金口座登録P = 16

    返金データ作成P = 17

    返金済P = 18

    保留P = 90

    None = Integer.MinValue

    Fault = Integer.MaxValue

    ''' <summary>
    ''' Integer.MaxValue - 1, one below Fault, so it clashes with neither a real code nor the
    ''' sentinels.
    ''' </summary>
    ResultRescission = 2147483646

    ''' <summary>
    ''' Bounds used by frm個別受付 (DoSearch_SetControl): 受付 may be set from 審査001 to 振込001
    ''' (発送P to 口座登録P) and undone below 発送001 (受付P), as its derived screens check.
    ''' </summary>
    審査001 = 発送P

    振込001 = 口座登録P

    発送001 = 受付P

    ''' <summary>
    ''' Other names screens give the same codes. 審査済P, 審査中P and 完了 are the inspection step
    ''' (the 審査中 result is a 審査P state with 審査結果 審査中). 拡張..住行確P are the refund steps,
    ''' which count as accepted, all of them above 不支給 (辞退P).
    ''' </summary>
    審査済P = 審査P
    審査中P = 審査P
    完了 = 審査P
    拡張 = 返金対象P
    住行確P = 返金済P
    不支給 = 辞退P

End Enum

''' <summary>支払方法（振込状況登録時）</summary>
Public Enum TransferResultCode
    振込OK = 0

    振込NG = 1

    None = Integer.MinValue

    Fault = Integer.MaxValue

End Enum

''' <summary>代理申請コード</summary>
Public Enum DeputyApplyCode
    未設定 = 0

    臨給 = 1

    子育 = 2

    臨給子育 = 3

    None = Integer.MinValue

    Fault = Integer.MaxValue


End Enum

''' <summary>施設入所の有無</summary>
Public Enum HomeFlag
    ''' <summary>
    ''' None is 0, the default of an unassigned HomeFlag.
    ''' </summary>
    None = 0

    施設入所児童 = 1

    措置入所 = 2

    契約入所 = 3

End Enum

Public Enum DVFlag
    None = 0

    支援対象者 = 1

    避難してきた方 = 2

    市外へ避難した方 = 3

End Enum

' Keeps the person table (個人情報) in the recipient database in step with imported resident data, and
' reads it back for screens and benefit processing. Registration goes through 選挙人台帳登録. It adjusts
' the record in adjustSetData and checks whether the 個人番号 already exists. It then either compares
' and stamps the changed fields before an UPDATE, or builds an INSERT; both SQL builders write
' only fields that are not Nothing. The search methods and 給付対象世帯情報抽出 leave their result open in
' the inherited mobjRecordSet, and the caller then calls 台帳検索データ取得 or 給付対象世帯情報取得 repeatedly until
' it returns True. 台帳データ存在チェック and 台帳データ項目別桁数取得 reuse and clear that same recordset, so calling
' them in the middle of such a read loop discards the open result.
Imports ADODB
Public Class C選挙人台帳管理
    Inherits C管理ベース

    ''' <summary>
    ''' When concatenated into the WHERE clauses of 台帳データ検索_種別指定, 台帳データ検索_個人番号指定 and 台帳データ検索, this
    ''' is read as its number (-1, 0 or 1), so it must be set before those calls.
    ''' </summary>
    Friend 国籍区分 As 国籍区分enum '//対象者の国籍区分(実行時にセットする)

    ''' <summary>
    ''' Each search and the length query reset this, then append one line with the current time
    ''' before the query and one after it; callers read it afterwards to see how long the query
    ''' took.
    ''' </summary>
    Friend mstr処理時間 As String = "" '//パフォーマンス測定用

    Private mDebug As Boolean = False

#Region "定数宣言"
    Private Const 受給者ＤＢ表示名 As String = "受給者ＤＢ"

    Friend Const 登録区分_定時登録 As String = "1"
    Friend Const 登録区分_選挙時登録 As String = "2"
    Friend Const 登録区分_補正登録 As String = "3"
    '--------------------------------------
    '項目定義 
    '--------------------------------------
    Public Const 個人番号 As String = "001"                          '1
    ''' <summary>
    ''' These three-digit strings are the item codes matched against st異動事由情報.取り込み項目コード in 異動判定, and
    ''' passed as str列ID to 台帳データ項目別桁数取得.
    ''' </summary>
    Public Const 国籍区分CD As String = "002"
    Public Const 漢字氏名 As String = "011"                          '2
    Public Const カナ氏名 As String = "012"                          '3
    Public Const 性別 As String = "013"                              '4
    Public Const 生年月日 As String = "014"                          '5
    Public Const 現住所自治体コード As String = "101"                '6
    Public Const 現住所住所コード As String = "102"                  '7
    Public Const 現住所郵便番号 As String = "103"                    '8
    Public Const 現住所１ As String = "104"                          '9
    Public Const 現住所２ As String = "105"                          '10
    Public Const 世帯コード As String = "106"                        '11
    Public Const 続柄コード As String = "107"                        '12
    Public Const 続柄名 As String = "108"                            '13
    Public Const 住民日 As String = "201"                             '14
    Public Const 住民届出日 As String = "202"                         '15
    ''' <summary>
    ''' 異動判定 builds its key from the first two characters of 住定事由_回復 plus the incoming reason code,
    ''' so this group must keep its common "30" prefix. For example, a 住定事由コード of "2" gives "30"
    ''' &amp; "2" = "302", the 住定事由_転居 code. 最小 and 最大 bound the group's range.
    ''' </summary>
    Public Const 住定事由_回復 As String = "301"                      '16
    Public Const 住定事由_転居 As String = "302"                      '16
    Public Const 住定事由_最小 As String = "301"                      '16
    Public Const 住定事由_最大 As String = "302"                      '16
    Public Const 住定日 As String = "203"                             '17
    Public Const 住定届出日 As String = "204"                         '18
    ''' <summary>
    ''' Same scheme as the 住定事由 group, with the prefix "40": a 消除事由コード of "3" gives "403", the 職権消除
    ''' code.
    ''' </summary>
    Public Const 消除事由_死亡 As String = "401"                      '19
    Public Const 消除事由_転出 As String = "402"                      '19
    Public Const 消除事由_職権消除 As String = "403"                  '19
    Public Const 消除事由_最小 As String = "401"                      '19
    Public Const 消除事由_最大 As String = "403"                      '19
    Public Const 消除日 As String = "501"                              '20
    Public Const 消除届出日 As String = "502"                          '21
    Public Const 異動先自治体コード As String = "601"               '22
    Public Const 異動先住所コード As String = "602"               '23
    Public Const 異動先郵便番号 As String = "603"                '24
    Public Const 異動先住所１ As String = "604"                         '25
    Public Const 異動先住所２ As String = "605"                           '26
    Public Const 送付先住所コード As String = "701"               '28
    Public Const 送付先自治体コード As String = "702"               '29
    Public Const 送付先郵便番号 As String = "703"                      '30
    Public Const 送付先住所１ As String = "704"                       '31
    Public Const 送付先住所２ As String = "705"                       '32
    Public Const 送付先宛名 As String = "706"                        '224
    Public Const バーコード As String = "801"                       '33
    Public Const 子育てバーコード As String = "811"                '33
    Public Const 申請書画像ファイル名 As String = "821"
    Public Const 申請書画像パス As String = "822"                  '住民データ引継ふぁいるのうち申請書画像パス名のコード

    Public Const 定額給付額区分 As String = "901"
    Public Const 臨時給付返金フラグ As String = "902"
    Public Const 臨時給付返金日 As String = "903"
    Public Const 臨時給付判定履歴 As String = "904"
    Public Const 定額給付リスト区分 As String = "905"
    Public Const 子育て給付金フラグ As String = "911"
    Public Const 子育て給付返金フラグ As String = "912"
    Public Const 子育て給付返金日 As String = "913"
    Public Const 子育て給付判定履歴 As String = "914"
    Public Const 成年被後見人フラグ As String = "921"
    Public Const ＤＶフラグ As String = "931"
    Public Const 扶養主フラグ As String = "941"
    Public Const 受給者フラグ As String = "942"
    Public Const 通称名漢字 As String = "951"
    Public Const 在留資格 As String = "952"
    Public Const 在留始期 As String = "953"
    Public Const 在留終期 As String = "954"

    Public Const 加算項目 As String = "C"
    Public Const 独自追加項目 As Char = "H"c

#End Region

#Region "台帳登録"
    ''' <summary>
    ''' Registers one person. When bln異動データ is True, the 個人番号 must already be in the table, and its
    ''' row is compared with the incoming record and updated. When it is False, the 個人番号 must be
    ''' absent, and the record is inserted. A violation of either rule sets bln論理エラー, writes the
    ''' message to mstrエラー内容 and returns False. A failed query returns False and leaves bln論理エラー
    ''' untouched. The Do ... Loop runs once and serves only as a block that Exit Do can leave.
    ''' </summary>
    Friend Function 選挙人台帳登録(
                            ByVal obj選挙人台帳 As st選挙人台帳,
                            ByVal bln異動データ As Boolean,
                            ByVal obj異動事由情報() As st異動事由情報,
                            ByRef bln論理エラー As Boolean,
                            ByRef str動作自治体名 As String
                            ) As Boolean

        Dim blnANS As Boolean = True
        Dim bln登録済 As Boolean = False
        Dim bln異動事由データ As Boolean = bln異動データ
        ' Starts as an all-default structure. It is filled from the stored row only on the
        ' change-data path, where 台帳データ存在チェック is asked to load it.
        Dim obj挙人台帳_登録済 As st選挙人台帳 = Nothing
        adjustSetData(obj選挙人台帳, str動作自治体名)

        Do
            ' With this flag set, the 定額給付額区分 getter returns the stored value even when it is
            ' Nothing, instead of substituting "0".
            obj挙人台帳_登録済.デフォルト未設定 = True
            ' bln異動事由データ doubles as the switch that loads the row. An insert only needs to know
            ' whether the key exists; a change needs the stored values for comparison.
            blnANS = 台帳データ存在チェック(obj選挙人台帳, bln登録済, bln異動事由データ, obj挙人台帳_登録済)

            If blnANS = False Then Exit Do

            If bln異動データ Then
                If bln登録済 Then
                    ' Without this line, an incoming record lacking 定額給付額区分 would report "0",
                    ' count as a change against any other stored value and overwrite it. With it,
                    ' the value stays Nothing and is skipped by both 異動判定 and the UPDATE builder.
                    obj選挙人台帳.デフォルト未設定 = True
                    台帳データ異動情報設定(obj選挙人台帳, obj挙人台帳_登録済, obj異動事由情報)
                    ' An empty first argument makes the WHERE use the record's own 個人番号. The
                    ' UPDATE runs whether or not 台帳データ異動情報設定 found a change; when nothing changed,
                    ' 修正日 and 修正理由 keep whatever the incoming record carried.
                    blnANS = 台帳データ更新実行("", obj選挙人台帳)
                Else
                    mstrエラー内容 = "異動データの個人番号[" & obj選挙人台帳.個人番号 & "]のデータが受給者ＤＢに登録されていません。"
                    bln論理エラー = True
                    blnANS = False
                    Exit Do
                End If
            Else
                ' On the insert path デフォルト未設定 stays False, so a record without 定額給付額区分 is inserted
                ' with "0".
                If bln登録済 = False Then
                    blnANS = 台帳データ登録実行(obj選挙人台帳)
                Else
                    mstrエラー内容 = "個人番号[" & obj選挙人台帳.個人番号 & "]のデータが受給者ＤＢに登録済みです。"
                    bln論理エラー = True
                    blnANS = False
                    Exit Do
                End If
            End If

            Exit Do
        Loop

        Return blnANS

    End Function

    ''' <summary>
    ''' Walks the compared fields in a fixed order; 異動判定 sets one shared change flag and keeps the
    ''' best-priority reason code found so far. If anything changed, 修正日 becomes today and 修正理由
    ''' becomes the chosen reason (only when one was found), both written into obj挙人台帳 for the
    ''' following UPDATE. Only the fields passed below take part, so a column counts as a change
    ''' only after a call for it is added here. Returns True when at least one compared field
    ''' differs.
    ''' </summary>
    Private Function 台帳データ異動情報設定(ByRef obj挙人台帳 As st選挙人台帳, ByRef obj挙人台帳_登録済 As st選挙人台帳, obj異動事由情報() As st異動事由情報) As Boolean

        Dim blnデータ変更 As Boolean = False
        Dim str異動事由コード As String
        Dim str優先順位 As String = ""
        ' Both strings start empty, meaning no reason has been chosen yet; 異動判定 treats an empty
        ' priority as "take the first reason found".
        str異動事由コード = ""
        異動判定(世帯コード, obj挙人台帳_登録済.世帯コード, obj挙人台帳.世帯コード, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(バーコード, obj挙人台帳_登録済.バーコード, obj挙人台帳.バーコード, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(漢字氏名, obj挙人台帳_登録済.漢字氏名, obj挙人台帳.漢字氏名, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(カナ氏名, obj挙人台帳_登録済.カナ氏名, obj挙人台帳.カナ氏名, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(性別, obj挙人台帳_登録済.性別, obj挙人台帳.性別, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(生年月日, obj挙人台帳_登録済.生年月日, obj挙人台帳.生年月日, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(続柄コード, obj挙人台帳_登録済.続柄コード, obj挙人台帳.続柄コード, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(続柄名, obj挙人台帳_登録済.続柄名, obj挙人台帳.続柄名, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(現住所自治体コード, obj挙人台帳_登録済.現住所自治体コード, obj挙人台帳.現住所自治体コード, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(現住所住所コード, obj挙人台帳_登録済.現住所住所コード, obj挙人台帳.現住所住所コード, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(現住所郵便番号, obj挙人台帳_登録済.現住所郵便番号, obj挙人台帳.現住所郵便番号, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(現住所１, obj挙人台帳_登録済.現住所１, obj挙人台帳.現住所１, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(現住所２, obj挙人台帳_登録済.現住所２, obj挙人台帳.現住所２, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(住民日, obj挙人台帳_登録済.住民日, obj挙人台帳.住民日, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(住民届出日, obj挙人台帳_登録済.住民届出日, obj挙人台帳.住民届出日, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        ' The item code of a residence reason depends on the value itself: an incoming code "1"
        ' gives the key "301" (住定事由_回復), and "2" gives "302". When the incoming code is Nothing
        ' the key is just "30", but 異動判定 skips Nothing values before the key is used.
        Dim strKey As String = Left(住定事由_回復, 2) + obj挙人台帳.住定事由コード
        異動判定(strKey, obj挙人台帳_登録済.住定事由コード, obj挙人台帳.住定事由コード, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(住定日, obj挙人台帳_登録済.住定日, obj挙人台帳.住定日, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(住定届出日, obj挙人台帳_登録済.住定届出日, obj挙人台帳.住定届出日, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        ' Same construction for removal reasons: "40" plus an incoming "1" gives "401" (消除事由_死亡).
        Dim strKey2 As String = Left(消除事由_死亡, 2) + obj挙人台帳.消除事由コード
        異動判定(strKey2, obj挙人台帳_登録済.消除事由コード, obj挙人台帳.消除事由コード, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(消除日, obj挙人台帳_登録済.消除日, obj挙人台帳.消除日, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(消除届出日, obj挙人台帳_登録済.消除届出日, obj挙人台帳.消除届出日, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(異動先自治体コード, obj挙人台帳_登録済.異動先自治体コード, obj挙人台帳.異動先自治体コード, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(異動先住所コード, obj挙人台帳_登録済.異動先住所コード, obj挙人台帳.異動先住所コード, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(異動先郵便番号, obj挙人台帳_登録済.異動先郵便番号, obj挙人台帳.異動先郵便番号, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(異動先住所１, obj挙人台帳_登録済.異動先住所１, obj挙人台帳.異動先住所１, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(異動先住所２, obj挙人台帳_登録済.異動先住所２, obj挙人台帳.異動先住所２, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(送付先自治体コード, obj挙人台帳_登録済.送付先自治体コード, obj挙人台帳.送付先自治体コード, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(送付先住所コード, obj挙人台帳_登録済.送付先住所コード, obj挙人台帳.送付先住所コード, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(送付先郵便番号, obj挙人台帳_登録済.送付先郵便番号, obj挙人台帳.送付先郵便番号, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(送付先住所１, obj挙人台帳_登録済.送付先住所１, obj挙人台帳.送付先住所１, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(送付先住所２, obj挙人台帳_登録済.送付先住所２, obj挙人台帳.送付先住所２, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(通称名漢字, obj挙人台帳_登録済.通称名漢字, obj挙人台帳.通称名漢字, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(在留資格, obj挙人台帳_登録済.在留資格, obj挙人台帳.在留資格, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(在留始期, obj挙人台帳_登録済.在留始期, obj挙人台帳.在留始期, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(在留終期, obj挙人台帳_登録済.在留終期, obj挙人台帳.在留終期, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(定額給付額区分, obj挙人台帳_登録済.定額給付額区分, obj挙人台帳.定額給付額区分, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)
        異動判定(送付先宛名, obj挙人台帳_登録済.送付先宛名, obj挙人台帳.送付先宛名, obj異動事由情報, str異動事由コード, str優先順位, blnデータ変更)

        ' 異動判定 only ever sets blnデータ変更 and never clears it, so it is True when any one field
        ' differed.
        If blnデータ変更 Then
            If (str異動事由コード <> "") Then
                obj挙人台帳.修正理由 = str異動事由コード
            End If
            ' Stamped only when something changed; C日付.西暦変換 is given today's date and the pattern
            ' yyyy/MM/dd.
            obj挙人台帳.修正日 = C日付.西暦変換(Today, "yyyy/MM/dd")
        End If

        Return blnデータ変更

    End Function

    ''' <summary>
    ''' Compares one field. A Nothing incoming value means the import did not carry that field, so
    ''' nothing happens. Any other difference, including an empty string against a stored value,
    ''' sets blnデータ変更, and the reason table is then scanned for the first entry with this item code.
    ''' A reason code of "0" contributes nothing. Otherwise the entry's reason replaces the current
    ''' one when no priority is held yet or its priority string sorts lower; for example, a current
    ''' priority "3" and an entry priority "1" means the entry wins. Priorities are compared as
    ''' strings, not numbers. The return value is the accumulated flag, not just this field's
    ''' result.
    ''' </summary>
    Private Function 異動判定(str取り込み項目コード As String,
                             str登録済みデータ As String,
                             str異動データ As String,
                             obj異動事由情報() As st異動事由情報,
                             ByRef str異動事由コード As String,
                             ByRef str優先順位 As String,
                             ByRef blnデータ変更 As Boolean) As Boolean

        ' The empty branch is deliberate: Nothing marks an absent field and must not count as a
        ' change.
        If IsNothing(str異動データ) Then
        ElseIf str登録済みデータ <> str異動データ Then
            blnデータ変更 = True
            For i As Integer = 0 To obj異動事由情報.Length - 1
                With obj異動事由情報(i)
                    If .取り込み項目コード = str取り込み項目コード Then
                        ' Only the first matching entry is consulted; a "0" reason ends the search
                        ' without touching the current choice.
                        If .異動事由コード = "0" Then
                            Exit For
                        End If

                        If (str優先順位 = "") OrElse (.優先順位 < str優先順位) Then
                            str異動事由コード = .異動事由コード
                            str優先順位 = .優先順位
                        End If
                        Exit For
                    End If
                End With
            Next
        End If
        Return blnデータ変更

    End Function

#End Region


    ''' <summary>
    ''' With no 個人番号, the statement has no WHERE and removes every row of the table; with one, it
    ''' removes only that person's row.
    ''' </summary>
    Friend Function 選挙人台帳削除(Optional str個人番号 As String = "") As Boolean

        Dim strSQL As String = "DELETE FROM "
        strSQL &= gobjDBRelate.TableRecipient("個人情報")
        If Not String.IsNullOrEmpty(str個人番号) Then
            strSQL += " WHERE [個人番号]=" & SqlNumeric(str個人番号)
        End If
        strSQL += ";"

        Return SQL実行(strSQL.ToString, 30)

    End Function

    ''' <summary>
    ''' Plain update, with no existence check, no comparison and no 修正日 stamping. デフォルト未設定 is set so
    ''' that Nothing fields, 定額給付額区分 included, leave the stored columns as they are. 修正日 and 修正理由
    ''' are written only if the caller filled them.
    ''' </summary>
    Friend Function 選挙人台帳更新(obj選挙人台帳 As st選挙人台帳, ByRef str動作自治体名 As String) As Boolean

        Dim blnANS As Boolean = True
        adjustSetData(obj選挙人台帳, str動作自治体名)
        obj選挙人台帳.デフォルト未設定 = True
        blnANS = 台帳データ更新実行("", obj選挙人台帳)

        Return blnANS

    End Function

    ''' <summary>
    ''' Inserts with 補正登録フラグ set to "1" through Is補正登録. No existence check is made here, so a 個人番号
    ''' already in the table goes to the INSERT as it is.
    ''' </summary>
    Friend Function 選挙人台帳補正登録(ByRef obj選挙人台帳 As st選挙人台帳, ByRef str動作自治体名 As String) As Boolean

        Dim blnANS As Boolean = True
        adjustSetData(obj選挙人台帳, str動作自治体名)
        obj選挙人台帳.Is補正登録 = True
        blnANS = 台帳データ登録実行(obj選挙人台帳)

        Return blnANS

    End Function


    ''' <summary>
    ''' Runs SELECT TOP 1 against the table, selecting only a constant when the row itself is not
    ''' wanted. The return value is whether the query itself succeeded. bln有無 reports whether a row
    ''' was found, and obj選挙人台帳_登録済 is filled only when both blnデータ取得 and bln有無 are True. A Nothing
    ''' 個人番号 drops the WHERE, so the check becomes "does the table hold any row".
    ''' </summary>
    Private Function 台帳データ存在チェック(obj選挙人台帳 As st選挙人台帳, ByRef bln有無 As Boolean, _
                                             blnデータ取得 As Boolean, ByRef obj選挙人台帳_登録済 As st選挙人台帳) As Boolean

        Dim blnANS As Boolean = False
        Dim strSQL As String = ""

        strSQL &= "SELECT TOP 1  "
        If Not blnデータ取得 Then
            strSQL &= " 1 "
        Else
            strSQL &= " * "
        End If
        strSQL &= " FROM " & gobjDBRelate.TableRecipient("個人情報")

        If Not IsNothing(obj選挙人台帳.個人番号) Then
            strSQL &= " WHERE 個人番号 = " & SqlNumeric(obj選挙人台帳.個人番号)
        End If

        ' Uses the shared mobjRecordSet and closes and clears it below, so any result left open by
        ' an earlier search is lost.
        blnANS = データ抽出(strSQL, mobjRecordSet, 30)
        If blnANS Then
            With mobjRecordSet
                ' EOF right after the query means no matching row.
                bln有無 = Not (.EOF)
                If bln有無 Then
                    If blnデータ取得 Then
                        台帳データ設定(mobjRecordSet, obj選挙人台帳_登録済)
                    End If
                End If
                .Close()
            End With
        End If
        ' Cleared when the query failed too, so no earlier recordset survives this check.
        mobjRecordSet = Nothing


        Return blnANS

    End Function

    ''' <summary>
    ''' Passes a default structure whose 個人番号 is Nothing, so this reports whether the table contains
    ''' any row at all.
    ''' </summary>
    Friend Function 名簿閲覧ＤＢ台帳データ存在チェック(ByRef blnデータ有無 As Boolean) As Boolean

        Dim blnANS As Boolean
        blnANS = 台帳データ存在チェック(Nothing, blnデータ有無, False, Nothing)

        Return blnANS

    End Function


    ''' <summary>
    ''' Builds an UPDATE whose SET list holds only the fields that are not Nothing, with the same
    ''' numeric and Unicode choices as the INSERT builder. 個人番号 appears only in the WHERE. Returns
    ''' True without running any SQL when no data column was supplied.
    ''' </summary>
    Private Function 台帳データ更新実行(str個人番号 As String, obj挙人台帳 As st選挙人台帳) As Boolean

        Dim blnANS As Boolean = True
        Dim strSQL As String = ""
        Dim strSET As New System.Text.StringBuilder
        Dim strWHERE As New System.Text.StringBuilder
        Dim blnSET無し As Boolean = False

        更新SQL編集(strSET, "国籍区分", obj挙人台帳.国籍区分, True)
        更新SQL編集(strSET, "世帯コード", obj挙人台帳.世帯コード, True)
        更新SQL編集(strSET, "バーコード", obj挙人台帳.バーコード)
        更新SQL編集(strSET, "漢字氏名", obj挙人台帳.漢字氏名, , True)
        更新SQL編集(strSET, "カナ氏名", obj挙人台帳.カナ氏名)
        更新SQL編集(strSET, "清音カナ氏名", 清音処理(obj挙人台帳.カナ氏名))
        更新SQL編集(strSET, "性別", obj挙人台帳.性別)
        更新SQL編集(strSET, "生年月日", obj挙人台帳.生年月日)
        更新SQL編集(strSET, "続柄コード", obj挙人台帳.続柄コード)
        更新SQL編集(strSET, "続柄名", obj挙人台帳.続柄名)
        更新SQL編集(strSET, "現住所自治体コード", obj挙人台帳.現住所自治体コード)
        更新SQL編集(strSET, "現住所住所コード", obj挙人台帳.現住所住所コード)
        更新SQL編集(strSET, "現住所郵便番号", obj挙人台帳.現住所郵便番号)
        更新SQL編集(strSET, "現住所１", obj挙人台帳.現住所１, , True)
        更新SQL編集(strSET, "現住所２", obj挙人台帳.現住所２, , True)
        更新SQL編集(strSET, "住民日", obj挙人台帳.住民日)
        更新SQL編集(strSET, "住民届出日", obj挙人台帳.住民届出日)
        更新SQL編集(strSET, "住定事由コード", obj挙人台帳.住定事由コード)
        更新SQL編集(strSET, "住定日", obj挙人台帳.住定日)
        更新SQL編集(strSET, "住定届出日", obj挙人台帳.住定届出日)
        更新SQL編集(strSET, "消除事由コード", obj挙人台帳.消除事由コード)
        更新SQL編集(strSET, "消除日", obj挙人台帳.消除日)
        更新SQL編集(strSET, "消除届出日", obj挙人台帳.消除届出日)
        更新SQL編集(strSET, "異動先自治体コード", obj挙人台帳.異動先自治体コード)
        更新SQL編集(strSET, "異動先住所コード", obj挙人台帳.異動先住所コード)
        更新SQL編集(strSET, "異動先郵便番号", obj挙人台帳.異動先郵便番号)
        更新SQL編集(strSET, "異動先住所１", obj挙人台帳.異動先住所１, , True)
        更新SQL編集(strSET, "異動先住所２", obj挙人台帳.異動先住所２, , True)
        更新SQL編集(strSET, "送付先自治体コード", obj挙人台帳.送付先自治体コード)
        更新SQL編集(strSET, "送付先住所コード", obj挙人台帳.送付先住所コード)
        更新SQL編集(strSET, "送付先郵便番号", obj挙人台帳.送付先郵便番号)
        更新SQL編集(strSET, "送付先住所１", obj挙人台帳.送付先住所１, , True)
        更新SQL編集(strSET, "送付先住所２", obj挙人台帳.送付先住所２, , True)
        更新SQL編集(strSET, "送付先宛名", obj挙人台帳.送付先宛名, , True)
        更新SQL編集(strSET, "通称名漢字", obj挙人台帳.通称名漢字, , True)
        更新SQL編集(strSET, "在留資格", obj挙人台帳.在留資格)
        更新SQL編集(strSET, "在留始期", obj挙人台帳.在留始期)
        更新SQL編集(strSET, "在留終期", obj挙人台帳.在留終期)
        更新SQL編集(strSET, "定額給付額区分", obj挙人台帳.定額給付額区分)
        更新SQL編集(strSET, "定額給付リスト区分", obj挙人台帳.定額給付リスト区分)
        更新SQL編集(strSET, "定額給付辞退フラグ", obj挙人台帳.定額給付辞退フラグ)
        更新SQL編集(strSET, "定額給付辞退日", obj挙人台帳.定額給付辞退日)
        更新SQL編集(strSET, "子育て給付金フラグ", obj挙人台帳.子育て給付金フラグ)
        更新SQL編集(strSET, "子育て給付辞退フラグ", obj挙人台帳.子育て給付辞退フラグ)
        更新SQL編集(strSET, "子育て給付辞退日", obj挙人台帳.子育て給付辞退日)
        更新SQL編集(strSET, "子育てバーコード", obj挙人台帳.子育てバーコード)
        更新SQL編集(strSET, "ＤＶフラグ", obj挙人台帳.ＤＶフラグ)
        更新SQL編集(strSET, "その他申請", obj挙人台帳.その他申請フラグ)
        更新SQL編集(strSET, "その他申請子育て", obj挙人台帳.その他申請子育てフラグ)
        更新SQL編集(strSET, "電話番号", obj挙人台帳.電話番号)

        If obj挙人台帳.加算項目 IsNot Nothing Then
            For i As Integer = 0 To obj挙人台帳.加算項目.Length - 1
                更新SQL編集(strSET, "加算項目" & StrConv((i + 1).ToString.PadLeft(2, "0"c), VbStrConv.Wide, 0), obj挙人台帳.加算項目(i))
            Next
        End If

        If obj挙人台帳.独自追加項目 IsNot Nothing Then
            Dim strKey As String
            Dim InfoData As Info独自追加項目
            ' Each Hashtable key is used directly as the column name, and its Info独自追加項目 decides
            ' numeric or string formatting.
            For Each strKey In obj挙人台帳.独自追加項目.Keys
                InfoData = CType(obj挙人台帳.独自追加項目(strKey), Info独自追加項目)
                更新SQL編集(strSET, strKey, InfoData.str取込値, InfoData.Is数値, InfoData.Isユニコード文字列)
            Next
        End If

        ' Measured before 修正日 and 修正理由 are added, so a record carrying only those two stamps does
        ' not cause an UPDATE.
        blnSET無し = (strSET.Length = 0)
        更新SQL編集(strSET, "修正日", obj挙人台帳.修正日)
        更新SQL編集(strSET, "修正理由", obj挙人台帳.修正理由)

        ' A non-empty str個人番号 lets a caller target a row other than the one named in the record;
        ' every caller in this class passes "".
        If str個人番号.Length = 0 Then
            strWHERE.Append(" 個人番号 = " & SqlNumeric(obj挙人台帳.個人番号))
        Else
            strWHERE.Append(" 個人番号 = " & SqlNumeric(str個人番号))
        End If

        ' Nothing to change counts as success.
        If blnSET無し Then
            blnANS = True
        Else
            ' 受給者ＤＢ物理名 supplies the database.dbo. prefix in front of the table name.
            strSQL = "UPDATE " & 受給者ＤＢ物理名 & "個人情報 SET " & strSET.ToString & " WHERE" & strWHERE.ToString
            blnANS = SQL実行(strSQL, 30)
        End If
        Return blnANS

    End Function

    ''' <summary>
    ''' Produces the 清音カナ氏名 value used for sorting in 台帳データ検索_複数条件. Half-width voiced and
    ''' semi-voiced marks are removed, and half-width small kana become their full-size forms. For
    ''' example, "ｶﾞｯｺｳ" loses ﾞ to become "ｶｯｺｳ", then ｯ becomes ﾂ, giving "ｶﾂｺｳ". Full-width kana
    ''' are unchanged, and Nothing stays Nothing, so the SQL builders skip the column.
    ''' </summary>
    Private Function 清音処理(str文字列 As String) As String

        Dim strANS As String = str文字列

        If Not IsNothing(strANS) Then
            strANS = strANS.Replace("ﾞ", "")
            strANS = strANS.Replace("ﾟ", "")
            strANS = strANS.Replace("ｧ", "ｱ")
            strANS = strANS.Replace("ｨ", "ｲ")
            strANS = strANS.Replace("ｩ", "ｳ")
            strANS = strANS.Replace("ｪ", "ｴ")
            strANS = strANS.Replace("ｫ", "ｵ")
            strANS = strANS.Replace("ｯ", "ﾂ")

            strANS = strANS.Replace("ｬ", "ﾔ")
            strANS = strANS.Replace("ｭ", "ﾕ")
            strANS = strANS.Replace("ｮ", "ﾖ")
        End If

        Return strANS

    End Function


    ''' <summary>
    ''' Appends "column = value" to the SET list, with a comma before every item but the first. A
    ''' Nothing value is skipped entirely, while an empty string is still written, formatted by
    ''' SqlSpaceToNULL. Numeric columns go through SqlNumeric instead, and the Unicode flag is
    ''' passed on to SqlSpaceToNULL.
    ''' </summary>
    Private Sub 更新SQL編集(ByRef strSet As System.Text.StringBuilder, str列名 As String, str更新データ As String, _
                            Optional bln数値型 As Boolean = False, Optional blnユニコード文字 As Boolean = False)
        If Not IsNothing(str更新データ) Then
            With strSet
                .Append(IIf(strSet.Length = 0, "", ","))
                .Append(str列名 & " = ")
                If bln数値型 Then
                    .Append(SqlNumeric(str更新データ))
                Else
                    .Append(SqlSpaceToNULL(str更新データ, blnユニコード文字))
                End If
            End With
        End If

    End Sub


    ''' <summary>
    ''' Builds one INSERT naming only the columns whose value is not Nothing, so omitted columns get
    ''' whatever the table supplies for them. Unlike the UPDATE, 個人番号, 補正登録フラグ, 修正日 and 修正理由 go into
    ''' the same lists as the data columns.
    ''' </summary>
    Private Function 台帳データ登録実行(obj選挙人台帳 As st選挙人台帳) As Boolean

        Dim blnANS As Boolean = True
        Dim strSQL As String = ""
        Dim strFIELDS As New System.Text.StringBuilder
        Dim strVALUES As New System.Text.StringBuilder

        登録SQL編集(strFIELDS, strVALUES, "個人番号", obj選挙人台帳.個人番号, True)
        登録SQL編集(strFIELDS, strVALUES, "国籍区分", obj選挙人台帳.国籍区分, True)
        登録SQL編集(strFIELDS, strVALUES, "世帯コード", obj選挙人台帳.世帯コード, True)
        登録SQL編集(strFIELDS, strVALUES, "バーコード", obj選挙人台帳.バーコード)
        登録SQL編集(strFIELDS, strVALUES, "漢字氏名", obj選挙人台帳.漢字氏名, , True)
        登録SQL編集(strFIELDS, strVALUES, "カナ氏名", obj選挙人台帳.カナ氏名)
        登録SQL編集(strFIELDS, strVALUES, "清音カナ氏名", 清音処理(obj選挙人台帳.カナ氏名))
        登録SQL編集(strFIELDS, strVALUES, "性別", obj選挙人台帳.性別)
        登録SQL編集(strFIELDS, strVALUES, "生年月日", obj選挙人台帳.生年月日)
        登録SQL編集(strFIELDS, strVALUES, "続柄コード", obj選挙人台帳.続柄コード)
        登録SQL編集(strFIELDS, strVALUES, "続柄名", obj選挙人台帳.続柄名)
        登録SQL編集(strFIELDS, strVALUES, "現住所自治体コード", obj選挙人台帳.現住所自治体コード)
        登録SQL編集(strFIELDS, strVALUES, "現住所住所コード", obj選挙人台帳.現住所住所コード)
        登録SQL編集(strFIELDS, strVALUES, "現住所郵便番号", obj選挙人台帳.現住所郵便番号)
        登録SQL編集(strFIELDS, strVALUES, "現住所１", obj選挙人台帳.現住所１, , True)
        登録SQL編集(strFIELDS, strVALUES, "現住所２", obj選挙人台帳.現住所２, , True)
        登録SQL編集(strFIELDS, strVALUES, "住民日", obj選挙人台帳.住民日)
        登録SQL編集(strFIELDS, strVALUES, "住民届出日", obj選挙人台帳.住民届出日)
        登録SQL編集(strFIELDS, strVALUES, "住定事由コード", obj選挙人台帳.住定事由コード)
        登録SQL編集(strFIELDS, strVALUES, "住定日", obj選挙人台帳.住定日)
        登録SQL編集(strFIELDS, strVALUES, "住定届出日", obj選挙人台帳.住定届出日)
        登録SQL編集(strFIELDS, strVALUES, "消除事由コード", obj選挙人台帳.消除事由コード)
        登録SQL編集(strFIELDS, strVALUES, "消除日", obj選挙人台帳.消除日)
        登録SQL編集(strFIELDS, strVALUES, "消除届出日", obj選挙人台帳.消除届出日)
        登録SQL編集(strFIELDS, strVALUES, "異動先自治体コード", obj選挙人台帳.異動先自治体コード)
        登録SQL編集(strFIELDS, strVALUES, "異動先住所コード", obj選挙人台帳.異動先住所コード)
        登録SQL編集(strFIELDS, strVALUES, "異動先郵便番号", obj選挙人台帳.異動先郵便番号)
        登録SQL編集(strFIELDS, strVALUES, "異動先住所１", obj選挙人台帳.異動先住所１, , True)
        登録SQL編集(strFIELDS, strVALUES, "異動先住所２", obj選挙人台帳.異動先住所２, , True)
        登録SQL編集(strFIELDS, strVALUES, "送付先自治体コード", obj選挙人台帳.送付先自治体コード)
        登録SQL編集(strFIELDS, strVALUES, "送付先住所コード", obj選挙人台帳.送付先住所コード)
        登録SQL編集(strFIELDS, strVALUES, "送付先郵便番号", obj選挙人台帳.送付先郵便番号)
        登録SQL編集(strFIELDS, strVALUES, "送付先住所１", obj選挙人台帳.送付先住所１, , True)
        登録SQL編集(strFIELDS, strVALUES, "送付先住所２", obj選挙人台帳.送付先住所２, , True)
        登録SQL編集(strFIELDS, strVALUES, "送付先宛名", obj選挙人台帳.送付先宛名, , True)
        登録SQL編集(strFIELDS, strVALUES, "通称名漢字", obj選挙人台帳.通称名漢字, , True)
        登録SQL編集(strFIELDS, strVALUES, "在留資格", obj選挙人台帳.在留資格)
        登録SQL編集(strFIELDS, strVALUES, "在留始期", obj選挙人台帳.在留始期)
        登録SQL編集(strFIELDS, strVALUES, "在留終期", obj選挙人台帳.在留終期)
        登録SQL編集(strFIELDS, strVALUES, "定額給付額区分", obj選挙人台帳.定額給付額区分)
        登録SQL編集(strFIELDS, strVALUES, "定額給付リスト区分", obj選挙人台帳.定額給付リスト区分)
        登録SQL編集(strFIELDS, strVALUES, "定額給付辞退フラグ", obj選挙人台帳.定額給付辞退フラグ)
        登録SQL編集(strFIELDS, strVALUES, "定額給付辞退日", obj選挙人台帳.定額給付辞退日)
        登録SQL編集(strFIELDS, strVALUES, "子育て給付金フラグ", obj選挙人台帳.子育て給付金フラグ)
        登録SQL編集(strFIELDS, strVALUES, "子育て給付辞退フラグ", obj選挙人台帳.子育て給付辞退フラグ)
        登録SQL編集(strFIELDS, strVALUES, "子育て給付辞退日", obj選挙人台帳.子育て給付辞退日)
        登録SQL編集(strFIELDS, strVALUES, "子育てバーコード", obj選挙人台帳.子育てバーコード)
        登録SQL編集(strFIELDS, strVALUES, "ＤＶフラグ", obj選挙人台帳.ＤＶフラグ)
        登録SQL編集(strFIELDS, strVALUES, "その他申請", obj選挙人台帳.その他申請フラグ)
        登録SQL編集(strFIELDS, strVALUES, "その他申請子育て", obj選挙人台帳.その他申請子育てフラグ)
        登録SQL編集(strFIELDS, strVALUES, "電話番号", obj選挙人台帳.電話番号)
        登録SQL編集(strFIELDS, strVALUES, "補正登録フラグ", obj選挙人台帳.補正登録フラグ)
        登録SQL編集(strFIELDS, strVALUES, "修正日", obj選挙人台帳.修正日)
        登録SQL編集(strFIELDS, strVALUES, "修正理由", obj選挙人台帳.修正理由)

        ' Same column naming as in the UPDATE: index 0 maps to 加算項目０１.
        If obj選挙人台帳.加算項目 IsNot Nothing Then
            For i As Integer = 0 To obj選挙人台帳.加算項目.Length - 1
                登録SQL編集(strFIELDS, strVALUES, "加算項目" & StrConv((i + 1).ToString.PadLeft(2, "0"c), VbStrConv.Wide, 0), obj選挙人台帳.加算項目(i))
            Next
        End If
        If obj選挙人台帳.独自追加項目 IsNot Nothing Then
            Dim strKey As String
            Dim InfoData As Info独自追加項目
            For Each strKey In obj選挙人台帳.独自追加項目.Keys
                InfoData = CType(obj選挙人台帳.独自追加項目(strKey), Info独自追加項目)
                Call 登録SQL編集(strFIELDS, strVALUES, strKey, InfoData.str取込値, InfoData.Is数値, InfoData.Isユニコード文字列)
            Next
        End If
        strSQL = "INSERT INTO " & 受給者ＤＢ物理名 & "個人情報"
        strSQL &= " (" & strFIELDS.ToString & ") VALUES (" & strVALUES.ToString & ")"

        blnANS = SQL実行(strSQL.ToString, 30)
        Return blnANS

    End Function


    ''' <summary>
    ''' Keeps the column list and the value list in the same order. Both receive their comma
    ''' together, decided by the length of strFields alone, so the two builders must only ever be
    ''' appended through this method.
    ''' </summary>
    Private Sub 登録SQL編集(ByRef strFields As System.Text.StringBuilder, ByRef strValues As System.Text.StringBuilder, _
                            str列名 As String, str登録データ As String, Optional bln数値型 As Boolean = False, Optional blnユニコード文字 As Boolean = False)
        If Not IsNothing(str登録データ) Then
            If strFields.Length <> 0 Then
                strFields.Append(",")
                strValues.Append(",")
            End If
            strFields.Append(str列名)
            If bln数値型 Then
                strValues.Append(SqlNumeric(str登録データ))
            Else
                strValues.Append(SqlSpaceToNULL(str登録データ, blnユニコード文字))
            End If
        End If

    End Sub


    ''' <summary>
    ''' Returns in int桁数 the LEN of the first non-empty value found in the column for the given item
    ''' code; only 個人番号 and 現住所住所コード map to a column. TOP 1 has no ORDER BY, so the length comes
    ''' from whichever matching row the server returns first; for example, a stored 個人番号 12345678
    ''' gives 8. int桁数 becomes 0 when no row matches or the value does not parse, and keeps its
    ''' input when the query fails.
    ''' </summary>
    Friend Function 台帳データ項目別桁数取得(str列ID As String, ByRef int桁数 As Integer) As Boolean

        Dim blnANS As Boolean
        Dim strSQL As String = ""
        Dim strCOLUMN As String = ""
        Dim strDATA桁数 As String = ""
        Select Case str列ID
            Case 個人番号
                strCOLUMN = "個人番号"
            Case 現住所住所コード
                strCOLUMN = "現住所住所コード"
        End Select

        strSQL &= "SELECT"
        strSQL &= " TOP 1 LEN([" & strCOLUMN & "]) AS 桁数"
        strSQL &= " FROM " & 受給者ＤＢ物理名 & "個人情報"
        strSQL &= " WHERE IsNULL(" & strCOLUMN & ",'') <> ''"
        mstr処理時間 = ""
        mstr処理時間 &= DateAndTime.Now.ToString & " データ検索 開始" & vbCrLf
        blnANS = データ抽出(strSQL, mobjRecordSet, 240)
        mstr処理時間 &= DateAndTime.Now.ToString & " データ検索 終了" & vbCrLf

        If blnANS Then
            With mobjRecordSet
                If Not .EOF Then
                    strDATA桁数 = NullToSpace(.Fields("桁数").Value).ToString
                End If
                .Close()
            End With
            ' TryParse also leaves 0 on failure; the explicit assignment makes that result
            ' visible.
            If Not Integer.TryParse(strDATA桁数, int桁数) Then
                int桁数 = 0
            End If
        End If
        mobjRecordSet = Nothing

        Return blnANS

    End Function


    ''' <summary>
    ''' Builds an AND of conditions for every criterion field that is not Nothing. Codes use exact
    ''' matches, and the birth date is compared after conversion by 西暦変換 to yyyy/MM/dd. Both names
    ''' use a prefix LIKE, so a kana name "ﾀﾅｶ" matches any name starting with ﾀﾅｶ. The WHERE
    ''' keyword is always written, so at least one criterion must be set. Rows are ordered by 清音カナ氏名
    ''' and left open in mobjRecordSet for 台帳検索データ取得, and the LEFT JOINs supply the four name
    ''' columns it reads.
    ''' </summary>
    Friend Function 台帳データ検索_複数条件(ByRef obj選挙人台帳 As st選挙人台帳) As Boolean

        Dim blnANS As Boolean
        Dim strSQL As String = ""
        Dim Typestr As String = ""
        Dim Wherestr As String = ""
        Dim intParam As Integer = 0

        strSQL &= "SELECT"
        strSQL &= " d.*"
        strSQL &= ",s.翻訳１ as 性別名"
        strSQL &= ",t.翻訳１ as 続柄名_マスタ"
        strSQL &= ",j1.翻訳１ as 住定事由名"
        strSQL &= ",j2.翻訳１ as 消除事由名"
        strSQL &= " FROM " & 受給者ＤＢ物理名 & "個人情報 AS d"
        strSQL &= " LEFT JOIN v項目名_性別 as s ON d.性別 = s.キー１"
        strSQL &= " LEFT JOIN v項目名_続柄 as t ON d.続柄コード = t.キー１"
        strSQL &= " LEFT JOIN v項目名_住定事由 as j1 ON d.住定事由コード = j1.キー１"
        strSQL &= " LEFT JOIN v項目名_消除事由 as j2 ON d.消除事由コード = j2.キー１"
        strSQL &= " WHERE"

        ' Typestr is empty before the first condition and " AND" after it. For example, with 個人番号
        ' and 性別 set, the clause becomes " d.個人番号 = … AND d.性別 = …".
        If Not obj選挙人台帳.国籍区分 Is Nothing Then
            Wherestr &= Typestr & " d.国籍区分 = " & SqlNumeric(obj選挙人台帳.国籍区分)
            Typestr = " AND"
        End If
        If Not obj選挙人台帳.個人番号 Is Nothing Then
            Wherestr &= Typestr & " d.個人番号 = " & SqlNumeric(obj選挙人台帳.個人番号)
            Typestr = " AND"
        End If
        If Not obj選挙人台帳.世帯コード Is Nothing Then
            Wherestr &= Typestr & " d.世帯コード = " & SqlNumeric(obj選挙人台帳.世帯コード)
            Typestr = " AND"
        End If
        If Not obj選挙人台帳.続柄コード Is Nothing Then
            Wherestr &= Typestr & " d.続柄コード = " & SqlString(obj選挙人台帳.続柄コード)
            Typestr = " AND"
        End If
        If Not obj選挙人台帳.バーコード Is Nothing Then
            Wherestr &= Typestr & " d.バーコード = " & SqlString(obj選挙人台帳.バーコード)
            Typestr = " AND"
        End If
        If Not obj選挙人台帳.カナ氏名 Is Nothing Then
            Wherestr &= Typestr & " d.カナ氏名 LIKE " & SqlString(obj選挙人台帳.カナ氏名 & "%")
            Typestr = " AND"
        End If
        If Not obj選挙人台帳.漢字氏名 Is Nothing Then
            ' The N written before the literal makes SQL Server treat it as Unicode text, which
            ' kanji names need.
            Wherestr &= Typestr & " d.漢字氏名 LIKE N" & SqlString(obj選挙人台帳.漢字氏名 & "%")
            Typestr = " AND"
        End If
        If Not obj選挙人台帳.生年月日 Is Nothing Then
            Wherestr &= Typestr & " d.生年月日 = " & SqlString(西暦変換(obj選挙人台帳.生年月日, "yyyy/MM/dd"))
            Typestr = " AND"
        End If
        If Not obj選挙人台帳.性別 Is Nothing Then
            Wherestr &= Typestr & " d.性別 = " & SqlString(obj選挙人台帳.性別)
            Typestr = " AND"
        End If
        strSQL &= Wherestr

        strSQL &= " ORDER BY 清音カナ氏名"

        mstr処理時間 = ""
        mstr処理時間 &= DateAndTime.Now.ToString & " データ検索 開始" & vbCrLf
        blnANS = データ抽出(strSQL, mobjRecordSet, 240)
        mstr処理時間 &= DateAndTime.Now.ToString & " データ検索 終了" & vbCrLf

        Return blnANS

    End Function


    ''' <summary>
    ''' Selects which flag column 台帳データ検索_種別指定 filters on.
    ''' </summary>
    Public Enum 台帳データ検索種別enum As Integer
        種別_ＤＶ = 0
        種別_成年被後見人 = 1
        種別_子育て応援 = 2
    End Enum

    ''' <summary>
    ''' Returns all persons of the current 国籍区分 who carry the chosen flag, ordered by 個人番号, and
    ''' leaves them in mobjRecordSet for 台帳検索データ取得. Only 性別名 is joined; the other three name columns
    ''' are selected as NULL so that the row has every column the reader expects.
    ''' </summary>
    Friend Function 台帳データ検索_種別指定(
                            ByVal enm検索種別 As 台帳データ検索種別enum
                            ) As Boolean

        Dim blnANS As Boolean
        Dim strSQL As String = ""
        Dim intParam As Integer = 0

        strSQL &= "SELECT"
        strSQL &= " d.*"
        strSQL &= ",s.翻訳１ as 性別名"
        strSQL &= ",NULL as 続柄名_マスタ"
        strSQL &= ",NULL as 住定事由名"
        strSQL &= ",NULL as 消除事由名"
        strSQL &= " FROM " & 受給者ＤＢ物理名 & "個人情報 AS d"
        strSQL &= " LEFT JOIN v項目名_性別 as s ON d.性別 = s.キー１"
        strSQL &= " WHERE"
        strSQL &= " 国籍区分 = " & 国籍区分
        strSQL &= " AND "
        ' Each kind adds its condition after the AND.
        Select Case enm検索種別
            ' For DV and guardianship, any value other than NULL, empty or '0' counts as set; the
            ' child-support search requires exactly '1'.
            Case 台帳データ検索種別enum.種別_ＤＶ
                strSQL &= " ((ＤＶフラグ IS NOT NULL) AND (ＤＶフラグ <> '') AND (ＤＶフラグ <> '0'))"
            Case 台帳データ検索種別enum.種別_成年被後見人
                strSQL &= " ((成年被後見人フラグ IS NOT NULL) AND (成年被後見人フラグ <> '') AND (成年被後見人フラグ <> '0'))"
            Case 台帳データ検索種別enum.種別_子育て応援
                strSQL &= " 子育て給付金フラグ = '1'"
        End Select

        strSQL &= " ORDER BY 個人番号"

        mstr処理時間 = ""
        mstr処理時間 &= DateAndTime.Now.ToString & " データ検索 開始" & vbCrLf
        blnANS = データ抽出(strSQL, mobjRecordSet, 240)
        mstr処理時間 &= DateAndTime.Now.ToString & " データ検索 終了" & vbCrLf

        Return blnANS

    End Function

    ''' <summary>
    ''' Fetches the persons whose 個人番号 is in the given array, restricted to the current 国籍区分. No
    ''' ORDER BY is written, so the server decides the row order.
    ''' </summary>
    Friend Function 台帳データ検索_個人番号指定(ByRef str個人番号() As String) As Boolean

        Dim blnANS As Boolean
        Dim strSQL As String = ""
        Dim intParam As Integer = 0

        strSQL &= "SELECT"
        strSQL &= " d.*"
        strSQL &= ",s.翻訳１ as 性別名"
        strSQL &= ",NULL as 続柄名_マスタ"
        strSQL &= ",NULL as 住定事由名"
        strSQL &= ",NULL as 消除事由名"
        strSQL &= " FROM " & 受給者ＤＢ物理名 & "個人情報 AS d"
        strSQL &= " LEFT JOIN v項目名_性別 as s ON d.性別 = s.キー１"
        strSQL &= " WHERE"
        strSQL &= " 国籍区分 = " & 国籍区分
        ' Each element is formatted by SqlNumeric and preceded by a comma, except the first.
        strSQL &= " AND 個人番号 IN ("
        For i As Integer = 0 To str個人番号.Length - 1
            If i > 0 Then
                strSQL &= ","
            End If
            strSQL &= SqlNumeric(str個人番号(i))
        Next
        strSQL &= " )"
        mstr処理時間 = ""
        mstr処理時間 &= DateAndTime.Now.ToString & " データ検索 開始" & vbCrLf
        blnANS = データ抽出(strSQL, mobjRecordSet, 240)
        mstr処理時間 &= DateAndTime.Now.ToString & " データ検索 終了" & vbCrLf

        Return blnANS

    End Function


    ''' <summary>
    ''' Reads one page of at most int抽出件数 rows, ordered by 個人番号. For a start row above 1, NOT EXISTS
    ''' excludes every 個人番号 that falls in the first (start − 1) rows of the current 国籍区分 ordered by
    ''' d_tou, d_bo, d_pj, d_gyo. For example, start 201 with count 100 excludes those 200 persons
    ''' and takes the first 100 of the remaining rows by 個人番号. With a start of 1 or less, no WHERE
    ''' is added at all.
    ''' </summary>
    Friend Function 台帳データ検索(ByVal int台帳ＤＢ番号 As Integer,
                          ByVal int抽出開始行番号 As Integer,
                          ByVal int抽出件数 As Integer
                          ) As Boolean

        Dim blnANS As Boolean
        Dim strSQL As String = ""
        Dim intParam As Integer = 0


        strSQL &= "SELECT"
        strSQL &= " TOP " & int抽出件数.ToString
        strSQL &= " d.*"
        strSQL &= ",s.翻訳１ as 性別名"
        strSQL &= ",t.翻訳１ as 続柄名_マスタ"
        strSQL &= ",j1.翻訳１ as 住定事由名"
        strSQL &= ",j2.翻訳１ as 消除事由名"
        strSQL &= " FROM " & 受給者ＤＢ物理名 & "個人情報 AS d"
        strSQL &= " LEFT JOIN v項目名_性別 as s ON d.性別 = s.キー１"
        strSQL &= " LEFT JOIN v項目名_続柄 as t ON d.続柄コード = t.キー１"
        strSQL &= " LEFT JOIN v項目名_住定事由 as j1 ON d.住定事由コード = j1.キー１"
        strSQL &= " LEFT JOIN v項目名_消除事由 as j2 ON d.消除事由コード = j2.キー１"
        If int抽出開始行番号 > 1 Then
            strSQL &= " WHERE"
            strSQL &= " NOT EXISTS ("
            strSQL &= " SELECT 1"
            strSQL &= " FROM"
            strSQL &= " ("
            strSQL &= " SELECT TOP " & (int抽出開始行番号 - 1).ToString
            strSQL &= " *"
            strSQL &= " FROM " & 受給者ＤＢ物理名 & "個人情報"
            strSQL &= " WHERE"
            strSQL &= "     国籍区分 = " & 国籍区分
            strSQL &= " ORDER BY d_tou,d_bo,d_pj,d_gyo"
            strSQL &= " ) e "
            strSQL &= " WHERE"
            strSQL &= "     d.国籍区分 = " & 国籍区分
            strSQL &= " AND d.個人番号 = e.個人番号"
            strSQL &= ") "
        End If

        strSQL &= " ORDER BY 個人番号"

        mstr処理時間 = ""
        mstr処理時間 &= DateAndTime.Now.ToString & " データ検索 開始" & vbCrLf
        blnANS = データ抽出(strSQL, mobjRecordSet, 240)
        mstr処理時間 &= DateAndTime.Now.ToString & " データ検索 終了" & vbCrLf

        Return blnANS

    End Function


    ''' <summary>
    ''' Reads the current row of the last search into obj選挙人台帳, name columns included, and moves to
    ''' the next row. Returns False while a row was read and True once the end is reached, so a read
    ''' loop runs until it returns True. The recordset is not closed here.
    ''' </summary>
    Friend Function 台帳検索データ取得(ByRef obj選挙人台帳 As st選挙人台帳) As Boolean

        Dim blnANS As Boolean = False

        With mobjRecordSet
            If Not .EOF Then

                台帳データ設定(mobjRecordSet, obj選挙人台帳, True)
                ' Advances only after the row is copied, so the next call reads the following row.
                .MoveNext()
            Else
                blnANS = True
            End If
        End With

        Return blnANS

    End Function


    ''' <summary>
    ''' Copies one row into the structure, passing each value through NullToSpace and ToString so
    ''' every field comes back as a string. Every column named here must exist in the row, so this
    ''' serves both SELECT * in 台帳データ存在チェック and the search queries. The four name columns are read
    ''' only when bln名称取得 is True, since only the search queries provide them.
    ''' </summary>
    Private Sub 台帳データ設定(ByRef objRecordSet As Recordset, ByRef obj選挙人台帳 As st選挙人台帳, Optional bln名称取得 As Boolean = False)
        With objRecordSet
            obj選挙人台帳.国籍区分 = NullToSpace(.Fields("国籍区分").Value).ToString
            obj選挙人台帳.個人番号 = NullToSpace(.Fields("個人番号").Value).ToString
            obj選挙人台帳.世帯コード = NullToSpace(.Fields("世帯コード").Value).ToString
            obj選挙人台帳.バーコード = NullToSpace(.Fields("バーコード").Value).ToString
            obj選挙人台帳.漢字氏名 = NullToSpace(.Fields("漢字氏名").Value).ToString
            obj選挙人台帳.カナ氏名 = NullToSpace(.Fields("カナ氏名").Value).ToString
            obj選挙人台帳.清音カナ氏名 = NullToSpace(.Fields("清音カナ氏名").Value).ToString
            obj選挙人台帳.性別 = NullToSpace(.Fields("性別").Value).ToString
            obj選挙人台帳.生年月日 = NullToSpace(.Fields("生年月日").Value).ToString
            obj選挙人台帳.続柄コード = NullToSpace(.Fields("続柄コード").Value).ToString
            obj選挙人台帳.続柄名 = NullToSpace(.Fields("続柄名").Value).ToString
            obj選挙人台帳.現住所自治体コード = NullToSpace(.Fields("現住所自治体コード").Value).ToString
            obj選挙人台帳.現住所住所コード = NullToSpace(.Fields("現住所住所コード").Value).ToString
            obj選挙人台帳.現住所郵便番号 = NullToSpace(.Fields("現住所郵便番号").Value).ToString
            obj選挙人台帳.現住所１ = NullToSpace(.Fields("現住所１").Value).ToString
            obj選挙人台帳.現住所２ = NullToSpace(.Fields("現住所２").Value).ToString
            obj選挙人台帳.住民日 = NullToSpace(.Fields("住民日").Value).ToString
            obj選挙人台帳.住民届出日 = NullToSpace(.Fields("住民届出日").Value).ToString
            obj選挙人台帳.住定事由コード = NullToSpace(.Fields("住定事由コード").Value).ToString
            obj選挙人台帳.住定日 = NullToSpace(.Fields("住定日").Value).ToString
            obj選挙人台帳.住定届出日 = NullToSpace(.Fields("住定届出日").Value).ToString
            obj選挙人台帳.消除事由コード = NullToSpace(.Fields("消除事由コード").Value).ToString
            obj選挙人台帳.消除日 = NullToSpace(.Fields("消除日").Value).ToString
            obj選挙人台帳.消除届出日 = NullToSpace(.Fields("消除届出日").Value).ToString
            obj選挙人台帳.異動先自治体コード = NullToSpace(.Fields("異動先自治体コード").Value).ToString
            obj選挙人台帳.異動先住所コード = NullToSpace(.Fields("異動先住所コード").Value).ToString
            obj選挙人台帳.異動先郵便番号 = NullToSpace(.Fields("異動先郵便番号").Value).ToString
            obj選挙人台帳.異動先住所１ = NullToSpace(.Fields("異動先住所１").Value).ToString
            obj選挙人台帳.異動先住所２ = NullToSpace(.Fields("異動先住所２").Value).ToString
            obj選挙人台帳.送付先自治体コード = NullToSpace(.Fields("送付先自治体コード").Value).ToString
            obj選挙人台帳.送付先住所コード = NullToSpace(.Fields("送付先住所コード").Value).ToString
            obj選挙人台帳.送付先郵便番号 = NullToSpace(.Fields("送付先郵便番号").Value).ToString
            obj選挙人台帳.送付先住所１ = NullToSpace(.Fields("送付先住所１").Value).ToString
            obj選挙人台帳.送付先住所２ = NullToSpace(.Fields("送付先住所２").Value).ToString
            obj選挙人台帳.送付先宛名 = NullToSpace(.Fields("送付先宛名").Value).ToString
            obj選挙人台帳.通称名漢字 = NullToSpace(.Fields("通称名漢字").Value).ToString
            obj選挙人台帳.在留資格 = NullToSpace(.Fields("在留資格").Value).ToString
            obj選挙人台帳.在留始期 = NullToSpace(.Fields("在留始期").Value).ToString
            obj選挙人台帳.在留終期 = NullToSpace(.Fields("在留終期").Value).ToString
            obj選挙人台帳.定額給付額区分 = NullToSpace(.Fields("定額給付額区分").Value).ToString
            obj選挙人台帳.定額給付リスト区分 = NullToSpace(.Fields("定額給付リスト区分").Value).ToString
            obj選挙人台帳.定額給付辞退フラグ = NullToSpace(.Fields("定額給付辞退フラグ").Value).ToString
            obj選挙人台帳.定額給付辞退日 = NullToSpace(.Fields("定額給付辞退日").Value).ToString
            obj選挙人台帳.子育て給付金フラグ = NullToSpace(.Fields("子育て給付金フラグ").Value).ToString
            obj選挙人台帳.子育て給付辞退フラグ = NullToSpace(.Fields("子育て給付辞退フラグ").Value).ToString
            obj選挙人台帳.子育て給付辞退日 = NullToSpace(.Fields("子育て給付辞退日").Value).ToString
            obj選挙人台帳.子育てバーコード = NullToSpace(.Fields("子育てバーコード").Value).ToString
            obj選挙人台帳.ＤＶフラグ = NullToSpace(.Fields("ＤＶフラグ").Value).ToString
            obj選挙人台帳.その他申請フラグ = NullToSpace(.Fields("その他申請").Value).ToString
            obj選挙人台帳.その他申請子育てフラグ = NullToSpace(.Fields("その他申請子育て").Value).ToString
            obj選挙人台帳.電話番号 = NullToSpace(.Fields("電話番号").Value).ToString
            obj選挙人台帳.補正登録フラグ = NullToSpace(.Fields("補正登録フラグ").Value).ToString
            obj選挙人台帳.修正日 = NullToSpace(.Fields("修正日").Value).ToString
            obj選挙人台帳.修正理由 = NullToSpace(.Fields("修正理由").Value).ToString
            If bln名称取得 Then
                obj選挙人台帳.性別名 = NullToSpace(.Fields("性別名").Value).ToString
                obj選挙人台帳.続柄名_マスタ = NullToSpace(.Fields("続柄名_マスタ").Value).ToString
                obj選挙人台帳.住定事由名 = NullToSpace(.Fields("住定事由名").Value).ToString
                obj選挙人台帳.消除事由名 = NullToSpace(.Fields("消除事由名").Value).ToString
            End If

        End With
    End Sub


    ''' <summary>
    ''' Copies every row of 項目名 from the acceptance database into the recipient database with INSERT
    ''' … SELECT *, so both tables need the same columns in the same order. Existing rows in the
    ''' target are not removed first.
    ''' </summary>
    Private Function 項目名テーブルデータ複写() As Boolean

        Dim strSQL As String = ""

        strSQL &= "INSERT INTO " & 受給者ＤＢ物理名 & "項目名"
        strSQL &= " SELECT * FROM " & 受付ＤＢ物理名 & "項目名"

        Return SQL実行(strSQL, 30)

    End Function

    '*****************************************************************************
    '- 機能        : データベース物理名称の_取得
    '- 返り値      : 物理名称
    '- 機能説明    :
    '*****************************************************************************
#Region "データベース物理名称の_取得"
    '【説明】 「受給者ＤＢ」データベース,「受付ＤＢ」データベースの情報を取得します.
    '                『Ini.cfg』ファイル に定義されている情報からＤＢ名を取得します.
    '------------------------------------------------------------------------------

    '----------------------------------------------------------------------------
    ' 　機能：受給者ＤＢ物理名称を返す
    '　戻値：受給者ＤＢ物理名称
    '----------------------------------------------------------------------------
    Friend ReadOnly Property 受給者ＤＢ物理名() As String

        Get            ' [Ini.cfg]を元に生成
            ' For a database name X this yields "X.dbo.", so tables are addressed as X.dbo.個人情報,
            ' independent of the connection's current database.
            Return _
                gobjIni情報.DB_DatabaseJ & ".dbo."
        End Get

    End Property

    '----------------------------------------------------------------------------
    ' 　機能：受付ＤＢ物理名称を返す
    '　戻値：受付ＤＢ物理名称
    '----------------------------------------------------------------------------
    Friend ReadOnly Property 受付ＤＢ物理名() As String

        Get            ' [Ini.cfg]を元に生成
            ' Same form for the acceptance database, using DB_DatabaseU.
            Return _
                gobjIni情報.DB_DatabaseU & ".dbo."
        End Get

    End Property

#End Region


    ''' <summary>
    ''' Builds one row per household for the given benefit mode. Subquery x counts the persons per
    ''' 世帯コード among those chosen by GetSqlWhereTargetPerson; when str給付額SQL is given, only persons
    ''' whose amount expression is above 0 are counted. Subquery y picks one head per household and
    ''' carries that person's 個人番号 and barcode, and z is the household's existing row in 定額給付情報 for
    ''' this mode. The LEFT JOINs keep households that have no head or no prior registration, with
    ''' NULL in those columns. The result stays in mobjRecordSet for 給付対象世帯情報取得.
    ''' </summary>
    Friend Function 給付対象世帯情報抽出(給付種別 As cモード, ByRef str世帯主続柄コード As String,
                                         ByRef str自治体名 As String, ByRef str給付額SQL As String) As Boolean
        Dim blnANS As Boolean
        Dim strSQL As String = String.Empty
        '国籍を加味した世帯単位の集計
        strSQL = "SELECT"
        strSQL &= " y.国籍区分"
        strSQL &= ",x.世帯コード"
        strSQL &= ",x.人数"
        strSQL &= ",y.バーコード"
        strSQL &= ",y.個人番号"
        strSQL &= ",z.国籍区分 AS 登録済国籍区分"
        strSQL &= ",z.世帯人数 AS 登録済人数"
        strSQL &= " FROM ("
        '世帯数・人数取得
        If Not String.IsNullOrEmpty(str給付額SQL) Then
            strSQL &= "SELECT [世帯コード],COUNT("
            ' The amount expression is written for a table aliased p. Removing "p." lets it run
            ' against the unaliased table here; for example, "p.A+p.B" becomes "A+B", and the
            ' person is counted when the result is above 0.
            strSQL &= "CASE WHEN " & str給付額SQL.Replace("p.", String.Empty) & ">0 THEN 1 ELSE NULL END"
            strSQL &= ")AS [人数] FROM " & gobjDBRelate.TableRecipient("個人情報")
            strSQL &= " WHERE " & gobjDBRelate.GetSqlWhereTargetPerson(str自治体名, 給付種別)
            strSQL &= " GROUP BY [世帯コード]"
        Else
            strSQL &= "SELECT [世帯コード],COUNT(*) AS [人数] FROM " & gobjDBRelate.TableRecipient("個人情報")
            strSQL &= " WHERE " & gobjDBRelate.GetSqlWhereTargetPerson(str自治体名, 給付種別)
            strSQL &= " GROUP BY [世帯コード]"
        End If
        strSQL &= ") AS x"
        strSQL &= " LEFT OUTER JOIN"
        strSQL &= " (SELECT"
        strSQL &= " y1.国籍区分"
        strSQL &= ",y1.世帯コード"
        strSQL &= ",y1.個人番号"
        Select Case 給付種別
            Case cモード.c定額
                strSQL &= ",y1.バーコード"
            Case cモード.c子育て
                ' The 子育て mode reads 子育てバーコード under the name バーコード, so the reader uses one column
                ' name for both modes.
                strSQL &= ",y1.子育てバーコード AS バーコード"
        End Select
        '扶養主とのjoin
        strSQL &= " FROM " & gobjDBRelate.TableRecipient("個人情報") & " AS y1"
        strSQL &= " INNER JOIN"
        strSQL &= " (SELECT RpTemp1.国籍区分,RpTemp1.世帯コード,RpTemp1.個人番号 AS 扶養主個人番号"
        strSQL &= " FROM " & gobjDBRelate.TableRecipient("個人情報") & " AS RpTemp1"
        strSQL &= " INNER JOIN (SELECT 世帯コード"
        Select Case 給付種別
            Case cモード.c定額
                ' Picks the head. Each person's display order is joined to their 個人番号, left-padded
                ' with zeros to 20 characters; MIN takes the smallest string, and RIGHT(…,20)
                ' recovers the number. For example, "2"+"0…0123" and "1"+"0…0456" give a MIN of
                ' "1"+"0…0456", which yields 456. When display orders are equal, the smaller 個人番号
                ' wins, because all padded numbers have the same width.
                strSQL &= ",CONVERT(bigint,RIGHT(MIN([臨給表示順]+RIGHT('00000000000000000000'+CONVERT(varchar,個人番号),20)),20))"
            Case cモード.c子育て
                strSQL &= ",CONVERT(bigint,RIGHT(MIN([子育表示順]+RIGHT('00000000000000000000'+CONVERT(varchar,個人番号),20)),20))"
        End Select
        strSQL &= " AS 扶養主個人番号"
        strSQL &= " FROM " & gobjDBRelate.TableRecipient("個人情報")
        strSQL &= " WHERE " & gobjDBRelate.GetSqlWhereTargetPerson(str自治体名, 給付種別)
        strSQL &= " GROUP BY 世帯コード) AS RpTemp2 ON RpTemp1.世帯コード = RpTemp2.世帯コード AND RpTemp1.個人番号 = RpTemp2.扶養主個人番号) AS y2"
        ' Joining on 扶養主個人番号 keeps only the head's row from y1.
        strSQL &= " ON (y1.国籍区分 = y2.国籍区分)"
        strSQL &= "   AND (y1.個人番号 = y2.扶養主個人番号)"
        strSQL &= ") AS y"
        strSQL &= " ON (x.世帯コード = y.世帯コード)"
        '登録済み世帯・人数
        strSQL &= " LEFT OUTER JOIN"
        strSQL &= " (SELECT "
        strSQL &= " 国籍区分"
        strSQL &= ",世帯コード"
        strSQL &= ",代表者番号"
        strSQL &= ",バーコード"
        strSQL &= ",世帯人数"
        strSQL &= " FROM " & gobjDBRelate.TableAccept("定額給付情報")
        ' The integer value of the mode enum is the 種別コード stored in 定額給付情報.
        strSQL &= " WHERE 種別コード = " & CType(給付種別, Integer)
        strSQL &= " AND 国籍区分 IN (0, 1)"   '国籍区分未登録分対策
        strSQL &= ") AS z"
        strSQL &= " ON"
        strSQL &= "     (x.世帯コード = z.世帯コード)"

        ' Assigning with = here has the same effect as the reset to "" used by the other searches.
        mstr処理時間 = DateAndTime.Now.ToString & " データ検索 開始" & vbCrLf
        blnANS = データ抽出(strSQL, mobjRecordSet, 3600)
        mstr処理時間 &= DateAndTime.Now.ToString & " データ検索 終了" & vbCrLf

        Return blnANS
    End Function

    ''' <summary>
    ''' Reads the current household row from the result of 給付対象世帯情報抽出 into obj給付対象世帯情報 and moves on.
    ''' Same convention as 台帳検索データ取得: False after a row was read, True at the end.
    ''' </summary>
    Friend Function 給付対象世帯情報取得(intSystemMode As Integer, ByRef str自治体名 As String,
                                         ByRef lngカウンタ As Long,
                                         ByRef obj給付対象世帯情報 As C給付情報管理.st給付対象世帯情報) As Boolean
        Dim blnANS As Boolean = False

        With mobjRecordSet
            If Not .EOF Then
                obj給付対象世帯情報.国籍区分 = NullToSpace(.Fields("国籍区分").Value).ToString
                obj給付対象世帯情報.世帯コード = NullToSpace(.Fields("世帯コード").Value).ToString
                obj給付対象世帯情報.個人番号 = NullToSpace(.Fields("個人番号").Value).ToString
                obj給付対象世帯情報.バーコード = NullToSpace(.Fields("バーコード").Value).ToString
                obj給付対象世帯情報.人数 = NullToSpace(.Fields("人数").Value).ToString
                obj給付対象世帯情報.登録済国籍区分 = NullToSpace(.Fields("登録済国籍区分").Value).ToString
                obj給付対象世帯情報.登録済人数 = NullToSpace(.Fields("登録済人数").Value).ToString
                .MoveNext()
            Else
                blnANS = True
            End If
        End With

        Return blnANS
    End Function

    ''' <summary>
    ''' Adjustment applied per municipality name before registering or updating; an empty name
    ''' leaves the record untouched. For the one name handled, the independent item 代理人氏名 is
    ''' trimmed, and cleared to an empty string when it equals the trimmed 漢字氏名. For example, " ＡＢ "
    ''' with 漢字氏名 "ＡＢ" becomes "". Info独自追加項目 is a class held in the Hashtable, so the change
    ''' reaches the caller even though 選挙人台帳登録 received the structure by value.
    ''' </summary>
    Private Sub adjustSetData(ByRef objData As st選挙人台帳, ByRef strGovernmentName As String)
        Dim strAgent As String
        If String.IsNullOrEmpty(strGovernmentName) Then
            Exit Sub
        End If
        Select Case strGovernmentName
            Case "ixbetra"
                ' A Hashtable indexer returns Nothing for a missing key, so records without 代理人氏名
                ' pass through untouched.
                If objData.独自追加項目 IsNot Nothing AndAlso objData.独自追加項目("代理人氏名") IsNot Nothing Then
                    strAgent = (CType(objData.独自追加項目("代理人氏名"), Info独自追加項目).str取込値).Trim
                    If Not String.IsNullOrEmpty(strAgent) AndAlso strAgent.Equals(Trim(objData.漢字氏名)) Then
                        strAgent = String.Empty
                    End If
                    ' An empty string is not Nothing, so the SQL builders still write this column.
                    CType(objData.独自追加項目("代理人氏名"), Info独自追加項目).str取込値 = strAgent
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Calls ChangeDB with DB_DatabaseJ before Open, so an instance is ready for queries as soon as
    ''' it is created.
    ''' </summary>
    Public Sub New()
        ChangeDB(gobjIni情報.DB_DatabaseJ)
        Open()
    End Sub

#Region "構造体"
#Region "登録情報"

    ''' <summary>
    ''' One person's row. Nothing in a string field means "not supplied", and the INSERT and UPDATE
    ''' builders skip it, whereas "" is written. As a structure it is copied on assignment and when
    ''' passed ByVal, but 加算項目 and 独自追加項目 are references that all copies share.
    ''' </summary>
    Friend Structure st選挙人台帳
        ''' <summary>
        ''' When False, the 定額給付額区分 getter turns Nothing into "0"; callers set it True wherever an
        ''' unset value must stay Nothing.
        ''' </summary>
        Friend デフォルト未設定 As Boolean

        Public 個人番号 As String
        Public 国籍区分 As String
        Public 世帯コード As String
        ''' <summary>
        ''' "1" reads as True, and anything else, Nothing included, as False. Setting False stores
        ''' "0", which the SQL builders then write.
        ''' </summary>
        Public Property Is定額給付辞退() As Boolean
            Get
                If 定額給付辞退フラグ = 1.ToString Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                If value Then
                    定額給付辞退フラグ = 1.ToString
                Else
                    定額給付辞退フラグ = 0.ToString
                End If
            End Set
        End Property
        ''' <summary>
        ''' Same mapping as Is定額給付辞退, applied to 子育て給付辞退フラグ.
        ''' </summary>
        Public Property Is子育て給付辞退() As Boolean
            Get
                If 子育て給付辞退フラグ = 1.ToString Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                If value Then
                    子育て給付辞退フラグ = 1.ToString
                Else
                    子育て給付辞退フラグ = 0.ToString
                End If
            End Set
        End Property

        Public バーコード As String
        Public 漢字氏名 As String
        Public カナ氏名 As String
        Public 清音カナ氏名 As String

        Public 性別 As String
        Public 生年月日 As String
        Public 続柄コード As String
        Public 続柄名 As String
        Public 現住所自治体コード As String
        Public 現住所住所コード As String
        Public 現住所郵便番号 As String
        Public 現住所１ As String
        Public 現住所２ As String
        Public 住民日 As String
        Public 住民届出日 As String
        Public 住定事由コード As String
        Public 住定日 As String
        Public 住定届出日 As String
        Public 消除事由コード As String
        Public 消除日 As String
        Public 消除届出日 As String
        Public 異動先自治体コード As String
        Public 異動先住所コード As String
        Public 異動先郵便番号 As String
        Public 異動先住所１ As String
        Public 異動先住所２ As String
        Public 送付先自治体コード As String
        Public 送付先住所コード As String
        Public 送付先郵便番号 As String
        Public 送付先住所１ As String
        Public 送付先住所２ As String
        Public 送付先宛名 As String

        Private Const strフラグ_ON As String = "1"
        ''' <summary>
        ''' A stored Nothing with デフォルト未設定 False returns "0". With デフォルト未設定 True it returns Nothing,
        ''' which the builders skip. Any stored value is returned as it is.
        ''' </summary>
        Public Property 定額給付額区分() As String
            Get
                If str定額給付額区分 Is Nothing And Not デフォルト未設定 Then
                    Return "0"
                Else
                    Return str定額給付額区分
                End If
            End Get
            Set(ByVal value As String)
                str定額給付額区分 = value
            End Set
        End Property
        Private str定額給付額区分 As String
        Public 定額給付リスト区分 As String

        Public 定額給付辞退フラグ As String
        Public 定額給付辞退日 As String

        Public 子育て給付金フラグ As String
        Public 子育て給付辞退フラグ As String
        Public 子育て給付辞退日 As String
        Public 子育てバーコード As String
        Public 申請書画像ファイル名 As String
        Public 申請書画像パス As String

        Public 臨時給付返金フラグ As String
        Public 臨時給付返金日 As String
        Public 臨時給付判定履歴 As String
        Public 子育て給付返金フラグ As String
        Public 子育て給付返金日 As String
        Public 子育て給付判定履歴 As String

        Public ＤＶフラグ As String
        Public その他申請フラグ As String
        Public その他申請子育てフラグ As String
        Public 扶養主フラグ As String
        Public 受給者フラグ As String

        Public 通称名漢字 As String
        Public 在留資格 As String
        Public 在留始期 As String
        Public 在留終期 As String

        Public 修正日 As String
        Public 修正理由 As String
        Public 電話番号 As String
        ''' <summary>
        ''' Setting True stores "1". Setting False stores Nothing rather than "0", so the column is
        ''' then left out of the INSERT and the UPDATE.
        ''' </summary>
        Public Property Is補正登録() As Boolean
            Get
                If 補正登録フラグ = (1).ToString Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                If value Then
                    補正登録フラグ = (1).ToString
                Else
                    補正登録フラグ = Nothing
                End If
            End Set
        End Property
        Public 補正登録フラグ As String


        'dummy(項目名テーブルから名称を取得) 
        Public 性別名 As String
        ''' <summary>
        ''' These four are filled only by 台帳データ設定 with bln名称取得 True, from the search queries'
        ''' aliased columns; the builders never write them.
        ''' </summary>
        Public 続柄名_マスタ As String
        Public 住定事由名 As String
        Public 消除事由名 As String

        '加算項目
        Public 加算項目() As String
        ''' <summary>
        ''' 加算項目 entries map by position to the columns 加算項目０１, ０２ and so on. 独自追加項目 maps column
        ''' names to Info独自追加項目 objects, and the loops cast every value to that type.
        ''' </summary>
        Public 独自追加項目 As System.Collections.Hashtable
    End Structure

    ''' <summary>
    ''' Holds one independent item's imported value and how the SQL builders format it. The
    ''' constructor reads the kind string: "date" gives 日付, "flag" gives 文字列, any other string
    ''' starting with 'n' such as "n5" gives 数値, and an empty or unmatched kind gives 文字列. No branch
    ''' of the constructor selects ユニコード文字列.
    ''' </summary>
    Friend Class Info独自追加項目
        Public str取込値 As String

        Private Enum ValueKind As Integer
            数値 = 0
            日付 = 1
            文字列 = 2
            ユニコード文字列 = 3
        End Enum
        Private mValueKind As ValueKind

        Public Sub New(ByRef strKind As String, ByRef strValue As String)
            str取込値 = strValue
            ' This default applies when the kind is empty or not recognised.
            mValueKind = ValueKind.文字列

            If Not String.IsNullOrEmpty(strKind) Then
                Select Case strKind
                    Case "date"
                        mValueKind = ValueKind.日付
                    Case "flag"
                        mValueKind = ValueKind.文字列
                    Case Else
                        Select Case strKind(0)
                            Case "n"c
                                mValueKind = ValueKind.数値
                        End Select
                End Select
            End If
        End Sub

        Public ReadOnly Property Is数値() As Boolean
            Get
                Return (mValueKind = ValueKind.数値)
            End Get
        End Property
        Public ReadOnly Property Is日付() As Boolean
            Get
                Return (mValueKind = ValueKind.日付)
            End Get
        End Property
        Public ReadOnly Property Is文字列() As Boolean
            Get
                Return (mValueKind = ValueKind.文字列)
            End Get
        End Property
        Public ReadOnly Property Isユニコード文字列() As Boolean
            Get
                Return (mValueKind = ValueKind.ユニコード文字列)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' One row of the change-reason table that 異動判定 consults. It holds the item code it applies to,
    ''' the reason code ("0" means no reason is recorded) and a priority string, where the lower
    ''' string wins.
    ''' </summary>
    Friend Structure st異動事由情報
        Public 取り込み項目コード As String
        Public 異動事由コード As String
        Public 優先順位 As String
    End Structure

    ''' <summary>
    ''' The number is what reaches the SQL when 国籍区分 is concatenated into a query.
    ''' </summary>
    Friend Enum 国籍区分enum As Integer
        未設定 = -1
        日本人 = 0
        外国人 = 1
    End Enum
#End Region
#End Region
End Class

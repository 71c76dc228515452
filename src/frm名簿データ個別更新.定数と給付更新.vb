' Writes a household's edited benefit summary back to the 定額給付情報 table and logs each written
' change through gobjHistory. Each row of the passed array is compared with the row of the same
' index in mInfo, which holds the values as they were loaded. Only changed columns go into the
' UPDATE. The Idx enums name the columns of the form's two-dimensional info arrays. FormState is
' an ordered list of display states whose boundary members let states be compared as ranges. Rows
' are processed in index order, and the first failure stops the loop.
Option Strict Off
Option Explicit On

Imports ADODB

Partial Public Class frm名簿データ個別更新
    Inherits frm名簿データ個別更新ベース

#Region " 定数 "

    '情報配列用 ※行=フィールド項目
    Private Enum IdxInf
        ''' <summary>
        ''' Exist, Unlock and Accepted are read back with CBool, so each cell holds a
        ''' Boolean-convertible flag; updateProvisionDB writes a row only when Exist is true.
        ''' </summary>
        Exist = 0                   '存在区分(True:存在/False:新規)
        ''' <summary>
        ''' Unlock and Accepted are not read in this file; they only reserve columns 1 and 2 of the
        ''' info array.
        ''' </summary>
        Unlock = 1                  'ロック解除区分(True:解除/False:ロック中)
        Accepted = 2                '受付済区分(True:処理済み/False:未処理)

        代表個人番号 = 3            '代表者の個人番号コード
        代表国籍区分 = 4            '代表者の国籍区分

        バーコード = 5            '定額給付情報のバーコード
        対象人数 = 6                '対象人数
        給付額計 = 7                '給付額計
        進捗状態 = 8                '進捗状態(0:未検診/1:検診済み・未発行/2:発診済み・未回収/3:回収済み)

        国籍区分 = 9                '個人情報の国籍区分
        世帯番号 = 10               '個人情報の世帯番号
        所属人数 = 11               '世帯所属人数

        所属個人番号 = 12       '個々の個人番号コード
        所属個人給付額 = 13     '個別の定額給付額
        所属個人辞退 = 14       '個別の辞退区分
        所属個人不支給 = 15     '個別の不支給区分

        ''' <summary>
        ''' Length equals the count of indexed members (0 to 15), so it can be used directly as the
        ''' size of the field dimension.
        ''' </summary>
        Length = 16                 '要素数(0始まり)
    End Enum

    '個人情報用 ※行=フィールド項目
    Private Enum IdxKey
        個人番号 = 0       '個人情報の個人番号コード
        国籍区分 = 1        '個人情報の国籍区分
        世帯番号 = 2        '個人情報の世帯番号
        バーコード = 3      '個人のバーコード(世帯情報から抽出)
        氏名漢字 = 4        '個人情報の氏名漢字
        氏名カナ = 5        '個人情報の氏名カナ
        性別 = 6        '個人情報の性別
        生年月日 = 7        '個人情報の生年月日
        続柄 = 8        '個人情報の続柄
        ''' <summary>
        ''' Length is 9 because the indexed members run from 0 to 8.
        ''' </summary>
        Length = 9          '要素数(0始まり)
    End Enum

    '情報格納配列用 ※行=フィールド項目
    Private Enum IdxDat
        個人番号 = 0            '個人番号
        国籍区分 = 1            '国籍区分
        世帯番号 = 2            '世帯コード
        氏名漢字 = 3            '漢字名
        氏名カナ = 4            'カナ名
        性別 = 5            '性別
        生年月日 = 6            '生年月日
        年齢 = 7            '年齢
        続柄 = 8            '続柄(区分)
        続柄名 = 9            '続柄名
        現自治体コード = 10            '現自治体コード
        現住所コード = 11            '現住所コード
        現郵便番号 = 12            '現住所郵便番号
        現住所1 = 13            '現住所漢字1(方書以外)
        現住所2 = 14            '現住所漢字2(方書)
        現電話番号 = 15            '現電話番号
        住民日 = 16            '住民日
        住民届出日 = 17            '住民届出日
        住定日 = 18            '住定日
        住定届出日 = 19            '住定届出日
        住定事由 = 20            '住定事由コード
        住定事由表示 = 21            '住定事由表示
        消除日 = 22            '消除日
        消除届出日 = 23            '消除届出日
        消除事由 = 24            '消除事由コード
        消除事由表示 = 25            '消除事由表示
        異動自治体コード = 26            '異動化自治体コード
        異動住所コード = 27            '異動後住所コード
        異動郵便番号 = 28            '異動後郵便番号
        異動住所1 = 29            '異動後住所漢字1(方書以外)
        異動住所2 = 30            '異動後住所漢字2(方書)
        送付自治体コード = 31            '送付先自治体コード
        送付住所コード = 32            '送付先郵便番号
        送付郵便番号 = 33            '送付先郵便番号
        送付住所1 = 34            '送付先住所漢字1(方書以外)
        送付住所2 = 35            '送付先住所漢字2(方書)
        送付宛名 = 36            '送付先宛名
        外国人通名 = 37            '外国人通称名
        外国人在留資格 = 38            '在留資格
        外国人在留始期 = 39            '在留許可期間始期
        外国人在留終期 = 40            '在留許可期間終期

        定額給付区分 = 41            '定額給付区分(True:する/False:しない)
        定額給付額 = 42            '定額給付額
        定額リスト区分 = 43            '定額選択対象(True:選択可能/False:選択不可)
        定額辞退 = 44            '定額辞退区分
        定額辞退日 = 45            '定額辞退日
        定額バーコード = 46            '定額給付バーコード
        子育て給付区分 = 47            '子育て世帯給付数区分(区分)
        子育て給付額 = 48            '子育て給付額
        子育て辞退 = 49            '子育て世帯辞退
        子育て辞退日 = 50            '子育て世帯辞退日
        子育てバーコード = 51            '子育て世帯バーコード

        状況施設入所 = 52            '施設入所状態(区分)
        状況DV = 53            'ＤＶ状態(区分)

        修正日 = 54            '修正日
        修正理由 = 55            '修正理由

        補正登録 = 56            '補正情報
        加算項目01 = 57            '加算項目01
        加算項目02 = 58            '加算項目02
        加算項目03 = 59            '加算項目03
        加算項目04 = 60            '加算項目04
        加算項目05 = 61            '加算項目05
        加算項目06 = 62            '加算項目06
        加算項目07 = 63            '加算項目07
        加算項目08 = 64            '加算項目08
        加算項目09 = 65            '加算項目09
        加算項目10 = 66            '加算項目10
        加算項目11 = 67            '加算項目11
        加算項目12 = 68            '加算項目12
        加算項目13 = 69            '加算項目13
        加算項目14 = 70            '加算項目14

        その他申請 = 71            'その他申請

        定額返金 = 72            '定額返金済区分(True:返金済/False:未返金)
        定額返金日 = 73            '定額返金処理日
        子育て返金 = 74            '子育て世帯返金済区分(True:返金済/False:未返金)
        子育て返金日 = 75            '子育て世帯返金処理日

        ''' <summary>
        ''' Length is 76 because the indexed members run from 0 to 75; adding a field means
        ''' renumbering Length as well.
        ''' </summary>
        Length = 76           '要素数(0始まり)
    End Enum

    'フォーム表示状態
    Private Enum FormState
        ''' <summary>
        ''' Members have no explicit values, so they count up from 0 in declaration order, and
        ''' moving a line changes every later value.
        ''' </summary>
        UnInitialized                   '初期化前
        Setting                          '設定中
        ''' <summary>
        ''' Entries marked 境界 sit between groups, so a state can be tested against them with &lt; or
        ''' &gt; instead of listing each member.
        ''' </summary>
        IsInitialized                   '初期化済の境界

        ''' <summary>
        ''' Shown_Reset comes after IsInitialized and before every search-wait and shown state.
        ''' </summary>
        Shown_Reset                     '参照のみ表示の境界
        SearchWait_Reset                '検索待ちの境界
        SearchWait_ShowOnly             '検索待ち(参照のみ)
        SearchWait_Modify               '検索待ち(修正含む)
        ''' <summary>
        ''' OnlyClear_Modify separates the search-wait states above from the shown states below.
        ''' </summary>
        OnlyClear_Modify                'クリアのみで済む状態の境界

        Shown_ShowOnly                  '表示中(参照のみ)
        ''' <summary>
        ''' Shown_BreakOff sits between the read-only shown state and the modify shown state.
        ''' </summary>
        Shown_BreakOff                  '修正日を設定する表示の境界
        Shown_Modify                    '表示中(修正含む)
    End Enum

#End Region

#Region " 変数 "

#End Region

#Region " メソッド "

    '---------------------------------------------------------------------------
    ' 機能      : 定額給付情報の情報を更新する
    '
    ' 返り値    : True  - 成功, False - 失敗
    ' 引数      : ByRef objSetInfo(,) As Object - [I/ ]:更新対象配列
    '
    ' 機能説明  : 
    '
    ' 備考      :
    '---------------------------------------------------------------------------
    Private Function updateProvisionDB(ByRef objSetInfo(,) As Object) As Boolean

        ' Starts as True, so an empty array, rows without Exist, and rows with no changed column
        ' all count as success.
        updateProvisionDB = True

        ' The loop bound comes from objSetInfo, while the stored values come from mInfo at the
        ' same row index, so both arrays must line up row for row.
        For intCntInfoIndex As Integer = 0 To objSetInfo.GetLength(0) - 1
            '定額給付情報対象の場合
            If CBool(mInfo(intCntInfoIndex, IdxInf.Exist)) Then
                '給付情報を更新する
                Dim lngFamilyCode As Long = CType(mInfo(intCntInfoIndex, IdxInf.世帯番号), Long)
                ' With Option Strict Off, each cell is converted at run time; Long.MinValue in the
                ' edited array means the representative was not set, and the test below skips it.
                Dim lngFamilyInfoCode As Long = CType(objSetInfo(intCntInfoIndex, IdxInf.代表個人番号), Long)
                Dim intFamilyInfoNational As Integer = CType(objSetInfo(intCntInfoIndex, IdxInf.代表国籍区分), Integer)
                Dim intEntryNumberOfPeople As Integer = CType(objSetInfo(intCntInfoIndex, IdxInf.対象人数), Integer)
                Dim intTotalAmount As Integer = CType(objSetInfo(intCntInfoIndex, IdxInf.給付額計), Integer)
                ' The Org values are the loaded originals; a column is written only when its
                ' edited value differs from these.
                Dim lngFamilyInfoCodeOrg As Long = CType(mInfo(intCntInfoIndex, IdxInf.代表個人番号), Long)
                Dim intFamilyInfoNationalOrg As Integer = CType(mInfo(intCntInfoIndex, IdxInf.代表国籍区分), Integer)
                Dim intEntryNumberOfPeopleOrg As Integer = CType(mInfo(intCntInfoIndex, IdxInf.対象人数), Integer)
                Dim intTotalAmountOrg As Integer = CType(mInfo(intCntInfoIndex, IdxInf.給付額計), Integer)

                'SQL文の編集
                Dim strSet As String = String.Empty
                '代表個人番号
                If lngFamilyInfoCode <> Long.MinValue AndAlso lngFamilyInfoCode <> lngFamilyInfoCodeOrg Then
                    ' A comma is added only after a first assignment exists. For example, if the
                    ' representative number changes to 123 and the head count to 4, the result is
                    ' "[代表者番号]=123,[世帯人数]=4".
                    If Not String.IsNullOrEmpty(strSet) Then strSet &= ","
                    strSet &= "[代表者番号]=" & lngFamilyInfoCode.ToString
                End If
                '代表国籍
                If intFamilyInfoNational <> Integer.MinValue AndAlso intFamilyInfoNational <> intFamilyInfoNationalOrg Then
                    ' Integer.MinValue in the edited nationality cell means no value, so that
                    ' column is left alone.
                    If Not String.IsNullOrEmpty(strSet) Then strSet &= ","
                    strSet &= "[国籍区分]=" & intFamilyInfoNational.ToString
                End If
                '世帯人数
                If intEntryNumberOfPeople <> intEntryNumberOfPeopleOrg Then
                    ' The head count has no MinValue guard, so any difference from the original is
                    ' written.
                    If Not String.IsNullOrEmpty(strSet) Then strSet &= ","
                    strSet &= "[世帯人数]=" & intEntryNumberOfPeople.ToString
                End If
                '給付額計
                If intTotalAmount <> intTotalAmountOrg Then
                    ' The benefit total is compared and written the same way as the head count.
                    If Not String.IsNullOrEmpty(strSet) Then strSet &= ","
                    strSet &= "[給付額計]=" & intTotalAmount.ToString
                End If

                'SQL文の設定
                If Not String.IsNullOrEmpty(strSet) Then
                    'SQL文の実行
                    Dim strSQL As String
                    ' The table name comes from TableAccept, and strSet is never empty here
                    ' because of the check above.
                    strSQL = "UPDATE " & Me.TableAccept("定額給付情報") & " SET " & strSet
                    ' The row index itself is written as 種別コード, so row 0 updates type 0, row 1
                    ' updates type 1, and so on.
                    strSQL &= " WHERE [種別コード]=" & intCntInfoIndex.ToString
                    ' The household number for the WHERE clause is always taken from mInfo, not
                    ' from the edited array.
                    strSQL &= " AND [世帯コード]=" & lngFamilyCode.ToString
                    strSQL &= ";"

                    ' The result of the statement replaces the function's running result, so a
                    ' failed row leaves it False and ends the loop.
                    updateProvisionDB = gobjDB.DbExecute(strSQL, 60)
                    If updateProvisionDB = False Then
                        Me.ShowErrorMessageDB("給付情報の更新中にエラーが発生しました。", gobjDB.エラー内容)
                    End If

                    '処理成功時
                    If updateProvisionDB Then
                        '更新履歴を残す
                        updateProvisionDB = gobjHistory.BatchTargetSaveProvision(gSystemMode, lngFamilyCode, HistoryAction.UPDATE)
                        ' History is saved only after the UPDATE succeeded, and a history failure
                        ' is reported and treated like a DB failure.
                        If updateProvisionDB = False Then
                            Me.ShowErrorMessageDB("給付情報の更新中にエラーが発生しました。", gobjHistory.ErrorMessage)
                        End If
                    End If
                End If
            End If

            '失敗時
            If updateProvisionDB = False Then Exit For
        Next

        ' Returns True only when every written row's UPDATE and history save succeeded.
        Return updateProvisionDB
    End Function

#End Region
End Class

' Cross-checks each imported text row against the database and appends every mismatch to one of
' two comma-separated list files. The constructor maps configured item codes to text column
' positions and decides whether the amount check and the per-person addition check can run at all.
' CheckData is called once per row: the amount check looks up the benefit record by the row's
' application number and, on success, stores the household keys in mKeyData, which the person
' check then reads. CreateListFile is meant to run after the rows, so each list file exists even
' when nothing mismatched. All file output goes through writeListText, which fixes one timestamped
' path per list for the life of the instance.
Option Strict On
Option Explicit On

Imports ADODB
Imports System.Text
Imports System.IO

Public Class C取り込みデータ確認

    '/ ------------------------------------------------------------------------------------------ '
    '/ 列挙                                                                                       '
    '/ ------------------------------------------------------------------------------------------ '

    ''' <summary>
    ''' 世帯単位の取り込み項目
    ''' </summary>
    Private Enum IdxItem As Integer
        申請書番号 = 0
        インプリンタ番号 = 1
        支給額 = 2
        加算処置番号01 = 3
        加算処置番号02 = 4
        加算処置番号03 = 5
        加算処置番号04 = 6
        加算処置番号05 = 7
        加算処置番号06 = 8
        加算処置番号07 = 9
        加算処置番号08 = 10
        加算処置番号09 = 11
        加算処置番号10 = 12
        加算処置番号11 = 13
        加算処置番号12 = 14
        児童手当口座フラグ = 15
    End Enum

    ''' <summary>
    ''' 世帯単位の取り込み項目
    ''' </summary>
    Private Enum IdxKey As Integer
        世帯コード = 0
        支給番号
        バーコード
    End Enum


    '/ ------------------------------------------------------------------------------------------ '
    '/ 定数                                                                                       '
    '/ ------------------------------------------------------------------------------------------ '

    ''' <summary>
    ''' 個人単位のデータの個数
    ''' </summary>
    Private Const PERSON_DATA_COUNT As Integer = 12

    ''' <summary>
    ''' 世帯毎のデータのキーとなる項目コード
    ''' </summary>
    Private Const KEY申請書番号 As String = "A01"

    ''' <summary>
    ''' インプリンタ番号 (個人番号)
    ''' </summary>
    Private Const KEYインプリンタ番号 As String = "H00"

    ''' <summary>
    ''' 支給額の項目コード
    ''' </summary>
    Private Const KEY支給額 As String = "H10"

    ''' <summary>
    ''' [児童手当口座フラグ]の項目コード
    ''' </summary>
    Private Const KEY児童手当口座フラグ As String = "H70"

    ''' <summary>
    ''' 加算処置番号の項目コード
    ''' </summary>
    Private Const KEY加算処置番号01 As String = "C01"
    ''' <summary>
    ''' C02 to C12 continue the series. The constructor maps C01 to C12 onto IdxItem 加算処置番号01 to 12,
    ''' and checkDataPerson reads them as 加算処置番号01 + index for person slots 0 to 11.
    ''' </summary>
    Private Const KEY加算処置番号02 As String = "C02"
    Private Const KEY加算処置番号03 As String = "C03"
    Private Const KEY加算処置番号04 As String = "C04"
    Private Const KEY加算処置番号05 As String = "C05"
    Private Const KEY加算処置番号06 As String = "C06"
    Private Const KEY加算処置番号07 As String = "C07"
    Private Const KEY加算処置番号08 As String = "C08"
    Private Const KEY加算処置番号09 As String = "C09"
    Private Const KEY加算処置番号10 As String = "C10"
    Private Const KEY加算処置番号11 As String = "C11"
    Private Const KEY加算処置番号12 As String = "C12"

    ''' <summary>
    ''' エラーログタイトル用テキスト
    ''' </summary>
    Private Const ERRORLOG_HEADER As String = "[アンマッチリスト]"

    ''' <summary>
    ''' リストファイルを出力するディレクトリ名
    ''' ※ "Log"フォルダが望ましい
    ''' </summary>
    Private Const LIST_FILE_DIRECTRY As String = "Log"

    ''' <summary>
    ''' リストファイル (給付額) のファイル名プレフィックス
    ''' </summary>
    Private Const LIST_FILE_NAME_PROVISION As String = "アンマッチリスト_支給額"

    ''' <summary>
    ''' リストファイル (加算措置) のファイル名プレフィックス
    ''' </summary>
    Private Const LIST_FILE_NAME_PERSON As String = "アンマッチリスト_加算措置"

    ''' <summary>
    ''' ファイル生成時間のフォーマット
    ''' </summary>
    Private Const LIST_FILE_NAME_TIME_FORMAT As String = "yyyyMMdd_HHmmss"

    ''' <summary>
    ''' リストファイル拡張子
    ''' </summary>
    Private Const LIST_FILE_EXTENSION As String = ".txt"

    ''' <summary>
    ''' 年齢テキストの接辞
    ''' </summary>
    Private Const LIST_AGE_FOOTER As Char = "歳"c

    ''' <summary>
    ''' リストテキストの区切り文字
    ''' </summary>
    Private Const LIST_SEPARATOR As Char = ","c

    ''' <summary>
    ''' 給付額リストの列数
    ''' </summary>
    Private Const LIST_COL_PROVISION As Integer = 10

    ''' <summary>
    ''' 個人リストの列数
    ''' </summary>
    Private Const LIST_COL_PERSON As Integer = 10

    ''' <summary>
    ''' 給付額NULLを意味するリストテキスト
    ''' </summary>
    Private Const LIST_PAYSUM_NULL_TEXT As String = "null"

    ''' <summary>
    ''' 加算処置アンマッチリストテキスト定数 (加算処置なし)
    ''' </summary>
    Private Const LIST_ADDCODE_NONE As String = "non"

    ''' <summary>
    ''' 加算処置アンマッチリストテキスト定数 (加算処置不正)
    ''' </summary>
    Private Const LIST_ADDCODE_FAULT As String = "other"

    ''' <summary>
    ''' 加算処置番号として使用可能な丸数字定数
    ''' </summary>
    Private Const ADDCODE_CIRCLE_NUMBER As String = "①②③④⑤⑥⑦⑧⑨⑩⑪⑫"


    '/ ------------------------------------------------------------------------------------------ '
    '/ メンバー                                                                                   '
    '/ ------------------------------------------------------------------------------------------ '

    '' <summary>
    ''' リストファイルディレクトリ参照
    ''' </summary>
    Private mListDirectry As String = Nothing

    '' <summary>
    ''' リストファイルパス参照
    ''' </summary>
    Private mListFilePathProvision As String = Nothing

    '' <summary>
    ''' リストファイルパス参照
    ''' </summary>
    Private mListFilePathPerson As String = Nothing

    ''' <summary>
    ''' 給付額アンマッチリスト書き込みバッファ
    ''' </summary>
    Private mListDataProvision() As String

    ''' <summary>
    ''' 個人情報アンマッチリスト書き込みバッファ
    ''' </summary>
    Private mListDataPerson() As String

    ''' <summary>
    ''' キー情報保持配列
    ''' </summary>
    Private mKeyData() As String

    ''' <summary>
    ''' 取り込み項目のインデックス配列
    ''' </summary>
    Private mItemIndex() As Integer

    ''' <summary>
    ''' 比較項目が使用可能な取り込み項目の先頭インデックス (給付額)
    ''' </summary>
    Private mItemIndexMaxProvision As Integer

    ''' <summary>
    ''' 比較項目が使用可能な取り込み項目の先頭インデックス (個人情報)
    ''' </summary>
    Private mItemIndexMaxPerson As Integer

    '' <summary>
    ''' 給付額比較に必要な設定が行われている
    ''' </summary>
    Private mItemIndexUsableProvision As Boolean

    '' <summary>
    ''' 加算措置比較に必要な設定が行われている
    ''' </summary>
    Private mItemIndexUsablePerson As Boolean

    '' <summary>
    ''' ログデータ参照
    ''' </summary>
    Private mObjLog As Cホストデータ取り込みログ

    '' <summary>
    ''' フォーム参照
    ''' </summary>
    Private mObjForm As frm受付系画面ベース



    '/ ------------------------------------------------------------------------------------------ '
    '/                                                                                            '
    '/ メソッド                                                                                   '
    '/                                                                                            '
    '/ ------------------------------------------------------------------------------------------ '

    ''' ------------------------------------------------------------------------------------------ '
    ''' コンストラクタ                                                                           '
    ''' ------------------------------------------------------------------------------------------ '
    ''' <param name="objHost">ホスト設定情報</param>
    ''' <param name="objLog">ログデータ参照</param>
    ''' <param name="frmOwner">フォーム参照</param>
    Public Sub New(ByRef objHost As Cホスト項目設定管理, ByRef objLog As Cホストデータ取り込みログ, ByVal frmOwner As frm受付系画面ベース)

        '' ログデータ参照
        Me.mObjLog = objLog
        '' フォーム参照
        Me.mObjForm = frmOwner

        '' 取り込み項目のインデックル配列 初期化
        ReDim Me.mItemIndex([Enum].GetValues(GetType(IdxItem)).Length - 1)
        ' Integer.MinValue marks an item whose code was not found in the host settings. The
        ' usability checks below treat any negative index as unmapped.
        For i = 0 To Me.mItemIndex.Length - 1
            Me.mItemIndex(i) = Integer.MinValue
        Next

        '' インデックス配列に設定値を格納
        For i = 0 To objHost.m項目別設定情報.GetLength(0) - 1
            ' A setting without details, or with an empty first item code, is skipped, so its item
            ' stays unmapped. Only the first detail's code is matched.
            If objHost.m項目別設定情報(i).項目詳細 Is Nothing OrElse _
                objHost.m項目別設定情報(i).項目詳細.Length <= 0 OrElse _
                String.IsNullOrEmpty(objHost.m項目別設定情報(i).項目詳細(0).str項目CD) Then
                '' 処理なし
            Else

                ' The position i in the host settings becomes the column index into each text row.
                ' If two settings carry the same code, the later one overwrites the earlier
                ' assignment and wins.
                Select Case objHost.m項目別設定情報(i).項目詳細(0).str項目CD
                    Case KEY申請書番号
                        Me.mItemIndex(IdxItem.申請書番号) = i

                    Case KEYインプリンタ番号
                        Me.mItemIndex(IdxItem.インプリンタ番号) = i

                    Case KEY支給額
                        Me.mItemIndex(IdxItem.支給額) = i

                    Case KEY加算処置番号01
                        Me.mItemIndex(IdxItem.加算処置番号01) = i

                    Case KEY加算処置番号02
                        Me.mItemIndex(IdxItem.加算処置番号02) = i

                    Case KEY加算処置番号03
                        Me.mItemIndex(IdxItem.加算処置番号03) = i

                    Case KEY加算処置番号04
                        Me.mItemIndex(IdxItem.加算処置番号04) = i

                    Case KEY加算処置番号05
                        Me.mItemIndex(IdxItem.加算処置番号05) = i

                    Case KEY加算処置番号06
                        Me.mItemIndex(IdxItem.加算処置番号06) = i

                    Case KEY加算処置番号07
                        Me.mItemIndex(IdxItem.加算処置番号07) = i

                    Case KEY加算処置番号08
                        Me.mItemIndex(IdxItem.加算処置番号08) = i

                    Case KEY加算処置番号09
                        Me.mItemIndex(IdxItem.加算処置番号09) = i

                    Case KEY加算処置番号10
                        Me.mItemIndex(IdxItem.加算処置番号10) = i

                    Case KEY加算処置番号11
                        Me.mItemIndex(IdxItem.加算処置番号11) = i

                    Case KEY加算処置番号12
                        Me.mItemIndex(IdxItem.加算処置番号12) = i

                    Case KEY児童手当口座フラグ
                        Me.mItemIndex(IdxItem.児童手当口座フラグ) = i

                    ' Codes not listed above are ignored and take no part in either check.
                    Case Else
                        ' 処置なし
                End Select
            End If
        Next

        '' 各フラグの初期化
        Me.mItemIndexUsableProvision = True
        ' Both flags start True and are cleared by the first required item that is unmapped. Once
        ' False they stay False, because the assignments below run only while the flag is still
        ' True.
        Me.mItemIndexUsablePerson = True
        ' The maxima track the highest column index each check needs, so CheckData can skip rows
        ' too short to hold every required column.
        Me.mItemIndexMaxProvision = Integer.MinValue
        Me.mItemIndexMaxPerson = Integer.MinValue
        '' 使用可能な取り込み項目数の取得
        For i = 0 To Me.mItemIndex.Length - 1

            '' 給付額の比較に使用する項目判定
            If isIndexForProvision(i) Then
                ' Example: 申請書番号 at 0, インプリンタ番号 at 1 and 支給額 at 7 give a maximum of 7, so a row
                ' needs at least 8 fields. An unmapped item contributes Integer.MinValue and never
                ' raises the maximum.
                Me.mItemIndexMaxProvision = System.Math.Max(Me.mItemIndex(i), Me.mItemIndexMaxProvision)
                If Me.mItemIndexUsableProvision Then
                    Me.mItemIndexUsableProvision = (Me.mItemIndex(i) >= 0)
                End If
            End If

            '' 個人情報の比較に使用する項目判定
            If isIndexForPerson(i) Then
                ' The person check requires every item except 支給額 and the account flag. That means
                ' all twelve addition slots, the application number and the imprinter number must
                ' be mapped.
                Me.mItemIndexMaxPerson = System.Math.Max(Me.mItemIndex(i), Me.mItemIndexMaxPerson)
                If Me.mItemIndexUsablePerson Then
                    Me.mItemIndexUsablePerson = (Me.mItemIndex(i) >= 0)
                End If
            End If

        Next

        '初期化
        ReDim Me.mListDataProvision(LIST_COL_PROVISION - 1)
        ' Both list buffers are reused for every unmatched row, one slot per output column.
        ' mKeyData holds one entry per IdxKey value and is filled by checkDataProvison.
        ReDim Me.mListDataPerson(LIST_COL_PERSON - 1)
        ReDim Me.mKeyData([Enum].GetValues(GetType(IdxKey)).Length - 1)

    End Sub

    ''' ------------------------------------------------------------------------------------------ '
    ''' データの整合性をチェックする                                                             '
    ''' ------------------------------------------------------------------------------------------ '
    ''' <param name="strTextItems">テキストデータ(1行分)</param>
    Public Sub CheckData(ByRef strTextItems() As String)

        '' 入力チェック
        If strTextItems Is Nothing Then Exit Sub
        ' An empty array is ignored without a log entry.
        If strTextItems.Length < 1 Then
            Exit Sub
        End If

        '' 給付額の整合性をチェックする
        If Me.mItemIndexUsableProvision Then
            ' A length greater than the maximum index guarantees that every required column
            ' exists. Shorter rows are skipped silently.
            If strTextItems.Length > Me.mItemIndexMaxProvision Then
                ' Returns True only when a benefit record was found. It also refreshes mKeyData,
                ' which the person check relies on.
                Dim isProvisionChecked As Boolean = Me.checkDataProvison(strTextItems)

                '' 個人情報の整合性をチェックする
                If isProvisionChecked AndAlso gSystemMode = 0 Then
                    ' The person check runs only in mode 0 and only after a successful amount
                    ' lookup, because it queries by the household code that lookup stored.
                    If Me.mItemIndexUsablePerson Then
                        If strTextItems.Length > Me.mItemIndexMaxPerson Then
                            Me.checkDataPerson(mKeyData, strTextItems)
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    ''' ------------------------------------------------------------------------------------------ '
    ''' アンマッチリストの生成を要求する                                                         '
    ''' ------------------------------------------------------------------------------------------ '
    Public Sub CreateListFile()

        '' リストファイル生成初回実行時は、必ず呼ばれる処理
        '' enjoyするファイルのデータが1行も一致しない場合を想定しての処理
        If String.IsNullOrEmpty(Me.mListFilePathProvision) Then
            ' An empty path means no amount mismatch has been written yet. Passing Nothing creates
            ' an empty list file without writing any line.
            If Me.mItemIndexUsableProvision Then
                Me.writeListText(True, Nothing)
            Else
                ' When the amount check is unusable, no file is created and the log states the
                ' missing setting.
                Me.mObjLog.ログ出力(ERRORLOG_HEADER & "給付額を確認するために必要な設定が行われていません。", False)
            End If
        End If

        '' 年金データの場合は省く(年金データに措置は無い)
        If gSystemMode = 0 Then
            '' リストファイル生成初回実行時は、必ず呼ばれる処理
            '' enjoyするファイルのデータが1行も一致しない場合を想定しての処理
            If String.IsNullOrEmpty(Me.mListFilePathPerson) Then
                ' The addition list is handled the same way, under the same mode 0 condition in
                ' which CheckData runs the person check.
                If Me.mItemIndexUsablePerson Then
                    Me.writeListText(False, Nothing)
                Else
                    Me.mObjLog.ログ出力(ERRORLOG_HEADER & "加算項目を確認するために必要な設定が行われていません。", False)
                End If
            End If
        End If

    End Sub


    ''' ------------------------------------------------------------------------------------------ '
    ''' 個人情報の整合性をチェックする                                                           '
    ''' ------------------------------------------------------------------------------------------ '
    ''' <param name="strKeyData">キー情報保持配列</param>
    ''' <param name="strTextItems">テキストデータ(1行分)</param>
    Private Sub checkDataPerson(ByRef strKeyData() As String, ByRef strTextItems() As String)

        '' 取り込みデータ()
        Dim records As Recordset = Nothing
        Dim sqlwhere As String = Nothing

        '' 一致在り/なし
        Dim person_exists As Boolean
        ' These flags record whether the current position has text, a database row, and whether
        ' the pair as a whole is accepted.
        Dim text_exists As Boolean
        Dim db_exists As Boolean

        '' レコードセットループ用情報
        Dim index As Integer
        ' Addition codes use Integer.MinValue for no value, 0 for none, 1 to 12 for a single valid
        ' number, and Integer.MaxValue for an invalid code or several database groups at once.
        Dim addCode_text As Integer     '' 加算項目コード (テキスト)
        Dim addCode_db As Integer       '' 加算項目コード (DB)
        Dim datBirthDay As DateTime     '' 誕生日

        '' SQLの作成
        Dim sqlstr As String = "SELECT *," + gobjDBRelate.GetSqlFieldCalcAge("[生年月日]") & "AS[年齢I]" & " FROM " & gobjDBRelate.TableRecipient("個人情報") & " WHERE [世帯コード]=" & strKeyData(0)
        ' Persons are ordered by a fixed column list for one specific government name, or
        ' otherwise by the order gobjDBRelate supplies. This order decides which database row is
        ' paired with which text slot.
        If Me.mObjForm.GOVERNMENT_NAME = "市川市" Then
            sqlstr = sqlstr & " ORDER BY [申請書整理番号],[生年月日],[個人番号];"
        Else
            sqlstr = sqlstr & " ORDER BY " + gobjDBRelate.GetSqlOrderFamilyPerson(Me.mObjForm.GOVERNMENT_NAME) & ";"
        End If


        '' SQLの実行

        If Not gobjDB.RsSelect(sqlstr, records, 60) Then
            '失敗した
            Me.mObjLog.ログ出力(ERRORLOG_HEADER & "個人情報取得中にエラーが発生しました。" & gobjDB.エラー内容, False)
            ' A failed query is logged, and no list line is written for this household.
            Exit Sub
        End If

        Try

            '' データ存在判定
            If records.EOF Then
                '' データなし(照会番号がヒットしない状態) 
                Me.mObjLog.ログ出力(ERRORLOG_HEADER & "対象の個人情報が見つかりません。(世帯コード = '" & strKeyData(0) & "')", False)
                ' A household with no persons is logged and nothing is added to the list, even if
                ' its text slots carry codes.
                Exit Try
            End If

            '' 世帯毎の個人数だけループ
            index = 0
            ' The index pairs the index-th text slot with the index-th database row. The loop runs
            ' until both the twelve slots and the rows are used up, so rows beyond twelve are
            ' still checked, and so are slots past the last row.
            While Not records.EOF OrElse index < PERSON_DATA_COUNT

                '' 加算項目コードを決定
                text_exists = (index < PERSON_DATA_COUNT)    ' テキストからの対象有り
                ' A position past the twelfth slot counts as absent text. db_exists turns false
                ' once the rows run out.
                db_exists = Not records.EOF                  ' DBからの対象有り

                addCode_text = Integer.MinValue           ' 無効なコード
                If text_exists Then
                    ' テキストからの対象有り
                    Dim codeString As String = strTextItems(Me.mItemIndex(IdxItem.加算処置番号01 + index)).Trim
                    ' A blank slot counts as no text and leaves addCode_text at Integer.MinValue.
                    text_exists = Not String.IsNullOrEmpty(codeString)
                    If text_exists Then
                        addCode_text = Me.getAddCodeFromHostText(codeString)
                    End If
                End If

                ' The value is reset on every pass, so it stays Integer.MinValue once the rows are
                ' exhausted.
                addCode_db = Integer.MinValue
                If db_exists Then
                    ' DBからの対象有り
                    addCode_db = Me.getAddCodeFromDatabase(records)
                End If

                '' 存在パターン & 加算項目コードパターンによる処理の決定
                person_exists = (text_exists = db_exists)
                ' Both sides absent is accepted. When both are present, the pair matches if the
                ' codes are equal and not Integer.MaxValue, or if both are 8 or 9 in any
                ' combination. For example, text 9 with database 8 matches.
                If person_exists Then
                    If text_exists Then
                        '' テキストからの対象有り & DB存在・不在 同値
                        person_exists = (addCode_text = addCode_db)
                        If person_exists Then
                            '' 加算項目コード 同値
                            person_exists = (addCode_text <> Integer.MaxValue)
                        Else
                            '' 加算項目コード 非同値
                            person_exists = (((addCode_text = 8) OrElse (addCode_text = 9)) AndAlso ((addCode_db = 8) OrElse (addCode_db = 9)))
                        End If
                    End If
                End If

                ' A database row with code 0 and an empty text slot is accepted. A text code
                ' without a database row is always listed.
                If Not person_exists Then
                    '' テキストのみの対象で加算項目が[なし]の場合 (処置なし)
                    person_exists = (Not text_exists AndAlso (addCode_db = 0))
                End If

                '' 個人単位のテキストを分割し、分割した給付額リストに追加
                If Not person_exists Then
                    '' 支給番号
                    Me.mListDataPerson(0) = strKeyData(IdxKey.支給番号)

                    '' インプリンタ番号
                    Me.mListDataPerson(1) = strTextItems(Me.mItemIndex(IdxItem.インプリンタ番号)).Trim

                    '' 世帯コード (DB)
                    Me.mListDataPerson(2) = strKeyData(IdxKey.世帯コード)

                    ' Person details come from the database row. When only the text side exists,
                    ' those four columns are left empty so the line keeps its ten fields aligned.
                    If db_exists Then
                        '' 生年月日
                        datBirthDay = gobjDBRelate.GetDBDate(records.Fields("生年月日").Value)

                        '' 個人番号
                        Me.mListDataPerson(3) = gobjDBRelate.GetDBString(records.Fields("個人番号").Value)

                        '' 年齢
                        Me.mListDataPerson(4) = Me.getAgeText(gobjDBRelate.GetDBInteger(records.Fields("年齢I").Value))

                        '' 誕生日
                        Me.mListDataPerson(5) = Me.getBirthdayText(datBirthDay)

                        '' 氏名
                        Me.mListDataPerson(6) = gobjDBRelate.GetDBString(records.Fields("漢字氏名").Value)
                    Else
                        Me.mListDataPerson(3) = String.Empty
                        Me.mListDataPerson(4) = String.Empty
                        Me.mListDataPerson(5) = String.Empty
                        Me.mListDataPerson(6) = String.Empty
                    End If

                    '' 加算処置番号 (DB)
                    Me.mListDataPerson(7) = Me.getAddCodeText(addCode_db)

                    '' 加算処置番号
                    Me.mListDataPerson(8) = Me.getAddCodeText(addCode_text)

                    '' バーコード
                    Me.mListDataPerson(9) = strKeyData(IdxKey.バーコード)

                    '' アンマッチとなった対象をファイル出力する
                    Me.writeListText(False, String.Join(LIST_SEPARATOR, Me.mListDataPerson))

                End If

                '' 個人単位のテキスト走査を終了
                index = index + 1                   ' テキストのカウントを進める
                ' MoveNext is skipped once at EOF, so the loop can keep running through the
                ' remaining text slots.
                If Not records.EOF Then
                    records.MoveNext()              ' 個人情報を更新
                End If

            End While

        Catch ex As Exception
            ' An exception stops the remaining persons of this household. Lines already written
            ' stay in the file.
            Me.mObjLog.ログ出力(ERRORLOG_HEADER & "個人情報確認中にエラーが発生しました。" & ex.Message, False)
        Finally
            ' The recordset is closed whether the loop ends normally, exits early because there
            ' are no persons, or throws.
            If records IsNot Nothing Then
                records.Close()
                records = Nothing
            End If
        End Try

    End Sub

    ''' ------------------------------------------------------------------------------------------ '
    ''' 給付額の整合性をチェックする                                                             '
    ''' ------------------------------------------------------------------------------------------ '
    ''' <param name="strTextItems">テキストデータ(1行分)</param>
    Private Function checkDataProvison(ByRef strTextItems() As String) As Boolean

        ' Becomes True only when the query runs and returns a record. The caller uses this to
        ' decide whether mKeyData is current for this row.
        Dim isCheckSuccess As Boolean = False   '' チェック結果用フラグ
        Dim haibanCode As String = Nothing      '' 背番号格納用

        '' 背番号の取得 (enjoyファイルの先頭行を参照する)
        Try
            ' The Try turns an index error into Nothing, so a row without the application number
            ' is skipped like a blank one.
            haibanCode = strTextItems(Me.mItemIndex(IdxItem.申請書番号))
        Catch ex As Exception
            haibanCode = Nothing
        End Try
        ' A blank application number is not logged and produces no list line.
        If String.IsNullOrEmpty(haibanCode) Then
            '' enjoyファイルの先頭行が異常な状態
            '' リスト出力は行わず、次の行のチェック処理へ移行
            Return False
        End If

        '' 取り込みデータ(給付情報)
        Dim records As Recordset = Nothing

        '' SQLの作成
        Dim sqlstr As String = "SELECT d.*,p.[漢字氏名],p.[生年月日]," _
                                & gobjDBRelate.GetSqlFieldCalcAge("p.[生年月日]") & "AS[年齢I]" _
                                & " FROM " & gobjDBRelate.TableAccept("定額給付情報") & " d" _
                                & " LEFT OUTER JOIN " & gobjDBRelate.TableRecipient("個人情報") & " p" _
                                & " ON d.[世帯コード]=p.[世帯コード] AND d.[代表者番号]=p.[個人番号]" _
                                & " WHERE d.[種別コード]=" & gSystemMode.ToString & " AND d.[バーコード]=" & gobjDBRelate.GetSqlStringValue(haibanCode) & ";"
        '' SQLの実行
        isCheckSuccess = gobjDB.RsSelect(sqlstr, records, 60)
        ' A failed query is logged and returns False, which also skips the person check.
        If Not isCheckSuccess Then
            '' 失敗した
            Me.mObjLog.ログ出力(ERRORLOG_HEADER & "給付情報取得中にエラーが発生しました。" & gobjDB.エラー内容, False)
            Return isCheckSuccess
        End If

        ' Only the first returned record is examined. Any further records with the same barcode
        ' are not read.
        Try
            '' データが在るか調べる
            If Not records.EOF Then

                '' データがヒットした場合のチェック処理
                '' キー情報を取得
                Dim strDBSetaiCode As String = gobjDBRelate.GetDBString(records.Fields("世帯コード").Value)
                ' The LEFT OUTER JOIN keeps the benefit record even when no person matches the
                ' representative number. In that case the name, birth date and age fields are
                ' null.
                Dim strDBShikyujubanNo As String = gobjDBRelate.GetDBString(records.Fields("支給番号").Value)
                Dim strDBHaiban As String = gobjDBRelate.GetDBString(records.Fields("バーコード").Value)
                '' 支給額の整合性をチェックする
                Dim blnIsCheckProvision As Boolean = True
                ' In mode 1, an account flag that parses to 1 turns off the amount comparison. A
                ' blank or non-numeric flag leaves the comparison on.
                If gSystemMode = 1 Then
                    '' 年金システム
                    '' 児童手当口座フラグを取得
                    Dim strJidouTeatekoza As String = strTextItems(Me.mItemIndex(IdxItem.児童手当口座フラグ)).Trim
                    If Not String.IsNullOrEmpty(strJidouTeatekoza) Then
                        '' 口座フラグがある
                        Dim intJidouTeatekoza As Integer = Integer.MinValue
                        If Integer.TryParse(strJidouTeatekoza, intJidouTeatekoza) Then
                            '' 数字で表現されている (国の仕様は不明)
                            '' 児童手当の金額の入ったレコードとそれ以外の金額の入ったレコードが存在するため比較対象は児童手当の金額のはず
                            '' 取り込み元ファイルが児童手当の金額になってるので、比較対象は「その他」となる
                            blnIsCheckProvision = (intJidouTeatekoza <> 1)
                        End If
                    End If
                End If
                If blnIsCheckProvision Then
                    '' 取り込み元ファイルの給付額を取得
                    Dim strTextPayAmount As String = strTextItems(Me.mItemIndex(IdxItem.支給額)).Trim
                    ' Integer.MinValue serves here as the marker for a null total.
                    Dim intDBPayAmount As Integer = gobjDBRelate.GetDBInteger(records.Fields("給付額計").Value)
                    '' 比較
                    Dim blnIsMatch As Boolean
                    ' Blank text with a null total matches. When both are present, the pair
                    ' matches only if the text parses as an integer equal to the total. Example:
                    ' text 12000 with total 12000 matches. Blank text with total 12000 is a
                    ' mismatch, and so is text Integer.TryParse rejects, such as 12,000.
                    blnIsMatch = (String.IsNullOrEmpty(strTextPayAmount) AndAlso (intDBPayAmount = Integer.MinValue))
                    If Not blnIsMatch Then
                        If Not String.IsNullOrEmpty(strTextPayAmount) AndAlso (intDBPayAmount <> Integer.MinValue) Then
                            '' 取り込み元ファイルの給付額を数値化
                            Dim intTextPayAmount As Integer = Integer.MinValue
                            '' 整数変換 というか型合わせ
                            If Integer.TryParse(strTextPayAmount, intTextPayAmount) Then
                                blnIsMatch = (intTextPayAmount = intDBPayAmount)
                            End If
                        End If
                    End If

                    ' The line records the database keys, the row's imprinter number, the
                    ' representative's details, both amounts and the barcode, in
                    ' LIST_COL_PROVISION columns.
                    If Not blnIsMatch Then
                        '' 比較項目すべてにおいてアンマッチ
                        '' ※ ヒットしない条件 = マッチしない条件 が確認できた
                        '''' 比較に使用する項目の取得
                        Dim dateBirthDay As DateTime = gobjDBRelate.GetDBDate(records.Fields("生年月日").Value)
                        '' キー情報
                        Me.mListDataProvision(0) = strDBShikyujubanNo
                        '' インプリンタ番号
                        Me.mListDataProvision(1) = strTextItems(Me.mItemIndex(IdxItem.インプリンタ番号)).Trim

                        '' キー情報
                        Me.mListDataProvision(2) = strDBSetaiCode

                        '' 個人情報
                        '' 個人番号
                        Me.mListDataProvision(3) = gobjDBRelate.GetDBString(records.Fields("代表者番号").Value)
                        '' 氏名
                        Me.mListDataProvision(4) = gobjDBRelate.GetDBString(records.Fields("漢字氏名").Value)
                        '' 年齢
                        Me.mListDataProvision(5) = Me.getAgeText(gobjDBRelate.GetDBInteger(records.Fields("年齢I").Value))
                        '' 誕生日
                        Me.mListDataProvision(6) = Me.getBirthdayText(dateBirthDay)

                        '' 給付額情報
                        '' 給付額計 (DB)
                        If intDBPayAmount = Integer.MinValue Then
                            ' A null database total is written as LIST_PAYSUM_NULL_TEXT. The text
                            ' amount is written as given, even when it did not parse.
                            Me.mListDataProvision(7) = LIST_PAYSUM_NULL_TEXT
                        Else
                            Me.mListDataProvision(7) = intDBPayAmount.ToString
                        End If
                        '' 給付額計
                        If String.IsNullOrEmpty(strTextPayAmount) Then
                            Me.mListDataProvision(8) = LIST_PAYSUM_NULL_TEXT
                        Else
                            Me.mListDataProvision(8) = strTextPayAmount
                        End If
                        '' 背番号
                        Me.mListDataProvision(9) = strDBHaiban

                        '' アンマッチとなった対象をファイル出力する
                        Me.writeListText(True, String.Join(LIST_SEPARATOR, Me.mListDataProvision))

                    End If

                End If

                '' 取得した値をを戻り値用配列へ
                Me.mKeyData(IdxKey.世帯コード) = strDBSetaiCode
                ' Keys are stored whether or not the amounts matched, so the person check runs for
                ' every household that was found.
                Me.mKeyData(IdxKey.支給番号) = strDBShikyujubanNo
                Me.mKeyData(IdxKey.バーコード) = strDBHaiban

            Else
                '' データなし(照会番号がヒットしない状態)
                isCheckSuccess = False  '' 成果なし
                ' When no record matches the application number, the result is False. mKeyData
                ' then still holds the previous row's keys, but the person check does not run.
                Me.mObjLog.ログ出力(ERRORLOG_HEADER & "対象の給付情報が見つかりません。(照会番号 = '" & strTextItems(Me.mItemIndex(IdxItem.申請書番号)) & "')", False)
            End If
        Catch ex As Exception
            '' 例外が発生した場合の処理
            isCheckSuccess = False  '' 成果なし
            ' An exception after the query also returns False, which skips the person check for
            ' this row.
            Me.mObjLog.ログ出力(ERRORLOG_HEADER & "給付情報確認中にエラーが発生しました。" & ex.Message, False)
        Finally
            If records IsNot Nothing Then
                records.Close()
                records = Nothing
            End If
        End Try

        '' 終了
        Return isCheckSuccess

    End Function


    ''' ------------------------------------------------------------------------------------------ '
    ''' アンマッチリストへ書き込む                                                               '
    ''' ------------------------------------------------------------------------------------------ '
    ''' <param name="strOutput">出力する内容</param>
    Private Function writeListText(ByRef isProvision As Boolean, ByRef strOutput As String) As Boolean

        '' 実行結果格納用フラグ
        Dim isSuccess As Boolean = True

        '' リストファイル出力ディレクトリ構成判定
        If String.IsNullOrEmpty(Me.mListDirectry) Then
            '' 未生成のディレクトリ名を生成
            Me.mListDirectry = Path.Combine(My.Application.Info.DirectoryPath, LIST_FILE_DIRECTRY)
        End If

        '' リストファイル出力の為のディレクトリの生成
        Dim dirinfo As New DirectoryInfo(mListDirectry)

        '' 起動時又はリセット時に実行
        Try
            '' リストディレクトリ生成
            If Not dirinfo.Exists Then
                ' The directory sits under the application's own folder. If creating it fails,
                ' file creation and writing below are both skipped.
                dirinfo.Create()
            End If

        Catch ex As Exception
            isSuccess = False
        Finally
            dirinfo = Nothing
        End Try


        '' データリスト格納用 ファイルパス を格納する変数 (各給付額リスト・加算措置リストで使用)
        Dim strFilePathData As String = Nothing

        '' ファイル生成対象 給付額/加算措置
        If isSuccess Then
            ' Each path is fixed on first use with a timestamp from DateTime.Now. All lines from
            ' one instance go to the same file, and the two lists get distinct names through their
            ' prefixes even within one second.
            If isProvision Then
                '' 給付額
                If String.IsNullOrEmpty(Me.mListFilePathProvision) Then
                    '' 未生成
                    Me.mListFilePathProvision = Path.Combine(Me.mListDirectry, LIST_FILE_NAME_PROVISION & C日付.西暦変換(DateTime.Now, LIST_FILE_NAME_TIME_FORMAT) & LIST_FILE_EXTENSION)
                End If
                strFilePathData = Me.mListFilePathProvision
            Else
                '' 加算措置
                If String.IsNullOrEmpty(Me.mListFilePathPerson) Then
                    '' 未生成
                    Me.mListFilePathPerson = Path.Combine(Me.mListDirectry, LIST_FILE_NAME_PERSON & C日付.西暦変換(DateTime.Now, LIST_FILE_NAME_TIME_FORMAT) & LIST_FILE_EXTENSION)
                End If
                strFilePathData = Me.mListFilePathPerson
            End If

            ' Creating the file up front lets CreateListFile leave an empty list when strOutput is
            ' Nothing. The creation stream is disposed at once so the writer below can open the
            ' file.
            Dim fileinfo As New FileInfo(strFilePathData)
            Dim stream As FileStream = Nothing
            Try
                '' アンマッチリスト生成単位で初回実行時
                If Not fileinfo.Exists Then
                    stream = fileinfo.Create()
                End If
            Catch ex As Exception
                ' A failure to create the file also prevents the write below.
                isSuccess = False
            Finally
                If stream IsNot Nothing Then
                    stream.Dispose()
                End If
                stream = Nothing
                fileinfo = Nothing
            End Try
        End If

        '' アンマッチリストへ文字列を書き込み
        If isSuccess AndAlso strOutput IsNot Nothing Then

            '' ライター定義
            Dim writer As StreamWriter = Nothing
            ' The writer opens the file in append mode on each call and closes it after one line,
            ' so no output is held between calls.
            Try
                '' ファイルパスを指定して出力用のStreamWriterを作成
                ' UTFでファイル書き込み
                writer = New StreamWriter(strFilePathData, True, Encoding.UTF8)

                '' 書き込み
                writer.WriteLine(strOutput)

            Catch ex As Exception
                isSuccess = False
                Me.mObjLog.ログ出力(ERRORLOG_HEADER & "リストファイル書き込み中にエラーが発生しました。" & ex.Message, False)
            Finally
                If writer IsNot Nothing Then
                    writer.Close()
                    writer = Nothing
                End If
            End Try

        End If

        ' Returns False on any directory, file or write failure. Only a write failure is
        ' logged.
        Return isSuccess

    End Function

    ''' ------------------------------------------------------------------------------------------ '
    ''' DBの加算項目コードを整数化 (加算項目が無い判定の場合は 0 を返す)                         '
    ''' ------------------------------------------------------------------------------------------ '
    ''' <param name="objRecordset">RecordSet</param>
    Private Function getAddCodeFromDatabase(ByRef objRecordset As Recordset) As Integer

        ' Integer.MinValue is returned only when the recordset is at EOF.
        getAddCodeFromDatabase = Integer.MinValue

        With objRecordset

            '' 加算条件を最後まで見る場合、「⑬⑭特例特給」「要保護」「準要保護」等へ向かった場合に数と順番を間違えると今後物凄く面倒な事になるかも？

            '' 当てはまる加算条件を調べる
            If Not (.EOF) Then
                ' A flag column holding "1" sets a code. Any of columns 01 to 03 gives 1, 04 gives
                ' 2, and so on up to 10, which gives 8. Column 11 gives 10, 12 gives 11, 13 gives
                ' 12, and no flag gives 0. Code 9 is never produced here.
                getAddCodeFromDatabase = 0
                '' 加算項目０１ (適用する処置があれば加算)
                If (gobjDBRelate.GetDBString(.Fields("加算項目０１").Value) = "1") OrElse _
                    (gobjDBRelate.GetDBString(.Fields("加算項目０２").Value) = "1") OrElse _
                    (gobjDBRelate.GetDBString(.Fields("加算項目０３").Value) = "1") Then
                    getAddCodeFromDatabase = 1
                End If
                '' 加算項目０４ (適用する処置があれば加算)
                If (gobjDBRelate.GetDBString(.Fields("加算項目０４").Value) = "1") Then
                    ' A flag from a second group turns the result into Integer.MaxValue, which the
                    ' later checks leave alone. Example: flags 02 and 05 give 1 and then
                    ' Integer.MaxValue. Flags 01 and 03 together still give 1, because they share
                    ' one code.
                    Select Case getAddCodeFromDatabase
                        Case 0
                            getAddCodeFromDatabase = 2
                        Case Else
                            getAddCodeFromDatabase = Integer.MaxValue
                    End Select
                End If
                '' 加算項目０５ (適用する処置があれば加算)
                If (getAddCodeFromDatabase <> Integer.MaxValue) AndAlso (gobjDBRelate.GetDBString(.Fields("加算項目０５").Value) = "1") Then
                    Select Case getAddCodeFromDatabase
                        Case 0
                            getAddCodeFromDatabase = 3
                        Case Else
                            getAddCodeFromDatabase = Integer.MaxValue
                    End Select
                End If
                '' 加算項目０６ (適用する処置があれば加算)
                If (getAddCodeFromDatabase <> Integer.MaxValue) AndAlso (gobjDBRelate.GetDBString(.Fields("加算項目０６").Value) = "1") Then
                    Select Case getAddCodeFromDatabase
                        Case 0
                            getAddCodeFromDatabase = 4
                        Case Else
                            getAddCodeFromDatabase = Integer.MaxValue
                    End Select
                End If
                '' 加算項目０７ (適用する処置があれば加算)
                If (getAddCodeFromDatabase <> Integer.MaxValue) AndAlso (gobjDBRelate.GetDBString(.Fields("加算項目０７").Value) = "1") Then
                    Select Case getAddCodeFromDatabase
                        Case 0
                            getAddCodeFromDatabase = 5
                        Case Else
                            getAddCodeFromDatabase = Integer.MaxValue
                    End Select
                End If
                '' 加算項目０８ (適用する処置があれば加算)
                If (getAddCodeFromDatabase <> Integer.MaxValue) AndAlso (gobjDBRelate.GetDBString(.Fields("加算項目０８").Value) = "1") Then
                    Select Case getAddCodeFromDatabase
                        Case 0
                            getAddCodeFromDatabase = 6
                        Case Else
                            getAddCodeFromDatabase = Integer.MaxValue
                    End Select
                End If
                '' 加算項目０９ (適用する処置があれば加算)
                If (getAddCodeFromDatabase <> Integer.MaxValue) AndAlso (gobjDBRelate.GetDBString(.Fields("加算項目０９").Value) = "1") Then
                    Select Case getAddCodeFromDatabase
                        Case 0
                            getAddCodeFromDatabase = 7
                        Case Else
                            getAddCodeFromDatabase = Integer.MaxValue
                    End Select
                End If
                '' 加算項目１０ (適用する処置があれば加算)
                If (getAddCodeFromDatabase <> Integer.MaxValue) AndAlso (gobjDBRelate.GetDBString(.Fields("加算項目１０").Value) = "1") Then
                    Select Case getAddCodeFromDatabase
                        Case 0
                            getAddCodeFromDatabase = 8
                        Case Else
                            getAddCodeFromDatabase = Integer.MaxValue
                    End Select
                End If
                '' 加算項目１１ (適用する処置があれば加算)
                If (getAddCodeFromDatabase <> Integer.MaxValue) AndAlso (gobjDBRelate.GetDBString(.Fields("加算項目１１").Value) = "1") Then
                    Select Case getAddCodeFromDatabase
                        Case 0
                            getAddCodeFromDatabase = 10
                        Case Else
                            getAddCodeFromDatabase = Integer.MaxValue
                    End Select
                End If
                '' 加算項目１２ (適用する処置があれば加算)
                If (getAddCodeFromDatabase <> Integer.MaxValue) AndAlso (gobjDBRelate.GetDBString(.Fields("加算項目１２").Value) = "1") Then
                    Select Case getAddCodeFromDatabase
                        Case 0
                            getAddCodeFromDatabase = 11
                        Case Else
                            getAddCodeFromDatabase = Integer.MaxValue
                    End Select
                End If
                '' 加算項目１３ (適用する処置があれば加算)
                If (getAddCodeFromDatabase <> Integer.MaxValue) AndAlso (gobjDBRelate.GetDBString(.Fields("加算項目１３").Value) = "1") Then
                    Select Case getAddCodeFromDatabase
                        Case 0
                            ' Column 13 yields 12, the same number as PERSON_DATA_COUNT, which
                            ' getAddCodeText prints as the twelfth circled number.
                            getAddCodeFromDatabase = PERSON_DATA_COUNT
                        Case Else
                            getAddCodeFromDatabase = Integer.MaxValue
                    End Select
                End If
            End If
        End With

    End Function

    ''' ------------------------------------------------------------------------------------------ '
    ''' ホスト取り込み加算項目コードを整数化 (加算項目が無い判定の場合は 0 を返す)               '
    ''' ------------------------------------------------------------------------------------------ '
    ''' <param name="strAddCode">ホスト取り込み加算項目コードテキスト</param>
    Private Function getAddCodeFromHostText(ByRef strAddCode As String) As Integer

        '' 戻り値初期化
        getAddCodeFromHostText = 0

        '' 対象となる丸数字(1文字)が渡された場合、数字テキストに置き換えた値を取得
        If Not String.IsNullOrEmpty(strAddCode) Then
            ' A single character from ADDCODE_CIRCLE_NUMBER maps to its position plus one, so ①
            ' gives 1 and ⑫ gives 12. Any other single character gives 0 and falls through to
            ' parsing.
            If strAddCode.Length = 1 Then
                getAddCodeFromHostText = ADDCODE_CIRCLE_NUMBER.IndexOf(strAddCode(0)) + 1
            End If

            '' 数値へ型変換
            If getAddCodeFromHostText <= 0 Then
                ' Plain digits parse directly, so "5" gives 5 and "0" gives 0, which counts as
                ' none. Anything unparsable becomes Integer.MaxValue, which checkDataPerson never
                ' accepts as a match.
                If Not Integer.TryParse(strAddCode, getAddCodeFromHostText) Then
                    '' 変換に失敗した場合は、不明な (不正) 数値と判定
                    getAddCodeFromHostText = Integer.MaxValue
                End If
            End If
        End If

    End Function

    ''' ------------------------------------------------------------------------------------------ '
    ''' 加算項目番号を整数からテキストに変換                                                     '
    ''' ------------------------------------------------------------------------------------------ '
    ''' <param name="intAddCode">変換する整数</param>
    Private Function getAddCodeText(ByRef intAddCode As Integer) As String

        '' 戻り値初期化
        getAddCodeText = String.Empty

        '' 整数からテキストに変換
        Select Case intAddCode
            ' Integer.MinValue, meaning no value, prints as an empty column.
            Case Integer.MinValue
                getAddCodeText = String.Empty

            Case 0
                getAddCodeText = LIST_ADDCODE_NONE

            Case Integer.MaxValue
                getAddCodeText = LIST_ADDCODE_FAULT

            Case Else
                ' Values 1 to 12 print as circled numbers, for example 3 as ③. Other values, such
                ' as 13 or a negative parsed code, print as plain digits.
                If (intAddCode >= 1) AndAlso (intAddCode <= ADDCODE_CIRCLE_NUMBER.Length) Then
                    '' ありえない数値を参照することはない筈だが、条件を追加しておく
                    getAddCodeText = ADDCODE_CIRCLE_NUMBER(intAddCode - 1)
                Else
                    getAddCodeText = intAddCode.ToString
                End If

        End Select

    End Function


    ''' ------------------------------------------------------------------------------------------ '
    ''' 年齢をテキストに変換                                                                     '
    ''' ------------------------------------------------------------------------------------------ '
    ''' <param name="intAge">年齢</param>
    ''' <remarks>25歳8月以上の場合、取得元の『年令I』は「25」が取得されるため、ログは25歳で確定</remarks>
    Private Function getAgeText(ByRef intAge As Integer) As String

        ' Negative ages, including the Integer.MinValue marker, print as empty. An age of 25
        ' prints as 25歳.
        If (intAge <> Integer.MinValue) AndAlso (intAge >= 0) Then
            getAgeText = intAge.ToString & LIST_AGE_FOOTER
        Else
            getAgeText = String.Empty
        End If

    End Function

    ''' ------------------------------------------------------------------------------------------ '
    ''' 誕生日をテキストに変換                                                                   '
    ''' ------------------------------------------------------------------------------------------ '
    ''' <param name="datBirthday">誕生日</param>
    Private Function getBirthdayText(ByRef datBirthday As DateTime) As String

        ' DateTime.MinValue counts as no birth date and prints as empty. Other dates are formatted
        ' through C日付.和暦変換 with the given pattern.
        If datBirthday <> DateTime.MinValue Then
            getBirthdayText = C日付.和暦変換(datBirthday, "gy年M月d日")
        Else
            getBirthdayText = String.Empty
        End If

    End Function

    ''' ------------------------------------------------------------------------------------------ '
    ''' 指定されたインデックスが加算措置比較に使用する項目かどうか (遍在する個人情報の判定に使用)'
    ''' ------------------------------------------------------------------------------------------ '
    ''' <param name="intIndex">判定対象のインデックス</param>
    Private Function isIndexForPerson(intIndex As Integer) As Boolean

        ' The constructor calls this for each IdxItem value to decide which mapped columns the
        ' person check requires.
        Select Case intIndex
            Case IdxItem.支給額
                '' 処理なし - 加算措置の比較には使用しない項目
                Return False
            Case IdxItem.児童手当口座フラグ
                '' 処理なし - 加算措置の比較には使用しない項目
                Return False
            Case Else
                '' その他の項目は対象とする
                Return True
        End Select

    End Function

    ''' ------------------------------------------------------------------------------------------ '
    ''' 指定されたインデックスが給付額比較に使用する項目かどうか                               '
    ''' ------------------------------------------------------------------------------------------ '
    ''' <param name="intIndex">判定対象のインデックス</param>
    Private Function isIndexForProvision(intIndex As Integer) As Boolean

        ' The account flag is required only in mode 1, where checkDataProvison reads it. In other
        ' modes it may stay unmapped without disabling the amount check.
        Select Case intIndex
            Case IdxItem.申請書番号, IdxItem.インプリンタ番号, IdxItem.支給額
                '' 共通条件
                isIndexForProvision = True
            Case IdxItem.児童手当口座フラグ
                '' 年金データ向け
                isIndexForProvision = (gSystemMode = 1)
            Case Else
                Return False
        End Select

    End Function

End Class

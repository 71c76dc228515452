' Looks up one benefit record by barcode and copies its columns into the form's member fields. It
' then loads the matching bank-account row and, when memos are enabled, the memo row for the same
' household. The three queries run in a fixed order because the second and third filter on the
' household code that the first one stores in m世帯コードL. A single Boolean carries success through
' each stage, so a failed or empty stage skips every later one and an error message is shown.
' Every recordset that was opened is closed at the end, wherever the chain stopped, and the final
' Boolean is returned.
Option Explicit On

Imports ADODB

Partial Public Class frm個別受付
    Inherits frm受付系画面ベース

    'サーバー日時

    '以下、データベースから読み込む変数
    'バーコード

    '国籍区分

    '世帯コード

    '支給番号

    '代表者個人番号

    '受付場所

    '受付端末

    '進捗状況

    '発送日

    '返戻日

    '返戻理由

    '再発送日

    '受付日

    '口座情報登録日

    '審査日

    '審査日時

    '審査結果

    '不備理由

    '不備理由表記

    '審査中設定日

    '支給通知書発送日

    '振込み予定日

    '振込み日

    '振込み結果

    '振込み障害理由

    '辞退日

    '返金日

    '返金理由

    '申請勧奨不達

    '勧奨通知送付日

    '不備通知送付日

    '申請書転送日

    '勧奨通知転送日

    '返金依頼書発送日

    '返金受領書発送日

    '組戻し通知発送日

    '再送付番号

    '返金対象登録日

    '返金口座登録日

    '返金データ作成日

    '応援券発送日

    '組戻し理由

    '前年度バーコード

    '給付額計

    '送付番号

    '給付方法

    '支給方法区分

    '金融機関区分
    '金融機関コード

    '金融機関名

    '支店コード

    '支店名

    '口座種別(種類コード)

    '口座番号

    '口座名義人カナ

    'メモ

    Private Function doSearch_GetDataFamily(ByRef strBarcode As String) As Boolean
        ' blnResult gates every later stage; once it is False, no further query runs and no
        ' further field is copied.
        Dim blnResult As Boolean
        Dim strSQL As String
        Dim cnORC As Recordset
        Dim cnORCbank As Recordset
        Dim cnORCmemo As Recordset

        ' Starting each recordset at Nothing lets the cleanup at the end tell which ones were
        ' actually opened.
        cnORC = Nothing
        cnORCbank = Nothing
        cnORCmemo = Nothing

        '情報検索用のSQL文を生成
        strSQL = "SELECT TOP 1 d.*," & SQL_SERVER_DATE & "AS[サーバー日時],v1.[翻訳１]AS[受付場所S],v2.[翻訳１]AS[不備理由表記]"
        ' The first join sits in parentheses so the two LEFT JOINs are nested, a form some SQL
        ' dialects require when joining more than two tables. Because both are LEFT joins, a
        ' missing lookup row gives NULL text instead of dropping the record.
        strSQL = strSQL & " FROM (" & TableAccept("定額給付情報") & " d"
        strSQL = strSQL & " LEFT JOIN " & TableAccept("v項目名_受付場所") & " v1 ON d.[受付場所コード]=v1.[キー１]"
        strSQL = strSQL & ")LEFT JOIN " & TableAccept("v項目名_不備理由") & " v2 ON d.[不備理由]=v2.[キー１]"
        strSQL = strSQL & " WHERE d.[種別コード]=" & gSystemMode.ToString
        ' Only rows whose status flag is below 90 can be found, so a record at 90 or above is
        ' reported as not found.
        strSQL = strSQL & " AND d.[状態フラグ]<90"
        ' Single quotes in the barcode are doubled, so a value such as AB'12 becomes 'AB''12'
        ' inside the literal. The caller's string itself is left unchanged even though it is
        ' passed ByRef.
        strSQL = strSQL & " AND d.[バーコード]='" & strBarcode.Replace("'", "''") & "'"
        strSQL = strSQL & ";"
        'レコードセットを作成
        blnResult = gobjDB.RsSelect(strSQL, cnORC, 60)

        'レコードセットを作成できなかったら終了
        If Not blnResult Then
            ShowErrorMessageDB("給付情報の検索中にエラーが発生しました。", gobjDB.エラー内容)
            ' Clearing the reference keeps the final cleanup from calling Close on a recordset
            ' that was never created.
            cnORC = Nothing
        End If

        '以下、テーブルの値をクラスの変数へ代入
        If blnResult Then
            Try
                ' An empty result counts as failure. Exit Try skips all field copies, so the
                ' members keep whatever values a previous search left in them.
                blnResult = Not cnORC.EOF
                If Not blnResult Then
                    ShowErrorMessageCommon("該当する給付情報がありません。", Me.Text)
                    Exit Try
                End If

                'バーコード
                mバーコードS = GetDBString(cnORC.Fields("バーコード").Value)

                '国籍区分
                m国籍区分I = GetDBInteger(cnORC.Fields("国籍区分").Value)

                '世帯コード
                m世帯コードL = GetDBLong(cnORC.Fields("世帯コード").Value)

                '支給番号
                m支給番号L = GetDBLong(cnORC.Fields("支給番号").Value)

                '代表者個人番号
                m代表者個人番号L = GetDBLong(cnORC.Fields("代表者番号").Value)

                '受付場所
                m受付場所S = GetDBString(cnORC.Fields("受付場所S").Value)

                '受付端末
                m受付端末S = GetDBString(cnORC.Fields("受付端末").Value)

                '進捗状況
                m進捗状況I = GetDBProgressCode(cnORC.Fields("状態フラグ").Value)

                '発送日
                m発送日D = GetDBDate(cnORC.Fields("発送日").Value)

                '返戻日
                m返戻日D = GetDBDate(cnORC.Fields("返戻日").Value)

                '返戻理由
                m返戻理由S = GetDBString(cnORC.Fields("返戻理由").Value)

                '再発送日
                m再発送日D = GetDBDate(cnORC.Fields("再発送日").Value)

                '受付日
                m受付日D = GetDBDate(cnORC.Fields("受付日").Value)

                '口座情報登録日
                m口座情報登録日D = GetDBDate(cnORC.Fields("口座情報登録日").Value)

                '審査日
                m審査日D = GetDBDate(cnORC.Fields("審査日").Value)

                '審査日時
                m審査日時D = GetDBDate(cnORC.Fields("審査日時").Value)

                '審査結果
                m審査結果I = gobjDBRelate.GetDBInspectResultCode(cnORC.Fields("審査結果").Value)

                '不備理由
                m不備理由S = GetDBString(cnORC.Fields("不備理由").Value)

                '不備理由表記
                m不備理由表記S = GetDBString(cnORC.Fields("不備理由表記").Value)

                '審査中設定日
                m審査中設定日D = GetDBDate(cnORC.Fields("審査中設定日").Value)

                '支給通知書発送日
                m支給通知書発送日D = GetDBDate(cnORC.Fields("支給通知書発送日").Value)

                '振込み予定日
                m振込み予定日D = GetDBDate(cnORC.Fields("振込み予定日").Value)

                '振込み日
                m振込み日D = GetDBDate(cnORC.Fields("振込み日").Value)

                '振込み結果
                m振込み結果I = gobjDBRelate.GetDBTransferResultCode(cnORC.Fields("振込み結果").Value)

                '振込み障害理由
                m振込み障害理由S = GetDBString(cnORC.Fields("振込み障害理由").Value)

                '辞退日
                m辞退日D = GetDBDate(cnORC.Fields("辞退日").Value)

                '返金日
                m返金日D = GetDBDate(cnORC.Fields("返金日").Value)

                '返金理由
                m返金理由S = GetDBString(cnORC.Fields("返金理由").Value)

                '給付方法
                m給付方法C = GetDBChar(cnORC.Fields("給付方法").Value)

                '申請勧奨不達
                m申請勧奨不達B = GetDBChar(cnORC.Fields("申請勧奨不達").Value) = gobjDBRelate.GetNotReachDBValue(True)

                '勧奨通知送付日
                m勧奨通知送付日D = GetDBDate(cnORC.Fields("勧奨通知送付日").Value)

                '不備通知送付日
                m不備通知送付日D = GetDBDate(cnORC.Fields("不備通知送付日").Value)

                '申請書転送日
                m申請書転送日D = GetDBDate(cnORC.Fields("申請書転送日").Value)

                '勧奨通知転送日
                m勧奨通知転送日D = GetDBDate(cnORC.Fields("勧奨通知転送日").Value)

                '返金依頼書発送日
                m返金依頼書発送日D = GetDBDate(cnORC.Fields("返金依頼書発送日").Value)

                '返金受領書発送日
                m返金受領書発送日D = GetDBDate(cnORC.Fields("返金受領書発送日").Value)

                '組戻し通知発送日
                m組戻し通知発送日D = GetDBDate(cnORC.Fields("組戻し通知発送日").Value)

                '再送付番号
                m再送付番号I = Math.Max(GetDBInteger(cnORC.Fields("再送付番号").Value), 0)

                '返金対象登録日
                m返金対象登録日D = GetDBDate(cnORC.Fields("返金対象登録日").Value)

                '返金口座登録日
                m返金口座登録日D = GetDBDate(cnORC.Fields("返金口座登録日").Value)

                '返金データ作成日
                m返金データ作成日D = GetDBDate(cnORC.Fields("返金データ作成日").Value)

                '応援券発送日
                m応援券発送日D = GetDBDate(cnORC.Fields("応援券発送日").Value)

                '組戻し理由
                m組戻し理由S = GetDBString(cnORC.Fields("組戻し理由").Value)

                '前年度バーコード
                m前年度バーコードS = GetDBString(cnORC.Fields("前年度バーコード").Value)

                '給付額計
                m給付額計I = GetDBInteger(cnORC.Fields("給付額計").Value)

                '送付番号
                m送付番号L = GetDBString(cnORC.Fields("送付番号").Value)
                ' mServerNow comes from the aliased server-time column, so it reflects the
                ' database server's clock rather than the local machine's.
                mServerNow = GetDBDate(cnORC.Fields("サーバー日時").Value)

            Catch objException As Exception
                ShowErrorMessageDB("給付情報の検索中にエラーが発生しました。", objException.Message)
                ' Any exception while reading fields, for example a missing column, is shown and
                ' turns the whole search into a failure, which also skips the bank and memo
                ' queries.
                blnResult = False
            End Try
        End If
        '給付口座情報SQL
        If blnResult Then
            ' This query runs only after the main record has loaded, because its WHERE clause uses
            ' the m世帯コードL value set above.
            strSQL = "SELECT i.*,b.[銀行名],b.[支店名]"
            strSQL = strSQL & " FROM " & TableAccept(bankInfoTableName) & " i"
            ' Bank master names are joined only when 支給方法区分 is '1'. The master's bank and branch
            ' codes are cast to numbers so they compare with the numeric codes in the account
            ' table; for example, a text code '0005' matches 5.
            strSQL = strSQL & " LEFT JOIN " & TableAccept("銀行マスタ") & " b ON i.[支給方法区分]='1' AND i.[金融機関コード]=CAST(b.[銀行コード] AS smallint) AND i.[支店コード]=CAST(b.[支店コード] AS int)"
            strSQL = strSQL & " WHERE [種別コード]=" & gSystemMode.ToString
            strSQL = strSQL & " AND [世帯コード]=" & m世帯コードL.ToString
            ' Rows whose deletion flag is '0' or NULL count as live; any other flag value excludes
            ' the row.
            strSQL = strSQL & " AND ([削除フラグ]='0' OR [削除フラグ]IS NULL);"

            'レコードセットを作成
            blnResult = gobjDB.RsSelect(strSQL, cnORCbank, 60)

            'レコードセットを作成できなかったら終了
            If Not blnResult Then
                ShowErrorMessageDB(bankInfoTableName & "の検索中にエラーが発生しました。", gobjDB.エラー内容)
                cnORCbank = Nothing
            End If
        End If
        '給付口座情報 データを取得
        If blnResult Then
            Try
                ' Only the first live row is read. With no row the function still succeeds, and
                ' mHasBankInfoData is not set back to False here, so it keeps its prior value.
                If Not cnORCbank.EOF Then

                    mHasBankInfoData = True
                    '支給方法区分
                    m支給方法区分C = GetDBChar(cnORCbank.Fields("支給方法区分").Value)

                    '金融機関区分
                    m金融機関区分C = GetDBChar(cnORCbank.Fields("金融機関区分").Value)

                    '金融機関コード
                    m金融機関コードI = GetDBInteger(cnORCbank.Fields("金融機関コード").Value)

                    '支店コード
                    m支店コードI = GetDBInteger(cnORCbank.Fields("支店コード").Value)

                    '金融機関名
                    m金融機関名S = GetDBString(cnORCbank.Fields("銀行名").Value)

                    '支店名
                    m支店名S = GetDBString(cnORCbank.Fields("支店名").Value)

                    '口座種別(種類コード)
                    m口座種別C = GetDBChar(cnORCbank.Fields("口座種類コード").Value)

                    '口座番号
                    m口座番号I = GetDBInteger(cnORCbank.Fields("口座番号").Value)

                    '口座名義人カナ
                    m口座名義人カナS = GetDBString(cnORCbank.Fields("口座名義人カナ").Value)

                End If
            Catch objException As Exception
                ShowErrorMessageDB(bankInfoTableName & "の検索中にエラーが発生しました。", objException.Message)
                ' A read error here fails the search and also prevents the memo lookup.
                blnResult = False
            End Try
        End If

        '以下、メモ情報テーブルに関わる処理
        'レコードセットを作成,　戻り値をチェック
        If blnResult And mUseableMemo Then

            'SQL文を生成
            strSQL = "SELECT * FROM " & TableMemo("メモ情報")
            ' The memo query has no TOP or ORDER BY, so when several rows match, the one read
            ' below is whichever row the recordset returns first.
            strSQL = strSQL & " WHERE [種別コード]=" & gSystemMode.ToString
            strSQL = strSQL & " AND [世帯コード]=" & m世帯コードL.ToString

            'レコードセットを作成
            blnResult = gobjDB.RsSelect(strSQL, cnORCmemo, 60)

            'レコードセットを作成できなかったら終了
            If Not blnResult Then
                ShowErrorMessageDB("メモ情報の検索中にエラーが発生しました。", gobjDB.エラー内容)
                cnORCmemo = Nothing
            End If
        End If

        'データの取り込み
        If blnResult And mUseableMemo Then
            Try
                'レコードセットにデータが存在する場合
                If Not cnORCmemo.EOF Then
                    ' With no memo row, mメモS is left as it was before the call.
                    mメモS = GetDBString(cnORCmemo.Fields("メモ").Value)
                End If

            Catch objException As Exception
                ShowErrorMessageDB("メモ情報の検索中にエラーが発生しました。", objException.Message)
                blnResult = False
            End Try
        End If

        'レコードセットを閉じてメモリを解放
        If cnORC IsNot Nothing Then
            ' Each recordset is closed only if it is still referenced, which covers stages that
            ' never ran and queries that failed.
            cnORC.Close()
            cnORC = Nothing
        End If
        If cnORCbank IsNot Nothing Then
            cnORCbank.Close()
            cnORCbank = Nothing
        End If
        If cnORCmemo IsNot Nothing Then
            cnORCmemo.Close()
            cnORCmemo = Nothing
        End If

        '結果を返す
        doSearch_GetDataFamily = blnResult
    End Function
End Class

' Loads the settings and transfer records needed to produce a bank-transfer output file, and
' optionally the data for transfer notices. GetFileData first clears the dJititaiData settings
' record and fills it from the v項目名_自治体 key/value view, choosing keys by gSystemMode. It then
' builds one of two transfer queries, chosen by chk通知書 and shaped by the optType option buttons
' and the d開始日/d終了日 range. It runs the query through データ抽出 into the shared mobjRecordSet and
' copies each row into dFurikomiData, and also into pKyuufuData when notices are wanted, stopping
' at dMaxDataCnt rows. On a failed query or an empty result it sets ErrorMSG and the function
' returns False.
Partial Public Class frm振込データ出力
    Inherits EturanKanri.frm受付系画面ベース

#Region "データ抽出処理"
    '========================================================================================
    ' 関数名 : GetFileData
    ' 機能   : 自治体情報と振込情報を取得する処理
    ' 返り値 : True:正常取得, False:異常
    ' 機能説明 : 抽出エラー時は抽出を中断してエラーメッセージを設定する
    '========================================================================================
    Private Function GetFileData() As Boolean

        Dim blnRet As Boolean = False
        Dim strSQL As String = ""
        Dim rsData As ADODB.Recordset
        ' Holds the highest array index filled so far; it stays -1 when no transfer row is copied,
        ' which is what the empty-result check near the end tests.
        Dim nIndex As Integer

        'エラーの場合も考え、情報をクリア
        mstrエラー内容 = String.Empty
        ' Every settings field is blanked first, so a key that is missing from the view leaves an
        ' empty string rather than a value left over from an earlier call.
        dJititaiData.事業主番号 = ""
        dJititaiData.事業主名 = ""
        dJititaiData.ファイル名 = ""
        dJititaiData.取扱局番号 = ""
        dJititaiData.ヘッダ種別コード = ""
        dJititaiData.委託者コード = ""
        dJititaiData.振込依頼人名 = ""
        dJititaiData.預金種目 = ""
        dJititaiData.口座番号 = ""
        dJititaiData.ファイル名2 = ""
        dJititaiData.指定金融機関コード = ""
        dJititaiData.指定金融機関支店コード = ""
        dJititaiData.指定金融機関名 = ""
        dJititaiData.指定金融機関支店名 = ""
        dJititaiData.担当課 = ""
        dJititaiData.依頼銀行名 = ""
        dJititaiData.依頼支店名 = ""
        dJititaiData.市区町村名 = ""

        '自治体情報の取得
        strSQL = ""
        ' Reads every row of the key/value view in ascending key order; rows are matched to fields
        ' by key below, so the order only matters where two keys write the same field.
        strSQL = strSQL & "SELECT "
        strSQL = strSQL & " キー１"
        strSQL = strSQL & ",翻訳１"
        strSQL = strSQL & " FROM"
        strSQL = strSQL & " v項目名_自治体"
        strSQL = strSQL & " ORDER BY キー１"

        ' データ抽出 fills mobjRecordSet and returns False on failure; the same recordset variable is
        ' reused for the transfer query later, so this loop must finish reading before that call.
        blnRet = データ抽出(strSQL, mobjRecordSet, 180)
        If blnRet = False Then
            ErrorMSG = "自治体情報が取得できませんでした"
            mobjRecordSet.Close()
            Return blnRet
        End If

        With mobjRecordSet

            Do Until .EOF

                ' Mode 0 reads keys 7 to 22 and mode 1 reads keys 57 to 72 into the same fields,
                ' offset by 50; for example 事業主番号 comes from key 7 in mode 0 and key 57 in mode 1.
                ' Any other mode fills none of these fields, only the shared keys handled after
                ' this block.
                If gSystemMode = 0 Then

                    If .Fields("キー１").Value = 7 Then
                        dJititaiData.事業主番号 = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                    End If
                    If .Fields("キー１").Value = 8 Then
                        dJititaiData.事業主名 = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                    End If
                    If .Fields("キー１").Value = 9 Then
                        dJititaiData.ファイル名 = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                    End If
                    If .Fields("キー１").Value = 10 Then
                        dJititaiData.取扱局番号 = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                    End If
                    If .Fields("キー１").Value = 11 Then
                        dJititaiData.委託者コード = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                    End If
                    If .Fields("キー１").Value = 12 Then
                        dJititaiData.振込依頼人名 = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                    End If
                    If .Fields("キー１").Value = 13 Then
                        dJititaiData.預金種目 = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                    End If
                    If .Fields("キー１").Value = 14 Then
                        dJititaiData.口座番号 = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                    End If
                    If .Fields("キー１").Value = 15 Then
                        dJititaiData.ファイル名2 = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                    End If
                    If .Fields("キー１").Value = 16 Then
                        dJititaiData.指定金融機関コード = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                    End If
                    If .Fields("キー１").Value = 17 Then
                        dJititaiData.指定金融機関支店コード = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                    End If
                    If .Fields("キー１").Value = 18 Then
                        dJititaiData.ヘッダ種別コード = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                    End If
                    If .Fields("キー１").Value = 19 Then
                        ' The designated institution name is cut to its first 15 characters, so a
                        ' 20-character value keeps characters 1 to 15 and a shorter value is
                        ' stored unchanged.
                        If Len((CDB.NullToSpace(.Fields("翻訳１").Value)).ToString) > 15 Then
                            dJititaiData.指定金融機関名 = ((CDB.NullToSpace(.Fields("翻訳１").Value)).ToString).Substring(0, 15)
                        Else
                            dJititaiData.指定金融機関名 = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                        End If
                    End If
                    If .Fields("キー１").Value = 20 Then
                        If Len((CDB.NullToSpace(.Fields("翻訳１").Value)).ToString) > 15 Then
                            dJititaiData.指定金融機関支店名 = ((CDB.NullToSpace(.Fields("翻訳１").Value)).ToString).Substring(0, 15)
                        Else
                            dJititaiData.指定金融機関支店名 = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                        End If
                    End If
                    If .Fields("キー１").Value = 21 Then
                        dJititaiData.依頼銀行名 = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                    End If
                    If .Fields("キー１").Value = 22 Then
                        dJititaiData.依頼支店名 = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                    End If

                ElseIf gSystemMode = 1 Then

                    If .Fields("キー１").Value = 57 Then
                        dJititaiData.事業主番号 = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                    End If
                    If .Fields("キー１").Value = 58 Then
                        dJititaiData.事業主名 = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                    End If
                    If .Fields("キー１").Value = 59 Then
                        dJititaiData.ファイル名 = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                    End If
                    If .Fields("キー１").Value = 60 Then
                        dJititaiData.取扱局番号 = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                    End If
                    If .Fields("キー１").Value = 61 Then
                        dJititaiData.委託者コード = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                    End If
                    If .Fields("キー１").Value = 62 Then
                        dJititaiData.振込依頼人名 = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                    End If
                    If .Fields("キー１").Value = 63 Then
                        dJititaiData.預金種目 = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                    End If
                    If .Fields("キー１").Value = 64 Then
                        dJititaiData.口座番号 = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                    End If
                    If .Fields("キー１").Value = 65 Then
                        dJititaiData.ファイル名2 = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                    End If
                    If .Fields("キー１").Value = 66 Then
                        dJititaiData.指定金融機関コード = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                    End If
                    If .Fields("キー１").Value = 67 Then
                        dJititaiData.指定金融機関支店コード = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                    End If
                    If .Fields("キー１").Value = 68 Then
                        dJititaiData.ヘッダ種別コード = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                    End If
                    If .Fields("キー１").Value = 69 Then
                        If Len((CDB.NullToSpace(.Fields("翻訳１").Value)).ToString) > 15 Then
                            dJititaiData.指定金融機関名 = ((CDB.NullToSpace(.Fields("翻訳１").Value)).ToString).Substring(0, 15)
                        Else
                            dJititaiData.指定金融機関名 = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                        End If
                    End If
                    If .Fields("キー１").Value = 70 Then
                        If Len((CDB.NullToSpace(.Fields("翻訳１").Value)).ToString) > 15 Then
                            dJititaiData.指定金融機関支店名 = ((CDB.NullToSpace(.Fields("翻訳１").Value)).ToString).Substring(0, 15)
                        Else
                            dJititaiData.指定金融機関支店名 = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                        End If
                    End If
                    If .Fields("キー１").Value = 71 Then
                        dJititaiData.依頼銀行名 = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                    End If
                    If .Fields("キー１").Value = 72 Then
                        dJititaiData.依頼支店名 = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                    End If
                End If
                ' Keys 5, 83 and 1 are read in every mode; because rows arrive in ascending key
                ' order, the key 83 row is read after key 5 and overwrites 担当課 whenever both rows
                ' exist.
                If .Fields("キー１").Value = 5 Then
                    dJititaiData.担当課 = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                End If
                If .Fields("キー１").Value = 83 Then
                    dJititaiData.担当課 = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                End If
                If .Fields("キー１").Value = 1 Then
                    dJititaiData.市区町村名 = (CDB.NullToSpace(.Fields("翻訳１").Value)).ToString
                End If

                .MoveNext()
            Loop

        End With

        ' In the notice branch, alias a is 定額給付情報 and b is 振込情報, the reverse of the other branch,
        ' and 個人情報 is joined to supply names and the three address sets used for the notice.
        If chk通知書.Checked = True Then    '通知書出力を行う場合
            strSQL = ""
            strSQL = strSQL & "SELECT "
            strSQL = strSQL & "a.世帯コード, a.代表者番号, a.支給番号, a.給付額計, a.振込み日, "
            strSQL = strSQL & "a.審査日, a.振込み予定日, b.*, "
            ' These bank master columns exist only when the join on c further down is also added;
            ' both parts depend on optType2, so they must change together.
            If optType2.Checked = True Then
                strSQL = strSQL & " c.銀行名, c.支店名, c.銀行名カナ, c.支店名カナ, "
            End If
            strSQL = strSQL & "d.漢字氏名, d.カナ氏名, d.生年月日, d.続柄コード, d.続柄名, "
            strSQL = strSQL & "d.送付先郵便番号, d.送付先住所１, d.送付先住所２, "
            strSQL = strSQL & "d.異動先郵便番号, d.異動先住所１, d.異動先住所２, "
            strSQL = strSQL & "d.現住所郵便番号, d.現住所１, d.現住所２, "
            strSQL = strSQL & "d.定額給付額区分, d.定額給付辞退フラグ, d.子育て給付辞退フラグ "
            strSQL = strSQL & " FROM "
            ' The table names are prefixed with 受付ＤＢ物理名 and 受給者ＤＢ物理名, and the joins on 世帯コード,
            ' 種別コード and 国籍区分 pair each benefit row with its transfer row.
            strSQL = strSQL & "((" & 受付ＤＢ物理名 & "定額給付情報 a INNER JOIN " & 受付ＤＢ物理名 & "振込情報 b "
            strSQL = strSQL & " ON a.世帯コード = b.世帯コード AND a.種別コード = b.種別コード AND a.国籍区分 = b.国籍区分) "
            strSQL = strSQL & " INNER JOIN "
            strSQL = strSQL & " " & 受給者ＤＢ物理名 & "個人情報 d "
            strSQL = strSQL & " ON a.[バーコード] = d.[バーコード] AND a.代表者番号 = d.個人番号)"

            If optType2.Checked = True Then
                strSQL = strSQL & " LEFT JOIN "
                strSQL = strSQL & " " & 受付ＤＢ物理名 & "銀行マスタ c "
                ' Bank and branch codes are compared after casting the master's codes to numbers.
                ' Because the WHERE clause below repeats these conditions on c, rows with no bank
                ' master match are dropped, so the result behaves like an inner join.
                strSQL = strSQL & " ON b.金融機関コード = CAST(c.銀行コード AS smallint) AND b.支店コード = CAST(c.支店コード AS int) "
            End If

            strSQL = strSQL & " WHERE "
            '支給方法区分 (1:口座振込、2:窓口振込、3:支給停止)
            strSQL = strSQL & "     (b.支給方法区分 = 1 OR b.支給方法区分 = 2)"
            ' 種別コード must equal the current gSystemMode, so only records of the active mode are
            ' extracted.
            strSQL = strSQL & " AND a.種別コード = " & gSystemMode
            '金融機関区分 (1:ゆうちょ銀行、0:その他銀行)
            If optType1.Checked = True Then
                strSQL = strSQL & " AND b.金融機関区分 = 1"
            ElseIf optType2.Checked = True Then
                strSQL = strSQL & " AND b.金融機関区分 = 0"
            End If
            '状態フラグ (0:データ入力中、1:審査予定、 2:審査中、 3:審査保留、5:再審査中、6:審査済、9:発送済)
            strSQL = strSQL & " AND a.状態フラグ = 6"

            ' The registration date range includes both ends: a record registered exactly on d開始日
            ' or on d終了日 is selected.
            strSQL = strSQL & " AND (a.[口座情報登録日] >= " & CDB.To日付型(d開始日) & " AND a.[口座情報登録日] <= " & CDB.To日付型(d終了日) & ")"

            strSQL = strSQL & " AND b.削除フラグ = 0"

            If optType2.Checked = True Then
                strSQL = strSQL & " AND b.金融機関コード = CAST(c.銀行コード AS smallint)"
                strSQL = strSQL & " AND b.支店コード = CAST(c.支店コード AS int)"
            End If

            ' Notice output is always ordered by account registration date, regardless of the date
            ' option buttons used in the other branch.
            strSQL = strSQL & " ORDER BY a.口座情報登録日"
        Else
            ' Without notices the query uses comma joins with the join conditions in WHERE; here a
            ' is 振込情報 and b is 定額給付情報.
            strSQL = ""
            strSQL = strSQL & "SELECT"

            ' a.* supplies the transfer columns read below, such as 支店コード, 口座番号, 口座種類コード and
            ' 口座名義人カナ; the bank master kana names are selected only for other banks.
            If optType1.Checked = True Then
                strSQL = strSQL & " a.*, b.給付額計, b.支給番号, b.バーコード"
                strSQL = strSQL & " FROM"
                strSQL = strSQL & " 振込情報 a, 定額給付情報 b"
            ElseIf optType2.Checked = True Then
                strSQL = strSQL & " a.*, b.給付額計, b.支給番号, b.バーコード, c.銀行名カナ, c.支店名カナ"
                strSQL = strSQL & " FROM"
                strSQL = strSQL & " 振込情報 a, 定額給付情報 b, 銀行マスタ c"
            End If
            strSQL = strSQL & " WHERE "
            strSQL = strSQL & "     a.世帯コード = b.世帯コード"
            strSQL = strSQL & " AND a.種別コード = b.種別コード"
            strSQL = strSQL & " AND a.国籍区分 = b.国籍区分"
            strSQL = strSQL & " AND b.種別コード = " & gSystemMode

            '支給方法区分 (1:口座振込、2:窓口振込、3:支給停止)
            strSQL = strSQL & " AND (a.支給方法区分 = 1 OR a.支給方法区分 = 2)"

            '金融機関区分 (1:ゆうちょ銀行、0:その他銀行)
            If optType1.Checked = True Then
                strSQL = strSQL & " AND a.金融機関区分 = 1"
            ElseIf optType2.Checked = True Then
                strSQL = strSQL & " AND a.金融機関区分 = 0"
            End If

            '状態フラグ (0:データ入力中、1:審査予定、 2:審査中、 3:審査保留、5:再審査中、6:審査済、9:発送済)
            strSQL = strSQL & " AND b.状態フラグ = 6"

            ' optType2_1 filters and sorts by 受付日 and optType2_2 by 口座情報登録日; if neither is
            ' checked, no date filter and no ORDER BY are added.
            If optType2_1.Checked = True Then
                strSQL = strSQL & " AND (b.[受付日] >= " & CDB.To日付型(d開始日) & " AND b.[受付日] <= " & CDB.To日付型(d終了日) & ")"
            ElseIf optType2_2.Checked = True Then
                strSQL = strSQL & " AND (b.[口座情報登録日] >= " & CDB.To日付型(d開始日) & " AND b.[口座情報登録日] <= " & CDB.To日付型(d終了日) & ")"
            End If

            strSQL = strSQL & " AND a.削除フラグ = 0"

            If optType2.Checked = True Then
                strSQL = strSQL & " AND a.金融機関コード = CAST(c.銀行コード AS smallint)"
                strSQL = strSQL & " AND a.支店コード = CAST(c.支店コード AS int)"
            End If

            If optType2_1.Checked = True Then
                strSQL = strSQL & " ORDER BY b.受付日"
            ElseIf optType2_2.Checked = True Then
                strSQL = strSQL & " ORDER BY b.口座情報登録日"

            End If
        End If

        ' ReDim to -1 leaves both arrays empty with UBound -1, so the first row lands at index 0
        ' and pKyuufuData stays empty when notices are off.
        nIndex = -1

        '振込情報の取得
        ReDim dFurikomiData(nIndex)
        ReDim pKyuufuData(nIndex)

        blnRet = データ抽出(strSQL, mobjRecordSet, 180)
        If blnRet = True Then
            rsData = mobjRecordSet
            Do Until rsData.EOF
                ' Rows beyond dMaxDataCnt are skipped without any error: with dMaxDataCnt 3, the
                ' loop exits once indexes 0 to 2 are filled, and the function still returns True.
                If UBound(dFurikomiData) = dMaxDataCnt - 1 Then
                    Exit Do
                End If
                ' Each row grows the array by exactly one element with ReDim Preserve, keeping
                ' earlier entries and putting the new row at the next index.
                nIndex = UBound(dFurikomiData) + 1

                ReDim Preserve dFurikomiData(nIndex)

                dFurikomiData(nIndex).バーコード = (CDB.NullToSpace(rsData.Fields("バーコード").Value)).ToString
                ' A database null becomes 0 for the numeric fields; IIf evaluates both branches,
                ' which only reads the field value again.
                dFurikomiData(nIndex).世帯コード = IIf(IsDBNull(rsData.Fields("世帯コード").Value), 0, rsData.Fields("世帯コード").Value)
                dFurikomiData(nIndex).支給番号 = IIf(IsDBNull(rsData.Fields("支給番号").Value), 0, rsData.Fields("支給番号").Value)
                If optType1.Checked = True Then
                    ' Yucho transfers use the fixed institution code 9900 and take 支店コード as the
                    ' account symbol without padding. Other banks are zero-padded, so code 5
                    ' becomes 0005 and branch 12 becomes 012.
                    dFurikomiData(nIndex).金融機関コード = "9900"
                    dFurikomiData(nIndex).総合口座記号 = (CDB.NullToSpace(rsData.Fields("支店コード").Value)).ToString
                ElseIf optType2.Checked = True Then
                    dFurikomiData(nIndex).金融機関コード = Format(IIf(IsDBNull(rsData.Fields("金融機関コード").Value), 0, rsData.Fields("金融機関コード").Value), "0000")
                    dFurikomiData(nIndex).総合口座記号 = Format(IIf(IsDBNull(rsData.Fields("支店コード").Value), 0, rsData.Fields("支店コード").Value), "000")
                End If
                ' The account number is formatted to seven digits, so a numeric 12345 becomes
                ' 0012345.
                dFurikomiData(nIndex).総合口座番号 = Format(IIf(IsDBNull(rsData.Fields("口座番号").Value), 0, rsData.Fields("口座番号").Value), "0000000")
                dFurikomiData(nIndex).口座種類コード = (CDB.NullToSpace(rsData.Fields("口座種類コード").Value)).ToString
                ' Padding with 30 spaces and then taking 30 characters gives a fixed-width name: a
                ' 10-character name gains 20 trailing spaces, and a 35-character name is cut to
                ' 30.
                dFurikomiData(nIndex).氏名 = (CDB.NullToSpace(rsData.Fields("口座名義人カナ").Value)).ToString + Space(30)
                dFurikomiData(nIndex).氏名 = dFurikomiData(nIndex).氏名.Substring(0, 30)
                dFurikomiData(nIndex).給付額計 = IIf(IsDBNull(rsData.Fields("給付額計").Value), 0, rsData.Fields("給付額計").Value)
                If optType2.Checked = True Then
                    ' Bank and branch kana names are capped at 15 characters but, unlike the
                    ' holder name, are not padded.
                    If Len((CDB.NullToSpace(rsData.Fields("銀行名カナ").Value)).ToString) > 15 Then
                        dFurikomiData(nIndex).金融機関名 = ((CDB.NullToSpace(rsData.Fields("銀行名カナ").Value)).ToString).Substring(0, 15)
                    Else
                        dFurikomiData(nIndex).金融機関名 = (CDB.NullToSpace(rsData.Fields("銀行名カナ").Value)).ToString
                    End If
                    If Len((CDB.NullToSpace(rsData.Fields("支店名カナ").Value)).ToString) > 15 Then
                        dFurikomiData(nIndex).支店名 = ((CDB.NullToSpace(rsData.Fields("支店名カナ").Value)).ToString).Substring(0, 15)
                    Else
                        dFurikomiData(nIndex).支店名 = (CDB.NullToSpace(rsData.Fields("支店名カナ").Value)).ToString
                    End If
                    dFurikomiData(nIndex).振込銀行名 = (CDB.NullToSpace(rsData.Fields("銀行名").Value)).ToString
                    dFurikomiData(nIndex).振込支店名 = (CDB.NullToSpace(rsData.Fields("支店名").Value)).ToString
                End If

                ' pKyuufuData is grown to the same index as dFurikomiData, so entries in the two
                ' arrays pair up one for one.
                If chk通知書.Checked = True Then
                    '通知書出力を行う場合
                    ReDim Preserve pKyuufuData(nIndex)

                    pKyuufuData(nIndex).世帯コード = IIf(IsDBNull(rsData.Fields("世帯コード").Value), 0, rsData.Fields("世帯コード").Value)
                    pKyuufuData(nIndex).代表者番号 = IIf(IsDBNull(rsData.Fields("代表者番号").Value), 0, rsData.Fields("代表者番号").Value)
                    pKyuufuData(nIndex).支給番号 = IIf(IsDBNull(rsData.Fields("支給番号").Value), 0, rsData.Fields("支給番号").Value)
                    pKyuufuData(nIndex).給付額計 = IIf(IsDBNull(rsData.Fields("給付額計").Value), 0, rsData.Fields("給付額計").Value)

                    ' Transfer, planned-transfer and review dates are converted to Japanese-era
                    ' text with the gy年M月d日 pattern; a null date leaves that field unassigned.
                    If IsDBNull(rsData.Fields("振込み日").Value) = False Then
                        pKyuufuData(nIndex).振込み日 = C日付.和暦変換(rsData.Fields("振込み日").Value, "gy年M月d日")
                    End If
                    If IsDBNull(rsData.Fields("振込み予定日").Value) = False Then
                        pKyuufuData(nIndex).振込予定日 = C日付.和暦変換(rsData.Fields("振込み予定日").Value, "gy年M月d日")
                    End If
                    If IsDBNull(rsData.Fields("審査日").Value) = False Then
                        pKyuufuData(nIndex).審査日 = C日付.和暦変換(rsData.Fields("審査日").Value, "gy年M月d日")
                    End If
                    pKyuufuData(nIndex).支給方法区分 = CInt((CDB.NullToSpace(rsData.Fields("支給方法区分").Value)).ToString)
                    If optType2.Checked = True Then
                        pKyuufuData(nIndex).金融機関名 = (CDB.NullToSpace(rsData.Fields("銀行名").Value)).ToString
                        pKyuufuData(nIndex).支店名 = (CDB.NullToSpace(rsData.Fields("支店名").Value)).ToString
                    End If

                    pKyuufuData(nIndex).口座種類コード = IIf(IsDBNull(rsData.Fields("口座種類コード").Value), 0, rsData.Fields("口座種類コード").Value)
                    pKyuufuData(nIndex).口座番号 = (CDB.NullToSpace(rsData.Fields("口座番号").Value)).ToString
                    pKyuufuData(nIndex).口座名義人カナ = (CDB.NullToSpace(rsData.Fields("口座名義人カナ").Value)).ToString
                    ' The kanji name is preferred, and the kana name is used only when the kanji
                    ' name is empty.
                    If (CDB.NullToSpace(rsData.Fields("漢字氏名").Value)).ToString <> "" Then
                        pKyuufuData(nIndex).氏名 = (CDB.NullToSpace(rsData.Fields("漢字氏名").Value)).ToString
                    Else
                        pKyuufuData(nIndex).氏名 = (CDB.NullToSpace(rsData.Fields("カナ氏名").Value)).ToString
                    End If
                    pKyuufuData(nIndex).生年月日 = C日付.和暦変換(rsData.Fields("生年月日").Value, "gy年M月d日")
                    pKyuufuData(nIndex).続柄コード = (CDB.NullToSpace(rsData.Fields("続柄コード").Value)).ToString
                    pKyuufuData(nIndex).続柄名 = (CDB.NullToSpace(rsData.Fields("続柄名").Value)).ToString
                    ' The mailing address is chosen in priority order: 送付先 if its postal code is
                    ' non-blank after trimming, otherwise 異動先, otherwise 現住所. For example, a blank
                    ' 送付先 code and a 異動先 code of 1000001 selects the 異動先 address lines. The chosen
                    ' postal code is zero-padded to seven digits.
                    If (CDB.NullToSpace(rsData.Fields("送付先郵便番号").Value)).ToString.Trim() <> "" Then
                        pKyuufuData(nIndex).郵便番号 = Format(IIf(IsDBNull(rsData.Fields("送付先郵便番号").Value), 0, rsData.Fields("送付先郵便番号").Value), "0000000")
                        pKyuufuData(nIndex).住所１ = (CDB.NullToSpace(rsData.Fields("送付先住所１").Value)).ToString
                        pKyuufuData(nIndex).住所２ = (CDB.NullToSpace(rsData.Fields("送付先住所２").Value)).ToString
                    ElseIf (CDB.NullToSpace(rsData.Fields("異動先郵便番号").Value)).ToString.Trim() <> "" Then
                        pKyuufuData(nIndex).郵便番号 = Format(IIf(IsDBNull(rsData.Fields("異動先郵便番号").Value), 0, rsData.Fields("異動先郵便番号").Value), "0000000")
                        pKyuufuData(nIndex).住所１ = (CDB.NullToSpace(rsData.Fields("異動先住所１").Value)).ToString
                        pKyuufuData(nIndex).住所２ = (CDB.NullToSpace(rsData.Fields("異動先住所２").Value)).ToString
                    Else
                        pKyuufuData(nIndex).郵便番号 = Format(IIf(IsDBNull(rsData.Fields("現住所郵便番号").Value), 0, rsData.Fields("現住所郵便番号").Value), "0000000")
                        pKyuufuData(nIndex).住所１ = (CDB.NullToSpace(rsData.Fields("現住所１").Value)).ToString
                        pKyuufuData(nIndex).住所２ = (CDB.NullToSpace(rsData.Fields("現住所２").Value)).ToString
                    End If
                    pKyuufuData(nIndex).給付額区分 = CInt(IIf(IsDBNull(rsData.Fields("定額給付額区分").Value), 0, rsData.Fields("定額給付額区分").Value))
                    ' Mode 0 takes the decline flag from 定額給付辞退フラグ, and every other mode takes it
                    ' from 子育て給付辞退フラグ.
                    If gSystemMode = 0 Then
                        pKyuufuData(nIndex).辞退フラグ = CInt((CDB.NullToSpace(rsData.Fields("定額給付辞退フラグ").Value)).ToString)
                    Else
                        pKyuufuData(nIndex).辞退フラグ = CInt((CDB.NullToSpace(rsData.Fields("子育て給付辞退フラグ").Value)).ToString)
                    End If
                End If
                rsData.MoveNext()
            Loop
        Else
            ' When the transfer query fails, the recordset is closed, the message is set, and
            ' control jumps to the end label; no Return runs, so the function yields the Boolean
            ' default False.
            mobjRecordSet.Close()
            ErrorMSG = "振込情報が取得できませんでした"
            GoTo Error_GetFileData
        End If

        ' nIndex is still -1 when the query returned no rows, and also when dMaxDataCnt is 0,
        ' because the cap check exits before the first row; either case is reported as no matching
        ' data.
        If nIndex = -1 Then
            ErrorMSG = "該当する振込情報がありませんでした"
            blnRet = False
        End If
        ' The recordset is closed before returning on both the success path and the empty-result
        ' path.
        mobjRecordSet.Close()
        Return blnRet

' Reached only through the GoTo on a failed transfer query, so the function ends returning False
' with ErrorMSG already set.
Error_GetFileData:
    End Function
#End Region
End Class
